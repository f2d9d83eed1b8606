' Reads a Shift JIS ring-reinforcement CSV into the module's beam array mHari, and keeps every raw
' line, split by commas, in mRCSV. A small state machine waits for "ABSOL" in the first field of
' the third line. It then skips the next line, clears the beam list and parses each later row that
' has at least 80 fields. Rows are grouped by the ID in field 2: each row rewrites that beam's
' header data and adds one ring to its ring list. Derived sizes pass through the module-level iH
' for the size and W routines and are copied back, and the function returns 0 on success or -1
' after an error box.
Option Strict Off
Option Explicit On
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Pen
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.Information
Imports System.Drawing
Imports System.IO
Imports System.Text


Partial Module mdlEGRing

#Region "定数"


#Region "リング関連"


    '大梁(配列のトップなので梁リングでもある)----------------------------

#End Region


#Region "リング補強CSV定数"


#End Region


#End Region

    ''' <summary>
    ''' Returns 0 once the line after the ABSOL line has been reached, and -1 otherwise after a
    ''' message box. Exceptions from opening or parsing reach the caller instead of a return value.
    ''' </summary>
    Public Function Load_RINGCSV_csv(ByVal sFilename As String) As Short
        ' FileShare.ReadWrite lets the file be read while another program still has it open for
        ' writing.
        Dim fs As FileStream = New FileStream(sFilename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)            'FileMode.Openを使用
        Dim sr As StreamReader = New StreamReader(fs, System.Text.Encoding.GetEncoding("shift-jis"))             'Shift JIS で読み込む

        Dim retVal As Short = -1
        Dim nMode As Short = -1

        Dim cOMMA As Char()
        ReDim cOMMA(2)

        Dim [iF] As Short
        Dim mF As String
        Dim s_size As String
        Dim sHazai As String

        Dim nFl As Integer
        Dim sSubBuf As String

        Dim i As Short, ii As Integer

        Try
        mKAP.strLoadKAP = ""

        ' mRCSV.nLine is 1-based. It ends one past the last stored line, because the final read
        ' that stops the loop also increments it and grows the array.
        mRCSV.nLine = 0
        Dim line As String
        line = sr.ReadLine
        ' Double quotes are stripped before splitting, so fields such as "ABSOL" or "FIX" compare
        ' without quotes.
        line = Replace(line, Chr(34), "")                                'ダブルコーテーションを削除
        mRCSV.nLine = mRCSV.nLine + 1
        ReDim Preserve mRCSV.mLine(mRCSV.nLine)

        ' VB treats Nothing as equal to an empty string, so the loop stops at the first blank line
        ' or at end of file.
        Do While Not line = ""  '読込ループ
            Dim sFLine() As String
            sFLine = Split(line, ",")

            With mRCSV.mLine(mRCSV.nLine)
                ' Every raw line is stored split in mRCSV whatever the mode, including the lines
                ' before the header.
                .mStr = Split(line, ",")                            '文字列配列
                .nStr = UBound(.mStr)
            End With

            '明細行なら

            nFl = nFl + 1

            ' ABSOL is only looked for on the third line; if it appears anywhere else the mode
            ' never advances and the file is rejected. Mode 0 takes the single line after it
            ' without parsing it, and mode 1 parses the rest.
            If nMode = -1 Then
                If nFl = 3 And sFLine(0) = "ABSOL" Then
                    nMode = 0
                End If
            ElseIf nMode = 0 Then
                nMode = 1
                ' The beam list is replaced only once the header is recognised.
                nHari = 0
            ElseIf nMode = 1 Then
                ' Rows with fewer than 80 fields are skipped with no message; the highest index
                ' read below is 60.
                If UBound(sFLine) >= 79 Then

                    'ハッチの探索
                    Dim sID As String
                    ' A linear search maps the field 2 key to an index in mHari, with 0 meaning
                    ' not found because entry 0 is the template.
                    sID = sFLine(2)
                    i = 0
                    For ii = 1 To nHari
                        If mHari(ii).inH.sIDNO = sID Then
                            i = ii
                            Exit For
                        End If
                    Next ii

                    'ハッチの追加
                    If i = 0 Then
                        ' A new beam starts as a copy of entry 0, with its ring count reset, its
                        ' ID set and a zone array of 33 slots (0 to 32).
                        nHari = nHari + 1
                        ReDim Preserve mHari(nHari)
                        mHari(nHari) = mHari(0)
                        mHari(nHari).nRing = 0
                        mHari(nHari).inH.sIDNO = sID
                        ReDim mHari(nHari).mZone(32)
                        i = nHari
                    End If

                    ' Each row with the same ID overwrites these header fields, so a beam keeps
                    ' the values of its last row.
                    With mHari(i)
                        .inH.sFL = sFLine(3)
                        .inH.sSign = sFLine(4)
                        .inH.stX = sFLine(5)
                        .inH.stY = sFLine(6) & "-" & sFLine(10)
                        s_size = sFLine(14)
                        ' Any other letter in field 14 leaves indexSyubetu as copied or as set by
                        ' an earlier row.
                        If s_size = "G" Then
                            .inH.indexSyubetu = 0
                        ElseIf s_size = "B" Then
                            .inH.indexSyubetu = 1
                        ElseIf s_size = "C" Then
                            .inH.indexSyubetu = 2
                        End If
                        .inH.sLHariSize = sFLine(15)
                        .inH.sMHariSize = sFLine(16)
                        .inH.sRHariSize = sFLine(17)

                        ' For H or BH, the left size becomes the type plus fields 18, 20, 22 and
                        ' 23, so H with 400, 200, 8 and 13 gives H-400x200x8x13. BH takes the
                        ' fillet from field 22 alone, and H takes it from the whole size string.
                        Select Case .inH.sLHariSize
                            'Hも追加
                            Case "H", "BH"
                                sSubBuf = Val(sFLine(18))
                                sSubBuf = sSubBuf & "x" & Val(sFLine(20))
                                sSubBuf = sSubBuf & "x" & Val(sFLine(22))
                                sSubBuf = sSubBuf & "x" & Val(sFLine(23))
                                If .inH.sLHariSize = "BH" Then
                                    .inH.sLFillet = Get_Fillet_t(Val(sFLine(22)))
                                Else
                                    .inH.sLFillet = Get_Fillet_Size(sSubBuf)
                                End If
                                .inH.sLHariSize = .inH.sLHariSize & "-" & sSubBuf

                                .inH.nchkLTan = 1
                        End Select

                        ' The middle section reads the consecutive fields 24 to 27, uses field 26
                        ' for a BH fillet and sets no check flag.
                        Select Case .inH.sMHariSize
                            Case "H", "BH"
                                sSubBuf = Val(sFLine(24))
                                sSubBuf = sSubBuf & "x" & Val(sFLine(25))
                                sSubBuf = sSubBuf & "x" & Val(sFLine(26))
                                sSubBuf = sSubBuf & "x" & Val(sFLine(27))
                                If .inH.sMHariSize = "BH" Then
                                    .inH.sMFillet = Get_Fillet_t(Val(sFLine(26)))
                                Else
                                    .inH.sMFillet = Get_Fillet_Size(sSubBuf)
                                End If
                                .inH.sMHariSize = .inH.sMHariSize & "-" & sSubBuf

                        End Select

                        ' The right end reads fields 28, 30, 32 and 33, with field 32 for a BH
                        ' fillet.
                        Select Case .inH.sRHariSize
                            Case "H", "BH"
                                sSubBuf = Val(sFLine(28))
                                sSubBuf = sSubBuf & "x" & Val(sFLine(30))
                                sSubBuf = sSubBuf & "x" & Val(sFLine(32))
                                sSubBuf = sSubBuf & "x" & Val(sFLine(33))
                                If .inH.sRHariSize = "BH" Then
                                    .inH.sRFillet = Get_Fillet_t(Val(sFLine(32)))
                                Else
                                    .inH.sRFillet = Get_Fillet_Size(sSubBuf)
                                End If
                                .inH.sRHariSize = .inH.sRHariSize & "-" & sSubBuf
                                .inH.nchkRTan = 1
                        End Select

                        ' A blank end size falls back to the middle size, which is already
                        ' expanded at this point.
                        If .inH.sLHariSize = "" Then .inH.sLHariSize = .inH.sMHariSize
                        If .inH.sRHariSize = "" Then .inH.sRHariSize = .inH.sMHariSize

                        ' Fields 34 and 35 are mapped as a pair to a joint code; for example, PIN
                        ' then FIX gives 8. An unlisted word in either field leaves nSetugou
                        ' unchanged.
                        sSubBuf = sFLine(34)
                        If sSubBuf = "FIX" Then
                            sHazai = sFLine(35)
                            If sHazai = "FIX" Then
                                .inH.nSetugou = 0
                            ElseIf sHazai = "PIN" Then
                                .inH.nSetugou = 4
                            ElseIf sHazai = "FRE" Then
                                .inH.nSetugou = 16
                            End If
                        ElseIf sSubBuf = "PIN" Then
                            sHazai = sFLine(35)
                            If sHazai = "FIX" Then
                                .inH.nSetugou = 8
                            ElseIf sHazai = "PIN" Then
                                .inH.nSetugou = 12
                            ElseIf sHazai = "FRE" Then
                                .inH.nSetugou = 12
                            End If
                        ElseIf sSubBuf = "FRE" Then
                            sHazai = sFLine(35)
                            If sHazai = "FIX" Then
                                .inH.nSetugou = 18
                            ElseIf sHazai = "PIN" Then
                                .inH.nSetugou = 12
                            ElseIf sHazai = "FRE" Then
                                .inH.nSetugou = 12
                            End If
                        End If

                        .inH.sSetugou = Get_sSetugou(.inH.nSetugou)

                        ' A zero MFf takes MFw, and a zero end value takes the matching middle
                        ' value. So fields 36 to 41 reading 0, 0, 325, 0, 0, 0 give 325 for all
                        ' six.
                        .inH.MFw = Val(sFLine(38))
                        .inH.MFf = Val(sFLine(39))
                        If .inH.MFf = 0 Then .inH.MFf = .inH.MFw
                        .inH.LFw = Val(sFLine(36))
                        .inH.LFf = Val(sFLine(37))
                        If .inH.LFw = 0 Then .inH.LFw = .inH.MFw
                        If .inH.LFf = 0 Then .inH.LFf = .inH.MFf
                        .inH.RFw = Val(sFLine(40))
                        .inH.RFf = Val(sFLine(41))
                        If .inH.RFw = 0 Then .inH.RFw = .inH.MFw
                        If .inH.RFf = 0 Then .inH.RFf = .inH.MFf

                        ' Fields 49 and 50 are doubled when stored, while fields 51 to 54 are
                        ' stored as read.
                        .inH.iL1 = Val(sFLine(49)) * 2
                        .inH.iL2 = Val(sFLine(50)) * 2
                        .inH.iL3 = Val(sFLine(51))
                        .inH.iL4 = Val(sFLine(52))
                        .inH.iL5 = Val(sFLine(53))
                        .inH.iL6 = Val(sFLine(54))
                        .inH.dW0 = Val(sFLine(56))
                        If .inH.dW0 = 0 Then .inH.dW0 = 10000

                        ' A blank field 57 clears the flag and leaves dJikuForce as it was. Any
                        ' value, even 0, sets the flag.
                        If sFLine(57) <> "" Then
                            .inH.dJikuForce = Val(sFLine(57))
                            .inH.nchkJikuForce = 1
                        Else
                            .inH.nchkJikuForce = 0
                        End If

                        ' Field 48 is divided by 1000, and iLS adds Calc_iSL before scaling back.
                        ' For example, 6000 gives iL0 = 6, and if Calc_iSL returned 0.5, iLS would
                        ' be 6500.
                        .iL0 = Val(sFLine(48)) / 1000
                        .inH.iLS = (.iL0 + Calc_iSL(.inH)) * 1000

                        ' The W1 to W5 flags and limits are reset to fixed values on every row,
                        ' replacing whatever the template or an earlier row held.
                        .inH.nchkW1 = 0
                        .inH.dW1 = 30
                        .inH.nchkW2 = 0
                        .inH.dW2 = 150
                        .inH.dW2_Tairyoku = 100
                        .inH.nchkW3 = 0
                        .inH.dW3 = 300
                        .inH.dW3_Tawami = 30
                        .inH.nchkW4 = 0
                        .inH.dW4 = 100
                        .inH.nchkW5 = 0
                        .inH.dW5 = 100
                        .inH.dW0 = Val(sFLine(56))

                        'グロ情報を保存
                        iH = mHari(i)
                        ' The entry was copied into iH just above, and copying iH back afterwards
                        ' keeps whatever these calls store in it. Index 0 is the middle section, 1
                        ' the left end and 2 the right end.
                        Call Get_HariSize(0, .inH.sMHariSize)
                        If .inH.sLHariSize = "" Then
                            Call Get_HariSize(1, .inH.sMHariSize)
                        Else
                            Call Get_HariSize(1, .inH.sLHariSize)
                        End If
                        If .inH.sRHariSize = "" Then
                            Call Get_HariSize(2, .inH.sMHariSize)
                        Else
                            Call Get_HariSize(2, .inH.sRHariSize)
                        End If
                        Call Calc_W1234(.inH.nSetugou)

                        'ホーム情報を元にもどし
                        mHari(i) = iH
                    End With

                    ' Field 56 is also kept on the beam as w, and each parsed row then adds one
                    ' ring to this beam.
                    With mHari(i)
                        .w = Val(sFLine(56))

                        .nRing = .nRing + 1
                        ReDim Preserve .mRing(.nRing)
                        With .mRing(.nRing)
                            .sRingNo = sFLine(0)
                            ' Fields 58 to 60 are divided by 1000 when stored, and d_KAP starts
                            ' equal to d.
                            .Lh = Val(sFLine(58)) / 1000
                            'リングD
                            .d = Val(sFLine(60)) / 1000
                            ' リング板厚0(計算書に未表示だったが、実際の板圧より強い板厚を作る改造不可)にて計算した場合の径を読み込む処理追記
                            '-------------------------------------------------------------------------------------------------------------------------------
                            .d_KAP = .d
                            '-------------------------------------------------------------------------------------------------------------------------------
                            .E = Val(sFLine(59)) / 1000
                            ' The N and S defaults come from the 235 table only when MFw is
                            ' exactly 235, and from the general table otherwise. The lookup key is
                            ' the diameter times 1000 plus a side letter, so field 60 = 200 gives
                            ' 200N and 200S.
                            If mHari(i).inH.MFw = 235 Then
                                .F_DefN = mD.F235_DefF(Get_DNS(CStr(.d * 1000) & "N"))
                            Else
                                .F_DefN = mD.F_DefF(Get_DNS(CStr(.d * 1000) & "N"))
                            End If

                            .n_OpN = 0
                            If mHari(i).inH.MFw = 235 Then
                                .F_DefS = mD.F235_DefF(Get_DNS(CStr(.d * 1000) & "S"))
                            Else
                                .F_DefS = mD.F_DefF(Get_DNS(CStr(.d * 1000) & "S"))
                            End If
                            .n_OpS = 0
                        End With

                    End With

                End If
            End If

            '----------------

            line = sr.ReadLine
            line = Replace(line, Chr(34), "")                                'ダブルコーテーションを削除
            mRCSV.nLine = mRCSV.nLine + 1
            ReDim Preserve mRCSV.mLine(mRCSV.nLine)
        Loop

        ' Mode -1 means ABSOL never appeared on the third line, and mode 0 means the file ended
        ' right after that line. Mode 1 counts as success even if no row had enough fields.
        Select Case nMode
            Case -2, -1
                retVal = -1
                mF = "このファイルはリング補強CSVではありません。"
                Call MsgBox(mF, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "リング補強CSV書き出し")
            Case 0
                retVal = -1
                mF = "このファイルは有効なリング補強CSVではありません。"
                Call MsgBox(mF, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "リング補強CSV書き出し")
            Case Else
                retVal = 0
        End Select


        ' The streams are closed whether or not an exception occurs.
        Finally
            ' With no Catch, an exception still leaves the function after these closes.
            sr.Close()
            fs.Close()
        End Try

        Load_RINGCSV_csv = retVal
    End Function


End Module
