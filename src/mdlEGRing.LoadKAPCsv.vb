' Reads a Shift-JIS KAP CSV into the module's beam table mHari. Each distinct IDNO becomes one
' beam entry, and every data row adds one ring record to that entry. The file is read in three
' parts: a header block ending with a header_end row, then a column-title row that locates the
' ring number column and picks one of two column layouts, then data rows up to the first blank
' line or end of file. Header text and the columns left of the ring number are kept in
' mKAP.strLoadKAP and in each ring's strCSV. For every row the beam is copied into the shared iH
' work record around the size and load helper calls, then copied back.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO

Partial Module mdlEGRing
    ''' <summary>
    ''' Returns 0 once a title row containing the ring number column has been found, otherwise -1
    ''' after reporting the error. The parsing phase lives in iIDNO_T: -1 while in the header, 0
    ''' while searching for the title row, and afterwards the index of the ring number column. Every
    ''' data column below is addressed as an offset from that index.
    ''' </summary>
    Public Function Load_KAP_csv(ByVal sFilename As String) As Short
        'KAP.csvを読み込む
        Dim fs As FileStream
        Dim us As StreamReader
        Dim sBuf As String
        Dim CommandLine As String
        Dim Rs() As String

        Dim Ls() As String
        Dim Mhs() As String
        Dim nMHariSize As String
        Dim nMhs As Short
        Dim cSep(2) As Char

        Dim nRetu As Short
        Dim iSyubetu As Short
        Dim nr As Short
        Dim nKindEO As Short

        Dim nIDNO As Short 'IDNOの重複チェック
        Dim nIDNO2 As Short
        Dim nM As Short
        Dim Msg As String = ""

        Dim nData As Short

        Dim wRing As Double
        Dim nMF As Double
        Dim sSain As String

        Dim wX As String, wS As Double
        Dim iSetugou As Double

        ' sLog gathers the header lines verbatim, each ended with CRLF, so the whole header block
        ' can be handed to mKAP.strLoadKAP in one assignment when header_end is reached.
        Dim sLog As String
        sLog = ""


        'ファイルオープン
        fs = New FileStream(sFilename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        ' Shift-JIS decoding is what lets the Japanese ring number title below compare equal.
        ' FileShare.ReadWrite on the stream lets the file be read while another process still has
        ' it open for writing.
        us = New StreamReader(fs, System.Text.Encoding.GetEncoding("shift-jis"))
        ' The Try only guarantees that the reader and stream are closed; an exception raised while
        ' parsing still reaches the caller after the close, and then no value is returned.
        Try

        Dim iIDNO_T As Short '通し番号

        '最終行まで繰り返し
        sBuf = us.ReadLine '1行読み込み
        ' nRetu stays -1 unless the final check finds that the ring number column was located.
        nRetu = -1
        ' -1 marks the header phase; the first field equal to header_end moves the loop on to the
        ' title search.
        iIDNO_T = -1
        ' Cleared first so that text from an earlier load is not carried into this one, even when
        ' this file turns out to be invalid.
        mKAP.strLoadKAP = ""
        ' ReadLine returns Nothing at end of file, and VB string comparison treats Nothing as
        ' equal to "". The loop therefore stops at end of file or at the first blank line, so a
        ' blank line in the middle of the data ends the load early.
        Do Until sBuf = ""

            CommandLine = sBuf

            ' A plain comma split with no quote handling: a quoted field containing a comma shifts
            ' every later column by one.
            Rs = Split(CommandLine, ",")

            ' Header phase: every line, including the header_end line itself, goes into sLog. Only
            ' the first field is tested, so a line such as header_end,,, also ends the header.
            If iIDNO_T = -1 Then
                sLog = sLog & sBuf & vbCrLf
                If Rs(0) = "header_end" Then
                    iIDNO_T = 0
                    mKAP.strLoadKAP = sLog
                End If
            ElseIf iIDNO_T = 0 Then
                ' nr is the last index of the title row, not its column count. 33 titles give nr =
                ' 32 and layout 1; 37 or more give layout 2. Any other count leaves nKindEO at its
                ' earlier value, initially 0, and then no data row matches the Select below. nr is
                ' also reused as the last column index for every data row.
                nr = UBound(Rs)
                If nr = 32 Then
                    nKindEO = 1
                ElseIf nr >= 36 Then
                    nKindEO = 2
                End If
                For j As Short = 0 To nr
                    ' The title is upper-cased and trimmed before comparing, so a lower-case "no"
                    ' or surrounding spaces still match. The column is accepted only when the
                    ' row's last title is exactly kap_data.
                    If Trim(Rs(j).ToUpper) = "01_リングNO" And Rs(nr) = "kap_data" Then
                        Rs(nr) = "egring_kapdata"
                        iIDNO_T = j
                        ' Finding the title row resets the beam table. ReDim without Preserve
                        ' leaves only slot 0 with default values, and slot 0 is the template each
                        ' new beam entry is copied from.
                        nHari = 0
                        ReDim mHari(nHari)
                        Exit For
                    End If
                Next
                ' Still 0 means the title row was not on this line: the whole line is appended
                ' with CRLF and the next line is searched the same way. Otherwise only the titles
                ' left of the ring number column are appended, each followed by a comma and with
                ' no line break, matching the prefix later stored in each ring's strCSV.
                If iIDNO_T = 0 Then
                    mKAP.strLoadKAP = mKAP.strLoadKAP & sBuf & vbCrLf
                Else
                    For j As Short = 0 To iIDNO_T - 1
                        mKAP.strLoadKAP = mKAP.strLoadKAP & Rs(j) & ","
                    Next j
                End If
            Else

                ' nKindEO fixes the column offsets. Layout 1 needs at least index iIDNO_T+28 in
                ' the row. Layout 2 needs iIDNO_T+32 and reads an optional axial force column at
                ' +33.
                Select Case nKindEO
                    Case 1

                        ' Rows too short for the layout, or with an empty ring number, are passed
                        ' over without any message.
                        If UBound(Rs) >= iIDNO_T + 28 Then
                            If Rs(iIDNO_T) <> "" Then

                                ' wX is the beam IDNO, one column right of the ring number. Rows
                                ' sharing an IDNO add rings to the same beam, and each such row
                                ' rewrites that beam's inH fields, so the values of the last row
                                ' win.
                                nM = 0
                                wX = Rs(iIDNO_T + 1)

                                ' Linear search starting at 1, so template slot 0 is never
                                ' matched.
                                For j As Integer = 1 To nHari
                                    If mHari(j).inH.sIDNO = wX Then
                                        nM = j
                                        Exit For
                                    End If
                                Next

                                ' A new beam grows the array by one. It starts as a copy of
                                ' template slot 0, with no rings and a fresh zone array indexed 0
                                ' to 32.
                                If nM = 0 Then '存在しない
                                    nHari = nHari + 1
                                    'kap()を１つ増やす
                                    ReDim Preserve mHari(nHari)

                                    mHari(nHari) = mHari(0)
                                    mHari(nHari).nRing = 0
                                    ReDim mHari(nHari).mZone(32)
                                    nM = nHari
                                End If
                                With mHari(nM)

                                    .inH.sIDNO = wX

                                    ' Walks from the ring number column to the title row's last
                                    ' index and dispatches on the offset from the ring number.
                                    ' Offsets 0, 13, 20 and 21 are not handled here; they are read
                                    ' directly into the ring record further down.
                                    For j As Short = iIDNO_T To nr

                                        ' This layout has a single column, offset 10, that
                                        ' supplies both LFw and RFw. It has no MFf, LFf or RFf
                                        ' columns, so those keep the values copied from the
                                        ' template or an earlier row.
                                        Select Case j - iIDNO_T
                                            Case 7
                                                .inH.MFw = Val(Rs(j))
                                            Case 10
                                                .inH.LFw = Val(Rs(j))
                                                .inH.RFw = Val(Rs(j))
                                        End Select
                                        Select Case j - iIDNO_T
                                            Case 1 : .inH.sIDNO = Rs(j)
                                            Case 2 : .inH.sFL = Rs(j)
                                            Case 3 : .inH.stX = Rs(j)
                                            Case 4 : .inH.stY = Rs(j)
                                            Case 5 : .inH.sSign = Rs(j)
                                            Case 6
                                                .inH.sMHariSize = Rs(j)
                                                ' Sizes are split on '-'. For a BH prefix, the
                                                ' second part is split on 'x' and its third number
                                                ' goes to Get_Fillet_t: "BH-400x200x9x12" gives
                                                ' Mhs(2) = "9" and wRing = 9. Any other prefix
                                                ' passes the whole second part to Get_Fillet_Size. A
                                                ' size with no '-' has no Ls(1) and raises an
                                                ' exception.
                                                Ls = .inH.sMHariSize.Split("-")
                                                Select Case Ls(0)
                                                    Case "BH"
                                                        Mhs = Ls(1).Split("x")
                                                        wRing = Val(Mhs(2))
                                                        .inH.sMFillet = Get_Fillet_t(wRing)
                                                    Case Else
                                                        .inH.sMFillet = Get_Fillet_Size(Ls(1))
                                                End Select
                                            Case 8
                                                .inH.sLHariSize = Rs(j)
                                                ' A blank left size clears nchkLTan, and further
                                                ' down the main size is passed to Get_HariSize for
                                                ' the left end instead.
                                                If .inH.sLHariSize <> "" Then
                                                    .inH.nchkLTan = 1
                                                    Ls = .inH.sLHariSize.Split("-")
                                                    Select Case Ls(0)
                                                        Case "BH"
                                                            Mhs = Ls(1).Split("x")
                                                            wRing = Val(Mhs(2))
                                                            .inH.sLFillet = Get_Fillet_t(wRing)
                                                        Case Else
                                                            .inH.sLFillet = Get_Fillet_Size(Ls(1))
                                                    End Select
                                                Else
                                                    .inH.nchkLTan = 0
                                                End If
                                            Case 9
                                                .inH.sRHariSize = Rs(j)
                                                ' Same rule as the left end: a blank right size
                                                ' clears nchkRTan, and the main size stands in for
                                                ' it in Get_HariSize.
                                                If .inH.sRHariSize <> "" Then
                                                    .inH.nchkRTan = 1
                                                    Ls = .inH.sRHariSize.Split("-")
                                                    Select Case Ls(0)
                                                        Case "BH"
                                                            Mhs = Ls(1).Split("x")
                                                            wRing = Val(Mhs(2))
                                                            .inH.sRFillet = Get_Fillet_t(wRing)
                                                        Case Else
                                                            .inH.sRFillet = Get_Fillet_Size(Ls(1))
                                                    End Select
                                                Else
                                                    .inH.nchkRTan = 0
                                                End If
                                            Case 11

                                                ' CSV codes 1 to 6 become iSetugou 0 to 5 and
                                                ' nSetugou 0, 4, 8, 12, 16, 18. For example "3"
                                                ' gives iSetugou 2 and nSetugou 8, a right joint.
                                                ' Any other code, including a blank (Val gives 0, so
                                                ' iSetugou is -1), leaves nSetugou as it was.
                                                iSetugou = Val(Rs(j)) - 1
                                                Select Case iSetugou
                                                    Case 0
                                                        .inH.nSetugou = 0 '両接合
                                                    Case 1
                                                        .inH.nSetugou = 4 ' 左接合
                                                    Case 2
                                                        .inH.nSetugou = 8 ' 右接合
                                                    Case 3
                                                        .inH.nSetugou = 12 '両ピン
                                                    Case 4
                                                        .inH.nSetugou = 16 '両自由
                                                    Case 5
                                                        .inH.nSetugou = 18 '片持
                                                End Select
                                                ' sSetugou is recomputed from whatever nSetugou now
                                                ' holds, so an unmatched code keeps the old text in
                                                ' step with the old number.
                                                .inH.sSetugou = Get_sSetugou(.inH.nSetugou)
                                            Case 12
                                                ' Offset 13 sits between iLS and iL1 but is skipped
                                                ' here because it becomes the ring's Lh.
                                                .inH.iLS = Round_2mm(Val(Rs(j)))
                                            Case 14
                                                .inH.iL1 = Round_2mm(Val(Rs(j)))
                                            Case 15
                                                .inH.iL2 = Round_2mm(Val(Rs(j)))
                                            Case 16
                                                .inH.iL3 = Round_2mm(Val(Rs(j)))
                                            Case 17
                                                .inH.iL4 = Round_2mm(Val(Rs(j)))
                                            Case 18
                                                .inH.iL5 = Round_2mm(Val(Rs(j)))
                                            Case 19
                                                .inH.iL6 = Round_2mm(Val(Rs(j)))
                                            Case 22
                                                ' Both load columns are divided by 1000 before
                                                ' Round_1M; further down their product becomes dW1.
                                                .inH.dW1_Yukakajyuu = Round_1M(Val(Rs(j)) / 1000)
                                            Case 23
                                                .inH.dW1_Futanhaba = Round_1M(Val(Rs(j)) / 1000)
                                            Case 24
                                                .inH.dW4_LQL = Round_2mm(Val(Rs(j)))
                                            Case 25
                                                .inH.dW4_RQL = Round_2mm(Val(Rs(j)))
                                            Case 26
                                                .inH.dLHariHaba = Round_2mm(Val(Rs(j)))
                                            Case 27
                                                .inH.dRHariHaba = Round_2mm(Val(Rs(j)))
                                            Case 28
                                                ' A blank and a zero axial force are treated alike:
                                                ' the force is 0 and nchkJikuForce is cleared.
                                                If Rs(j) <> "" Then
                                                    .inH.dJikuForce = Val(Rs(j))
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
                                        ' These are zeroed on every column pass, so after the loop
                                        ' iL7 and iL8 are always 0 for beams loaded here.
                                        .inH.iL7 = 0
                                        .inH.iL8 = 0
                                    Next
                                    ' iL0 is computed only after the loop, once all of this row's
                                    ' lengths have been read.
                                    .iL0 = Calc_iL0(.inH)

                                    ' A positive product selects W1 mode, turns W4 off and seeds w
                                    ' and dW0. A zero or blank load column gives 0 here and
                                    ' selects W4 instead.
                                    .inH.dW1 = Round_2mm(.inH.dW1_Yukakajyuu * .inH.dW1_Futanhaba)
                                    If .inH.dW1 > 0 Then
                                        .inH.nchkW1 = 1
                                        .inH.nchkW4 = 0
                                        mHari(nM).w = .inH.dW1
                                        .inH.dW0 = .inH.dW1
                                    Else
                                        .inH.nchkW1 = 0
                                        .inH.nchkW4 = 1
                                    End If

                                    ' W2 and W3 values are not in the CSV; they are copied from
                                    ' mINP.inH. The W2, W3 and W5 flags are always turned on for
                                    ' loaded beams.
                                    .inH.nchkW2 = 1
                                    .inH.dW2_Tairyoku = mINP.inH.dW2_Tairyoku
                                    .inH.nchkW3 = 1
                                    .inH.dW3_Tawami = mINP.inH.dW3_Tawami
                                    .inH.nchkW5 = 1


                                    ' The beam is copied into the shared iH before Get_HariSize
                                    ' and Calc_W1234, and iH is copied back afterwards. Any change
                                    ' those calls make to iH reaches mHari only through that
                                    ' copy-back, so it must stay after them. Index 0 is the main
                                    ' size, 1 the left and 2 the right; a blank end size falls
                                    ' back to the main size.
                                    iH = mHari(nM)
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

                                    Calc_W1234(.inH.nSetugou)

                                    mHari(nM) = iH

                                    ' Calc_W's result replaces the w and dW0 that were set from
                                    ' dW1 above.
                                    .w = Calc_W(.inH)               '単位重量
                                    .inH.dW0 = .w

                                    ' Rings are numbered from 1, and slot 0 of mRing is left
                                    ' unused by this code.
                                    .nRing = .nRing + 1
                                    ReDim Preserve .mRing(.nRing)

                                    With .mRing(.nRing)
                                        .strCSV = ""

                                        ' strCSV keeps this row's columns left of the ring number,
                                        ' each with a trailing comma, in the same shape as the
                                        ' title prefix stored in strLoadKAP.
                                        For j As Short = 0 To iIDNO_T - 1
                                            .strCSV = .strCSV & Rs(j) & ","
                                        Next
                                        .sRingNo = Rs(iIDNO_T)
                                        ' Lh, d and E come from offsets 13, 20 and 21, each
                                        ' divided by 1000. d_KAP records the diameter as read,
                                        ' next to d.
                                        .Lh = Val(Rs(iIDNO_T + 13)) / 1000
                                        .d = Val(Rs(iIDNO_T + 20)) / 1000
                                        .d_KAP = .d
                                        .E = Val(Rs(iIDNO_T + 21)) / 1000

                                        ' MFw 235 selects table mD.F235_DefF and any other value
                                        ' selects mD.F_DefF. The key comes from Get_DNS applied to
                                        ' d multiplied back by 1000 with suffix N; the S lookup
                                        ' below follows the same pattern. The op counters start at
                                        ' 0.
                                        Select Case mHari(nM).inH.MFw
                                            Case 235 : .F_DefN = mD.F235_DefF(Get_DNS(CStr(.d * 1000) & "N"))
                                            Case Else : .F_DefN = mD.F_DefF(Get_DNS(CStr(.d * 1000) & "N"))
                                        End Select
                                        .n_OpN = 0

                                        Select Case mHari(nM).inH.MFw
                                            Case 235 : .F_DefS = mD.F235_DefF(Get_DNS(CStr(.d * 1000) & "S"))
                                            Case Else : .F_DefS = mD.F_DefF(Get_DNS(CStr(.d * 1000) & "S"))
                                        End Select
                                        .n_OpS = 0

                                    End With
                                End With
                            End If
                        End If
                    ' Layout 2 follows the same flow as layout 1, but the extra columns at offsets
                    ' 6, 8, 11 and 14 shift the rest. Joint code is at 16, iLS at 17, Lh at 18,
                    ' iL1 to iL6 at 19 to 24, d at 25, E at 26, loads and widths at 27 to 32, and
                    ' axial force at 33.
                    Case 2
                        If UBound(Rs) >= iIDNO_T + 28 + 4 Then
                            If Rs(iIDNO_T) <> "" Then

                                nM = 0
                                wX = Rs(iIDNO_T + 1)

                                For j As Integer = 1 To nHari
                                    If mHari(j).inH.sIDNO = wX Then
                                        nM = j
                                        Exit For
                                    End If
                                Next

                                If nM = 0 Then '存在しない
                                    nHari = nHari + 1
                                    'kap()を１つ増やす
                                    ReDim Preserve mHari(nHari)

                                    mHari(nHari) = mHari(0)
                                    mHari(nHari).nRing = 0
                                    ReDim mHari(nHari).mZone(32)
                                    nM = nHari
                                End If
                                With mHari(nM)
                                    For j As Short = iIDNO_T To nr
                                        Select Case j - iIDNO_T
                                            Case 1 : .inH.sIDNO = Rs(j)
                                            Case 2 : .inH.sFL = Rs(j)
                                            Case 3 : .inH.stX = Rs(j)
                                            Case 4 : .inH.stY = Rs(j)
                                            Case 5 : .inH.sSign = Rs(j)
                                            Case 6
                                                ' Offset 6 is a type code: B gives indexSyubetu 1,
                                                ' CG gives 2, and anything else, blank included,
                                                ' gives 0.
                                                sSain = Rs(j)
                                                Select Case sSain
                                                    Case "B" : .inH.indexSyubetu = 1
                                                    Case "CG" : .inH.indexSyubetu = 2
                                                    Case Else : .inH.indexSyubetu = 0
                                                End Select
                                            Case 7
                                                .inH.sMHariSize = Rs(j)
                                                Ls = .inH.sMHariSize.Split("-")
                                                Select Case Ls(0)
                                                    Case "BH"
                                                        Mhs = Ls(1).Split("x")
                                                        wRing = Val(Mhs(2))
                                                        .inH.sMFillet = Get_Fillet_t(wRing)
                                                    Case Else
                                                        .inH.sMFillet = Get_Fillet_Size(Ls(1))
                                                End Select
                                            Case 8
                                                ' Columns arrive in order, so each fallback below
                                                ' sees its source already set. A blank MFw (Val
                                                ' gives 0) takes MFf: MFf 325 with MFw blank gives
                                                ' MFw 325.
                                                .inH.MFf = Val(Rs(j))
                                            Case 9
                                                .inH.MFw = Val(Rs(j))
                                                If .inH.MFw = 0 Then .inH.MFw = .inH.MFf
                                            Case 10
                                                .inH.sLHariSize = Rs(j)
                                                If .inH.sLHariSize <> "" Then
                                                    .inH.nchkLTan = 1
                                                    Ls = .inH.sLHariSize.Split("-")
                                                    Select Case Ls(0)
                                                        Case "BH"
                                                            Mhs = Ls(1).Split("x")
                                                            wRing = Val(Mhs(2))
                                                            .inH.sLFillet = Get_Fillet_t(wRing)
                                                        Case Else
                                                            .inH.sLFillet = Get_Fillet_Size(Ls(1))
                                                    End Select
                                                Else
                                                    .inH.nchkLTan = 0
                                                End If
                                            Case 11
                                                .inH.LFf = Val(Rs(j))
                                                ' LFf falls back to MFf, and LFw to LFf, only when a
                                                ' left size is given. Without one, a blank stays 0.
                                                If .inH.sLHariSize <> "" And .inH.LFf = 0 Then .inH.LFf = .inH.MFf
                                            Case 12
                                                .inH.LFw = Val(Rs(j))
                                                If .inH.sLHariSize <> "" And .inH.LFw = 0 Then .inH.LFw = .inH.LFf
                                            Case 13
                                                .inH.sRHariSize = Rs(j)
                                                If .inH.sRHariSize <> "" Then
                                                    .inH.nchkRTan = 1
                                                    Ls = .inH.sRHariSize.Split("-")
                                                    Select Case Ls(0)
                                                        Case "BH"
                                                            Mhs = Ls(1).Split("x")
                                                            wRing = Val(Mhs(2))
                                                            .inH.sRFillet = Get_Fillet_t(wRing)
                                                        Case Else
                                                            .inH.sRFillet = Get_Fillet_Size(Ls(1))
                                                    End Select
                                                Else
                                                    .inH.nchkRTan = 0
                                                End If
                                            Case 14
                                                .inH.RFf = Val(Rs(j))
                                                ' Right-end fallbacks mirror the left: RFf takes MFf
                                                ' and RFw takes RFf, only when a right size is
                                                ' present.
                                                If .inH.sRHariSize <> "" And .inH.RFf = 0 Then .inH.RFf = .inH.MFf
                                            Case 15
                                                .inH.RFw = Val(Rs(j))
                                                If .inH.sRHariSize <> "" And .inH.RFw = 0 Then .inH.RFw = .inH.RFf
                                            Case 16
                                                iSetugou = Val(Rs(j)) - 1
                                                Select Case iSetugou
                                                    Case 0 : .inH.nSetugou = 0 '両接合
                                                    Case 1 : .inH.nSetugou = 4 ' 左接合
                                                    Case 2 : .inH.nSetugou = 8 ' 右接合
                                                    Case 3 : .inH.nSetugou = 12 '両ピン
                                                    Case 4 : .inH.nSetugou = 16 '両自由
                                                    Case 5 : .inH.nSetugou = 18 '片持
                                                End Select
                                                .inH.sSetugou = Get_sSetugou(.inH.nSetugou)
                                            Case 17
                                                .inH.iLS = Round_2mm(Val(Rs(j)))
                                            Case 19
                                                .inH.iL1 = Round_2mm(Val(Rs(j)))
                                            Case 20
                                                .inH.iL2 = Round_2mm(Val(Rs(j)))
                                            Case 21
                                                .inH.iL3 = Round_2mm(Val(Rs(j)))
                                            Case 22
                                                .inH.iL4 = Round_2mm(Val(Rs(j)))
                                            Case 23
                                                .inH.iL5 = Round_2mm(Val(Rs(j)))
                                            Case 24
                                                .inH.iL6 = Round_2mm(Val(Rs(j)))
                                            Case 27
                                                .inH.dW1_Yukakajyuu = Round_1M(Val(Rs(j)) / 1000)
                                            Case 28
                                                .inH.dW1_Futanhaba = Round_1M(Val(Rs(j)) / 1000)
                                            Case 29
                                                .inH.dW4_LQL = Round_2mm(Val(Rs(j)))
                                            Case 30
                                                .inH.dW4_RQL = Round_2mm(Val(Rs(j)))
                                            Case 31
                                                .inH.dLHariHaba = Round_2mm(Val(Rs(j)))
                                            Case 32
                                                .inH.dRHariHaba = Round_2mm(Val(Rs(j)))
                                            Case 33
                                                ' The UBound check lets a row stop before the axial
                                                ' force column; a missing value is treated like a
                                                ' blank one.
                                                If UBound(Rs) >= j AndAlso Rs(j) <> "" Then
                                                    .inH.dJikuForce = Val(Rs(j))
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
                                        .inH.iL7 = 0
                                        .inH.iL8 = 0
                                    Next
                                    .iL0 = Calc_iL0(.inH)

                                    .inH.dW1 = Round_2mm(.inH.dW1_Yukakajyuu * .inH.dW1_Futanhaba)
                                    If .inH.dW1 > 0 Then
                                        .inH.nchkW1 = 1
                                        .inH.nchkW4 = 0
                                        mHari(nM).w = .inH.dW1
                                        .inH.dW0 = .inH.dW1
                                    Else
                                        .inH.nchkW1 = 0
                                        .inH.nchkW4 = 1
                                    End If

                                    .inH.nchkW2 = 1
                                    .inH.dW2_Tairyoku = mINP.inH.dW2_Tairyoku
                                    .inH.nchkW3 = 1
                                    .inH.dW3_Tawami = mINP.inH.dW3_Tawami
                                    .inH.nchkW5 = 1


                                    iH = mHari(nM)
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

                                    ' Unlike layout 1, the size results are stored back before
                                    ' Calc_SoseiL runs on the beam. iH is then reloaded from the
                                    ' array, so Calc_W1234 starts from a copy that includes
                                    ' whatever Calc_SoseiL changed.
                                    mHari(nM) = iH

                                    Calc_SoseiL(.inH)
                                    iH = mHari(nM)
                                    Calc_W1234(.inH.nSetugou)
                                    mHari(nM) = iH

                                    .w = Calc_W(.inH)               '単位重量
                                    .inH.dW0 = .w

                                    .nRing = .nRing + 1
                                    ReDim Preserve .mRing(.nRing)

                                    With .mRing(.nRing)
                                        .strCSV = ""

                                        For j As Short = 0 To iIDNO_T - 1
                                            .strCSV = .strCSV & Rs(j) & ","
                                        Next
                                        .sRingNo = Rs(iIDNO_T)
                                        ' Same ring fields as layout 1, read from offsets 18, 25
                                        ' and 26.
                                        .Lh = Val(Rs(iIDNO_T + 18)) / 1000
                                        .d = Val(Rs(iIDNO_T + 25)) / 1000
                                        .d_KAP = .d
                                        .E = Val(Rs(iIDNO_T + 26)) / 1000

                                        Select Case mHari(nM).inH.MFw
                                            Case 235 : .F_DefN = mD.F235_DefF(Get_DNS(CStr(.d * 1000) & "N"))
                                            Case Else : .F_DefN = mD.F_DefF(Get_DNS(CStr(.d * 1000) & "N"))
                                        End Select
                                        .n_OpN = 0

                                        Select Case mHari(nM).inH.MFw
                                            Case 235 : .F_DefS = mD.F235_DefF(Get_DNS(CStr(.d * 1000) & "S"))
                                            Case Else : .F_DefS = mD.F_DefF(Get_DNS(CStr(.d * 1000) & "S"))
                                        End Select
                                        .n_OpS = 0

                                    End With
                                End With
                            End If
                        End If
                End Select
            End If

            sBuf = us.ReadLine   '次の行読み込み
        Loop


        ' -1 means header_end never appeared, so the file is not a KAP file. 0 means the header
        ' ended but no title row with the ring number column and kap_data was found; mHari is
        ' untouched in that case. Any other value is success.
        Select Case iIDNO_T
            Case -2, -1
                nRetu = -1
                ' With mAuto.bExecution set, the error goes into mAuto.sLogText with the file name
                ' from mAuto.sOpen_csv_FileNmame and mAuto.fErr is raised instead of showing a
                ' dialog.
                If mAuto.bExecution Then
                    mAuto.sLogText = mAuto.sLogText & "// Err:" & mAuto.sOpen_csv_FileNmame & "はKAP.csvではありません。" & vbCrLf
                    mAuto.fErr = True
                Else
                    Msg = "このファイルはKAP.csvではありません。"
                    MsgBox(Msg, vbCritical + vbOKOnly, "KAP.csv読み込み")
                End If
            Case 0
                nRetu = -1
                If mAuto.bExecution Then
                    mAuto.sLogText = mAuto.sLogText & "// Err:" & mAuto.sOpen_csv_FileNmame & "は有効なKAP.csvではありません。" & vbCrLf
                    mAuto.fErr = True
                Else
                    Msg = "このファイルは有効なKAP.csvではありません。"
                    MsgBox(Msg, vbCritical + vbOKOnly, "KAP.csv読み込み")
                End If
            ' Success is reported even when no data row was loaded, for example when every row was
            ' too short or nKindEO stayed 0.
            Case Else
                nRetu = 0
        End Select

        Finally
        'ファイルクローズ
        us.Close()
        ' The reader is closed first, then the stream. Both run in Finally, so they also run when
        ' parsing throws.
        fs.Close()
        End Try
        Return nRetu
    End Function

End Module
