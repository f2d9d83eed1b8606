' Reads a Shift-JIS beam range CSV into the module's beam list mHari, replacing what it held, and
' returns 0 on success or -1 when the file is rejected. The first line must start with the marker
' field. The following line or lines are scanned for the beam ID column header, and every line
' after that, up to the first blank line or the end of the file, becomes one beam. Each beam
' starts as a copy of the blank entry mHari(0) and is filled from a column layout picked by the
' header's field count. It is then sized and given its loads through the module-level iH record
' and the Calc_ and Get_ helpers. Rejections go to the mAuto log in automatic runs and to a
' message box otherwise.
Option Strict Off
Option Explicit On

Partial Module mdlEGRing
	
	Public Function Load_KAPRange_csv(ByVal sFilename As String) As Short
		
		'00/02/27
		Dim nSo As Short
        Dim fsKAP As System.IO.FileStream
		Dim srKAP As System.IO.StreamReader
		Dim i As Short
		Dim j As Short
		Dim sKAP As String
		Dim sKAPSP() As String
		Dim hariz() As String
        Dim hariz2() As String
        Dim SH As String
        ' nShokika picks the column layout from the header line: 1 for exactly 24 fields and 2 for
        ' 28 or more. Any other count leaves it as it was, and then no layout branch below reads
        ' the columns.
        Dim nShokika As Short
        Dim nEndInp As Short
        ' nnn is 1 when a layout-2 row's main size has one of the accepted prefixes; 0 drops the
        ' row.
        Dim nnn As Short
        Dim sRlt As String

        ' FileShare.ReadWrite lets the file be read even while another program holds it open for
        ' writing.
        fsKAP = New System.IO.FileStream(sFilename, System.IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)

        ' Shift-JIS decoding is needed so the Japanese marker and header texts compare equal to
        ' the literals below.
        srKAP = New System.IO.StreamReader(fsKAP, System.Text.Encoding.GetEncoding("shift-jis"))
        Try


        ' -1 is the default result; only the Case Else branch at EndRead changes it to 0.
        Load_KAPRange_csv = -1

        'ファイルを読み込めなくなるまで繰り返す
		mKAP.strLoadKAP = ""
		' ReadLine returns Nothing at end of file, and Nothing compares equal to "" in VB. So the
		' loop stops at the end of the file or at the first blank line, and an empty file leaves
		' nSo at -2.
		sKAP = srKAP.ReadLine
        ' nSo drives the loop: -2 until the marker line is seen, -1 while looking for the header
        ' with the ID column, and then that column's index (0 or more), which sends every later
        ' line to the data branch. Its final value picks the result at EndRead.
        nSo = -2
		Do Until sKAP = ""
			sKAPSP = Split(sKAP, ",")
			'配列にしてからあれこれ
			If nSo = -2 Then
				nEndInp = UBound(sKAPSP)
				' The first field must match the marker exactly; anything else jumps to EndRead
				' with nSo still -2, which returns -1.
				Select Case sKAPSP(0)
					Case "kaprangeデータ"
						nSo = -1
					Case Else
                        GoTo EndRead
                End Select
			ElseIf nSo = -1 Then
                ' UBound 23 means 24 fields; for example, a header with 30 fields has UBound 29
                ' and selects layout 2.
                If UBound(sKAPSP) = 23 Then
                    nShokika = 1
                ElseIf UBound(sKAPSP) >= 27 Then
                    nShokika = 2
                End If

                ' The ID column may sit anywhere in the header, but data columns are read by fixed
                ' position, so only its presence matters. If it is not found, nSo stays -1 and the
                ' next line is tested as a header too.
                For i = 0 To UBound(sKAPSP)
                    If sKAPSP(i) = "梁IDＮｏ" Or sKAPSP(i) = "梁IDNo" Or sKAPSP(i) = "梁IDNO" Then
                        nSo = i
                        nHari = 0
                        ' ReDim without Preserve discards any beams from an earlier load and
                        ' leaves one blank entry at index 0, used as the template for each row.
                        ReDim mHari(nHari)
                        Exit For
                    End If
                Next
            Else
                ' Rows are stored from index 1 upward, so nHari ends as the count of beams kept.
                nHari = nHari + 1
				frmMain.stlInfo.Text = "読込み中・・・"
				ReDim Preserve mHari(nHari)
				' Each new row starts from the blank template, so columns absent from a short row
				' keep template values.
				mHari(nHari) = mHari(0)
				mHari(nHari).nRing = 0
                ' The row gets its own mZone array with indices 0 to 32.
                ReDim mHari(nHari).mZone(32)
                With mHari(nHari)
                    Select Case nShokika
                        Case 1
                            ' Fields are taken in ascending column order; fields past the last
                            ' listed case are ignored.
                            For i = 0 To UBound(sKAPSP)
                                Select Case i
                                    Case 0
                                        .inH.sIDNO = sKAPSP(i)
                                        frmMain.tslHariN.Text = nHari & ":" & .inH.sIDNO
                                        Call frmMain.StatusStrip.Refresh()
                                    Case 1
                                        .inH.sFL = sKAPSP(i)
                                    Case 2
                                        .inH.stX = sKAPSP(i)
                                    Case 3
                                        .inH.stY = sKAPSP(i)
                                    Case 4
                                        .inH.sSign = sKAPSP(i)
                                    Case 5
                                        .inH.sMHariSize = sKAPSP(i)
                                        ' A size without a "-" (or none) drops the row, as in the
                                        ' newer layout. For BH sizes the part after it needs at
                                        ' least three "x"-separated values, and the third goes to
                                        ' Get_Fillet_t. Other prefixes pass the whole part after
                                        ' the dash to Get_Fillet_Size.
                                        hariz = .inH.sMHariSize.Split("-")
                                        If UBound(hariz) < 1 Then
                                            nHari = nHari - 1
                                            ReDim Preserve mHari(nHari)
                                            GoTo NextLine
                                        End If
                                        Select Case hariz(0)
                                            Case "BH"
                                                hariz2 = hariz(1).Split("x")
                                                .inH.sMFillet = Get_Fillet_t(Val(hariz2(2)))
                                            Case Else
                                                .inH.sMFillet = Get_Fillet_Size(hariz(1))
                                        End Select
                                        'Case 6 Mto
                                    Case 6
                                        .inH.MFw = Val(sKAPSP(i))
                                        'Case 7 sLHS
                                    Case 7
                                        ' A non-empty left size sets the left-side flag and takes
                                        ' its fillet by the same BH/other rule as the main size.
                                        ' An empty one clears the flag, and Get_HariSize later
                                        ' uses the main size for that side.
                                        .inH.sLHariSize = sKAPSP(i)
                                        If .inH.sLHariSize <> "" Then
                                            .inH.nchkLTan = 1
                                            hariz = .inH.sLHariSize.Split("-")
                                            Select Case hariz(0)
                                                Case "BH"
                                                    hariz2 = hariz(1).Split("x")
                                                    .inH.sLFillet = Get_Fillet_t(Val(hariz2(2)))
                                                Case Else
                                                    .inH.sLFillet = Get_Fillet_Size(hariz(1))
                                            End Select
                                        Else
                                            .inH.nchkLTan = 0
                                        End If
                                    Case 8
                                        .inH.sRHariSize = sKAPSP(i)
                                        If .inH.sRHariSize <> "" Then
                                            .inH.nchkRTan = 1
                                            hariz = .inH.sRHariSize.Split("-")
                                            Select Case hariz(0)
                                                Case "BH"
                                                    hariz2 = hariz(1).Split("x")
                                                    .inH.sRFillet = Get_Fillet_t(Val(hariz2(2)))
                                                Case Else
                                                    .inH.sRFillet = Get_Fillet_Size(hariz(1))
                                            End Select
                                        Else
                                            .inH.nchkRTan = 0
                                        End If
                                    ' Layout 1 has one web value, used for both the left and right
                                    ' sides.
                                    Case 9
                                        .inH.LFw = Val(sKAPSP(i))
                                        .inH.RFw = Val(sKAPSP(i))
                                    Case 10
                                        ' Joint codes 1 to 6 map to 0, 4, 8, 12, 16 and 18. For
                                        ' example, "3" gives 3 - 1 = 2 and then nSetugou 8. Other
                                        ' codes leave nSetugou as the template had it.
                                        Select Case Val(sKAPSP(i)) - 1
                                            Case 0
                                                .inH.nSetugou = 0
                                            Case 1
                                                .inH.nSetugou = 4
                                            Case 2
                                                .inH.nSetugou = 8
                                            Case 3
                                                .inH.nSetugou = 12
                                            Case 4
                                                .inH.nSetugou = 16
                                            Case 5
                                                .inH.nSetugou = 18
                                        End Select
                                        .inH.sSetugou = Get_sSetugou(.inH.nSetugou)
                                        'Case 11 iL
                                    Case 11
                                        ' All span lengths are passed through Round_2mm as they
                                        ' are read.
                                        .inH.iLS = Round_2mm(Val(sKAPSP(i)))
                                    Case 12
                                        .inH.iL1 = Round_2mm(Val(sKAPSP(i)))
                                    Case 13
                                        .inH.iL2 = Round_2mm(Val(sKAPSP(i)))
                                    Case 14
                                        .inH.iL3 = Round_2mm(Val(sKAPSP(i)))
                                    Case 15
                                        .inH.iL4 = Round_2mm(Val(sKAPSP(i)))
                                    Case 16
                                        .inH.iL5 = Round_2mm(Val(sKAPSP(i)))
                                    Case 17
                                        .inH.iL6 = Round_2mm(Val(sKAPSP(i)))
                                        'Case 18 yukaryou
                                    Case 18
                                        ' Both load factors are divided by 1000 before Round_1M;
                                        ' for example, 4500 becomes 4.5 before rounding.
                                        .inH.dW1_Yukakajyuu = Round_1M(Val(sKAPSP(i)) / 1000)
                                    Case 19
                                        .inH.dW1_Futanhaba = Round_1M(Val(sKAPSP(i)) / 1000)
                                    Case 20
                                        .inH.dW4_LQL = Round_2mm(Val(sKAPSP(i)))
                                    Case 21
                                        .inH.dW4_RQL = Round_2mm(Val(sKAPSP(i)))
                                        'case 22 LHW,23 RHW 00/02/27
                                    Case 22
                                        .inH.dLHariHaba = Round_2mm(Val(sKAPSP(i)))
                                    Case 23
                                        .inH.dRHariHaba = Round_2mm(Val(sKAPSP(i)))
                                    ' Column 24 exists only when a data row has 25 or more fields.
                                    ' A blank or zero value leaves the axial-force flag off.
                                    Case 24
                                        If sKAPSP(i) <> "" Then
                                            .inH.dJikuForce = Val(sKAPSP(i))
                                            If .inH.dJikuForce <> 0 Then
                                                .inH.nchkJikuForce = 1
                                            Else
                                                .inH.nchkJikuForce = 0
                                            End If
                                        Else
                                            .inH.dJikuForce = 0
                                            .inH.nchkJikuForce = 0
                                        End If
                                End Select

                                ' These are reset on every column pass, so each row always ends
                                ' with iL7 and iL8 at 0.
                                .inH.iL7 = 0
                                .inH.iL8 = 0
                            Next i
                        Case 2
                            ' Layout 2 checks the main size in column 6 before reading anything
                            ' else. It must contain exactly one "-", and its prefix must be BH, H,
                            ' HY or SH. For example, "BH-600x200x12x19" is kept, while "P-300" and
                            ' "H-400x200-2" (two dashes) are dropped.
                            hariz2 = sKAPSP(6).Split("-")
                            If UBound(hariz2) = 1 Then
                                Select Case hariz2(0)
                                    Case "BH", "H", "HY", "SH"
                                        nnn = 1
                                    Case Else
                                        nnn = 0
                                End Select
                            Else
                                nnn = 0
                            End If
                            If nnn = 0 Then
                                ' A dropped row undoes the increment and shrinks the array, and
                                ' NextLine skips all the calculations for it.
                                nHari = nHari - 1
                                ReDim Preserve mHari(nHari)
                                GoTo NextLine
                            End If
                            For i = 0 To UBound(sKAPSP)
                                Select Case i
                                    Case 0
                                        .inH.sIDNO = sKAPSP(i)
                                        frmMain.tslHariN.Text = nHari & ":" & .inH.sIDNO
                                        Call frmMain.StatusStrip.Refresh()
                                    Case 1
                                        .inH.sFL = sKAPSP(i)
                                    Case 2
                                        .inH.stX = sKAPSP(i)
                                    Case 3
                                        .inH.stY = sKAPSP(i)
                                    Case 4
                                        .inH.sSign = sKAPSP(i)
                                    Case 5
                                        ' The member type code maps B to 1 and CG to 2; anything
                                        ' else, blank included, maps to 0.
                                        SH = sKAPSP(i)
                                        Select Case SH
                                            Case "B"
                                                .inH.indexSyubetu = 1
                                            Case "CG"
                                                .inH.indexSyubetu = 2
                                            Case Else
                                                .inH.indexSyubetu = 0
                                        End Select
                                    Case 6
                                        .inH.sMHariSize = sKAPSP(i)
                                        ' The check above guarantees hariz(1) exists here; the BH
                                        ' path still needs three "x"-separated values.
                                        hariz = .inH.sMHariSize.Split("-")
                                        Select Case hariz(0)
                                            Case "BH"
                                                hariz2 = hariz(1).Split("x")
                                                .inH.sMFillet = Get_Fillet_t(Val(hariz2(2)))
                                            Case Else
                                                .inH.sMFillet = Get_Fillet_Size(hariz(1))
                                        End Select
                                    Case 7
                                        .inH.MFf = Val(sKAPSP(i))
                                    Case 8
                                        .inH.MFw = Val(sKAPSP(i))
                                        ' A zero or blank main web thickness falls back to the
                                        ' flange value; for example, MFf 12 with a blank MFw gives
                                        ' MFw 12.
                                        If .inH.MFw = 0 Then
                                            .inH.MFw = .inH.MFf
                                        End If
                                    Case 9
                                        .inH.sLHariSize = sKAPSP(i)
                                        If .inH.sLHariSize <> "" Then
                                            .inH.nchkLTan = 1
                                            hariz = .inH.sLHariSize.Split("-")
                                            Select Case hariz(0)
                                                Case "BH"
                                                    hariz2 = hariz(1).Split("x")
                                                    .inH.sLFillet = Get_Fillet_t(Val(hariz2(2)))
                                                Case Else
                                                    .inH.sLFillet = Get_Fillet_Size(hariz(1))
                                            End Select
                                        Else
                                            .inH.nchkLTan = 0
                                        End If
                                    Case 10
                                        .inH.LFf = Val(sKAPSP(i))
                                        ' This relies on column 9 having been read on an earlier
                                        ' pass of the loop. The fallbacks chain: left flange falls
                                        ' back to the main flange, and left web falls back to the
                                        ' left flange.
                                        If .inH.sLHariSize <> "" And .inH.LFf = 0 Then
                                            .inH.LFf = .inH.MFf
                                        End If
                                    Case 11
                                        .inH.LFw = Val(sKAPSP(i))
                                        If .inH.sLHariSize <> "" And .inH.LFw = 0 Then
                                            .inH.LFw = .inH.LFf
                                        End If
                                    Case 12
                                        .inH.sRHariSize = sKAPSP(i)
                                        If .inH.sRHariSize <> "" Then
                                            .inH.nchkRTan = 1
                                            hariz = .inH.sRHariSize.Split("-")
                                            Select Case hariz(0)
                                                Case "BH"
                                                    hariz2 = hariz(1).Split("x")
                                                    .inH.sRFillet = Get_Fillet_t(Val(hariz2(2)))
                                                Case Else
                                                    .inH.sRFillet = Get_Fillet_Size(hariz(1))
                                            End Select
                                        Else
                                            .inH.nchkRTan = 0
                                        End If
                                    Case 13
                                        .inH.RFf = Val(sKAPSP(i))
                                        ' Same fallbacks as the left side: right flange from the
                                        ' main flange, then right web from the right flange.
                                        If .inH.sRHariSize <> "" And .inH.RFf = 0 Then
                                            .inH.RFf = .inH.MFf
                                        End If
                                    Case 14
                                        .inH.RFw = Val(sKAPSP(i))
                                        If .inH.sRHariSize <> "" And .inH.RFw = 0 Then
                                            .inH.RFw = .inH.RFf
                                        End If
                                    Case 15
                                        ' Same joint-code mapping as layout 1: codes 1 to 6 give
                                        ' 0, 4, 8, 12, 16, 18.
                                        Select Case Val(sKAPSP(i)) - 1
                                            Case 0
                                                .inH.nSetugou = 0
                                            Case 1
                                                .inH.nSetugou = 4
                                            Case 2
                                                .inH.nSetugou = 8
                                            Case 3
                                                .inH.nSetugou = 12
                                            Case 4
                                                .inH.nSetugou = 16
                                            Case 5
                                                .inH.nSetugou = 18
                                        End Select
                                        .inH.sSetugou = Get_sSetugou(.inH.nSetugou)
                                    Case 16
                                        .inH.iLS = Round_2mm(Val(sKAPSP(i)))
                                    Case 17
                                        .inH.iL1 = Round_2mm(Val(sKAPSP(i)))
                                    Case 18
                                        .inH.iL2 = Round_2mm(Val(sKAPSP(i)))
                                    Case 19
                                        .inH.iL3 = Round_2mm(Val(sKAPSP(i)))
                                    Case 20
                                        .inH.iL4 = Round_2mm(Val(sKAPSP(i)))
                                    Case 21
                                        .inH.iL5 = Round_2mm(Val(sKAPSP(i)))
                                    Case 22
                                        .inH.iL6 = Round_2mm(Val(sKAPSP(i)))
                                    Case 23
                                        .inH.dW1_Yukakajyuu = Round_1M(Val(sKAPSP(i)) / 1000)
                                    Case 24
                                        .inH.dW1_Futanhaba = Round_1M(Val(sKAPSP(i)) / 1000)
                                    Case 25
                                        .inH.dW4_LQL = Round_2mm(Val(sKAPSP(i)))
                                    Case 26
                                        .inH.dW4_RQL = Round_2mm(Val(sKAPSP(i)))
                                    Case 27
                                        .inH.dLHariHaba = Round_2mm(Val(sKAPSP(i)))
                                    Case 28
                                        .inH.dRHariHaba = Round_2mm(Val(sKAPSP(i)))
                                End Select

                                .inH.iL7 = 0
                                .inH.iL8 = 0
                            Next i
                    End Select

                    ' Calc_iL0 runs only after all columns are in, since it reads the finished
                    ' input record.
                    .iL0 = Calc_iL0(.inH)

                    ' dW1 is the product of the two load factors. For example, column values 5000
                    ' and 3000 give factors 5 and 3 before Round_1M, and their rounded product
                    ' becomes dW1.
                    .inH.dW1 = Round_2mm(.inH.dW1_Yukakajyuu * .inH.dW1_Futanhaba)
                    ' A positive dW1 selects the W1 uniform load and turns W4 off; zero or
                    ' negative does the reverse.
                    If .inH.dW1 > 0 Then
                        .inH.nchkW1 = 1
                        .inH.nchkW4 = 0
                        mHari(nHari).w = .inH.dW1
                        .inH.dW0 = .inH.dW1
                    Else
                        .inH.nchkW1 = 0
                        .inH.nchkW4 = 1
                    End If
                    .inH.nchkW2 = 1
                    ' W2 and W3 are not read from the file; every beam gets the values held in
                    ' mINP at load time.
                    .inH.dW2_Tairyoku = mINP.inH.dW2_Tairyoku
                    .inH.nchkW3 = 1
                    .inH.dW3_Tawami = mINP.inH.dW3_Tawami
                    .inH.nchkW5 = 1

                    ' Get_HariSize is passed only a slot and a size string, so the row reaches it
                    ' through iH. iH is loaded here and written back to the row afterwards. Slot 0
                    ' is the main size, 1 the left and 2 the right, and a missing side size uses
                    ' the main size.
                    iH = mHari(nHari)

                    Get_HariSize(0, .inH.sMHariSize)
                    If .inH.sLHariSize = "" Then
                        Get_HariSize(1, .inH.sMHariSize)
                    Else
                        Get_HariSize(1, .inH.sLHariSize)
                    End If
                    If .inH.sRHariSize = "" Then
                        Get_HariSize(2, .inH.sMHariSize)
                    Else
                        Get_HariSize(2, .inH.sRHariSize)
                    End If
                    mHari(nHari) = iH

                    ' Calc_SoseiL runs on the row's own inH after the write-back, so it sees the
                    ' sizes set just above.
                    Calc_SoseiL(.inH)

                    ' iH is reloaded so Calc_W1234 works on the row as it stands after
                    ' Calc_SoseiL, and the result is written back right after.
                    iH = mHari(nHari)
                    Calc_W1234(.inH.nSetugou)
                    mHari(nHari) = iH

                    ' Calc_W's result replaces the dW1 copy of dW0 set above, so the final load
                    ' always comes from Calc_W.
                    .w = Calc_W(.inH)
                    .inH.dW0 = .w
                End With
            End If
NextLine:
            sKAP = srKAP.ReadLine
		Loop 
		
		' The status texts are cleared only when the loop ends normally; the marker rejection
		' jumps past this before they were ever set.
		frmMain.stlInfo.Text = ""
		frmMain.tslHariN.Text = ""
		
EndRead:
		' -2 means the marker line was missing, including an empty file or a blank first line. -1
		' means the marker was found but no header had the ID column. Any column index counts as
		' success, even when no data row was kept.
		Select Case nSo
			Case -2
				Load_KAPRange_csv = -1
				' In automatic runs the error is appended to the log and fErr is set instead of
				' showing a dialog. Interactively, the OK/Cancel choice is not read.
				If mAuto.bExecution = True Then
					mAuto.sLogText = mAuto.sLogText & "// Err:" & mAuto.sOpen_csv_FileNmame & "はKAPRange.csvではありません。" & vbNewLine
					mAuto.fErr = True
				Else
					sRlt = "このファイルはKAPRange.csvではありません。"
					MsgBox(sRlt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "KAPRange.csv読み込み")
				End If
			Case -1
				Load_KAPRange_csv = -1
				If mAuto.bExecution = True Then
					mAuto.sLogText = mAuto.sLogText & "// Err:" & mAuto.sOpen_csv_FileNmame & "は有効なKAPRange.csvではありません。" & vbNewLine
					mAuto.fErr = True
				Else
					sRlt = "このファイルは有効なKAPRange.csvではありません。"
					MsgBox(sRlt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "KAPRange.csv読み込み")
				End If
			Case Else
				Load_KAPRange_csv = 0
		End Select

        Finally
		'閉じる
		srKAP.Close()
        ' The Finally block closes the reader and the stream on every path, including the early
        ' jump to EndRead and any exception thrown while parsing.
        fsKAP.Close()
        End Try


    End Function
	
End Module
