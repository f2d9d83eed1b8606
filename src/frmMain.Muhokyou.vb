' Manages the form's classification data (区分設定) and exports ring reinforcement results to CSV.
' Make_FirstMuList builds one entry for each distinct sign and FL pair found in the mHari beams
' and seeds that entry's ratio values. The cancel handler clears the classification flags, then
' redraws and recalculates, and Set_Menu_Muhokyou keeps the menu in step with the flag. The CSV
' export loads the ring CSV through Open_RINGCSV_csv, copies each ring's judgements and dimensions
' into fixed columns of mRCSV with Set_RingCSV_Res, and then WriteRingCSV_csv writes every field
' quoted in Shift_JIS. Logout overwrites a registry value under the current user and hides the
' logout menu.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices.Marshal
Imports System.IO.File
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windowsフォームデザイナで生成されたコードを表すために追加されたアイテム"

#End Region

#Region "区分設定関連ルーチン"
    ''' <summary>
    ''' 初期値のセット（区分設定時に計算されない値）
    ''' </summary>
    Private Sub Make_FirstMuList()
        ' The count is reset so the list is rebuilt from scratch. Entries live at indexes 1 to
        ' nMu, and index 0 is never filled.
        mMuhokyou.nMu = 0

        For i As Integer = 1 To nHari
            Dim sWord As String
            Dim sFL As String
            Dim sSetu As String
            Dim nSetu As Short
            Dim nSyu As Short
            Dim bExist As Integer

            sWord = Get_Sign(mHari(i).inH.sSign)
            sFL = mHari(i).inH.sFL
            sSetu = mHari(i).inH.sSetugou
            nSetu = mHari(i).inH.nSetugou
            nSyu = mHari(i).inH.indexSyubetu

            ' This is a linear search of the entries built so far. A sign and FL pair already
            ' present is skipped, so the first beam with that pair supplies the joint and type
            ' values.
            bExist = 0
            For k As Integer = 1 To mMuhokyou.nMu
                If mMuhokyou.mMuList(k).sMuSign = sWord AndAlso mMuhokyou.mMuList(k).sMuFL = sFL Then
                    bExist = 1
                    Exit For
                End If
            Next

            If bExist = 0 Then
                mMuhokyou.nMu = mMuhokyou.nMu + 1
                ' The array grows by one and keeps earlier entries, so its upper bound always
                ' equals nMu.
                ReDim Preserve mMuhokyou.mMuList(mMuhokyou.nMu)
                With mMuhokyou.mMuList(mMuhokyou.nMu)
                    .sMuSign = sWord
                    .sMuFL = sFL
                    .sMuSetugou_19 = sSetu
                    .nMuSetugou_19 = nSetu
                    .nMuSyubetu_3 = nSyu

                    ' The ratio table below is chosen from this result.
                    .ret_Setugou_6 = fn_nMuSetugou_6(.nMuSyubetu_3, .nMuSetugou_19)

                    .sMuHokyouType_AK = "－"

                    ' Cases 0 and 3 both give 0.5/0.15/0.1, cases 1 and 4 give 0.4/0.2/0.4, and
                    ' cases 2 and 5 give 0.4/0.3/0. Any result outside 0 to 6 matches no case and
                    ' leaves nR1 to nR3 unset.
                    Select Case .ret_Setugou_6
                        Case 0
                            .nR1 = 0.5#
                            .nR2 = 0.15
                            .nR3 = 0.1
                        Case 1
                            .nR1 = 0.4
                            .nR2 = 0.2
                            .nR3 = 0.4
                        Case 2
                            .nR1 = 0.4
                            .nR2 = 0.3
                            .nR3 = 0
                        Case 3
                            .nR1 = 0.5
                            .nR2 = 0.15
                            .nR3 = 0.1
                        Case 4
                            .nR1 = 0.4
                            .nR2 = 0.2
                            .nR3 = 0.4
                        Case 5
                            .nR1 = 0.4
                            .nR2 = 0.3
                            .nR3 = 0
                        Case 6
                            .nR1 = 0.5
                            .nR2 = 0.5
                            .nR3 = 0
                    End Select
                End With

            End If
        Next
    End Sub


    Private Sub tsmDeMuhokyou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeMuhokyou.Click

        Dim sMsg As String
        Dim ivch As Integer

        sMsg = "区分設定を解除します。"
        sMsg = sMsg & vbCr & "現在設定されている情報はクリアされます。"
        sMsg = sMsg & vbCr & "よろしいですか？"
        ivch = MsgBox(sMsg, vbQuestion + vbYesNo, "区分設定解除")
        ' Only Yes goes on; No leaves both flags and the menu unchanged.
        Select Case ivch
            Case vbYes
                ' Both flags are cleared before Show_Hari and Calc_AllHari2 run, so the redraw and
                ' the recalculation see no classification.
                mMuhokyou.fSetFirstMuList = False
                mMuhokyou.fSetMuhokyou = False
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                Set_Muhokyou_Btn()
                Call Show_Hari(True)
                Call Calc_AllHari2()
                Me.Cursor = System.Windows.Forms.Cursors.Default
                'Menu
                tsmMuhokyou.Text = "区分設定(&C)"
                tsmDeMuhokyou.Visible = False
            Case Else
                Exit Sub
        End Select

    End Sub
#End Region


    Private Sub tsmOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOption.Click

    End Sub



    Private Sub Set_Menu_Muhokyou()
        ' When the flag is set, the menu offers to change the setting and shows the cancel item;
        ' otherwise it offers the initial setting and hides cancel.
        If mMuhokyou.fSetMuhokyou = True Then
            tsmMuhokyou.Text = "区分設定変更(&C)"
            tsmDeMuhokyou.Visible = True
        Else
            tsmMuhokyou.Text = "区分設定(&C)"
            tsmDeMuhokyou.Visible = False
        End If
    End Sub

    Private Sub tsmLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLogout.Click

        'ユーザー情報
        Dim sSection As String = ""   'ログインセクション名レジストリ用
        Dim regKey64 As Microsoft.Win32.RegistryKey
        Dim userKey As Microsoft.Win32.RegistryKey


        '１　レジストリオープン
        regKey64 = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.CurrentUser, Microsoft.Win32.RegistryView.Registry64)
        ' CreateSubKey opens the key if it exists and creates it otherwise, in the 64-bit view of
        ' the current user hive whatever the process bitness.
        userKey = regKey64.CreateSubKey("Software\" & sLoginSection)


        '５　解除情報フラグオフ
        userKey.SetValue("ReleaseKey", "")
        ' ReleaseKey has just been overwritten in the registry, and the in-memory login flag is
        ' cleared to match.
        mMuhokyou.fLogin = 0
        '６　レジストリクローズ
        userKey.Close()
        regKey64.Close()

        ' The logout item and its separator are hidden together.
        tsmLogout.Visible = False
        tsmSep1.Visible = False

    End Sub

#Region "リングCSV_csv書き出し"
    Private Sub tsmWriteCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmWriteCSV.Click

        ' A nonzero result from loading the ring CSV stops the export, because Set_RingCSV_Res
        ' fills rows of mRCSV that this load provides.
        If Open_RINGCSV_csv() <> 0 Then Exit Sub
        Dim svch As Integer
        Dim sRINGCSV_File As String
        Dim sMsg As String
        ' The output sits beside the source CSV with "_EG" added, so a base name of ring gives
        ' ring_EG.csv in the same folder.
        sRINGCSV_File = mDoc.sRingCSV_DirectoryName & "\" & mDoc.sRingCSV_WithourExt & "_EG.csv"

        If CheckFileUsing(sRINGCSV_File) = True Then
            sMsg = "書き出しファイルにアクセスできません。別のプロセスが使用中です。"
            sMsg = sMsg & vbCr & "[" & sRINGCSV_File & "]"
            MessageBox.Show(sMsg, "リング補強CSV書き出し", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Results are merged into mRCSV only after the file check passes.
        Set_RingCSV_Res()

        Call WriteRingCSV_csv(sRINGCSV_File)
        sMsg = "リング補強CSVを書き出しました。"
        svch = MsgBox(sMsg, vbExclamation, "リング補強CSV書き出し")

    End Sub

    Private Sub Set_RingCSV_Res()
        Dim lRow As Integer
        Const UPPER_58 = 4
        ' lRow is incremented before its first use, so results start at row 5 and rows up to 4 are
        ' never touched. Each ring takes the next row, beam by beam, so the row order in mRCSV
        ' must match the ring order in mHari.
        lRow = UPPER_58

        For i As Integer = 1 To nHari
            Dim dR As Double
            Dim dP As Double
            Dim dTw As Double
            ' tw is scaled by 1000 to match dTd * 1000 in the column 71 calculation.
            dTw = mHari(i).tw * 1000

            For r As Integer = 1 To mHari(i).nRing
                lRow = lRow + 1


                With mHari(i).mRing(r)

                    'ＥＧ補強区分
                    Select Case .J06_E_NG
                        Case "OK"
                            mRCSV.mLine(lRow).mStr(61) = "OK"
                        Case "-"
                        Case Else
                            mRCSV.mLine(lRow).mStr(61) = "NG"
                    End Select
                    'ＬＨ区分
                    Select Case .J07_LH_NG
                        Case "OK"
                            mRCSV.mLine(lRow).mStr(62) = "OK"
                        Case "-"
                        Case Else
                            mRCSV.mLine(lRow).mStr(62) = "NG"
                    End Select
                    'Ｐ補強区分
                    Select Case .J09_P_NG
                        Case "OK"
                            mRCSV.mLine(lRow).mStr(63) = "OK"
                        Case "-"
                        Case Else
                            mRCSV.mLine(lRow).mStr(63) = "NG"
                    End Select
                    'Ｎ補強区分
                    If .J12_N_NG <> "" Then
                        Select Case .J12_N_NG
                            Case "OK"
                                mRCSV.mLine(lRow).mStr(64) = "OK"
                            Case "-"
                            Case Else
                                mRCSV.mLine(lRow).mStr(64) = "NG"
                        End Select
                    End If
                    'ＥＧサイズ
                    mRCSV.mLine(lRow).mStr(69) = .sDSizeNS
                    '外径（グラウト孔なし）
                    If .dOutD > 0 Then
                        ' Only a positive diameter is written; zero or a negative value leaves the
                        ' cell as loaded.
                        mRCSV.mLine(lRow).mStr(70) = .dOutD * 1000

                    End If
                    '内空間外径
                    If .dTd > 0 Then
                        ' Example: naDan 3 and nsDan 1 give dR = 18. With dTd 0.3 and tw 0.009, dP
                        ' = 300 - 18 - 9 = 273.
                        dR = 6 * (.naDan - .nsDan + 1)
                        dP = .dTd * 1000 - dR - dTw

                        ' The larger value is written, so dR is a floor. In the example above 273
                        ' is written, but if dTd were 0.02, dP would be -7 and 18 would be written
                        ' instead.
                        If dR > dP Then
                            mRCSV.mLine(lRow).mStr(71) = dR
                        Else
                            mRCSV.mLine(lRow).mStr(71) = dP
                        End If
                    End If

                End With

            Next
        Next

    End Sub
#End Region

    Private Sub Save_Ring_csv()
        Dim sMsg As String
        Dim mych As Integer
        ' The dialog suggests the base name without extension and asks before overwriting an
        ' existing file.
        Dim sf As SaveFileDialog = New SaveFileDialog()
        With sf
            .Filter = "csvファイル|*.csv"
            .Title = "リング補強CSV書き出し"
            .RestoreDirectory = True
            .OverwritePrompt = True
            .CheckPathExists = True

            .FileName = mDoc.sRingCSV_WithourExt

        End With
        If sf.ShowDialog() = DialogResult.OK Then
            If CheckFileUsing(sf.FileName) = True Then
                sMsg = "プロセスはファイルにアクセスできません。別のプロセスが使用中です。"
                MessageBox.Show(sMsg, "EGリング検討ソフト", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Output goes through WriteRingCSV_csv_test. Unlike tsmWriteCSV_Click, this routine
            ' calls neither Open_RINGCSV_csv nor Set_RingCSV_Res.
            Call WriteRingCSV_csv_test(sf.FileName)
            sMsg = "リング補強CSVを書き出しました。"
            mych = MsgBox(sMsg, vbExclamation, "リング補強CSV書き出し")

        End If
    End Sub

    Private Sub WriteRingCSV_csv(sRingCSVFilaname As String)                          'リングCSV_csv書き出し
        Dim cDT As DateTime = DateTime.Now
        ' The file is overwritten, not appended, in Shift_JIS. The Finally block closes the writer
        ' even if writing throws.
        Dim sw As New System.IO.StreamWriter(sRingCSVFilaname, False, System.Text.Encoding.GetEncoding("shift_jis"))
        Try
        Dim i As Short
        'RINGCSV内のLINE数
        For aline As Integer = 1 To mRCSV.nLine - 1
            Dim sWork As String = mRCSV.mLine(aline).mStr(0)
            For i = 1 To mRCSV.mLine(aline).nStr
                sWork = sWork & "," & mRCSV.mLine(aline).mStr(i)
            Next
            ' Every comma becomes quote-comma-quote, and the line is then wrapped in quotes, so
            ' the fields A,B,C become "A","B","C".
            sWork = Chr(34) & sWork.Replace(",", Chr(34) & "," & Chr(34))
            sWork = sWork & Chr(34)
            sw.Write(sWork & vbCrLf)
        Next
        Finally
        sw.Close()
        End Try
    End Sub




End Class
