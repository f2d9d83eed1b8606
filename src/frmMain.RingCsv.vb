' Exports beam and ring data from mHari to Shift_JIS text files and runs the menu command that
' produces the judged output file. The test writer walks each beam from 1 to nHari and, under each
' beam, each ring from 1 to its nRing, so every beam line is followed directly by the lines of its
' own rings. Both click handlers follow one sequence: Open_RINGCSV_csv must return 0, the target
' path built from mDoc must not be in use, then Set_RingCSV_Res runs before WriteRingCSV_csv
' writes the file. The writer and handlers read mHari, nHari and mDoc directly instead of
' receiving them as arguments.
Option Explicit On

Imports EGRing2.mdlEGRing
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a test file with three fixed header lines, a column-title line, then one
    ''' pipe-delimited line per beam followed by one pipe-delimited line per ring of that beam. The
    ''' writer is opened with append set to False, so any existing file at sRingCSVFilaname is
    ''' replaced.
    ''' </summary>
    Private Sub WriteRingCSV_csv_test(sRingCSVFilaname As String)
        '------------------------------
        '    リング補強CSV　テスト連携データ書出し CSV
        '------------------------------
        Dim dtNow = DateTime.Now
        ' inpH is loaded from the current beam's inH so that the inner ring loop, whose With
        ' targets .mRing(I), can still reach beam fields by name.
        Dim inpH As inpH
        Dim sComma, sData As String, I, J As Short
        ' The writer is created before Try, so if the file cannot be opened the exception leaves
        ' the method with nothing to close; once it exists, Finally closes it even when a later
        ' write throws.
        Dim swText As New System.IO.StreamWriter(sRingCSVFilaname, False, System.Text.Encoding.GetEncoding("shift_jis"))
        Try

        sData = "//2019.04.05 （株）lorvolor  物件名=RINGCSV連携試験工事"
        swText.Write(sData & vbCrLf)
        sData = "VER,1"
        swText.Write(sData & vbCrLf)
        sData = "ABSOL,0,0,0"
        swText.Write(sData & vbCrLf)

        ' Column titles for the comma-separated ring layout, written as a single // line after the
        ' header lines.
        sData = "//ID,No,IDG,階名,梁断面記号,通り," +
                        "左端位置,左端位置座標X,左端位置座標Y,右端高さ," +
                        "右端位置,右端位置座標X,右端位置座標Y,右端高さ," +
                        "梁種別,断面記号左,断面記号左中,断面記号左右," +
                        "(左)梁成,ハンチ梁成,フランジ巾,拡幅フランジ巾,ウェブ厚,フランジ厚," +
                        "(中)梁成,フランジ巾,ウェブ厚,フランジ厚," +
                        "(右)梁成,ハンチ梁成,フランジ巾,拡幅フランジ巾,ウェブ厚,フランジ厚," +
                        "左固定方法,右固定方法," +
                        "(F値)左W,F,中W,F,右W,F," +
                        "(鋼種)左W,F,中W,F,右W,F," +
                        "L0,左Lf,右Lf," +
                        "ハンチ長左,ハンチ長右," +
                        "継手位置左,継手位置右," +
                        "補強方法,長期分布荷重,軸力," +
                        "Lh,e,φ,偏芯判定,位置判定,ピッチ判定,軸力判定,その他判定,将来NG,将来NG," +
                        "メーカーコメント,リング型式,リング外形," +
                        "突出寸法,クリア1,クリア2,スティック長さ,スティック巾,スティック出,取り付け寸法,スティッククリア"
        swText.Write(sData + vbCrLf)

        For J = 1 To nHari
            With mHari(J)
                inpH = .inH
                ' Beam line: the ID first, then the inH fields in a fixed order, each check flag
                ' (nchk...) followed by its values, all joined with "|". The runs of empty "|"
                ' fields keep the field count fixed.
                sData = .inH.sIDNO
                sData = sData & "|" & .inH.sFL & "|" & .inH.stX & "|" & .inH.stY & "|" & .inH.sSign & "|" & .inH.nSetugou & "|"
                sData = sData & .inH.nchkW1 & "|" & .inH.dW1_Yukakajyuu & "|" & .inH.dW1_Futanhaba & "|"
                sData = sData & .inH.nchkW2 & "|" & .inH.dW2_Tairyoku & "|"
                sData = sData & .inH.nchkW3 & "|" & .inH.dW3_Tawami & "|"
                sData = sData & .inH.nchkW4 & "|" & .inH.dW4_LQL & "|" & .inH.dW4_RQL & "|"
                sData = sData & .inH.sMHariSize & "|" & .inH.MFw & "|"
                sData = sData & .inH.nchkLTan & "|" & .inH.sLHariSize & "|" & .inH.LFw & "|"
                sData = sData & .inH.nchkRTan & "|" & .inH.sRHariSize & "|" & .inH.RFw & "|"
                sData = sData & .inH.iLS & "|" & .inH.iL1 & "|" & .inH.iL2 & "|" & .inH.iL3 & "|" & .inH.iL4 & "|" & .inH.iL5 & "|" & .inH.iL6 & "|" & .inH.iL7 & "|" & .inH.iL8 & "|"
                sData = sData & .inH.nchkLNotSosei & "|" & .inH.nchkRNotSosei & "|" & .inH.indexSyubetu & "|" & .inH.dW0 & "|" & .inH.nchkW5 & "|||"
                sData = sData & .inH.MFf & "|" & .inH.LFf & "|" & .inH.RFf & "|" & .inH.sMFillet & "|" & .inH.sLFillet & "|" & .inH.sRFillet & "|" & .inH.nchkHybrid & "|" & .inH.nchkJikuForce & "|" & .inH.dJikuForce & "|||||||||||"
                swText.Write(sComma & sData & vbCrLf)

                For I = 1 To .nRing
                    With .mRing(I)
                        ' Comma ring columns begin with the ring number, then the owning beam's
                        ' ID, floor, sign and coordinates from inpH, padded with empty columns.
                        sData = .sRingNo
                        sData = sData & "," & .sRingNo
                        sData = sData & "," & inpH.sIDNO
                        sData = sData & "," & inpH.sFL
                        sData = sData & "," & inpH.sSign
                        sData = sData & "," & inpH.stX
                        sData = sData & "," & inpH.stY
                        sData = sData & ","
                        sData = sData & ","
                        sData = sData & ","
                        sData = sData & "," & inpH.stY
                        sData = sData & ","
                        sData = sData & ","
                        sData = sData & ","
                        ' Maps the type index to a letter: 0 gives G, 1 gives B, 2 gives C. Any
                        ' other value appends nothing, so every later column moves one place left.
                        Select Case inpH.indexSyubetu
                            Case 0
                                'H
                                sData = sData & ",G"
                            Case 1
                                '山折れ
                                sData = sData & ",B"
                            Case 2
                                '谷折れ
                                sData = sData & ",C"
                        End Select
                        If inpH.sLHariSize = "" Then
                            sData = sData & "," & inpH.sLHariSize
                            sData = sData & "," & inpH.sMHariSize
                            sData = sData & "," & inpH.sRHariSize
                        Else
                            sData = sData & "," & inpH.sLHariSize
                            sData = sData & "," & inpH.sMHariSize
                            sData = sData & "," & inpH.sRHariSize
                        End If
                        sData = sData & "," & inpH.sLHariSize
                        sData = sData & "," & inpH.sMHariSize
                        sData = sData & "," & inpH.sRHariSize
                        If inpH.sRHariSize = "" Then
                            sData = sData & "," & inpH.sLHariSize
                            sData = sData & "," & inpH.sMHariSize
                            sData = sData & "," & inpH.sRHariSize
                        Else
                            sData = sData & "," & inpH.sLHariSize
                            sData = sData & "," & inpH.sMHariSize
                            sData = sData & "," & inpH.sRHariSize
                        End If
                        ' Dimensions are scaled by 1000, for example D = 0.6 is written as 600.
                        ' Without a left-end size, the second and fourth columns stay empty and tw
                        ' and tf come from the beam; with one, LD, LB, Ltw and Ltf fill those
                        ' places.
                        If inpH.sLHariSize = "" Then
                            sData = sData & "," & mHari(J).D * 1000
                            sData = sData & ","
                            sData = sData & "," & mHari(J).B * 1000
                            sData = sData & ","
                            sData = sData & "," & mHari(J).tw * 1000
                            sData = sData & "," & mHari(J).tf * 1000
                        Else
                            sData = sData & "," & mHari(J).D * 1000
                            sData = sData & "," & mHari(J).LD * 1000
                            sData = sData & "," & mHari(J).B * 1000
                            sData = sData & "," & mHari(J).LB * 1000
                            sData = sData & "," & mHari(J).Ltw * 1000
                            sData = sData & "," & mHari(J).Ltf * 1000
                        End If
                        ' The middle section always uses the beam's plain D, B, tw and tf, with no
                        ' haunch or widened columns.
                        sData = sData & "," & mHari(J).D * 1000
                        sData = sData & "," & mHari(J).B * 1000
                        sData = sData & "," & mHari(J).tw * 1000
                        sData = sData & "," & mHari(J).tf * 1000
                        ' Mirrors the left-end block for the right end, chosen by sRHariSize and
                        ' using RD, RB, Rtw and Rtf.
                        If inpH.sRHariSize = "" Then
                            sData = sData & "," & mHari(J).D * 1000
                            sData = sData & ","
                            sData = sData & "," & mHari(J).B * 1000
                            sData = sData & ","
                            sData = sData & "," & mHari(J).tw * 1000
                            sData = sData & "," & mHari(J).tf * 1000
                        Else
                            sData = sData & "," & mHari(J).D * 1000
                            sData = sData & "," & mHari(J).RD * 1000
                            sData = sData & "," & mHari(J).B * 1000
                            sData = sData & "," & mHari(J).RB * 1000
                            sData = sData & "," & mHari(J).Rtw * 1000
                            sData = sData & "," & mHari(J).Rtf * 1000
                        End If
                        sData = sData & "," & .sRingNo
                        sData = sData & "," & .sRingNo
                        sData = sData & "," & inpH.LFw
                        ' Each position (left, middle, right) writes a web value, then a flange
                        ' value. The flange value differs only when nchkHybrid is 1; otherwise the
                        ' web value is repeated, so a non-hybrid beam shows equal pairs.
                        If inpH.nchkHybrid = 1 Then
                            sData = sData & "," & inpH.LFf
                        Else
                            sData = sData & "," & inpH.LFw
                        End If

                        sData = sData & "," & inpH.MFw
                        If inpH.nchkHybrid = 1 Then
                            sData = sData & "," & inpH.MFf
                        Else
                            sData = sData & "," & inpH.MFw
                        End If

                        sData = sData & "," & inpH.RFw
                        If inpH.nchkHybrid = 1 Then
                            sData = sData & "," & inpH.RFf
                        Else
                            sData = sData & "," & inpH.RFw
                        End If

                        sData = sData & "," & .sRingNo
                        sData = sData & "," & .sRingNo
                        sData = sData & "," & .sRingNo
                        sData = sData & "," & .sRingNo
                        sData = sData & "," & .sRingNo
                        sData = sData & "," & .sRingNo
                        sData = sData & "," & .sRingNo
                        sData = sData & "," & .sRingNo
                        sData = sData & "," & .sRingNo
                        sData = sData & "," & .sRingNo
                        sData = sData & "," & .sRingNo
                        sData = sData & "," & .sRingNo
                        sData = sData & "," & .sRingNo
                        ' Fixed text EG in this column, followed by dJikuForce and the ring's Lh,
                        ' E and d scaled by 1000.
                        sData = sData & ",EG"
                        sData = sData & "," & .sRingNo
                        sData = sData & "," & inpH.dJikuForce
                        sData = sData & "," & .Lh * 1000
                        sData = sData & "," & .E * 1000
                        sData = sData & "," & .d * 1000

                        sData = sData & "," & .sRingNo
                        sData = sData & "," & .sRingNo
                        sData = sData & "," & .sRingNo
                        sData = sData & "," & .sRingNo
                        sData = sData & "," & .sRingNo
                        sData = sData & ","
                        sData = sData & "," '継手左
                        sData = sData & "," '継手右
                        sData = sData & "," '継手ボルト
                        sData = sData & "," '継手滑り
                        sData = sData & "," '継手螺豚縮み
                        sData = sData & "," '継手隅肉
                        sData = sData & "," '将来項目その１
                        sData = sData & "," '将来項目その２
                        sData = sData & "," '将来項目その３
                        sData = sData & "," '将来項目その４
                        sData = sData & "," '将来項目その５
                        sData = sData & "," '将来項目その６
                        ' sData is reassigned here, so the ring line that reaches the file is the
                        ' pipe-delimited one built from this point. It holds the ring number, then
                        ' d, Lh and E unscaled, the type flags, and then the stress input values.
                        sData = .sRingNo & "|" & .d & "|" & .Lh & "|" & .E & "|" & .fSType & "|" & .fFusaiyou & "|||"
                        sData = sData & .F_DefN & "|" & .F_DefS & "|" & .n_OpN & "|" & .n_OpS & "|||"
                        sData = sData & .nInpStress & "|" & .inpMhl & "|" & .inpQhl & "|"
                        sData = sData & .inpMhy1 & "|" & .inpMhy2 & "|" & .inpQhy1 & "|" & .inpQhy2 & "|"
                        sData = sData & .inpMhp1 & "|" & .inpMhp2 & "|" & .inpQhp1 & "|" & .inpQhp2 & "|"
                        ' Trailing empty fields keep the ring line at a fixed field count.
                        sData = sData & "|||||"
                        swText.Write(sComma & sData & vbCrLf)
                    End With
                Next I
            End With
        Next J
        ' Reached only when every line was written without an exception, because a throw jumps
        ' straight to Finally.
        Call Set_RingCSV_DocPath(sRingCSVFilaname)
        Finally
        swText.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Proceeds only when Open_RINGCSV_csv returns 0; any other value ends the handler without
    ''' showing a message here.
    ''' </summary>
    Private Sub tsmJudge_Click(sender As Object, e As System.EventArgs)
        Dim res As Integer
        Dim strMsg, sRingCSVPath As String
        If (Open_RINGCSV_csv() = 0) Then
            ' The output goes to the source folder with the same base name plus _EG.csv. For
            ' example, directory dir and base name plan give dir\plan_EG.csv.
            sRingCSVPath = mDoc.sRingCSV_DirectoryName + "\" + mDoc.sRingCSV_WithourExt + "_EG" + ".csv"
            ' The check comes before Set_RingCSV_Res, so a locked target stops the command before
            ' any results are set or written. The path is shown in brackets so the user can
            ' identify the file.
            If CheckFileUsing(sRingCSVPath) Then
                strMsg = "書き出しファイルにアクセスできません。別のプロセスが使用中です。"
                strMsg = strMsg + vbCr + "[" + sRingCSVPath + "]"
                MessageBox.Show(strMsg, "リング補強CSV書き出し", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Set_RingCSV_Res runs first and WriteRingCSV_csv second. The success message appears
            ' after both return, and neither outcome is checked here.
            Call Set_RingCSV_Res()
            Call WriteRingCSV_csv(sRingCSVPath) '計算結果を書き込み
            strMsg = "リング補強CSVに判定を付加しました。"
            res = MsgBox(strMsg, vbExclamation, "リング補強CSV判定付加")
        End If
    End Sub


    ''' <summary>
    ''' Wired to tsmRingCSV.Click and performs the same open, lock-check, set-results and write
    ''' sequence as tsmJudge_Click. A change to the path, the messages or the call order in one
    ''' handler needs the same change in the other.
    ''' </summary>
    Private Sub tsmRingCSV_Click(sender As Object, e As EventArgs) Handles tsmRingCSV.Click
        Dim res As Integer
        Dim strMsg, sRingCSVPath As String
        If (Open_RINGCSV_csv() = 0) Then
            ' Same _EG.csv path rule as the other handler, so both commands write to one file name
            ' for a given source.
            sRingCSVPath = mDoc.sRingCSV_DirectoryName + "\" + mDoc.sRingCSV_WithourExt + "_EG" + ".csv"
            If CheckFileUsing(sRingCSVPath) Then
                strMsg = "書き出しファイルにアクセスできません。別のプロセスが使用中です。"
                strMsg = strMsg + vbCr + "[" + sRingCSVPath + "]"
                MessageBox.Show(strMsg, "リング補強CSV書き出し", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Order is kept: results are set before the writer runs.
            Call Set_RingCSV_Res()
            Call WriteRingCSV_csv(sRingCSVPath) '計算結果を書き込み
            strMsg = "リング補強CSVに判定を付加しました。"
            res = MsgBox(strMsg, vbExclamation, "リング補強CSV判定付加")
        End If
    End Sub

End Class
