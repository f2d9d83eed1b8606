' Draws one printed results page and holds three small text helpers. Print_MQ_Base measures fonts
' to set the header rows, then draws the project name, a centred title and an optional date. It
' calls Print_Syuusei_Hari twice, Print_MQ_Ring for up to three entries of mPDoc.nCheckNo, and
' finally a page counter and an optional version line. Across calls it moves mPDoc.nStartMQ
' forward three entries at a time and adds one to mPDoc.nNowPageMQ, so each call prints the next
' page. Get_MuStr, fn_A_K and Dev_Fugou turn strings into label lines, an index, or two halves of
' a sign label.
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The first three values are copied to Str1 and Str2 is cleared, while the fourth value gives
    ''' two fixed condition lines; any other value leaves both ByRef arguments as the caller passed
    ''' them.
    ''' </summary>
    Public Sub Get_MuStr(Str As String, ByRef Str1 As String, ByRef Str2 As String)

        Select Case Str

            Case "無補強"
                Str1 = Str
                Str2 = ""
            Case "補強"
                Str1 = Str
                Str2 = ""
            Case "不可"
                Str1 = Str
                Str2 = ""
            Case "下記【※】参照"
                Str1 = "d≦D/3 の場合：無補強"
                Str2 = "D/3<d≦D/2 の場合：補強"
        End Select

    End Sub

    ''' <summary>
    ''' Matches exact capital letters A through K to 0 through 10; any other string falls out of the
    ''' Select and returns the Integer default 0, the same as "A".
    ''' </summary>
    Public Function fn_A_K(Str As String) As Integer

        Select Case Str
            Case "A"
                Return 0
            Case "B"
                Return 1
            Case "C"
                Return 2
            Case "D"
                Return 3
            Case "E"
                Return 4
            Case "F"
                Return 5
            Case "G"
                Return 6
            Case "H"
                Return 7
            Case "I"
                Return 8
            Case "J"
                Return 9
            Case "K"
                Return 10
        End Select
    End Function

    Public Sub Print_MQ_Base(e As PrintPageEventArgs, ByRef mPrin_MQ_NowNo As Short)

        Dim mw_x(22) As Single
        Dim mw_y(8) As Single

        Dim mX1 As Integer
        Dim mY1 As Integer
        Dim mZ As Integer
        Dim l_hei As Integer
        Dim i As Short

        Dim nCheckNum As Short
        Dim Ans As Boolean

        '文字の計測をするためのもの
        Dim f9 As System.Drawing.Font
        Dim f8 As System.Drawing.Font
        Dim f7 As System.Drawing.Font
        Dim f6 As System.Drawing.Font
        Dim p5 As System.Drawing.Pen
        Dim p5K As System.Drawing.Pen
        Dim p1 As System.Drawing.Pen
        Dim p0 As System.Drawing.Pen
        Dim sf As System.Drawing.StringFormat
        Dim st As String
        Dim wSize As SizeF
        Dim n As Short
        Dim l_height As Short
        Dim p_h, p9_h, p8_h, p7_h, p6_h, p_m As Single
        Dim p9_a, p8_a, p7_a, p6_a, p_a As Single
        Dim p_e As Single
        Dim p_x1, p_x2 As Single

        mw_x(0) = 0
        mw_x(1) = mw_x(0) + 8
        mw_x(2) = mw_x(1) + 8
        mw_x(3) = mw_x(2) + 14
        mw_x(4) = mw_x(3) + 20
        mw_x(5) = mw_x(4) + 11
        mw_x(6) = mw_x(5) + 11
        mw_x(7) = mw_x(6) + 7
        mw_x(8) = mw_x(7) + 28
        mw_x(9) = mw_x(8) + 11
        mw_x(10) = mw_x(9) + 11
        mw_x(11) = mw_x(10) + 11
        mw_x(12) = mw_x(11) + 11
        mw_x(13) = mw_x(12) + 11
        mw_x(14) = mw_x(13) + 11
        mw_x(15) = mw_x(14) + 11
        mw_x(16) = mw_x(15) + 11
        mw_x(17) = mw_x(16) + 11
        mw_x(18) = mw_x(17) + 11
        mw_x(19) = mw_x(18) + 4
        mw_x(20) = mw_x(19) + 11
        mw_x(21) = mw_x(20) + 30
        mw_x(22) = mw_x(21) + 30

        mw_y(0) = 0
        mw_y(1) = mw_y(0) + 18
        mw_y(2) = mw_y(1) + 11
        mw_y(3) = mw_y(2) + 11
        mw_y(4) = mw_y(3) + 11
        mw_y(5) = mw_y(4) + 62
        mw_y(6) = mw_y(5) + 18
        mw_y(7) = mw_y(6) + 66
        mw_y(8) = mw_y(7) + 11

        mX1 = e.MarginBounds.Left
        mY1 = e.MarginBounds.Top
        mZ = e.MarginBounds.Width
        l_hei = e.MarginBounds.Height

        'フォントを作成する
        f9 = New System.Drawing.Font("MS UI Gothic", 9)
        f8 = New System.Drawing.Font("MS UI Gothic", 8)
        f7 = New System.Drawing.Font("MS UI Gothic", 7)
        f6 = New System.Drawing.Font("MS UI Gothic", 6)

        p5 = New System.Drawing.Pen(System.Drawing.Color.Black, 0.75)
        p5K = New System.Drawing.Pen(System.Drawing.Color.Black, 1.5)
        p1 = New System.Drawing.Pen(System.Drawing.Color.Gray, 0.5)
        p0 = New System.Drawing.Pen(System.Drawing.Color.Black, 0.5)

        '印刷する文字列の幅拡
        sf = New StringFormat()
        ' p_h is the row height: the 9-point line height plus Pmm(1); smaller fonts are centred
        ' vertically in that row by adding (p_h - their height) / 2 to the top.
        p9_h = f9.GetHeight(e.Graphics)
        p8_h = f8.GetHeight(e.Graphics)
        p7_h = f7.GetHeight(e.Graphics)
        p6_h = f6.GetHeight(e.Graphics)
        p_h = p9_h + Pmm(1)

        ' p_m is the y of the underlines drawn beneath the header texts, just under the 9-point
        ' text.
        p_m = mY1 + p9_h
        p9_a = mY1
        p8_a = p9_a + (p_h - p8_h) / 2
        p7_a = p9_a + (p_h - p7_h) / 2
        p6_a = p9_a + (p_h - p6_h) / 2

        '物件
        st = "物件名：" & mINP.sProject
        p_x1 = mX1
        ' The project-name underline has a fixed length, whatever the width of the text.
        p_x2 = mX1 + 354.33070866141736
        e.Graphics.DrawLine(p5, p_x1, p_m, p_x2, p_m)
        p_e = p_x1
        e.Graphics.DrawString(st, f9, Brushes.Black, p_e, p9_a)

        '出力結果
        st = "EGリング　リング検討結果"
        wSize = e.Graphics.MeasureString(st, f9, 1000, sf)
        ' Centres the title on the margin width; for example, with mZ = 600 and a text width of
        ' 100, the text runs from mX1 + 250 to mX1 + 350.
        p_x1 = mX1 + mZ / 2 - wSize.Width / 2
        p_x2 = mX1 + mZ / 2 + wSize.Width / 2
        e.Graphics.DrawLine(p5, p_x1, p_m, p_x2, p_m)
        p_e = p_x1
        e.Graphics.DrawString(st, f9, Brushes.Black, p_e, p9_a)


        '日付
        If mPrintList.n_chkDate = 1 Then
            st = "日付：" & DateTimePicker1.Text
            wSize = e.Graphics.MeasureString(st, f9, 1000, sf)
            p_x2 = mX1 + mZ
            ' Right-aligns the date so that it ends at the right margin.
            p_x1 = p_x2 - wSize.Width
            e.Graphics.DrawLine(p5, p_x1, p_m, p_x2, p_m)
            p_e = p_x1
            e.Graphics.DrawString(st, f9, Brushes.Black, p_e, p9_a)

        End If

        Print_Syuusei_Hari(e, mPrin_MQ_NowNo, p5, p5K, mX1, mY1 + Pmm(10), p_h, 0, Ans)
        ' The second call sits two rows (p_h * 2) below the first; the last-but-one argument
        ' differs (0 and 1) between the two calls.
        Print_Syuusei_Hari(e, mPrin_MQ_NowNo, p5, p5K, mX1, mY1 + Pmm(10) + (p_h * 2), p_h, 1, Ans)

        ' The page covers indices n through n + 2. If that reaches the last index mPDoc.nCheckNum,
        ' the range is cut there and npMQ becomes 3; otherwise the next page starts at n + 3 and
        ' npMQ becomes 2. With nStartMQ = 0 and nCheckNum = 7, the pages hold 0–2, 3–5 and then
        ' 6–7.
        n = mPDoc.nStartMQ
        nCheckNum = n + 2
        If nCheckNum >= mPDoc.nCheckNum Then
            nCheckNum = mPDoc.nCheckNum
            mPDoc.npMQ = 3
        Else
            mPDoc.nStartMQ = nCheckNum + 1
            mPDoc.npMQ = 2
        End If

        l_height = -1
        For i = n To nCheckNum
            l_height = l_height + 1
            ' Entry k of this page starts p_h * (6 + 12k) below the header offset, so blocks lie
            ' 12 rows apart, with the first block 6 rows down.
            Print_MQ_Ring(e, mPrin_MQ_NowNo, mPDoc.nCheckNo(i), p5, p5K, p1, mX1, mY1 + Pmm(10) + (p_h * (6 + l_height * 12)), p_h)
        Next

        st = "（ " & mPDoc.nNowPageMQ & " / " & mPDoc.nTotalMQ & " ）"
        wSize = e.Graphics.MeasureString(st, f9, 1000, sf)
        p_e = mX1 + mZ / 2 - wSize.Width / 2
        ' Subtracting the text height puts the counter's bottom on the bottom margin.
        p_a = mY1 + l_hei - wSize.Height
        e.Graphics.DrawString(st, f9, Brushes.Black, p_e, p_a)
        ' The counter goes up only after it is drawn, so the next call shows the following page
        ' number.
        mPDoc.nNowPageMQ = mPDoc.nNowPageMQ + 1

        'バージョン情報
        If mPrintList.n_chkVersion = 1 Then
            st = String.Format("Ver. {0}", Application.ProductVersion.ToString())
            wSize = e.Graphics.MeasureString(st, f8, 1000, sf)
            p_e = mX1
            ' The version text shares the bottom line with the page counter but is left-aligned.
            p_a = mY1 + l_hei - wSize.Height
            e.Graphics.DrawString(st, f8, Brushes.Black, p_e, p_a)
        End If

        ' Every pen, font and StringFormat created above is disposed here, so none of them
        ' outlives this page.
        p5.Dispose()
        p5K.Dispose()
        p1.Dispose()
        p0.Dispose()
        f9.Dispose()
        f8.Dispose()
        f7.Dispose()
        f6.Dispose()
        sf.Dispose()
    End Sub


    ''' <summary>
    ''' ダブル+記号-の位置
    ''' </summary>
    Public Function Dev_Fugou(ByVal tsSign As String, ByRef tsFugou1 As String, ByRef tsFugou2 As String) As Int16
        ' The number of hyphens decides how the label is split into tsFugou1 and tsFugou2; every
        ' path returns 1.
        Dim list() As String = tsSign.Split(New Char() {"-"c})
        Dim index As Int16     'プラスマイナスの位置
        Dim index2 As Int16     'プラスマイナスの位置

        Select Case list.GetUpperBound(0)
            Case 0
                ' With no hyphen, the label is split just before a single full-width parenthesis,
                ' then before a single ASCII one, so "AB(C)" gives "AB" and "(C)". Otherwise it is
                ' cut at Len / 2, which is rounded to even when stored in Int16: 5 characters
                ' split at 2, and 7 at 4.
                list = tsSign.Split(New Char() {"（"c})
                index2 = list.GetUpperBound(0)
                If index2 = 1 Then
                    index = Len(list(0))
                    tsFugou1 = tsSign.Substring(0, index)          'プラスマイナスの前の部材名称
                    tsFugou2 = tsSign.Substring(index, Len(tsSign) - index)
                Else

                    list = tsSign.Split(New Char() {"("c})
                    index2 = list.GetUpperBound(0)
                    If index2 = 1 Then
                        index = Len(list(0))
                        tsFugou1 = tsSign.Substring(0, index)          'プラスマイナスの前の部材名称
                        tsFugou2 = tsSign.Substring(index, Len(tsSign) - index)
                    Else
                        index = Len(tsSign) / 2
                        tsFugou1 = tsSign.Substring(0, index)          'プラスマイナスの前の部材名称
                        tsFugou2 = tsSign.Substring(index, Len(tsSign) - index) 'プラスマイナスの後ろの部材名称
                    End If
                End If


                Return 1
            Case 1
                ' One hyphen: if the left piece is longer, the hyphen starts the second part
                ' ("ABC-D" gives "ABC" and "-D"); otherwise it ends the first part ("A-BCD" gives
                ' "A-" and "BCD").
                If Len(list(0)) > Len(list(1)) Then
                    tsFugou1 = list(0)
                    tsFugou2 = "-" + list(1)
                Else
                    tsFugou1 = list(0) + "-"           'プラスマイナスの前の部材名称
                    tsFugou2 = list(1) 'プラスマイナスの後ろの部材名称
                End If
                Return 1
            Case 2
                ' Two hyphens: the split is at the first hyphen when the left piece is longer
                ' ("ABC-X-D" gives "ABC-" and "X-D"); otherwise it falls before the second hyphen,
                ' which then starts tsFugou2.
                If Len(list(0)) > Len(list(2)) Then
                    tsFugou1 = list(0) + "-"
                    tsFugou2 = list(1) + "-" + list(2)
                Else

                    tsFugou1 = list(0) + "-" + list(1)        'プラスマイナスの前の部材名称
                    tsFugou2 = "-" + list(2) 'プラスマイナスの後ろの部材名称
                End If
                Return 1
            Case Else
                ' Three or more hyphens: index is the position of the second hyphen, so "A-B-C-D"
                ' gives "A-B" and "-C-D".
                index = Len(list(0)) + 1 + Len(list(1))
                tsFugou1 = tsSign.Substring(0, index)          'プラスマイナスの前の部材名称
                tsFugou2 = tsSign.Substring(index, Len(tsSign) - index) 'プラスマイナスの後ろの部材名称
                Return 1
        End Select


    End Function

End Class
