' Exports the form's beam and ring data to Shift_JIS CSV files. Each Save routine follows the same
' path: it opens a save dialog and stops if CheckFileUsing reports the chosen file busy. It then
' hands the path to a writer, which emits one header line and one row per ring across
' mHari(1..nHari). Both writers shown start the header with the text already in mKAP.strLoadKAP,
' start each row with the ring's strCSV, and afterwards clear mDoc.fEdit and re-point the document
' with Set_DocPath and Set_Title. The EG and EGRange dialogs also rewrite the shared
' mDoc.sWithourExt with a prefix before showing it.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------------------------
    ' EG.csv書き出し
    '----------------------------------------------------------------------------------------
    Private Sub SaveAs_EG_csv()
        ' Opens a save dialog for the EG result list and passes the chosen path to WriteEG_csv,
        ' showing a message only when that call returns 0.
        Dim dlg As New SaveFileDialog()
        Dim sTmp As String
        Dim msg As String
        dlg.Filter = "csvファイル|*.csv"
        dlg.Title = "EG.csv書き出し"
        dlg.RestoreDirectory = True
        dlg.OverwritePrompt = True
        dlg.CheckPathExists = True
        ' Makes the suggested name carry an "EG_" prefix, compared without regard to case. The
        ' change is stored back into mDoc.sWithourExt even if the dialog is later cancelled. A
        ' name of three characters or fewer is always prefixed, so "EG_" itself becomes "EG_EG_",
        ' while "eg_beam" (7 characters, prefix "EG_" after ToUpper) is left as it is.
        If 3 < Len(mDoc.sWithourExt) Then
            sTmp = mDoc.sWithourExt.Substring(0, 3)
            If sTmp.ToUpper <> "EG_" Then
                mDoc.sWithourExt = "EG_" & mDoc.sWithourExt
            End If
        Else
            mDoc.sWithourExt = "EG_" & mDoc.sWithourExt
        End If
        dlg.FileName = mDoc.sWithourExt
        ' Cancelling the dialog skips everything below and leaves the file system untouched.
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' ファイルのチェック
            If CheckFileUsing(dlg.FileName) Then
                ' CheckFileUsing returning True means the file is held elsewhere; the export stops
                ' here before WriteEG_csv can open it.
                msg = "プロセスはファイルにアクセスできません。別のプロセスが使用中です。"
                Windows.Forms.MessageBox.Show(msg, "EGリング検討ソフト", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' WriteEG_csv has already shown or logged its own error when it returns nonzero, so
            ' this simply leaves without the success message.
            If WriteEG_csv(dlg.FileName) <> 0 Then Exit Sub
            msg = "EG.csvを書き出しました。"
            MsgBox(msg, vbExclamation, "EG.csv書き出し")
            Exit Sub
        End If

    End Sub

    '----------------------------------------------------------------------------------------
    ' KAP.csv書き出し
    '----------------------------------------------------------------------------------------
    Private Sub SaveKAP_csv()


        ' Unlike the EG and EGRange dialogs, the suggested name is mDoc.sWithourExt unchanged,
        ' with no prefix added.
        Dim dlg As New SaveFileDialog()
        Dim msg As String
        dlg.Filter = "KAP.csvファイル|*.csv"
        dlg.Title = "別名で保存"
        dlg.RestoreDirectory = True
        dlg.OverwritePrompt = True
        dlg.CheckPathExists = True
        dlg.FileName = mDoc.sWithourExt
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' ファイルのチェック
            If CheckFileUsing(dlg.FileName) Then
                msg = "プロセスはファイルにアクセスできません。別のプロセスが使用中です。"
                Windows.Forms.MessageBox.Show(msg, "EGリング検討ソフト", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' WriteKAP_csv returns no status, so the success message follows whenever it returns
            ' without raising an exception.
            Call WriteKAP_csv(dlg.FileName)
            msg = "別名で保存しました。"
            MsgBox(msg, vbExclamation, "別名で保存")
        End If
    End Sub

    '----------------------------------------------------------------------------------------
    ' EG.csvの書き出し
    '----------------------------------------------------------------------------------------
    Private Function WriteEG_csv(ByVal sCSVFilaname As String) As Integer


        ' Holds one CSV row at a time; it is rebuilt from the ring's strCSV for each ring.
        Dim strText As String
        ' Starts as Nothing so the Finally block can tell whether the probe stream was ever
        ' created.
        Dim fs As FileStream = Nothing

        ' そのファイルを他のプロセスが使用していたら終了する
        Try
            ' A path that does not exist yet raises FileNotFoundException, which is passed over
            ' and writing goes on. Any other exception, a sharing violation included, stops the
            ' export.
            fs = New FileStream(sCSVFilaname, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
            ' 問題なくオープンできた場合は閉じる
            fs.Close()

        Catch ex As FileNotFoundException

        Catch ex As Exception

            ' In automatic mode the error goes into the mAuto.sLogText log, naming
            ' mAuto.sSave_csv_FileNmame, instead of a message box.
            If mAuto.bExecution = False Then
                MsgBox("ファイルの入出力でエラーが発生しました。" & vbCrLf & ex.Message)
            Else
                mAuto.sLogText = mAuto.sLogText & "// Err:" & mAuto.sSave_csv_FileNmame & " はファイルの入出力でエラーが発生しました。" & vbCrLf
            End If
            ' A return of -1 makes SaveAs_EG_csv stop without its success message. The success
            ' path has no Return and so yields the Integer default of 0.
            Return (-1)
        Finally
            ' 最後は、必ず nothing にする
            If fs IsNot Nothing Then
                ' On success the stream was already closed in the Try block; closing a FileStream
                ' a second time has no effect.
                fs.Close()
            End If
        End Try

        ' Opening with append set to False creates the file or truncates an existing one. Every
        ' line is written in Shift_JIS.
        Dim sw As New System.IO.StreamWriter(sCSVFilaname, False, System.Text.Encoding.GetEncoding("shift_jis"))
        Try
        ' The header line starts with whatever header text was loaded earlier and then appends
        ' this file's own column names, so the loaded text must end where a new column can begin.
        Dim sLoadKAP As String = mKAP.strLoadKAP

        '---ヘッダ
        mKAP.strLoadKAP = mKAP.strLoadKAP & "01_リングNo,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "02_リング型式,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "03_貫通孔径,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "04_判定結果,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "05_判定理由,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "06_Lh(リング位置),"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "07_S側OK範囲1,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "08_E側OK範囲1,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "09_S側OK範囲2,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "10_E側OK範囲2,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "11_S側OK範囲3,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "12_E側OK範囲3,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "13_上下リング位置,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "14_偏心上側OK範囲,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "15_偏心下側OK範囲,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "16_最小左右OK距離,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "17_最小上下OK距離,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "18_最小左右OK距離2,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "19_最小上下OK距離2,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "20_リング設置段,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "21_梁下孔径,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "egring_kapdata"
        ' The header is written as a single line with an explicit CRLF, matching the row
        ' terminator used below.
        sw.Write(mKAP.strLoadKAP)
        sw.Write(vbCrLf)
        ' The column names are for this file only; the header read from KAP.csv is kept as it was.
        mKAP.strLoadKAP = sLoadKAP

        '' リング移動判定
        Call Check_IdouJudge()

        ' CSVの書き出し
        Dim p, i, j As Short
        ' Check_IdouJudge has run before this loop, and each row reads the ring's fIdouJudge and
        ' fIdouJudge_S flags and offsets. With nHari or nRing at 0 the file holds only the header.
        For i = 1 To nHari

            For j = 1 To mHari(i).nRing

                ' 文字列の初期化
                strText = mHari(i).mRing(j).strCSV

                ' リングNO
                strText = strText & mHari(i).mRing(j).sRingNo


                ' The value returned for the ring's sDSizeNS selects which mZone entry supplies
                ' the OK ranges for this ring.
                p = Get_Katasiki(mHari(i).mRing(j).sDSizeNS)


                ' These are Strings, so the Ceiling and Floor results are converted to text on
                ' assignment; "---" or "" can then share the same columns.
                Dim ulh1, lseiu, leiu, lsoku, leoku, lhan, strE1, strE2 As String

                With mHari(i).mZone(p)
                    ' A zone with nNG of 0 yields numeric ranges. Any other nNG fills all eight
                    ' range columns with "---".
                    If .nNG = 0 Then
                        ' Each value is scaled by 1000. S-side bounds are rounded up and E-side
                        ' bounds down, so a written pair never widens: dLh1 = 1.2344 gives 1234.4,
                        ' which becomes 1235, and dLh2 = 2.5678 gives 2567.8, which becomes 2567.
                        ulh1 = Math.Ceiling(.dLh1 * 1000)

                        lseiu = Math.Floor(.dLh2 * 1000)

                        ' fDev sets how many of the three S/E range pairs are filled. A value of 2
                        ' fills all three, 1 fills the first two, and any other value fills only
                        ' the first, leaving the rest as empty fields.
                        Select Case .fDev
                            Case 2  ' 下偏心
                                leiu = Math.Ceiling(.dLh3 * 1000)
                                lsoku = Math.Floor(.dLh4 * 1000)
                                leoku = Math.Ceiling(.dLh5 * 1000)
                                lhan = Math.Floor(.dLh6 * 1000)
                            Case 1  ' 中央
                                leiu = Math.Ceiling(.dLh3 * 1000)
                                lsoku = Math.Floor(.dLh4 * 1000)
                                leoku = ""
                                lhan = ""
                            Case Else
                                leiu = ""
                                lsoku = ""
                                leoku = ""
                                lhan = ""
                        End Select


                        ' The upper and lower eccentric limits follow the same inward rounding:
                        ' the upper limit is rounded up and the lower limit down.
                        strE1 = Math.Ceiling(.dE1 * 1000)

                        strE2 = Math.Floor(.dE2 * 1000)
                    Else
                        ulh1 = "---"
                        lseiu = "---"
                        leiu = "---"
                        lsoku = "---"
                        leoku = "---"
                        lhan = "---"
                        strE1 = "---"
                        strE2 = "---"
                    End If
                End With


                ' リング型式
                strText = strText & "," & mHari(i).mRing(j).sDSizeNSF
                ' 貫通孔径
                strText = strText & "," & mHari(i).mRing(j).d * 1000
                ' 判定結果
                If mHari(i).mRing(j).sHantei = "OK" Then
                    ' An "OK" ring writes "OK" as the result and "-" as the reason. Any other
                    ' sHantei writes "NG" as the result and the sHantei text itself as the reason,
                    ' so "X" becomes ",NG,X".
                    strText = strText & "," & mHari(i).mRing(j).sHantei
                    ' 判定理由
                    strText = strText & ",-"
                Else
                    '判定理由
                    strText = strText & ",NG"
                    strText = strText & "," & mHari(i).mRing(j).sHantei
                End If

                'Lh(リング位置)
                strText = strText & "," & (mHari(i).mRing(j).Lh * 1000)
                'S側OK範囲1
                strText = strText & "," & ulh1
                'E側OK範囲1
                strText = strText & "," & lseiu
                'S側OK範囲2
                strText = strText & "," & leiu
                'E側OK範囲2
                strText = strText & "," & lsoku
                'S側OK範囲3
                strText = strText & "," & leoku
                'E側OK範囲3
                strText = strText & "," & lhan
                '上下リング位置
                strText = strText & "," & (mHari(i).mRing(j).E * 1000)
                '偏心上側OK範囲
                strText = strText & "," & strE1
                '偏心下側OK範囲
                strText = strText & "," & strE2

                ' Fills columns 16 and 17 from fIdouJudge. A value of 0 gives "-,-", 1 writes only
                ' dIdouX, 2 writes only dIdouY and 3 writes both. A zero offset is written as "-",
                ' and a value outside 0 to 3 adds no field.
                Select Case mHari(i).mRing(j).fIdouJudge
                    Case 0          ' 設定なし
                        strText = strText & ",-"
                        strText = strText & ",-"
                    Case 1          ' n段組延長
                        If mHari(i).mRing(j).dIdouX <> 0 Then
                            strText = strText & "," & mHari(i).mRing(j).dIdouX
                        Else
                            strText = strText & ",-"
                        End If
                        strText = strText & ",-"
                    Case 2          ' n段組ｽﾞﾚ
                        strText = strText & ",-"
                        ' Both eccentric limits being "---" means the zone had a nonzero nNG; the
                        ' vertical offset is then written as "-" whatever dIdouY holds.
                        If strE1 = "---" And strE2 = "---" Then
                            strText = strText & ",-"
                        Else
                            If mHari(i).mRing(j).dIdouY <> 0 Then
                                strText = strText & "," & mHari(i).mRing(j).dIdouY
                            Else
                                strText = strText & ",-"
                            End If
                        End If
                    Case 3          ' n段組
                        If mHari(i).mRing(j).dIdouX <> 0 Then
                            strText = strText & "," & mHari(i).mRing(j).dIdouX
                        Else
                            strText = strText & ",-"
                        End If
                        If strE1 = "---" And strE2 = "---" Then
                            strText = strText & ",-"
                        Else
                            If mHari(i).mRing(j).dIdouY <> 0 Then
                                strText = strText & "," & mHari(i).mRing(j).dIdouY
                            Else
                                strText = strText & ",-"
                            End If
                        End If
                End Select

                ' Fills columns 18 and 19 from fIdouJudge_S using the same codes. Unlike the block
                ' above, dIdouY_S is written even when the zone is NG.
                Select Case mHari(i).mRing(j).fIdouJudge_S
                    Case 0          ' 設定なし
                        strText = strText & ",-"
                        strText = strText & ",-"
                    Case 1          ' n段組延長
                        If mHari(i).mRing(j).dIdouX_S <> 0 Then
                            strText = strText & "," & mHari(i).mRing(j).dIdouX_S
                        Else
                            strText = strText & ",-"
                        End If
                        strText = strText & ",-"
                    Case 2          ' n段組ｽﾞﾚ
                        strText = strText & ",-"
                        If mHari(i).mRing(j).dIdouY_S <> 0 Then
                            strText = strText & "," & mHari(i).mRing(j).dIdouY_S
                        Else
                            strText = strText & ",-"
                        End If
                    Case 3          ' n段組
                        If mHari(i).mRing(j).dIdouX_S <> 0 Then
                            strText = strText & "," & mHari(i).mRing(j).dIdouX_S
                        Else
                            strText = strText & ",-"
                        End If
                        If mHari(i).mRing(j).dIdouY_S <> 0 Then
                            strText = strText & "," & mHari(i).mRing(j).dIdouY_S
                        Else
                            strText = strText & ",-"
                        End If
                End Select

                ' 段
                strText = strText & "," & mHari(i).mRing(j).nsDan

                ' 梁下孔径
                strText = strText & "," & mHari(i).mRing(j).dlHole

                ' Each row is ended with an explicit CRLF rather than WriteLine, so the line
                ' ending does not depend on the writer's NewLine setting.
                sw.Write(strText)
                sw.Write(vbCrLf)
            Next j
        Next i

        ' These steps run only after every row is written. An exception in the loop skips them,
        ' leaves the document's name and edit flag unchanged, and passes the exception on to the
        ' caller after the Finally block.
        mDoc.fEdit = False

        ' ドキュメントに名前を付ける
        Call Set_DocPath(sCSVFilaname)
        ' タイトル設定
        Call Set_Title()

        Finally
        ' Closing flushes the buffered text to disk and runs on success and on exceptions alike.
        sw.Close()
        End Try

    End Function

    '----------------------------------------------------------------------------------------
    ' KAP.csv書き出し
    '----------------------------------------------------------------------------------------
    Private Sub WriteKAP_csv(ByVal sCSVFilaname As String)

        ' Creates or overwrites the KAP file in Shift_JIS. No busy-file probe is done here;
        ' SaveKAP_csv relies on CheckFileUsing before calling.
        Dim sw As New System.IO.StreamWriter(sCSVFilaname, False, System.Text.Encoding.GetEncoding("shift_jis"))
        Try
        ' The loaded header text is extended with the 34 KAP columns plus the trailing fields; the
        ' original value is put back after the line is written.
        Dim sLoadKAP As String = mKAP.strLoadKAP
        '---ヘッダ
        mKAP.strLoadKAP = mKAP.strLoadKAP & "01_リングNO,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "02_梁IDNO,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "03_階,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "04_X通り,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "05_Y通り,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "06_梁符合,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "07_梁種別,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "08_中央梁サイズ,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "09_中央梁フランジF値,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "10_中央梁ウェブF値,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "11_S側端部梁サイズ,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "12_S側端部梁フランジF値,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "13_S側端部梁ウェブF値,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "14_E側端部梁サイズ,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "15_E側端部梁フランジF値,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "16_E側端部梁ウェブF値,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "17_接合部形式,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "18_L（スパン寸法，柱心からの寸法）,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "19_LH（リング位置，通り心からの寸法）,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "20_S側柱外寸,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "21_E側柱外寸,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "22_S側ハンチ寸法,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "23_E側ハンチ寸法,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "24_S側継手位置,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "25_E側継手位置,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "26_貫通孔径,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "27_上下リング位置（梁天からの下がり）,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "28_床荷重,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "29_負担幅,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "30_S側QL,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "31_E側QL,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "32_S側梁幅,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "33_E側梁幅,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "34_軸力梁,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "物件名,"
        mKAP.strLoadKAP = mKAP.strLoadKAP & "テスト,"
        ' The header ends with "kap_data" and no comma, while each row ends with the axial-force
        ' value. The field counts of header and rows therefore match only when the loaded header
        ' text and strCSV contribute matching numbers of fields.
        mKAP.strLoadKAP = mKAP.strLoadKAP & "kap_data"

        sw.Write(mKAP.strLoadKAP)
        sw.Write(vbCrLf)
        ' Restoring the loaded text keeps repeated exports from piling one header onto the next.
        mKAP.strLoadKAP = sLoadKAP

        ' CSVの書き出し
        Dim strText As String
        Dim i, j As Short
        Dim sIDNO, sFL, stX, stY, sSign, sSyubetu, sMHariSize, MFf, MFw, sLHariSize, LFf, LFw As String
        Dim sRHariSize, RFf, RFw, sL, sLH1, sLH2, sLH3, sLH4, sLH5, sLH6 As String
        Dim strWKA, sgL, segL, srHoru, serHoru As String
        Dim strWKB, strWKC As String
        Dim nSetugou As Short

        ' Beam-level fields are copied once per beam and repeated on every ring row of that beam;
        ' only sRingNo, Lh, d and E change between rows.
        For i = 1 To nHari

            ' 梁情報の書き出し
            With mHari(i).inH
                sIDNO = .sIDNO
                sFL = .sFL
                stX = .stX
                stY = .stY
                sSign = .sSign
                ' indexSyubetu 1 is written as "B", 2 as "CG", and every other value, 0 included,
                ' as "G".
                Select Case .indexSyubetu
                    Case 1
                        sSyubetu = "B"
                    Case 2
                        sSyubetu = "CG"
                    Case Else
                        sSyubetu = "G"
                End Select
                sMHariSize = .sMHariSize
                MFf = .MFf
                MFw = .MFw
                sLHariSize = .sLHariSize
                LFf = .LFf
                LFw = .LFw
                sRHariSize = .sRHariSize
                RFf = .RFf
                RFw = .RFw
                ' The dimension fields are converted to text on assignment and written without
                ' scaling, unlike Lh, d and E, which are multiplied by 1000 below.
                sL = .iLS
                sLH1 = .iL1
                sLH2 = .iL2
                sLH3 = .iL3
                sLH4 = .iL4
                sLH5 = .iL5
                sLH6 = .iL6
                ' Column order differs from the variable names. srHoru holds the floor load and
                ' segL the width, both multiplied by 1000. sgL and serHoru hold the S and E QL,
                ' and strWKA, strWKB and strWKC hold the S width, E width and axial force, all
                ' written as stored.
                srHoru = .dW1_Yukakajyuu * 1000
                segL = .dW1_Futanhaba * 1000
                sgL = .dW4_LQL
                serHoru = .dW4_RQL
                strWKA = .dLHariHaba
                strWKB = .dRHariHaba
                strWKC = .dJikuForce
                nSetugou = .nSetugou
            End With


            '
            For j = 1 To mHari(i).nRing

                ' 文字列の初期化
                strText = mHari(i).mRing(j).strCSV

                ' リングNO
                strText = strText & mHari(i).mRing(j).sRingNo

                ' 梁IDNO
                strText = strText & "," & sIDNO
                ' 階（はり適用連番）
                strText = strText & "," & sFL

                ' Ｘ
                strText = strText & "," & stX
                ' Ｙ
                strText = strText & "," & stY
                ' 梁符合
                strText = strText & "," & sSign
                ' 梁種別
                strText = strText & "," & sSyubetu
                ' 中央梁サイズ
                strText = strText & "," & sMHariSize
                ' 中央梁Ｆ値フランジ
                strText = strText & "," & MFf
                ' 中央梁Ｆ値ウェブ
                strText = strText & "," & MFw
                ' Ｓ側梁サイズ
                strText = strText & "," & sLHariSize
                ' Ｓ側梁Ｆ値フランジ
                strText = strText & "," & LFf
                ' Ｓ側梁Ｆ値ウェブ
                strText = strText & "," & LFw
                ' Ｅ側梁サイズ
                strText = strText & "," & sRHariSize
                ' Ｅ側梁Ｆ値フランジ
                strText = strText & "," & RFf
                ' Ｅ側梁Ｆ値ウェブ
                strText = strText & "," & RFw
                ' 接合部形式
                Select Case nSetugou
                    ' The 20 joint types collapse into the codes 1 to 6 that Load_KAP_csv reads,
                    ' and the upper/lower splice distinction is dropped: 0–3 give 1, 4–7 give 2,
                    ' 8–11 give 3, 12–15 give 4, 16–17 give 5, and 18–19 give 6.
                    Case 0
                        strText = strText & ",1"             ' 片開先_下継手
                    Case 1, 2, 3
                        strText = strText & ",1"                     '' 片開先_上継手
                    Case 4
                        strText = strText & ",2"             ' 下段フラットバー形式2_下継手
                    Case 5, 6, 7
                        strText = strText & ",2"                     '' 下段フラットバー形式2_上継手
                    Case 8
                        strText = strText & ",3"             ' 中段フラットバー形式2_下継手
                    Case 9, 10, 11
                        strText = strText & ",3"                     '' 中段フラットバー形式2_上継手
                    Case 12
                        strText = strText & ",4"             ' 上段フラットバー形式2_下継手
                    Case 13, 14, 15
                        strText = strText & ",4"                     '' 上段フラットバー形式2_上継手
                    Case 16
                        strText = strText & ",5"             ' 下段フラットバー形式1_下継手
                    Case 17
                        strText = strText & ",5"                     '' 下段フラットバー形式1_上継手
                    Case 18
                        strText = strText & ",6"             ' 上段フラットバー形式1_下継手
                    Case 19
                        strText = strText & ",6"                     '' 上段フラットバー形式1_上継手
                End Select

                'L（スパン寸法，柱心からの寸法）
                strText = strText & "," & sL

                'LH（リング位置，通り心からの寸法）
                strText = strText & "," & (mHari(i).mRing(j).Lh * 1000)

                ' S側柱外寸
                strText = strText & "," & sLH1
                ' E側柱外寸
                strText = strText & "," & sLH2
                ' S側ハンチ寸法
                strText = strText & "," & sLH3
                ' E側ハンチ寸法
                strText = strText & "," & sLH4
                ' S側継手位置
                strText = strText & "," & sLH5
                ' E側継手位置
                strText = strText & "," & sLH6

                ' 貫通孔径
                strText = strText & "," & (mHari(i).mRing(j).d * 1000)
                ' 上下リング位置（梁天からの下がり）
                strText = strText & "," & (mHari(i).mRing(j).E * 1000)
                ' 床荷重
                strText = strText & "," & srHoru
                ' 負担幅
                strText = strText & "," & segL
                ' S側QL
                strText = strText & "," & sgL
                ' E側QL
                strText = strText & "," & serHoru
                ' S側梁幅
                strText = strText & "," & strWKA
                ' E側梁幅
                strText = strText & "," & strWKB
                ' 軸力梁
                strText = strText & "," & strWKC

                ' Rows use the same explicit CRLF as the header line.
                sw.Write(strText)
                sw.Write(vbCrLf)
            Next j
        Next i






        ' As in WriteEG_csv, the edit flag and document path change only after a complete write,
        ' so an exception leaves the document still pointing at its earlier file.
        mDoc.fEdit = False

        ' ドキュメントに名前を付ける
        Call Set_DocPath(sCSVFilaname)
        ' タイトル設定
        Call Set_Title()

        Finally
        ' The Finally block closes the writer even when building a row throws.
        sw.Close()
        End Try

    End Sub

    '----------------------------------------------------------------------------------------
    ' EGRange.csv書き出し
    '----------------------------------------------------------------------------------------
    Private Sub SaveAs_EGRange_csv()
        ' Same dialog flow as SaveAs_EG_csv, but for the range export handled by WriteEGRange_csv.
        Dim dlg As New SaveFileDialog()
        Dim sTmp As String
        Dim msg As String
        dlg.Filter = "csvファイル|*.csv"
        dlg.Title = "EGRange.csv書き出し"
        dlg.RestoreDirectory = True
        dlg.OverwritePrompt = True
        dlg.CheckPathExists = True
        ' Applies an "EGRange_" prefix by the same rule, compared without regard to case. A name
        ' of eight characters or fewer is always prefixed, so "EGRange_" becomes
        ' "EGRange_EGRange_", while "egrange_A1" is kept.
        If 8 < Len(mDoc.sWithourExt) Then
            sTmp = mDoc.sWithourExt.Substring(0, 8)
            If sTmp.ToUpper <> "EGRANGE_" Then
                mDoc.sWithourExt = "EGRange_" & mDoc.sWithourExt
            End If
        Else
            mDoc.sWithourExt = "EGRange_" & mDoc.sWithourExt
        End If
        dlg.FileName = mDoc.sWithourExt
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' ファイルのチェック
            If CheckFileUsing(dlg.FileName) Then
                msg = "プロセスはファイルにアクセスできません。別のプロセスが使用中です。"
                Windows.Forms.MessageBox.Show(msg, "EGリング検討ソフト", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' A nonzero result from WriteEGRange_csv ends the routine without the success message.
            If WriteEGRange_csv(dlg.FileName) <> 0 Then Exit Sub
            msg = "EGRange.csvを書き出しました。"
            MsgBox(msg, vbExclamation, "EGRange.csv書き出し")
            Exit Sub
        End If

    End Sub

End Class
