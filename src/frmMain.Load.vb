' Startup handler for the main form. It fills two mirrored sixteen-entry value tables, sets
' default beam input, loads path, ini and login state, and reads thirty-two catalogue names from
' an ini file. With two or more command-line arguments it runs as a batch job instead of opening
' the window. That job parses prefixed arguments, derives default output and log paths from the
' input csv, and logs the applicability settings. It then loads and calculates the csv, writes
' csv, egd or a printed report by type, saves a Shift_JIS log and ends the process. Otherwise it
' locks the grids, shows a modal dialog, seeds one empty beam and refreshes buttons and title.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim buf As New Text.StringBuilder(256)

        ' DD100 and DD750 hold the same sixteen values in opposite order, so DD100(i) equals
        ' DD750(15 - i); for example DD100(4) and DD750(11) are both 200. Steps are 25 up to 200
        ' and 50 after it. The 0 to 15 index range matches the one logged below for idxMind and
        ' idxMaxd.
        DD100 = New Double(15) {}
        DD750 = New Double(15) {}
        DD100(0) = 100
        DD100(1) = 125
        DD100(2) = 150
        DD100(3) = 175
        DD100(4) = 200
        DD100(5) = 250
        DD100(6) = 300
        DD100(7) = 350
        DD100(8) = 400
        DD100(9) = 450
        DD100(10) = 500
        DD100(11) = 550
        DD100(12) = 600
        DD100(13) = 650
        DD100(14) = 700
        DD100(15) = 750
        DD750(0) = 750
        DD750(1) = 700
        DD750(2) = 650
        DD750(3) = 600
        DD750(4) = 550
        DD750(5) = 500
        DD750(6) = 450
        DD750(7) = 400
        DD750(8) = 350
        DD750(9) = 300
        DD750(10) = 250
        DD750(11) = 200
        DD750(12) = 175
        DD750(13) = 150
        DD750(14) = 125
        DD750(15) = 100

        ' ReDim without Preserve gives twelve fresh elements, indices 0 to 11, discarding any
        ' earlier contents.
        ReDim mMuhokyou.mHokyouType(11)
        mINP.inH.dW2_Tairyoku = 100
        mINP.inH.dW3_Tawami = 300
        ' A new beam (Hari_Add) starts from mINP.inH: frmInpHari parses all three size labels and
        ' divides by the span as soon as it opens, so these must not be blank or zero; the strengths
        ' are one that its F combos offer, so a beam checked as it opens is checked with it.
        mINP.inH.sMHariSize = "H-400x200x8x13" : mINP.inH.sMFillet = "13"
        ' The left and right sections copy the middle size and fillet, so all three labels parse
        ' as the same section from the start.
        mINP.inH.sLHariSize = mINP.inH.sMHariSize : mINP.inH.sLFillet = mINP.inH.sMFillet
        mINP.inH.sRHariSize = mINP.inH.sMHariSize : mINP.inH.sRFillet = mINP.inH.sMFillet
        mINP.inH.iLS = 8400
        ' All six strengths start equal at 325 for the middle, left and right sets.
        mINP.inH.MFw = 325 : mINP.inH.LFw = 325 : mINP.inH.RFw = 325
        mINP.inH.MFf = 325 : mINP.inH.LFf = 325 : mINP.inH.RFf = 325

        frmRegion.Set_Default()

        ' ログインチェック
        get_DBPath()
        Load_Ini()

        ' Only a return of -1 shows the separator and the logout item; any other value hides both.
        Dim nRet As Integer = Check_Login()
        If nRet = -1 Then
            Me.tsmSep1.Visible = True
            Me.tsmLogout.Visible = True
        Else
            Me.tsmSep1.Visible = False
            Me.tsmLogout.Visible = False
        End If

        ' Only a value of exactly 1 shows the label with its text; any other value clears and
        ' hides it.
        If mKankyou.nOptionON = 1 Then
            Me.tslUraOption.Text = "裏オプションON"
            Me.tslUraOption.Visible = True
        Else
            Me.tslUraOption.Text = ""
            Me.tslUraOption.Visible = False
        End If

        ' inifileから一覧取得
        For i As Int16 = 1 To 32
            ' Reads keys EG_RING_01 to EG_RING_32 (Format pads to two digits) from section LIST of
            ' the file named by sEG_RING203_Name into sKatasiki(1) to sKatasiki(32). Index 0 is
            ' not written here. A missing key yields "default", and the builder's 256-character
            ' capacity bounds each value read.
            Dim Ret As Integer = GetPrivateProfileString("LIST", "EG_RING_" & Format(i, "00"), "default", buf, buf.Capacity, sEG_RING203_Name)
            sKatasiki(i) = buf.ToString
        Next

        Get_DefF()

        ' コマンドライン引数取得
        Dim args() As String
        ' Index starts at -1, so after the loop it is the argument count minus one and args stays
        ' Nothing when there are none. CommandLineArgs excludes the executable itself, so Index >=
        ' 1 means two or more real arguments.
        Dim Index As Int16 = -1

        For Each itm As String In My.Application.CommandLineArgs
            Index += 1
            ReDim Preserve args(Index)
            args(Index) = itm
        Next

        ' A single argument does not start batch mode; it falls through to the normal window
        ' start.
        If Index >= 1 Then
            mAuto.bExecution = True

            For i As Int16 = 0 To Index
                ' Arguments of two characters or fewer, and unknown prefixes, are ignored. Each
                ' prefix is matched in either case, and a repeated prefix keeps its last value.
                If Len(args(i)) > 2 Then
                    Select Case args(i).Substring(0, 2)
                        Case "t/", "T/"
                            ' Val reads the leading number, so "t/4" gives 4 and selects the
                            ' KAP.csv csv-plus-egd branch; text with no leading digits gives 0.
                            mAuto.nType = Val(args(i).Substring(2, Len(args(i)) - 2))
                        Case "o/", "O/"
                            mAuto.sOpen_csv_FileNmame = args(i).Substring(2, Len(args(i)) - 2)
                        Case "s/", "S/"
                            mAuto.sSave_csv_FileNmame = args(i).Substring(2, Len(args(i)) - 2)
                        Case "i/", "I/"
                            mAuto.sIniFileName = args(i).Substring(2, Len(args(i)) - 2)
                        Case "l/", "L/"
                            mAuto.sLogFileName = args(i).Substring(2, Len(args(i)) - 2)
                    End Select
                End If
            Next

            If mAuto.sSave_csv_FileNmame = "" Then mAuto.sSave_csv_FileNmame = System.IO.Path.GetDirectoryName(mAuto.sOpen_csv_FileNmame) & "\" & System.IO.Path.GetFileNameWithoutExtension(mAuto.sOpen_csv_FileNmame) & "_EG.csv"
            mAuto.sSave_egd_FileNmame = System.IO.Path.GetDirectoryName(mAuto.sSave_csv_FileNmame) & "\" & System.IO.Path.GetFileNameWithoutExtension(mAuto.sSave_csv_FileNmame) & ".egd"
            ' Without an i/ argument, the applicability settings come from sInifileName.
            If mAuto.sIniFileName = "" Then mAuto.sIniFileName = sInifileName
            If mAuto.sLogFileName = "" Then mAuto.sLogFileName = System.IO.Path.GetDirectoryName(mAuto.sOpen_csv_FileNmame) & "\" & System.IO.Path.GetFileNameWithoutExtension(mAuto.sOpen_csv_FileNmame) & ".log"

            mAuto.fErr = False

            ' The log is built in memory and written to disk only at ERR_RETURN, which every batch
            ' path reaches.
            mAuto.sLogText = "[LOG]" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "起動時刻=" & Date.Now & vbCrLf
            ' An nType outside 0 to 5 adds no description line and matches no processing case, so
            ' that run only writes the log.
            Select Case mAuto.nType
                Case 0
                    mAuto.sLogText = mAuto.sLogText & "処理内容=KAP.csvを読み込み、csvに書き出す" & vbCrLf
                Case 1
                    mAuto.sLogText = mAuto.sLogText & "処理内容=KAPRange.csvを読み込み、csvに書き出す" & vbCrLf
                Case 2
                    mAuto.sLogText = mAuto.sLogText & "処理内容=KAP.csvを読み込み、検討書を出力する" & vbCrLf
                Case 3
                    mAuto.sLogText = mAuto.sLogText & "処理内容=KAPRange.csvを読み込み、検討書を出力する" & vbCrLf
                Case 4
                    mAuto.sLogText = mAuto.sLogText & "処理内容=KAP.csvを読み込み、csv、egdに書き出す" & vbCrLf
                Case 5
                    mAuto.sLogText = mAuto.sLogText & "処理内容=KAPRange.csvを読み込み、csv、egdに書き出す" & vbCrLf
            End Select
            mAuto.sLogText = mAuto.sLogText & "読み込み=" & mAuto.sOpen_csv_FileNmame & vbCrLf
            Select Case mAuto.nType
                Case 0, 1
                    mAuto.sLogText = mAuto.sLogText & "書き出し=" & mAuto.sSave_csv_FileNmame & vbCrLf
                Case 4, 5
                    mAuto.sLogText = mAuto.sLogText & "書き出し=" & mAuto.sSave_csv_FileNmame & vbCrLf
                    mAuto.sLogText = mAuto.sLogText & "egd保存=" & mAuto.sSave_egd_FileNmame & vbCrLf
            End Select
            mAuto.sLogText = mAuto.sLogText & "適用範囲ini=" & mAuto.sIniFileName & vbCrLf

            ' Settings are loaded from the chosen ini first, so each logged line shows the value
            ' actually in effect, followed by its description.
            Load_Tekiyou(mAuto.sIniFileName)
            mAuto.sLogText = mAuto.sLogText & "// chkFA=" & mTeki.nchkFA & vbTab & "「ウェブ幅厚比 FA」のチェック 1=有 0=無" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// chkFB=" & mTeki.nchkFB & vbTab & "「ウェブ幅厚比 FB」のチェック 1=有 0=無" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// chkFC=" & mTeki.nchkFC & vbTab & "「ウェブ幅厚比 FC」のチェック 1=有 0=無" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// chkFD=" & mTeki.nchkFD & vbTab & "「ウェブ幅厚比 FD」のチェック 1=有 0=無" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// idxMind=" & mTeki.nindexd100 & vbTab & "最小貫通孔径 0～15（整数）" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// idxMaxd=" & mTeki.nindexd750 & vbTab & "最大貫通孔径 0～15（整数）" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// MAXD=" & mTeki.dD_1500 & vbTab & "最大梁せい 100≦値≦1500" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// d_2D=" & mTeki.n2D & vbTab & "貫通孔径の分子 整数" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// d_D3=" & mTeki.nD3 & vbTab & "貫通孔径の分母 整数" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// SOSEIN=" & mTeki.nSoseiN & vbTab & "塑性化領域への貫通孔設置数 整数" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// P=" & mTeki.dP_075 & vbTab & "孔の最小ピッチ 値×(d1+d2)以上 実数" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// chkP075=" & mTeki.nchkP075 & vbTab & "「かつ D の小さい方以上」のチェック 1=有 0=無" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// PP=" & mTeki.dPP_30 & vbTab & "リング間距離 実数" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// SOSEIL=" & mTeki.dSoseiL_01 & vbTab & "L0による塑性化領域の範囲 値×L0 実数" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// SOSEID=" & mTeki.dSoseiD_2 & vbTab & "Dによる塑性化領域の範囲 値×D 実数" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// chkSOSEIL=" & mTeki.nchkSoseiL & vbTab & "「塑性化領域の範囲 L0」のチェック 1=有 0=無" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// chkSOSEID=" & mTeki.nchkSoseiD & vbTab & "「塑性化領域の範囲 D」のチェック 1=有 0=無" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// chkG_7D18_D2=" & mTeki.nchkG_7D18_D2 & vbTab & "「塑性化領域外を [ e ≦ 7D/18-d/2 ] とする」のチェック 1=有 0=無" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// chkB_7D18_D2=" & mTeki.nchkB_7D18_D2 & vbTab & "「小梁を [ e ≦ 7D/18-d/2 ] とする チェック」のチェック 1=有 0=無" & vbCrLf
            '追加 2021.9.25
            mAuto.sLogText = mAuto.sLogText & "// WARIMASIMP=" & mTeki.dWarimasiMp & vbTab & "Mp割増 値×Mp 実数" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// chkNOMP=" & mTeki.nchkNoMp & vbTab & "「終局応力を検討しない」のチェック 1=有 0=無" & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "// chkNOWEB=" & mTeki.nchkNoWeb & vbTab & "「短期検討で曲げ設計時のウェブを考慮しない」のチェック 1=有 0=無" & vbCrLf
            '↑追加 2021.9.25

            If IO.File.Exists(mAuto.sOpen_csv_FileNmame) = False Then
                mAuto.sLogText = mAuto.sLogText & "// Err:" & mAuto.sOpen_csv_FileNmame & " が見つかりません。" & vbCrLf
                mAuto.fErr = True
                GoTo ERR_RETURN
            End If

            ' The project name becomes the input file name, without its directory, for the outputs
            ' produced below.
            mINP.sProject = System.IO.Path.GetFileName(mAuto.sOpen_csv_FileNmame)

            ' Each case loads, runs Calc_AllHari2 and logs the read, then checks the destination
            ' and writes. fErr is set here only for a busy destination or a write result of -1; a
            ' non-zero load result exits the Select without touching it.
            Select Case mAuto.nType
                Case 0
                    If Load_KAP_csv(mAuto.sOpen_csv_FileNmame) = 0 Then
                        Calc_AllHari2()
                        mAuto.sLogText = mAuto.sLogText & "// " & mAuto.sOpen_csv_FileNmame & " を読み込みました。" & vbCrLf

                        Application.DoEvents()

                        ' A destination held by another process is logged as an error instead of
                        ' being written.
                        If CheckFileUsing(mAuto.sSave_csv_FileNmame) Then
                            mAuto.sLogText = mAuto.sLogText & "// Err:" & mAuto.sSave_csv_FileNmame & " は別のプロセスが使用中なので書き出しできませんでした。" & vbCrLf
                            mAuto.fErr = True
                            Exit Select
                        End If
                    Else
                        Exit Select
                    End If

                    ' Only a result of exactly -1 counts as a failed write.
                    If WriteEG_csv(mAuto.sSave_csv_FileNmame) = -1 Then
                        mAuto.fErr = True
                        Exit Select
                    End If

                    mAuto.sLogText = mAuto.sLogText & "// " & mAuto.sSave_csv_FileNmame & " を書き出しました。" & vbCrLf
                Case 1
                    If Load_KAPRange_csv(mAuto.sOpen_csv_FileNmame) = 0 Then
                        Calc_AllHari2()
                        mAuto.sLogText = mAuto.sLogText & "// " & mAuto.sOpen_csv_FileNmame & " を読み込みました。" & vbCrLf

                        Application.DoEvents()

                        If CheckFileUsing(mAuto.sSave_csv_FileNmame) Then
                            mAuto.sLogText = mAuto.sLogText & "// Err:" & mAuto.sSave_csv_FileNmame & " は別のプロセスが使用中なので書き出しできませんでした。" & vbCrLf
                            mAuto.fErr = True
                            Exit Select
                        End If
                    Else
                        Exit Select
                    End If

                    If WriteEGRange_csv(mAuto.sSave_csv_FileNmame) = -1 Then
                        mAuto.fErr = True
                        Exit Select
                    End If

                    mAuto.sLogText = mAuto.sLogText & "// " & mAuto.sSave_csv_FileNmame & " を書き出しました。" & vbCrLf
                ' Types 2 and 3 write no csv; Show_PrintList produces the report, and its result
                ' is not checked.
                Case 2
                    If Load_KAP_csv(mAuto.sOpen_csv_FileNmame) = 0 Then
                        Calc_AllHari2()
                        mAuto.sLogText = mAuto.sLogText & "// " & mAuto.sOpen_csv_FileNmame & " を読み込みました。" & vbCrLf

                        Application.DoEvents()

                        Show_PrintList()
                    Else
                        Exit Select
                    End If
                Case 3
                    If Load_KAPRange_csv(mAuto.sOpen_csv_FileNmame) = 0 Then
                        Calc_AllHari2()
                        mAuto.sLogText = mAuto.sLogText & "// " & mAuto.sOpen_csv_FileNmame & " を読み込みました。" & vbCrLf

                        Application.DoEvents()

                        Show_PrintList()
                    Else
                        Exit Select
                    End If
                Case 4
                    If Load_KAP_csv(mAuto.sOpen_csv_FileNmame) = 0 Then
                        Calc_AllHari2()
                        mAuto.sLogText = mAuto.sLogText & "// " & mAuto.sOpen_csv_FileNmame & " を読み込みました。" & vbCrLf

                        Application.DoEvents()

                        If CheckFileUsing(mAuto.sSave_csv_FileNmame) Then
                            mAuto.sLogText = mAuto.sLogText & "// Err:" & mAuto.sSave_csv_FileNmame & " は別のプロセスが使用中なので書き出しできませんでした。" & vbCrLf
                            mAuto.fErr = True
                            Exit Select
                        End If
                    Else
                        Exit Select
                    End If

                    If WriteEG_csv(mAuto.sSave_csv_FileNmame) = -1 Then
                        mAuto.fErr = True
                        Exit Select
                    End If

                    mAuto.sLogText = mAuto.sLogText & "// " & mAuto.sSave_csv_FileNmame & " を書き出しました。" & vbCrLf

                    ' The egd step runs only after the csv was written. Write_EGD's result is not
                    ' checked, so reaching the next line always logs the file as saved.
                    If CheckFileUsing(mAuto.sSave_egd_FileNmame) Then
                        mAuto.sLogText = mAuto.sLogText & "// Err:" & mAuto.sSave_egd_FileNmame & " は別のプロセスが使用中なので保存できませんでした。" & vbCrLf
                        mAuto.fErr = True
                        Exit Select
                    End If

                    Write_EGD(mAuto.sSave_egd_FileNmame)

                    mAuto.sLogText = mAuto.sLogText & "// " & mAuto.sSave_egd_FileNmame & " を保存しました。" & vbCrLf
                Case 5
                    If Load_KAPRange_csv(mAuto.sOpen_csv_FileNmame) = 0 Then
                        Calc_AllHari2()
                        mAuto.sLogText = mAuto.sLogText & "// " & mAuto.sOpen_csv_FileNmame & " を読み込みました。" & vbCrLf

                        Application.DoEvents()

                        If CheckFileUsing(mAuto.sSave_csv_FileNmame) Then
                            mAuto.sLogText = mAuto.sLogText & "// Err:" & mAuto.sSave_csv_FileNmame & " は別のプロセスが使用中なので書き出しできませんでした。" & vbCrLf
                            mAuto.fErr = True
                            Exit Select
                        End If
                    Else
                        Exit Select
                    End If

                    If WriteEGRange_csv(mAuto.sSave_csv_FileNmame) = -1 Then
                        mAuto.fErr = True
                        Exit Select
                    End If

                    mAuto.sLogText = mAuto.sLogText & "// " & mAuto.sSave_csv_FileNmame & " を書き出しました。" & vbCrLf

                    If CheckFileUsing(mAuto.sSave_egd_FileNmame) Then
                        mAuto.sLogText = mAuto.sLogText & "// Err:" & mAuto.sSave_egd_FileNmame & " は別のプロセスが使用中なので保存できませんでした。" & vbCrLf
                        mAuto.fErr = True
                        Exit Select
                    End If

                    Write_EGD(mAuto.sSave_egd_FileNmame)

                    mAuto.sLogText = mAuto.sLogText & "// " & mAuto.sSave_egd_FileNmame & " を保存しました。" & vbCrLf
            End Select

ERR_RETURN:
            If mAuto.fErr = True Then
                mAuto.sLogText = mAuto.sLogText & "処理結果=エラー" & vbCrLf
            Else
                mAuto.sLogText = mAuto.sLogText & "処理結果=正常終了" & vbCrLf
            End If
            mAuto.sLogText = mAuto.sLogText & "終了時刻=" & Date.Now & vbCrLf
            mAuto.sLogText = mAuto.sLogText & "[END]"

            ' The log file is overwritten, not appended, in Shift_JIS, for every batch run
            ' including failed ones.
            Dim writer As New System.IO.StreamWriter(mAuto.sLogFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
            writer.Write(mAuto.sLogText)
            writer.Close()

            ' End then stops the process at once, so in batch mode no window, dialog or grid setup
            ' below ever runs.
            If mAuto.bExecution = True Then
                mAuto.bExecution = False
            Else

            End If

            End
        End If

        ' Only the interactive start reaches this point.
        Me.MinimumSize = New Size(620 + 20, 400)

        ' The dialog is modal, so the rest of the startup waits until it closes.
        dlgKiyaku.ShowDialog()

        ' Resizing, adding and reordering are locked, and the loop below makes every column
        ' unsortable, so rows keep the order the code fills them in.
        With Me.dgvHari
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToAddRows = False
            .AllowUserToOrderColumns = False
        End With

        For Each cl As DataGridViewColumn In Me.dgvHari.Columns
            cl.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        With Me.dgvHRing
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToAddRows = False
            .AllowUserToOrderColumns = False
        End With

        For Each cl As DataGridViewColumn In Me.dgvHRing.Columns
            cl.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' The zone grid differs from the other two grids only in letting the user resize columns.
        With Me.dgvZone
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False
            .AllowUserToAddRows = False
            .AllowUserToOrderColumns = False
        End With

        For Each cl As DataGridViewColumn In Me.dgvZone.Columns
            cl.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Starts with one empty beam at index 0, with nRing 0, one ring slot and 33 zone slots (0
        ' to 32). ReDim Preserve on an array not yet created simply creates it.
        nHari = 0
        ReDim Preserve mHari(nHari)
        mHari(nHari).nRing = 0
        ReDim Preserve mHari(nHari).mRing(0)
        ReDim Preserve mHari(nHari).mZone(32)

        With Me.cmbKentou
            .Items.Clear()
            .Items.Add("孔位置による検討")
            .Items.Add("設置可否ゾーンによる確認")
            ' indexKentouType must be -1, 0 or 1 for these two items; any other value makes the
            ' setter throw ArgumentOutOfRangeException.
            .SelectedIndex = mINP.indexKentouType
        End With

        Set_Muhokyou_Btn()
        Set_Btn()

        ' Interactive start replaces any earlier project name with this placeholder prompt, and
        ' the text box shows the same value.
        mINP.sProject = "物件名を入力してください"
        Me.txtProject.Text = mINP.sProject

        ' The document starts as "新規" in mDoc.sDirectoryName; Set_DocPath gets that combined path
        ' before Set_Title refreshes the caption.
        mDoc.sFileName = "新規"
        Set_DocPath(mDoc.sDirectoryName & "\" & mDoc.sFileName)
        Set_Title()
    End Sub

End Class
