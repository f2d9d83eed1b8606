Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits Form

    ''' <summary> 検討書印刷 </summary>
    Private Sub Print_Keisan(ByVal e As PrintPageEventArgs)


        ' --------------------------------------------------------------------------------------------
        ' 寸法初期設定

        Dim aL() As Single
        ' Draws one page: the title line, the two header rows, up to 39 ring rows starting at beam
        ' mPrin.NowNo, and the footer lines. It then moves mPrin.NowNo to the first beam of the
        ' next page.
        Dim aW() As Single
        ' Underline flags for the ten existing-stress values, one per column. The numbering does
        ' not follow the printed column order: the columns dMhy+, dQhy+, dMhy- and dQhy- use MR2,
        ' MR4, MR3 and MR5, and dMhp+, dQhp+, dMhp- and dQhp- use MR6, MR8, MR7 and MR9. A value
        ' of 1 prints that cell in the underlined font.
        Dim MR0, MR1, MR2, MR3, MR4, MR5, MR6, MR7, MR8, MR9 As Single
        ' Becomes True once any printed ring on this page gets the ★ mark, and is never reset
        ' within the page. It decides whether the footnote explaining ★ and underlined values is
        ' drawn at the bottom.
        Dim under As Boolean
        ' k is the last beam index that fits on this page. nys first counts rings during the page
        ' search and later serves as the running row number.
        Dim i, j, k, iy, nys As Short
        ' The printable margin rectangle of the page. Every x and y below is measured from its
        ' left and top edges.
        Dim mLeft, mTop, mWidth, mHeight As Integer
        Dim Pen, Pen1, Pen2 As Pen
        Dim sf As StringFormat
        Dim buf As String
        Dim sz As SizeF
        Dim MojiFont, MojiFont_S, MojiFont_UL, MojiFont_U As Font
        ' allW is the width, in the units Pmm converts, of the column or column group whose label
        ' is being centred. D_h is the height of the table body.
        Dim allW, D_h As Single
        Dim zoomR As Double
        ' The ten existing-stress values printed for the current ring. They come either from the
        ' user's entered stresses or from the calculated OH_ fields.
        Dim uRi, uQi, uMi1, uMi2, uQi1, uQi2, uRr1, uRr2, uQr1, uQr2 As Double
        ' cell_h is the table row height. tm, tmK and tmS are the line heights of the 9, 8 and 6
        ' point fonts, and are used to centre smaller text vertically.
        Dim cell_h, tm, tmK, tmS As Single
        ' x and x1 are horizontal line ends or text starts. y1 and y2 are line or frame positions.
        ' yy1, yyK and yy2 are text tops for the 9, 8 and 6 point fonts.
        Dim x, x0, x1, y1, y2, yy1, yyK, yy2 As Single
        Dim sFlNo, sMatrix, sBaseSign, sSyubetu As String
        Dim ix(16) As Short

        ' Columns run from 1 to 32 and index 0 of aW is unused. aL(0) = 0 is the left-margin
        ' origin.
        ReDim aW(32)
        ' aL holds running totals of aW, so aL(c) is the right edge of column c and aL(c - 1) is
        ' its left edge.
        ReDim aL(32)

        'ベースラインからの幅設定
        aW(1) = 10  'リングNo.
        aW(2) = 5   '階
        aW(3) = 15  '通り
        aW(4) = 18  '梁符号
        aW(5) = 23  '種別/接合部
        ' The first six columns hold identification and size. Each spans both header rows and has
        ' no group label.
        aW(6) = 10  '型式
        'Mhl ～ dQhp-
        For i = 7 To 25
            aW(i) = 7
        Next
        If mKankyou.nOptionON = 1 Then
            aW(26) = 6  '応力
        Else
            ' A zero width makes aL(26) equal to aL(25), so the stress column takes no space.
            ' Every later column shifts left by 6.
            aW(26) = 0
        End If
        aW(27) = 6      '長期
        '短期-,短期+,終局-,終局+
        For i = 28 To 31
            ' Columns 28 to 31 are the - and + halves of the short-term and ultimate judgements, 4
            ' wide each, so each pair is 8 wide.
            aW(i) = 4
        Next
        If mKankyou.nOptionON = 1 Then
            ' The detail column is widened by 4 when the stress column is dropped, so the total is
            ' 277 with the option and 275 without.
            aW(32) = 35     '判定詳細
        Else
            aW(32) = 39     '判定詳細
        End If


        'aW累計
        aL(0) = 0
        For i = 1 To 32
            ' For example, aL(1) = 10, aL(2) = 15, aL(3) = 30 and aL(6) = 81. Column 7 therefore
            ' starts at 81 and ends at 88.
            aL(i) = aL(i - 1) + aW(i)
        Next


        ' MarginBounds is given in the page units of e.Graphics, so these integers can be mixed
        ' directly with Pmm results and with measured text sizes.
        mLeft = e.MarginBounds.Left     'ｘ座標
        mTop = e.MarginBounds.Top       'ｙ座標
        mWidth = e.MarginBounds.Width        '幅
        mHeight = e.MarginBounds.Height      '高さ

        zoomR = 1

        'フォント設定
        MojiFont = New Font("MS UI Gothic", 9)
        MojiFont_S = New Font("MS UI Gothic", 8)
        MojiFont_UL = New Font("MS UI Gothic", 6, FontStyle.Underline)
        MojiFont_U = New Font("MS UI Gothic", 6)
        sf = New StringFormat()

        ' This only initialises the flags. Each ring assigns all ten again in one branch or the
        ' other before any of them is read.
        MR0 = 0
        MR1 = 0
        MR2 = 0
        MR3 = 0
        MR4 = 0
        MR5 = 0
        MR6 = 0
        MR7 = 0
        MR8 = 0
        MR9 = 0

        ' Starts False on every page, so the footnote appears only on pages that print a ★ ring.
        under = False

        '線定義
        Pen = New Pen(Color.Black, 0.75)
        Pen2 = New Pen(Color.Black, 1.5)
        Pen1 = New Pen(Color.Black, 0.5)

        '文字高さ
        tm = MojiFont.GetHeight(e.Graphics)
        tmK = MojiFont_S.GetHeight(e.Graphics)
        tmS = MojiFont_U.GetHeight(e.Graphics)

        ' One row is the 9-point line height plus Pmm(1). This height is used for both header rows
        ' and for every ring row.
        cell_h = tm + Pmm(1)           '1行の高さを設定
        ' The title line's underline is drawn at y2, one 9 point line below the top margin, so it
        ' sits directly under text drawn at yy1.
        y1 = mTop                           '上端
        y2 = mTop + tm            '下端
        yy1 = y1
        ' yyK and yy2 would centre the smaller fonts in a row. The title line draws with the 9
        ' point font at yy1 only.
        yyK = yy1 + (cell_h - tmK) / 2
        yy2 = yy1 + (cell_h - tmS) / 2

        buf = "物件名：" + mINP.sProject

        x = mLeft
        ' 354.33 is 90 mm in hundredths of an inch, the default page unit of the printer graphics.
        ' The project-name underline has this fixed length whatever the name's width.
        x1 = mLeft + 354.33070866141736    '90mm
        ' The rule starts at the left margin and is drawn before the project name written above
        ' it.
        e.Graphics.DrawLine(Pen, x, y2, x1, y2)
        x0 = x
        e.Graphics.DrawString(buf, MojiFont, Brushes.Black, x0, yy1)


        'タイトル中央揃え
        buf = "EGリング　計算書"
        ' A layout width of 1000 lets the title be measured as a single line. Its width is then
        ' used to centre both the text and its underline.
        sz = e.Graphics.MeasureString(buf, MojiFont, 1000, sf)
        ' Centring is done by subtracting half the measured text width from the page centre. The
        ' underline spans exactly the text width.
        x = mLeft + mWidth / 2 - sz.Width / 2
        x1 = mLeft + mWidth / 2 + sz.Width / 2
        e.Graphics.DrawLine(Pen, x, y2, x1, y2)
        x0 = x
        e.Graphics.DrawString(buf, MojiFont, Brushes.Black, x0, yy1)


        '日付右揃え
        If mPrintList.n_chkDate = 1 Then
            ' The date is the text of the form's DateTimePicker1 as displayed, not a freshly
            ' formatted date.
            buf = "日付：" + DateTimePicker1.Text
            sz = e.Graphics.MeasureString(buf, MojiFont, 1000, sf)
            ' Right alignment is done by starting the text at the right margin minus its measured
            ' width, with the underline spanning the same range.
            x1 = mLeft + mWidth
            x = x1 - sz.Width
            e.Graphics.DrawLine(Pen, x, y2, x1, y2)
            x0 = x
            e.Graphics.DrawString(buf, MojiFont, Brushes.Black, x0, yy1)
        End If


        '見出し中央揃え
        iy = 0
        ' The table starts Pmm(10) below the top margin, and the extra Pmm(0.5) lowers the text
        ' inside its cell.
        yy1 = mTop + Pmm(10) + Pmm(0.5)
        ' Header text is centred within one 9 point line height, tm, not within cell_h. The extra
        ' Pmm(0.5) above therefore lowers it slightly inside the taller cell.
        yyK = yy1 + (tm - tmK) / 2
        yy2 = yy1 + (tm - tmS) / 2
        ' Each label is centred on its column. The centre is Pmm(aL(c - 1) + aW(c) / 2) from the
        ' left margin, minus half the text width. For this first column aL(0) = 0, so only half
        ' its width is added.
        allW = aW(1)
        buf = "リングNo."
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(allW / 2) - sz.Width / 2
        ' Columns that span both header rows draw their label half a row lower, so it sits centred
        ' over the two rows.
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h / 2) 'リングNo.
        allW = aW(2)
        buf = "階"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        ' Example: the floor column starts at aL(1) = 10 and is 5 wide, so its label is centred at
        ' Pmm(12.5).
        x0 = mLeft + Pmm(aL(1) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h / 2) '階
        allW = aW(3)
        buf = "通り"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(2) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h / 2) '通り
        allW = aW(4)
        buf = "梁符号"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(3) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h / 2) '梁符号
        allW = aW(5)
        buf = "種別/接合部"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(4) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h / 2) '種別/接合部
        allW = aW(6)
        buf = "型式"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(5) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h / 2) '型式

        ' Group labels are centred over several columns. Here allW = aL(9) - aL(6) = 21, the three
        ' 7-wide long-term columns, so the centre is at Pmm(81 + 10.5).
        allW = aL(9) - aL(6)
        buf = "長期応力"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(6) + allW / 2) - sz.Width / 2
        ' Group labels sit on the upper header row, and their sub-labels at yy2 + cell_h on the
        ' lower one.
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '長期応力
        allW = aW(7)
        buf = "Mhl"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(6) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) 'Mhl
        allW = aW(8)
        buf = "Mhfl"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(7) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) 'Mhfl
        allW = aW(9)
        buf = "Qhl"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(8) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) 'Qhl

        ' The short-term capacity group spans columns 10 to 12, aL(9) to aL(12).
        allW = aL(12) - aL(9)
        buf = "短期応力"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(9) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '短期応力
        allW = aW(10)
        buf = "Mhy"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(9) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) 'Mhy
        allW = aW(11)
        buf = "Mhfy"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(10) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) 'Mhfy
        allW = aW(12)
        buf = "Qhy"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(11) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) 'Qhy

        ' The ultimate capacity group spans columns 13 to 15.
        allW = aL(15) - aL(12)
        buf = "終局応力"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(12) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '終局応力
        allW = aW(13)
        buf = "Mhp"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(12) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h)    'Mhp
        allW = aW(14)
        buf = "Mhfp"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(13) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) 'Mhfp
        allW = aW(15)
        buf = "Qhp"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(14) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) 'Qhp

        ' The long-term existing-stress group has only two columns, 16 and 17, so allW is 14.
        allW = aL(17) - aL(15)
        buf = "長期存在応力"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(15) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '長期存在応力
        allW = aW(16)
        buf = "dMhl"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(15) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) 'dMhl
        allW = aW(17)
        buf = "dQhl"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(16) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) 'dQhl

        ' The short-term existing-stress group spans four columns, 18 to 21. Its sub-labels run
        ' M+, Q+, M-, Q-, which is the order of the values printed below.
        allW = aL(21) - aL(17)
        buf = "短期存在応力"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(17) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '短期存在応力
        allW = aW(18)
        buf = "dMhy+"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(17) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) 'dMhy+
        allW = aW(19)
        buf = "dQhy+"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(18) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) 'dQhy+
        allW = aW(20)
        buf = "dMhy-"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(19) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) 'dMhy-
        allW = aW(21)
        buf = "dQhy-"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(20) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) 'dQhy-

        ' The ultimate existing-stress group spans columns 22 to 25 with the same +, - layout as
        ' the short-term group.
        allW = aL(25) - aL(21)
        buf = "終局存在応力"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(21) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '終局存在応力
        allW = aW(22)
        buf = "dMhp+"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(21) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) 'dMhp+
        allW = aW(23)
        buf = "dQhp+"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(22) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) 'dQhp+
        allW = aW(24)
        buf = "dMhp-"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(23) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) 'dMhp-
        allW = aW(25)
        buf = "dQhp-"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(24) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) 'dQhp-

        ' The judgement group spans aL(25) to aL(31): 28 wide with the stress column and 22
        ' without it, so its label shifts with the option.
        allW = aL(31) - aL(25)
        buf = "判定"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(25) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '判定

        '--------------------------------------------------
        '判定中央揃え
        If mKankyou.nOptionON = 1 Then
            ' With the option on, the stress column's sub-label sits in the lower header row,
            ' under the judgement group label.
            allW = aW(26)
            buf = "応力"
            sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
            x0 = mLeft + Pmm(aL(25) + allW / 2) - sz.Width / 2
            e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) '応力
        End If

        ' aL(26) is the left edge of the long-term judgement column whether or not the stress
        ' column exists, because aW(26) is 0 without it.
        allW = aW(27)
        buf = "長期"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(26) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h) '長期

        ' The short-term label is centred over both halves, 4 + 4 = 8 wide, starting at aL(27).
        allW = aW(28) + aW(29)
        buf = "短期"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(27) + allW / 2) - sz.Width / 2
        ' The lower cells under 短期 and 終局 are split in two: the label is raised Pmm(0.9) and the -
        ' and + signs are lowered Pmm(1.1). The short thin line drawn Pmm(1.8) above the header's
        ' bottom separates them.
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h - Pmm(0.9)) '短期
        allW = aW(28)   '-
        buf = "-"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(27) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h + Pmm(1.1)) '-
        allW = aW(29)   '+
        buf = "+"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(28) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h + Pmm(1.1)) '+

        ' The ultimate label likewise spans its - and + halves, columns 30 and 31.
        allW = aW(30) + aW(31)
        buf = "終局"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(29) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h - Pmm(0.9)) '終局
        allW = aW(30)   '-
        buf = "-"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(29) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h + Pmm(1.1)) '-
        allW = aW(31)   '+
        buf = "+"
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        x0 = mLeft + Pmm(aL(30) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h + Pmm(1.1)) '+

        allW = aW(32)
        ' The column 32 heading follows the same fSetMuhokyou flag that picks the detail text in
        ' each row.
        If mMuhokyou.fSetMuhokyou = True Then
            ' With the classification set, column 32 shows the full judgement detail. Otherwise it
            ' is headed as the NG detail and shows sHantei only.
            buf = "判定詳細"
        Else
            buf = "NG詳細"
        End If
        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
        ' Like the first six columns, the detail column spans both header rows, so its label is
        ' drawn half a row lower.
        x0 = mLeft + Pmm(aL(31) + allW / 2) - sz.Width / 2
        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2 + cell_h / 2) '判定詳細


        '(長期横線上)
        y1 = mTop + Pmm(10) + cell_h
        ' This line runs only from aL(6) to aL(31), because the first six columns and the detail
        ' column span both header rows.
        x = mLeft + Pmm(aL(6))
        ' The line separates the group labels from their sub-labels. It stops at aL(31) because
        ' the detail column has a single tall cell.
        x1 = mLeft + Pmm(aL(31))
        e.Graphics.DrawLine(Pen, x, y1, x1, y1)

        '(短期横線上)
        y1 = mTop + Pmm(10) + cell_h * 2 - Pmm(1.8)
        ' The split line covers only the short-term and ultimate judgement pairs, from aL(27) to
        ' aL(31). The long-term judgement is a single cell.
        x = mLeft + Pmm(aL(27))
        x1 = mLeft + Pmm(aL(31))
        e.Graphics.DrawLine(Pen1, x, y1, x1, y1)


        '(縦線(cell_hサイズ))
        y1 = mTop + Pmm(10)
        y2 = mTop + Pmm(10) + cell_h * 2
        x = mLeft + Pmm(aL(1))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(2))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(3))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(4))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(5))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(6))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(9))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(12))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(15))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(17))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(21))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(25))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(31))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)


        '(縦線(下段cell_hサイズ))
        y1 = mTop + Pmm(10) + cell_h
        ' These dividers separate sub-labels inside each group and run only through the lower
        ' header row.
        y2 = mTop + Pmm(10) + cell_h * 2
        x = mLeft + Pmm(aL(7))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(8))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(10))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(11))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(13))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(14))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(16))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(18))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(19))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(20))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(22))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(23))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(24))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        If mKankyou.nOptionON = 1 Then
            ' aL(26) divides the stress column from the long-term judgement, so it is drawn only
            ' when that column has width.
            x = mLeft + Pmm(aL(26))
            e.Graphics.DrawLine(Pen, x, y1, x, y2)
        End If
        ' aL(27) and aL(29) separate the long-term, short-term and ultimate judgements in the
        ' lower header row.
        x = mLeft + Pmm(aL(27))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)
        x = mLeft + Pmm(aL(29))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)

        '(短期縦線)
        y1 = mTop + Pmm(10) + cell_h * 2 - Pmm(1.8)
        ' These short thin lines reach only from the split line to the header's bottom, separating
        ' the - and + signs under 短期 and 終局.
        y2 = mTop + Pmm(10) + cell_h * 2
        x = mLeft + Pmm(aL(28))
        e.Graphics.DrawLine(Pen1, x, y1, x, y2)
        x = mLeft + Pmm(aL(30))
        e.Graphics.DrawLine(Pen1, x, y1, x, y2)


        '(枠線)
        x = mLeft
        ' DrawRectangle takes a width and a height, so here x1 holds mWidth and y2 holds cell_h *
        ' 2, not coordinates.
        x1 = mWidth
        y1 = mTop + Pmm(10)
        y2 = cell_h * 2
        ' The header frame is drawn last, with the thick pen, over the full margin width and both
        ' header rows.
        e.Graphics.DrawRectangle(Pen2, x, y1, x1, y2)
        ' nys now counts rings while the search below decides how many beams fit on this page.
        nys = 0
        '[検索]
        k = nHari
        ' On entry mPrin.NowNo must hold the first beam of this page, between 1 and nHari.
        For i = mPrin.NowNo To nHari
            ' A page holds at most 39 ring rows and only whole beams, so a beam is never split
            ' across pages. With beams of 20, 15 and 6 rings, 20+15=35 fits but 41 does not, so k
            ' stops at the second beam and the third one starts the next page.
            If nys + mHari(i).nRing <= 39 OrElse i = mPrin.NowNo Then
                ' The first beam on a page is always taken, even when it has more than 39 rings,
                ' so each call moves forward by at least one beam.
                nys = nys + mHari(i).nRing
            Else
                ' k stops at the beam before the first one that would overflow, and printing below
                ' runs from mPrin.NowNo to k.
                k = i - 1
                Exit For
            End If
        Next

        ' nys is reused from the search as the running row number on this page, so it has to be
        ' reset here.
        nys = 0


        '<ループ開始1>
        For i = mPrin.NowNo To k

            ' These beam-level strings are built once per beam and repeated on every ring row of
            ' that beam.
            sFlNo = mHari(i).inH.sFL
            ' Grid lines are joined with a bar, so stX "X1" and stY "Y2" print as "X1|Y2".
            sMatrix = mHari(i).inH.stX & "|" & mHari(i).inH.stY
            sBaseSign = mHari(i).inH.sSign
            ' sSyubetu is declared outside the loop. An indexSyubetu outside 0 to 2 therefore
            ' leaves it holding the previous beam's text.
            Select Case mHari(i).inH.indexSyubetu
                Case 0
                    ' The member type in brackets is followed by the joint text sSetugou, for
                    ' example "[大梁]/" followed by that text.
                    sSyubetu = "[大梁]" & "/" & mHari(i).inH.sSetugou
                Case 1
                    sSyubetu = "[小梁]" & "/" & mHari(i).inH.sSetugou
                Case 2
                    sSyubetu = "[片持]" & "/" & mHari(i).inH.sSetugou
            End Select
            '新規SS7H以降(16片1左,17片1右 ,18片2左...)
            Select Case mHari(i).inH.nSetugou
                ' Joint codes 16 to 19 replace the whole text set above, so for these beams the
                ' type and joint name are not shown.
                Case 16
                    sSyubetu = "片持ち[左・柱]"
                Case 17
                    sSyubetu = "片持ち[左・梁]"
                Case 18
                    sSyubetu = "片持ち[右・柱]"
                Case 19
                    sSyubetu = "片持ち[右・梁]"

            End Select


            ' Each ring of the beam takes one row, and rows keep counting on from the previous
            ' beam on the same page.
            For j = 1 To mHari(i).nRing

                ' nys is raised before the row position is computed, so the first ring sits at nys
                ' = 1, directly under the header.
                nys = nys + 1

                ' Row nys, counted from 1, starts under the two header rows with the same 0.5 text
                ' drop as the header: y = mTop + Pmm(10.5) + cell_h * (nys + 1).
                y1 = mTop + Pmm(10.5) + cell_h * (2 + (nys - 1))
                ' yy2 centres the 6 point body text within the 9 point line height tm, the same
                ' way as in the header.
                yy1 = y1
                yyK = yy1 + (tm - tmK) / 2
                yy2 = yy1 + (tm - tmS) / 2
                ' nInpStress = 1 takes the user-entered stresses for the existing-stress columns
                ' only. The capacity and judgement columns always come from the OE_ and fsOE_
                ' fields.
                If mHari(i).mRing(j).nInpStress = 1 Then
                    ' The entered stress fields map one to one onto the calculated OH_ fields
                    ' compared below. Mhy1, Mhy2, Qhy1 and Qhy2 print under the + and - headers in
                    ' that order.
                    uRi = mHari(i).mRing(j).inpMhl
                    uQi = mHari(i).mRing(j).inpQhl
                    uMi1 = mHari(i).mRing(j).inpMhy1
                    uMi2 = mHari(i).mRing(j).inpMhy2
                    uQi1 = mHari(i).mRing(j).inpQhy1
                    uQi2 = mHari(i).mRing(j).inpQhy2
                    uRr1 = mHari(i).mRing(j).inpMhp1
                    uRr2 = mHari(i).mRing(j).inpMhp2
                    uQr1 = mHari(i).mRing(j).inpQhp1
                    uQr2 = mHari(i).mRing(j).inpQhp2
                    ' Each flag turns on when the entered value differs from the calculated OH_
                    ' value, and it marks that column for the underlined font; otherwise it is off.
                    If uRi <> mHari(i).mRing(j).OH_dMhl Then MR0 = 1 Else MR0 = 0
                    ' The comparison is exact, so an entered value that equals the calculated one
                    ' is printed without underline.
                    If uQi <> mHari(i).mRing(j).OH_dQhl Then MR1 = 1 Else MR1 = 0
                    If uMi1 <> mHari(i).mRing(j).OH_dMhy1 Then MR2 = 1 Else MR2 = 0
                    If uMi2 <> mHari(i).mRing(j).OH_dMhy2 Then MR3 = 1 Else MR3 = 0
                    If uQi1 <> mHari(i).mRing(j).OH_dQhy1 Then MR4 = 1 Else MR4 = 0
                    If uQi2 <> mHari(i).mRing(j).OH_dQhy2 Then MR5 = 1 Else MR5 = 0
                    If uRr1 <> mHari(i).mRing(j).OH_dMhp1 Then MR6 = 1 Else MR6 = 0
                    If uRr2 <> mHari(i).mRing(j).OH_dMhp2 Then MR7 = 1 Else MR7 = 0
                    If uQr1 <> mHari(i).mRing(j).OH_dQhp1 Then MR8 = 1 Else MR8 = 0
                    If uQr2 <> mHari(i).mRing(j).OH_dQhp2 Then MR9 = 1 Else MR9 = 0
                Else

                    ' Without entered stresses the calculated OH_ values are printed, and every
                    ' flag is cleared so nothing is underlined.
                    uRi = mHari(i).mRing(j).OH_dMhl
                    uQi = mHari(i).mRing(j).OH_dQhl
                    uMi1 = mHari(i).mRing(j).OH_dMhy1
                    uMi2 = mHari(i).mRing(j).OH_dMhy2
                    uQi1 = mHari(i).mRing(j).OH_dQhy1
                    uQi2 = mHari(i).mRing(j).OH_dQhy2
                    uRr1 = mHari(i).mRing(j).OH_dMhp1
                    uRr2 = mHari(i).mRing(j).OH_dMhp2
                    uQr1 = mHari(i).mRing(j).OH_dQhp1
                    uQr2 = mHari(i).mRing(j).OH_dQhp2

                    MR0 = 0
                    MR1 = 0
                    MR2 = 0
                    MR3 = 0
                    MR4 = 0
                    MR5 = 0
                    MR6 = 0
                    MR7 = 0
                    MR8 = 0
                    MR9 = 0

                End If

                ' With the no-reinforcement option on, an unadopted ring prints only its
                ' identification and hole size, and every stress and judgement cell is a dash. The
                ' detail column is still filled further down.
                If mMuhokyou.fSetMuhokyou = True And mHari(i).mRing(j).fFusaiyou = True Then


                    allW = aW(1)
                    ' The ring number is printed as the stored string, centred in column 1
                    ' starting at aL(0) = 0.
                    buf = mHari(i).mRing(j).sRingNo

                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(0) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'リングNo.

                    allW = aW(2)
                    buf = sFlNo
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(1) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '階

                    allW = aW(3)
                    buf = sMatrix
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(2) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '通り

                    allW = aW(4)
                    buf = sBaseSign
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(3) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '梁符号

                    allW = aW(5)
                    buf = sSyubetu
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(4) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '種別/接合部

                    ' d is scaled by 1000 for the size label: d = 0.15 prints as "150Φ".
                    buf = mHari(i).mRing(j).d * 1000 & "Φ"
                    allW = aW(6)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(5) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '型式


                    '長期
                    buf = "-"
                    ' Every stress cell in this branch is a dash, centred in its column exactly as
                    ' a number would be.
                    allW = aW(7)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(6) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'Mhl
                    buf = "-"
                    allW = aW(8)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(7) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'Mhfl
                    buf = "-"
                    allW = aW(9)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(8) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'Qhl

                    '短期
                    buf = "-"
                    allW = aW(10)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(9) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'Mhy
                    buf = "-"
                    allW = aW(11)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(10) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'Mhfy
                    buf = "-"
                    allW = aW(12)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(11) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'Qhy

                    '終局
                    buf = "-"
                    allW = aW(13)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(12) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'Mhp
                    buf = "-"
                    allW = aW(14)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(13) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'Mhfp
                    buf = "-"
                    allW = aW(15)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(14) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'Qhp

                    '長期存在応力
                    buf = "-"
                    allW = aW(16)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(15) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dMhl
                    buf = "-"
                    allW = aW(17)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(16) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dQhl

                    '短期存在応力
                    buf = "-"
                    allW = aW(18)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(17) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dMhy+
                    buf = "-"
                    allW = aW(19)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(18) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dQhy+
                    buf = "-"
                    allW = aW(20)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(19) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dMhy-
                    buf = "-"
                    allW = aW(21)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(20) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dQhy-

                    '終局存在応力
                    buf = "-"
                    allW = aW(22)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(21) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dMhp+
                    buf = "-"
                    allW = aW(23)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(22) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dQhp+
                    buf = "-"
                    allW = aW(24)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(23) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dMhp-
                    buf = "-"
                    allW = aW(25)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(24) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dQhp-

                    ' The stress column gets a dash only when it exists. Without the option it has
                    ' zero width, and nothing is drawn there.
                    If mKankyou.nOptionON = 1 Then
                        buf = "-"
                        allW = aW(26)
                        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                        x0 = mLeft + Pmm(aL(25) + allW / 2) - sz.Width / 2
                        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  '応力
                    End If

                    ' The judgement cells are dashes as well. The detail column is filled after
                    ' this If, for both branches.
                    buf = "-"
                    allW = aW(27)
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(26) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '長期
                    buf = "-"
                    allW = aW(28)   '-
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(27) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '短期-
                    buf = "-"
                    allW = aW(29)   '+
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(28) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '短期+

                    buf = "-"
                    allW = aW(30)   '-
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(29) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '終局-
                    buf = "-"
                    allW = aW(31)     '+
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(30) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '終局+

                Else

                    ' In this branch the identification cells are drawn as in the other branch,
                    ' but the stress and judgement cells show values.
                    allW = aW(1)
                    buf = mHari(i).mRing(j).sRingNo

                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(0) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'リングNo.

                    allW = aW(2)
                    buf = sFlNo
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(1) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '階

                    allW = aW(3)
                    buf = sMatrix
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(2) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '通り

                    allW = aW(4)
                    buf = sBaseSign
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(3) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '梁符号

                    allW = aW(5)
                    buf = sSyubetu
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(4) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '種別/接合部

                    allW = aW(6)
                    If mMuhokyou.fSetMuhokyou = True And mHari(i).mRing(j).fFusaiyou = True Then
                        buf = mHari(i).mRing(j).sDSizeNSF
                        buf = buf.Remove(buf.Length - 1, 1)
                        buf += "Φ"
                    Else
                        buf = mHari(i).mRing(j).sDSizeNSF
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(5) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '型式


                    '長期
                    allW = aW(7)
                    ' A J13_L_NG value of "-" turns the three long-term stress cells and the
                    ' long-term judgement into dashes together. J14_S_NG and J15_U_NG do the same
                    ' for the short-term and ultimate groups.
                    If mHari(i).mRing(j).J13_L_NG = "-" Then
                        buf = "-"
                    Else
                        ' Printed values are the stored values times 1000, to one decimal: 0.01234
                        ' prints as "12.3".
                        buf = Format(mHari(i).mRing(j).OE_Mhl * 1000, "0.0")
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(6) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'Mhl
                    allW = aW(8)
                    If mHari(i).mRing(j).J13_L_NG = "-" Then
                        buf = "-"
                    Else
                        ' Every capacity column uses the same scale by 1000 and the "0.0" format,
                        ' so rounding is the same across the row.
                        buf = Format(mHari(i).mRing(j).OE_Mhfl * 1000, "0.0")
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(7) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'Mhfl
                    allW = aW(9)
                    If mHari(i).mRing(j).J13_L_NG = "-" Then
                        buf = "-"
                    Else
                        buf = Format(mHari(i).mRing(j).OE_Qhl * 1000, "0.0")
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(8) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'Qhl

                    '短期
                    allW = aW(10)
                    If mHari(i).mRing(j).J14_S_NG = "-" Then
                        buf = "-"
                    Else
                        ' The short-term capacities are dashed as a group when J14_S_NG is "-",
                        ' independent of the long-term result.
                        buf = Format(mHari(i).mRing(j).OE_Mhy * 1000, "0.0")
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(9) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'Mhy
                    allW = aW(11)
                    If mHari(i).mRing(j).J14_S_NG = "-" Then
                        buf = "-"
                    Else
                        buf = Format(mHari(i).mRing(j).OE_Mhfy * 1000, "0.0")
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(10) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'Mhfy
                    allW = aW(12)
                    If mHari(i).mRing(j).J14_S_NG = "-" Then
                        buf = "-"
                    Else
                        buf = Format(mHari(i).mRing(j).OE_Qhy * 1000, "0.0")
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(11) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'Qhy

                    '終局
                    allW = aW(13)
                    If mHari(i).mRing(j).J15_U_NG = "-" Then
                        buf = "-"
                    Else
                        ' The ultimate capacities follow J15_U_NG alone. The ultimate
                        ' existing-stress columns further down follow nchkNoMp and the joint code
                        ' instead.
                        buf = Format(mHari(i).mRing(j).OE_Mhp * 1000, "0.0")
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(12) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'Mhp
                    allW = aW(14)
                    If mHari(i).mRing(j).J15_U_NG = "-" Then
                        buf = "-"
                    Else
                        buf = Format(mHari(i).mRing(j).OE_Mhfp * 1000, "0.0")
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(13) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'Mhfp
                    allW = aW(15)
                    If mHari(i).mRing(j).J15_U_NG = "-" Then
                        buf = "-"
                    Else
                        buf = Format(mHari(i).mRing(j).OE_Qhp * 1000, "0.0")
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(14) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'Qhp

                    '長期存在応力
                    allW = aW(16)
                    ' Existing stresses are always printed as numbers in this branch, in the
                    ' underlined font when the flag for the column is set. The width is measured
                    ' with the plain font of the same size.
                    buf = Format(uRi * 1000, "0.0")
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(15) + allW / 2) - sz.Width / 2
                    If MR0 = 1 Then
                        e.Graphics.DrawString(buf, MojiFont_UL, Brushes.Black, x0, yy2)  'dMhl
                    Else
                        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dMhl
                    End If
                    allW = aW(17)
                    ' The underline test is per column, so a ring can print some entered values
                    ' underlined and others plain.
                    buf = Format(uQi * 1000, "0.0")
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(16) + allW / 2) - sz.Width / 2
                    If MR1 = 1 Then
                        e.Graphics.DrawString(buf, MojiFont_UL, Brushes.Black, x0, yy2)  'dQhl
                    Else
                        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dQhl
                    End If

                    '短期存在応力
                    allW = aW(18)
                    ' Short-term existing stresses print only for joint codes 0 to 11. Any other
                    ' code, including the cantilever codes 16 to 19, shows "-" and clears the
                    ' flag, so the dash is never underlined. The same rule repeats for all four
                    ' short-term and all four ultimate columns.
                    Select Case mHari(i).inH.nSetugou
                        Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                            ' Example: with joint code 3 and uMi1 = 0.0456, the cell prints
                            ' "45.6". With joint code 16 it prints "-".
                            buf = Format(uMi1 * 1000, "0.0")
                        Case Else
                            buf = "-"
                            MR2 = 0
                    End Select
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(17) + allW / 2) - sz.Width / 2
                    If MR2 = 1 Then
                        e.Graphics.DrawString(buf, MojiFont_UL, Brushes.Black, x0, yy2)  'dMhy+
                    Else
                        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dMhy+
                    End If
                    allW = aW(19)
                    Select Case mHari(i).inH.nSetugou
                        Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                            buf = Format(uQi1 * 1000, "0.0")
                        Case Else
                            buf = "-"
                            MR4 = 0
                    End Select
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(18) + allW / 2) - sz.Width / 2
                    If MR4 = 1 Then
                        e.Graphics.DrawString(buf, MojiFont_UL, Brushes.Black, x0, yy2)  'dQhy+
                    Else
                        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dQhy+
                    End If
                    allW = aW(20)
                    Select Case mHari(i).inH.nSetugou
                        Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                            buf = Format(uMi2 * 1000, "0.0")
                        Case Else
                            buf = "-"
                            MR3 = 0
                    End Select
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(19) + allW / 2) - sz.Width / 2
                    If MR3 = 1 Then
                        e.Graphics.DrawString(buf, MojiFont_UL, Brushes.Black, x0, yy2)  'dMhy-
                    Else
                        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dMhy-
                    End If
                    allW = aW(21)
                    Select Case mHari(i).inH.nSetugou
                        Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                            buf = Format(uQi2 * 1000, "0.0")
                        Case Else
                            buf = "-"
                            MR5 = 0
                    End Select
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(20) + allW / 2) - sz.Width / 2
                    If MR5 = 1 Then
                        e.Graphics.DrawString(buf, MojiFont_UL, Brushes.Black, x0, yy2)  'dQhy-
                    Else
                        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dQhy-
                    End If

                    '終局存在応力
                    allW = aW(22)
                    ' When mTeki.nchkNoMp is non-zero, all four ultimate existing-stress columns
                    ' show "-" whatever the joint code, and their underline flags are cleared.
                    If mTeki.nchkNoMp = 0 Then
                        ' Only when nchkNoMp is 0 does the joint code decide between a number and
                        ' a dash, as in the short-term columns.
                        Select Case mHari(i).inH.nSetugou
                            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                                buf = Format(uRr1 * 1000, "0.0")
                            Case Else
                                buf = "-"
                                MR6 = 0
                        End Select
                    Else
                        buf = "-"
                        MR6 = 0
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(21) + allW / 2) - sz.Width / 2
                    If MR6 = 1 Then
                        e.Graphics.DrawString(buf, MojiFont_UL, Brushes.Black, x0, yy2)  'dMhp+
                    Else
                        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dMhp+
                    End If

                    allW = aW(23)
                    If mTeki.nchkNoMp = 0 Then
                        Select Case mHari(i).inH.nSetugou
                            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                                buf = Format(uQr1 * 1000, "0.0")
                            Case Else
                                buf = "-"
                                MR8 = 0
                        End Select
                    Else
                        buf = "-"
                        MR8 = 0
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(22) + allW / 2) - sz.Width / 2
                    If MR8 = 1 Then
                        e.Graphics.DrawString(buf, MojiFont_UL, Brushes.Black, x0, yy2)  'dQhp+
                    Else
                        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dQhp+
                    End If

                    allW = aW(24)
                    If mTeki.nchkNoMp = 0 Then
                        Select Case mHari(i).inH.nSetugou
                            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                                buf = Format(uRr2 * 1000, "0.0")
                            Case Else
                                buf = "-"
                                MR7 = 0
                        End Select
                    Else
                        buf = "-"
                        MR7 = 0
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(23) + allW / 2) - sz.Width / 2
                    If MR7 = 1 Then
                        e.Graphics.DrawString(buf, MojiFont_UL, Brushes.Black, x0, yy2)  'dMhp-
                    Else
                        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dMhp-
                    End If
                    allW = aW(25)
                    If mTeki.nchkNoMp = 0 Then
                        Select Case mHari(i).inH.nSetugou
                            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                                buf = Format(uQr2 * 1000, "0.0")
                            Case Else
                                buf = "-"
                                MR9 = 0
                        End Select
                    Else
                        buf = "-"
                        MR9 = 0
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(24) + allW / 2) - sz.Width / 2
                    If MR9 = 1 Then
                        e.Graphics.DrawString(buf, MojiFont_UL, Brushes.Black, x0, yy2)  'dQhp-
                    Else
                        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2)  'dQhp-
                    End If

                    If mKankyou.nOptionON = 1 Then
                        ' under is set only while the stress column exists. The footnote at the
                        ' bottom therefore appears only with nOptionON = 1, even though underlined
                        ' values can also be printed without it.
                        If mHari(i).mRing(j).nInpStress = 1 Then
                            ' The ★ marks a ring printed with entered stresses, whether or not any
                            ' entered value differs from the calculated one.
                            buf = "★"
                            under = True
                        Else
                            ' Rings without entered stresses show a dash in the stress column.
                            buf = "-"
                        End If
                        allW = aW(26)
                        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                        x0 = mLeft + Pmm(aL(25) + allW / 2) - sz.Width / 2
                        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '応力
                    End If

                    allW = aW(27)
                    If mHari(i).mRing(j).J13_L_NG = "-" Then
                        buf = "-"
                    Else
                        ' Judgement texts are printed as stored in the fsOE_ fields. Only the "-"
                        ' test on J13, J14 and J15 can replace them.
                        buf = mHari(i).mRing(j).fsOE_Tyouki
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(26) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '長期
                    allW = aW(28)   '-
                    If mHari(i).mRing(j).J14_S_NG = "-" Then
                        buf = "-"
                    Else
                        ' The - half shows fsOE_Tanki1 and the + half fsOE_Tanki2, matching the
                        ' sign order in the header.
                        buf = mHari(i).mRing(j).fsOE_Tanki1
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(27) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '短期-
                    allW = aW(29)   '+
                    If mHari(i).mRing(j).J14_S_NG = "-" Then
                        buf = "-"
                    Else
                        buf = mHari(i).mRing(j).fsOE_Tanki2
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(28) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '短期+

                    allW = aW(30)   '-
                    If mHari(i).mRing(j).J15_U_NG = "-" Then
                        buf = "-"
                    Else
                        buf = mHari(i).mRing(j).fsOE_Syuukyoku1
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(29) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '終局-
                    allW = aW(31)     '+
                    If mHari(i).mRing(j).J15_U_NG = "-" Then
                        buf = "-"
                    Else
                        buf = mHari(i).mRing(j).fsOE_Syuukyoku2
                    End If
                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(30) + allW / 2) - sz.Width / 2
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) '終局+
                End If


                '判定詳細
                If mMuhokyou.fSetMuhokyou = True Then       '補強ありは
                    ' With the classification set, unadopted rings show a type word and a reason,
                    ' and adopted rings show sHantei, with the hole size added when the hole check
                    ' fails.
                    If mHari(i).mRing(j).fFusaiyou = True Then
                        ' A nMuhoType outside 0 to 4 does not assign buf here, so the text from
                        ' the last cell drawn is kept.
                        Select Case mHari(i).mRing(j).nMuhoType
                            Case 0
                                ' Codes 0 to 4 map to fixed words. Code 3 prints only a mark and
                                ' code 4 a full-width dash.
                                buf = "無補強"
                            Case 1
                                buf = "在来"
                            Case 2
                                buf = "不可"
                            Case 3   '検討書対象外項目(中間補剛リング必要など)
                                buf = "※"
                            Case 4        '(4拡大梁幅とはサイズ的にしない)
                                buf = "－"
                        End Select

                        ' A reason from the calculation is appended after "・". With no reason,
                        ' only "無補強" gets "・OK"; the other types print alone.
                        If Not (mHari(i).mRing(j).sMuho_NG = "") Then         '計算書側の理由
                            ' Example: type 1 with sMuho_NG "X" prints "在来・X". Type 0 with an
                            ' empty reason prints "無補強・OK".
                            buf = buf + "・" + mHari(i).mRing(j).sMuho_NG
                        Else
                            If buf = "無補強" Then
                                buf = buf + "・OK"
                            End If
                        End If

                        ' The text is left-aligned from the column's left edge, so a long reason
                        ' runs to the right without being centred.
                        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                        ' The 0.5 offset keeps the left-aligned text clear of the column's left
                        ' divider.
                        x0 = mLeft + Pmm(aL(31) + 0.5)  '判定詳細は左寄せ
                        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'NG理由表示

                    Else
                        ' Adopted rings show the same sHantei text as when no classification is
                        ' set.
                        buf = mHari(i).mRing(j).sHantei
                        ' Check_D_OK is given the ring's hole diameter d. A result of 0 adds the
                        ' diameter to the text.
                        If Check_D_OK(mHari(i).mRing(j).d) = 0 Then       '判定NG＝穿孔径超え

                            ' d is shown in the same scaled form as the size label, for example d
                            ' = 0.2 adds " (孔径=200)".
                            buf = buf & " (孔径=" & mHari(i).mRing(j).d * 1000 & ")"
                        End If

                        sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                        x0 = mLeft + Pmm(aL(31) + 0.5) '判定詳細は左寄せ
                        e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'NG理由表示
                    End If
                Else    '補強なし

                    ' Without the classification, every ring shows its sHantei, whatever fFusaiyou
                    ' holds.
                    buf = mHari(i).mRing(j).sHantei
                    allW = aW(32)

                    sz = e.Graphics.MeasureString(buf, MojiFont_U, 1000, sf)
                    x0 = mLeft + Pmm(aL(31) + 0.5) '判定詳細は左寄せ
                    e.Graphics.DrawString(buf, MojiFont_U, Brushes.Black, x0, yy2) 'NG理由表示

                End If

                ' Each row line spans the full margin width, including the detail column.
                x = mLeft
                x1 = mLeft + mWidth
                ' This is the line under the current row. y2 is read again after the ring loop for
                ' the beam boundary.
                y2 = mTop + Pmm(10) + cell_h * (2 + nys)
                ' Row lines use the normal pen. The beam boundary after the last ring is drawn
                ' over the same line with the thick pen.
                e.Graphics.DrawLine(Pen, x, y2, x1, y2)

            Next j


            ' After each beam's rows, the last row line is redrawn with the thick pen to mark the
            ' beam boundary. It reuses the x, x1 and y2 left by the beam's last ring.
            e.Graphics.DrawLine(Pen2, x, y2, x1, y2)

        Next i
        '<ループ終了1>

        y1 = mTop + Pmm(10) + cell_h * 2
        ' The body is one row high per ring printed. When nys is 0, the dividers and frame have
        ' zero height.
        y2 = y1 + cell_h * nys
        ' Dividers run through aL(25). aL(26) is drawn only with the stress column, because
        ' otherwise it coincides with aL(25). aL(28) and aL(30) use the thin pen because each
        ' splits the - and + halves of one judgement.
        For j = 1 To 25
            ' Dividers 1 to 25 separate the identification and stress columns through the whole
            ' body. In the body, dividers inside a group run full height, unlike the header.
            x = mLeft + Pmm(aL(j))
            e.Graphics.DrawLine(Pen, x, y1, x, y2)
        Next

        If mKankyou.nOptionON = 1 Then
            x = mLeft + Pmm(aL(26))
            ' Without the option aL(26) equals aL(25), so drawing it would only repeat the line
            ' already drawn.
            e.Graphics.DrawLine(Pen, x, y1, x, y2)
        End If

        x = mLeft + Pmm(aL(27))
        ' aL(27), aL(29) and aL(31) separate the three judgements and the detail column with the
        ' normal pen.
        e.Graphics.DrawLine(Pen, x, y1, x, y2)

        x = mLeft + Pmm(aL(28))
        ' aL(28) splits the short-term - and + halves in the body, as the short thin line does in
        ' the header.
        e.Graphics.DrawLine(Pen1, x, y1, x, y2)

        x = mLeft + Pmm(aL(29))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)

        x = mLeft + Pmm(aL(30))
        ' aL(30) splits the ultimate - and + halves.
        e.Graphics.DrawLine(Pen1, x, y1, x, y2)

        x = mLeft + Pmm(aL(31))
        e.Graphics.DrawLine(Pen, x, y1, x, y2)

        '外枠線
        y1 = mTop + Pmm(10) + cell_h * 2
        ' The body frame starts where the header frame ends, so the two thick rectangles share an
        ' edge.
        x = mLeft
        ' D_h equals cell_h * nys. For example, 12 rings give a frame 12 rows high.
        D_h = y2 - y1
        e.Graphics.DrawRectangle(Pen2, x, y1, mWidth, D_h)
        '但し書き
        If (mKankyou.nOptionON = 1) And (mKankyou.nchkProviso = 0) Then
        Else
            ' This is the Else branch, so the proviso is left out only when the option is on and
            ' nchkProviso is 0. With the option off it always prints, right-aligned two 9 point
            ' lines below the top margin.
            yy1 = mTop + tm * 2
            buf = "※検討書結果の採用は設計者にご確認下さい。"
            sz = e.Graphics.MeasureString(buf, MojiFont_S, 1000, sf)
            x0 = mLeft + mWidth - sz.Width
            e.Graphics.DrawString(buf, MojiFont_S, Brushes.Black, x0, yy1)
        End If

        '個別応力時
        '<ラベル追加>
        If under = True Then
            ' The footnote is right-aligned on the bottom margin line. The version sits at the
            ' left and the page number in the centre of the same line.
            buf = "★付きは個別応力リング、下線付き数値は個別応力値を示します。"
            sz = e.Graphics.MeasureString(buf, MojiFont_S, 1000, sf)
            x0 = mLeft + mWidth - sz.Width
            yy1 = mTop + mHeight - sz.Height
            e.Graphics.DrawString(buf, MojiFont_S, Brushes.Black, x0, yy1)
        End If

        'バージョン表示
        If mPrintList.n_chkVersion = 1 Then
            ' The version comes from Application.ProductVersion and is drawn at the bottom left.
            buf = String.Format("Ver. {0}", Application.ProductVersion.ToString)
            sz = e.Graphics.MeasureString(buf, MojiFont_S, 1000, sf)
            x0 = mLeft
            yy1 = mTop + mHeight - sz.Height
            e.Graphics.DrawString(buf, MojiFont_S, Brushes.Black, x0, yy1)
        End If

        '印刷インデックス
        mPrin.MaxPageNo = mPrin.MaxPageNo + 1

        '--------------------------------------------------------
        'ページ番号
        If mPrintList.n_chkPageNo = 1 Then
            ' NowPrintPage counts only numbered pages, while MaxPageNo above counts every page
            ' drawn. Print_Housin raises both counters the same way, so the numbers run on across
            ' both kinds of page.
            mPrin.NowPrintPage += 1
            buf = "- " & mPrin.NowPrintPage & " -"
            sz = e.Graphics.MeasureString(buf, MojiFont, 1000, sf)
            x0 = mLeft + mWidth / 2 - sz.Width / 2
            yy1 = mTop + mHeight - sz.Height
            e.Graphics.DrawString(buf, MojiFont, Brushes.Black, x0, yy1)
        End If
        ' The pens, fonts and format are created for each page and released here, so nothing below
        ' may draw with them.
        Pen.Dispose()
        Pen2.Dispose()
        Pen1.Dispose()
        MojiFont.Dispose()
        MojiFont_S.Dispose()
        MojiFont_UL.Dispose()
        MojiFont_U.Dispose()
        sf.Dispose()
        '次ページの開始位置-----------------------------------------
        If k < nHari Then
            ' The next page begins with the beam after the last one printed. When beam nHari has
            ' been printed, NowNo is set to -1, the same value Print_Housin leaves after its last
            ' diagram.
            mPrin.NowNo = k + 1
        Else
            mPrin.NowNo = -1
        End If

        '------------------------------------------------
    End Sub


End Class
