' Draws two printed pages for a PrintPageEventArgs: a quantity table of ring counts per floor, and
' a review sheet that lists beams over as many pages as needed. Both read shared data from
' mdlEGRing. Each method creates its own fonts, pens and StringFormat, draws a title band (project
' name, centred title, optional date), lays out a grid whose top is y + Pmm(10) with rows of
' height nLineHeight, adds footer notes and an optional version and page number, and disposes what
' it created. Each call adds one to mPrin.MaxPageNo and, when page numbering is on, to
' mPrin.NowPrintPage. Paging state lives in mPrin.NowNo: Print_Suuryou always resets it to -1,
' while Print_Kentou starts its beam range at NowNo and leaves it at the first beam not yet
' printed, or -1 once the last beam is placed.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "印刷処理"
    ''' <summary>
    ''' Prints the quantity table on one page. It has a header row, then for each floor one row for
    ''' N quantities and one for S quantities, each only when that row's total in index 0 is above
    ''' zero. Text is drawn first, and the rules and frame are drawn last over the finished rows.
    ''' </summary>
    Private Sub Print_Suuryou(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim pFont9 As Font '印字位置調整用 Font
        Dim pFont8 As Font '印字位置調整用 Font
        Dim pFont7 As Font '印字位置調整用 Font
        Dim pFont6 As Font '印字位置調整用 Font
        ' All drawing is offset from the printer's margin rectangle, so x and y are the top-left
        ' of the usable area, not of the paper.
        Dim x As Int32 = e.MarginBounds.Left
        Dim y As Int32 = e.MarginBounds.Top
        Dim pHairline75 As Pen      '罫線(0.75Pixel)
        Dim pHairline15 As Pen      '罫線(1.5Pixel)
        Dim pHairline05 As Pen      '罫線(0.5Pixel)
        Dim sf As StringFormat      '文字揃え情報
        Dim s As String             '文字列
        Dim size As SizeF           'Pmhイメージの設定
        Dim PrintWidth As Int32 = e.MarginBounds.Width       '印刷幅（幅　有効範囲 :1100ドット 1インチ=100ドット) 75dpi 210ミリ=8.267729インチ(EK-950i)
        Dim PrintHeight As Int32 = e.MarginBounds.Height     '印刷幅（高さ 有効範囲 :1500ドット 1インチ=100ドット) 75dpi 297ミリ=11.69291インチ(EK-950i)
        Dim nScale As Double
        Dim h9 As Int32
        Dim nKanaHeight As Int32                '文字の高さ
        Dim nKanjiHeight As Single               '文字の高さ
        Dim nAlphaHeight As Single               '文字の高さ
        Dim nNumericHeight As Single               '文字の高さ
        Dim nLineHeight As Single               '行の高さ
        Dim nTitleXStart As Single
        Dim nTitleYStart As Single
        Dim nKan_CenterX As Single
        Dim nKan_CenterY As Single
        Dim nAlp_CenterY As Single
        Dim nNum_CenterY As Single
        Dim nSuuryouCount As Short
        Dim T As Single
        Dim i As Int16
        Dim h As Int16

        nScale = 1

        pFont9 = New Font("MS UI Gothic", 9)
        pFont8 = New Font("MS UI Gothic", 8)
        pFont7 = New Font("MS UI Gothic", 7)
        pFont6 = New Font("MS UI Gothic", 6)

        sf = New StringFormat()
        '罫線(0.75Pixel) 
        pHairline75 = New Pen(Color.Black, 0.75)
        pHairline15 = New Pen(Color.Black, 1.5)
        pHairline05 = New Pen(Color.Black, 0.5)

        'タイトル出力
        h9 = pFont9.GetHeight(e.Graphics)
        ' The heights of the 8-, 7- and 6-point fonts are used only to centre text vertically
        ' inside a row of height nLineHeight.
        nKanjiHeight = pFont8.GetHeight(e.Graphics)
        nAlphaHeight = pFont7.GetHeight(e.Graphics)
        nNumericHeight = pFont6.GetHeight(e.Graphics)

        ' h9 is Int32 in this method, so the 9-point height is rounded to whole units before
        ' Pmm(1) is added, unlike Print_Kentou where h9 is Single; row spacing can therefore
        ' differ slightly between the two layouts.
        nLineHeight = h9 + Pmm(1)   '行の高さ
        nTitleYStart = y

        '1行目は物件名
        s = "物件名：" & mdlEGRing.mINP.sProject
        '罫線を描く
        e.Graphics.DrawLine(pHairline75, x, y + h9, CSng(x + 354.33070866141736), y + h9)
        ' The underline below the project name is at y + h9, one 9-point line below the text top,
        ' and has a fixed length that does not depend on the width of the name.
        nTitleXStart = x
        e.Graphics.DrawString(s, pFont9, Brushes.Black, nTitleXStart, nTitleYStart)

        '中央にタイトルを出す
        s = "EGリング　数量表"
        ' MeasureString is given a 1000-unit layout width, so titles shorter than that are
        ' measured on one line; the measured width drives both centring and the underline length.
        size = e.Graphics.MeasureString(s, pFont9, 1000, sf)
        '罫線を描く
        e.Graphics.DrawLine(pHairline75, CSng(x + PrintWidth / 2 - size.Width / 2), y + h9, CSng(x + PrintWidth / 2 + size.Width / 2), y + h9)
        ' Centres the title: the start is half the text width left of the page middle. For
        ' example, with PrintWidth 1100 and a text width of 100, the title starts at x + 500 and
        ' its underline runs from x + 500 to x + 600.
        nTitleXStart = x + PrintWidth / 2 - size.Width / 2
        e.Graphics.DrawString(s, pFont9, Brushes.Black, nTitleXStart, nTitleYStart)

        '日付を右端に出力
        If mdlEGRing.mPrintList.n_chkDate = 1 Then
            ' The date is right-aligned: it starts at the right margin minus its measured width,
            ' and its underline covers exactly the same span.
            s = "日付：" & DateTimePicker1.Text
            size = e.Graphics.MeasureString(s, pFont9, 1000, sf)
            '罫線を描く
            e.Graphics.DrawLine(pHairline75, x + PrintWidth - size.Width, y + h9, x + PrintWidth, y + h9)
            nTitleXStart = x + PrintWidth - size.Width
            e.Graphics.DrawString(s, pFont9, Brushes.Black, nTitleXStart, nTitleYStart)
        End If

        'ヘッダー部分
        nSuuryouCount = 0
        ' The grid starts Pmm(10) below the top margin; the header is row 0 and data row k has its
        ' top at y + Pmm(10) + nLineHeight * k.
        nTitleYStart = y + Pmm(10) + Pmm(0.5)
        nKan_CenterY = y + Pmm(10)

        ' Vertical centring offset is (row height - font height) / 2; with nLineHeight 16 and a
        ' font height of 11 the text top sits 2.5 below the row top.
        T = nKan_CenterY + (nLineHeight - nKanjiHeight) / 2
        nAlp_CenterY = nKan_CenterY + (nLineHeight - nAlphaHeight) / 2
        nNum_CenterY = nKan_CenterY + (nLineHeight - nNumericHeight) / 2

        '階
        s = "階"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        ' The floor column header is centred on Pmm(7); the vertical rules drawn later sit at
        ' Pmm(14 * i), so this is the first column before the rule at Pmm(14).
        nKan_CenterX = x + Pmm(7) - (size.Width / 2)
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)
        '型式
        s = "型式"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        h = 1
        ' Column h is centred on Pmm(14 * (h + 0.5)), between the rules at Pmm(14 * h) and Pmm(14
        ' * (h + 1)); for h = 1 the centre is Pmm(21).
        nKan_CenterX = x + Pmm(14 * (h + 0.5)) - (size.Width / 2)
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)
        '型式
        s = "100Φ"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        h = 2
        ' The diameter headers take columns h = 2 to 17. Quantity index i in the data rows lands
        ' in column h = i + 1, so 100Φ matches N(1) and 750Φ matches N(16).
        nKan_CenterX = x + Pmm(14 * (h + 0.5)) - (size.Width / 2)
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)
        '型式
        s = "125Φ"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        h = 3
        nKan_CenterX = x + Pmm(14 * (h + 0.5)) - (size.Width / 2)
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)
        '型式
        s = "150Φ"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        h = 4
        nKan_CenterX = x + Pmm(14 * (h + 0.5)) - (size.Width / 2)
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)
        '型式
        s = "175Φ"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        h = 5
        nKan_CenterX = x + Pmm(14 * (h + 0.5)) - (size.Width / 2)
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)
        '型式
        s = "200Φ"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        h = 6
        nKan_CenterX = x + Pmm(14 * (h + 0.5)) - (size.Width / 2)
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)
        '型式
        s = "250Φ"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        h = 7
        nKan_CenterX = x + Pmm(14 * (h + 0.5)) - (size.Width / 2)
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)
        '型式
        s = "300Φ"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        h = 8
        nKan_CenterX = x + Pmm(14 * (h + 0.5)) - (size.Width / 2)
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)
        '型式
        s = "350Φ"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        h = 9
        nKan_CenterX = x + Pmm(14 * (h + 0.5)) - (size.Width / 2)
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)
        '型式
        s = "400Φ"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        h = 10
        nKan_CenterX = x + Pmm(14 * (h + 0.5)) - (size.Width / 2)
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)
        '型式
        s = "450Φ"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        h = 11
        nKan_CenterX = x + Pmm(14 * (h + 0.5)) - (size.Width / 2)
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)
        '型式
        s = "500Φ"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        h = 12
        nKan_CenterX = x + Pmm(14 * (h + 0.5)) - (size.Width / 2)
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)
        '型式
        s = "550Φ"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        h = 13
        nKan_CenterX = x + Pmm(14 * (h + 0.5)) - (size.Width / 2)
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)
        '型式
        s = "600Φ"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        h = 14
        nKan_CenterX = x + Pmm(14 * (h + 0.5)) - (size.Width / 2)
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)
        '型式
        s = "650Φ"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        h = 15
        nKan_CenterX = x + Pmm(14 * (h + 0.5)) - (size.Width / 2)
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)
        '型式
        s = "700Φ"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        h = 16
        nKan_CenterX = x + Pmm(14 * (h + 0.5)) - (size.Width / 2)
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)
        '型式
        s = "750Φ"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        h = 17
        nKan_CenterX = x + Pmm(14 * (h + 0.5)) - (size.Width / 2)
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)
        '合計下スペース
        s = "合計"
        size = e.Graphics.MeasureString(s, pFont7, 1000, sf)
        h = 18
        ' The total header is centred in whatever width is left right of the 18th rule at
        ' Pmm(252), so this last column stretches or shrinks with PrintWidth.
        nKan_CenterX = x + Pmm(18 * 14) + (PrintWidth - Pmm(18 * 14)) / 2 - size.Width / 2
        e.Graphics.DrawString(s, pFont7, Brushes.Black, nKan_CenterX, nAlp_CenterY)

        nTitleYStart = (y + Pmm(10)) + Pmm(0.5)
        With mdlEGRing.mTotal
            ' Each floor adds up to two rows, in the order N then S. nSuuryouCount counts only the
            ' rows actually drawn, so floors with both totals at zero take no space.
            For h = 1 To .nKai
                '====================
                '一般リング
                '====================
                If .mKai(h).N(0) > 0 Then
                    ' Row position comes from nSuuryouCount, not from nTitleYStart, so the first
                    ' drawn row is row 1, directly under the header.
                    nSuuryouCount = nSuuryouCount + 1


                    nTitleYStart = nTitleYStart + nLineHeight
                    ' Row top for the k-th drawn row; with k = 3 it is y + Pmm(10) + 3 *
                    ' nLineHeight.
                    nKan_CenterY = y + Pmm(10) + nLineHeight * nSuuryouCount
                    T = nKan_CenterY + (nLineHeight - nKanjiHeight) / 2
                    nAlp_CenterY = nKan_CenterY + (nLineHeight - nAlphaHeight) / 2
                    nNum_CenterY = nKan_CenterY + (nLineHeight - nNumericHeight) / 2

                    '階数印字
                    s = .mKai(h).sKai
                    size = e.Graphics.MeasureString(s, pFont8, 1000, sf)
                    '印字
                    nKan_CenterX = x + Pmm(7) - (size.Width / 2)
                    ' Floor names are centred in the first column with the same Pmm(7) centre as
                    ' the header, but in the 8-point font.
                    e.Graphics.DrawString(s, pFont8, Brushes.Black, nKan_CenterX, T)

                    s = "N"
                    size = e.Graphics.MeasureString(s, pFont8, 1000, sf)
                    ' "N" is centred on Pmm(21), under the type header in column 1.
                    nKan_CenterX = x + Pmm(21) - (size.Width / 2)
                    e.Graphics.DrawString(s, pFont8, Brushes.Black, nKan_CenterX, T)
                    '一般リング数量の印字
                    '仮に一般リングが昇順で並んでいるとして、数量の無いカラム説明等の部分前後にスペースを挿入する
                    For i = 1 To 16
                        ' Zero or negative quantities leave their cell blank, so only sizes that
                        ' are in use show a number.
                        If .mKai(h).N(i) > 0 Then
                            ' The quantity is converted to a string implicitly by assignment.
                            s = .mKai(h).N(i)
                            size = e.Graphics.MeasureString(s, pFont8, 1000, sf)
                            ' Numbers are right-aligned two units before the next rule: for i = 1
                            ' the right edge is Pmm(40), just left of the rule at Pmm(42) that
                            ' closes the 100Φ column.
                            nKan_CenterX = x + Pmm(14 * (2 + i) - 2) - size.Width '右端をX軸の開始点とする
                            e.Graphics.DrawString(s, pFont8, Brushes.Black, nKan_CenterX, T)
                        End If
                    Next
                    'Piece draw
                    s = .mKai(h).N(0)
                    ' The row total in index 0 is right-aligned Pmm(2) inside the right margin,
                    ' which places it in the stretching total column.
                    size = e.Graphics.MeasureString(s, pFont8, 1000, sf)
                    nKan_CenterX = x + PrintWidth - Pmm(2) - size.Width
                    e.Graphics.DrawString(s, pFont8, Brushes.Black, nKan_CenterX, T)
                End If
                '====================
                'スペーシングリング
                '====================
                If .mKai(h).S(0) > 0 Then
                    ' The S row follows the same layout as the N row, taking the next row number;
                    ' it is drawn even when the N row for this floor was skipped.
                    nSuuryouCount = nSuuryouCount + 1

                    nTitleYStart = nTitleYStart + nLineHeight
                    nKan_CenterY = y + Pmm(10) + nLineHeight * nSuuryouCount
                    T = nKan_CenterY + (nLineHeight - nKanjiHeight) / 2
                    nAlp_CenterY = nKan_CenterY + (nLineHeight - nAlphaHeight) / 2
                    nNum_CenterY = nKan_CenterY + (nLineHeight - nNumericHeight) / 2

                    s = .mKai(h).sKai
                    size = e.Graphics.MeasureString(s, pFont8, 1000, sf)
                    '印字
                    nKan_CenterX = x + Pmm(7) - (size.Width / 2)
                    e.Graphics.DrawString(s, pFont8, Brushes.Black, nKan_CenterX, T)

                    ' "S" in the type column marks this as the S quantity row of the same floor.
                    s = "S"
                    size = e.Graphics.MeasureString(s, pFont8, 1000, sf)
                    nKan_CenterX = x + Pmm(21) - (size.Width / 2)
                    e.Graphics.DrawString(s, pFont8, Brushes.Black, nKan_CenterX, T)
                    For i = 1 To 16
                        If .mKai(h).S(i) > 0 Then
                            s = .mKai(h).S(i)
                            size = e.Graphics.MeasureString(s, pFont8, 1000, sf)
                            nKan_CenterX = x + Pmm(14 * (2 + i) - 2) - size.Width '右端をX軸の開始点とする
                            e.Graphics.DrawString(s, pFont8, Brushes.Black, nKan_CenterX, T)
                        End If
                    Next
                    'Piece draw
                    s = .mKai(h).S(0)
                    size = e.Graphics.MeasureString(s, pFont8, 1000, sf)
                    nKan_CenterX = x + PrintWidth - Pmm(2) - size.Width
                    e.Graphics.DrawString(s, pFont8, Brushes.Black, nKan_CenterX, T)
                End If
            Next
        End With
        '枠と罫線は最後に描く
        '横罫線
        For i = 1 To nSuuryouCount

            ' Draws a line at the top of each data row 1 to nSuuryouCount, the first one
            ' separating the header. The bottom of the last row comes from the outer frame. With
            ' no data rows, no lines are drawn here.
            e.Graphics.DrawLine(pHairline75, x, y + Pmm(10) + nLineHeight * i, x + PrintWidth, y + Pmm(10) + nLineHeight * i)

        Next

        '項目の縦罫線
        For i = 1 To 18
            ' All 18 column rules span the header and every data row, nLineHeight * (nSuuryouCount
            ' + 1) in height, so they match the frame height.
            e.Graphics.DrawLine(pHairline75, x + Pmm(14 * i), y + Pmm(10), x + Pmm(14 * i), y + Pmm(10) + nLineHeight * (nSuuryouCount + 1))
        Next

        '外枠
        e.Graphics.DrawRectangle(pHairline15, x, y + Pmm(10), PrintWidth, nLineHeight * (nSuuryouCount + 1))

        '条件
        If (mdlEGRing.mKankyou.nOptionON = 1) And (mdlEGRing.mKankyou.nchkProviso = 0) Then
        Else
            ' The note is skipped only when nOptionON is 1 and nchkProviso is 0 at the same time.
            ' Otherwise it is right-aligned two 9-point lines below the top, between the title
            ' band and the grid.
            nTitleYStart = y + h9 + h9
            s = "※検討書結果の採用は設計者にご確認下さい。"
            size = e.Graphics.MeasureString(s, pFont8, 1000, sf)
            nTitleXStart = x + PrintWidth - size.Width
            e.Graphics.DrawString(s, pFont8, Brushes.Black, nTitleXStart, nTitleYStart)
        End If
        'バージョンを左端に出力
        If mdlEGRing.mPrintList.n_chkVersion = 1 Then
            ' The version is placed at the bottom-left, with its text bottom on the bottom margin.
            s = String.Format("Ver. {0}", Application.ProductVersion.ToString())
            size = e.Graphics.MeasureString(s, pFont8, 1000, sf)
            nTitleXStart = x
            nTitleYStart = y + PrintHeight - size.Height
            e.Graphics.DrawString(s, pFont8, Brushes.Black, nTitleXStart, nTitleYStart)
        End If

        'ページ数カウント
        mdlEGRing.mPrin.MaxPageNo = mdlEGRing.mPrin.MaxPageNo + 1

        'ページ数を中央に出力
        If mdlEGRing.mPrintList.n_chkPageNo = 1 Then
            ' MaxPageNo grows on every page, but NowPrintPage grows only while page numbers are
            ' printed, so the two counters can differ.
            mdlEGRing.mPrin.NowPrintPage = mdlEGRing.mPrin.NowPrintPage + 1

            ' Produces a label such as "- 3 -", centred on the bottom margin.
            s = "- " & CStr(mdlEGRing.mPrin.NowPrintPage) & " -"
            size = e.Graphics.MeasureString(s, pFont9, 1000, sf)
            nTitleXStart = x + PrintWidth / 2 - size.Width / 2
            nTitleYStart = y + PrintHeight - size.Height
            e.Graphics.DrawString(s, pFont9, Brushes.Black, nTitleXStart, nTitleYStart)
        End If

        '描画に使ったフォント、ペン、フォーマットを破棄する
        pHairline75.Dispose()
        pHairline15.Dispose()
        pHairline05.Dispose()

        pFont9.Dispose()
        pFont8.Dispose()
        pFont7.Dispose()
        pFont6.Dispose()
        sf.Dispose()

        ' The quantity table is always a single page, so paging state is cleared unconditionally
        ' after it.
        mdlEGRing.mPrin.NowNo = -1 '初期化

    End Sub
    ''' <summary>
    ''' Prints one page of the review sheet. It places as many beams as fit in 39 padded rows,
    ''' starting at mPrin.NowNo, and records where the next page must continue. Drawing of each beam
    ''' block is done by Print_Syuusei_Hari.
    ''' </summary>
    Private Sub Print_Kentou(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim nOption As Boolean
        Dim nObjectMark As Boolean
        Dim nPos(22) As Single
        Dim pFont9 As Font '印字位置調整用 Font
        Dim pFont8 As Font '印字位置調整用 Font
        Dim pFont7 As Font '印字位置調整用 Font
        Dim pFont6 As Font '印字位置調整用 Font
        Dim x As Int32
        Dim y As Int32
        Dim pHairline75 As Pen      '罫線(0.75Pixel)
        Dim pHairline15 As Pen      '罫線(1.5Pixel)
        Dim pHairline05 As Pen      '罫線(0.5Pixel)
        Dim sf As StringFormat  '文字揃え情報
        Dim s As String             '文字列
        Dim size As SizeF           'Pmhイメージの設定
        Dim PrintWidth As Int32        '印刷幅（幅　有効範囲 :1100ドット 1インチ=100ドット) 75dpi 210ミリ=8.267729インチ(EK-950i)
        Dim PrintHeight As Int32      '印刷幅（高さ 有効範囲 :1500ドット 1インチ=100ドット) 75dpi 297ミリ=11.69291インチ(EK-950i)
        Dim nScale As Double        '画面-紙の倍率 画面->紙の場合は割る
        Dim h9 As Single
        Dim nKanaHeight As Int32                '文字の高さ
        Dim nKanjiHeight As Single               '文字の高さ
        Dim nAlphaHeight As Single               '文字の高さ
        Dim nNumericHeight As Single               '文字の高さ
        Dim nLineHeight As Single               '1行の高さ
        Dim T As Single

        Dim nKan_CenterX As Single
        Dim nKan_CenterY As Single
        Dim nKan_CenterX2 As Single
        Dim nKan_CenterY2 As Single

        Dim nAlp_CenterX As Single
        Dim nAlp_CenterY As Single
        Dim nAlp_CenterX2 As Single
        Dim nAlp_CenterY2 As Single

        Dim nNum_CenterX As Single
        Dim nNum_CenterY As Single

        Dim nTitleXStart As Single
        Dim nTitleYStart As Single
        Dim ic As Integer
        Dim ia As Integer
        Dim inum1 As Int16
        Dim inum2 As Integer
        Dim nBuffUnit As Int16
        Dim T1 As String
        Dim T2 As String
        Dim VerticalCount As Int16
        Dim ReturnVerticalCount As Int16
        Dim LoopCount As Int16
        Dim nLineCount(16) As Int16
        Dim i As Int32
        Dim o As Int32
        Dim tt As Int32
        Dim h As Int16 '検討書作成用変数

        '正サイズは297x210(A4) * 100pixel
        '印刷範囲のサイズは昔のプリンター(EK-950i)はA4Yoko
        ' 底に用紙があたる 0時点がプリンター機能として設定できない
        ' この為、印字座標を x +20 y +30 とする。＜現物粗見て調整する事
        ' 最大約26ミリ(後でプレビューしてみてください。

        nPos(0) = 0
        nPos(1) = nPos(0) + 8
        nPos(2) = nPos(1) + 8
        nPos(3) = nPos(2) + 14
        nPos(4) = nPos(3) + 20
        nPos(5) = nPos(4) + 11
        nPos(6) = nPos(5) + 11
        nPos(7) = nPos(6) + 7
        nPos(8) = nPos(7) + 28
        nPos(9) = nPos(8) + 11
        nPos(10) = nPos(9) + 11
        nPos(11) = nPos(10) + 11
        nPos(12) = nPos(11) + 11
        nPos(13) = nPos(12) + 11
        nPos(14) = nPos(13) + 11
        nPos(15) = nPos(14) + 11
        nPos(16) = nPos(15) + 11
        nPos(17) = nPos(16) + 11
        nPos(18) = nPos(17) + 11
        nPos(19) = nPos(18) + 11
        nPos(20) = nPos(19) + 11
        nPos(21) = nPos(20) + 11
        nPos(22) = nPos(21) + 38

        '初期設定
        x = e.MarginBounds.Left
        ' As in Print_Suuryou, the origin and printable size come from the margin rectangle.
        y = e.MarginBounds.Top
        PrintWidth = e.MarginBounds.Width
        PrintHeight = e.MarginBounds.Height
        nScale = 1

        pFont9 = New Font("MS UI Gothic", 9)
        pFont8 = New Font("MS UI Gothic", 8)
        pFont7 = New Font("MS UI Gothic", 7)
        pFont6 = New Font("MS UI Gothic", 6)
        sf = New StringFormat()
        '罫線(0.75Pixel) 

        pHairline75 = New Pen(Color.Black, 0.75)
        pHairline15 = New Pen(Color.Black, 1.5)
        pHairline05 = New Pen(Color.Black, 0.5)
        'タイトル出力
        h9 = pFont9.GetHeight(e.Graphics)
        nKanjiHeight = pFont8.GetHeight(e.Graphics)
        nAlphaHeight = pFont7.GetHeight(e.Graphics)
        nNumericHeight = pFont6.GetHeight(e.Graphics)
        ' h9 is Single here, so the row height keeps the fractional font height.
        nLineHeight = h9 + Pmm(1)   '行の高さ
        '1行目は物件名

        '*****************************************************************************************
        '*  修正日  ：2007/05/18
        '*  修正内容：縦位置の調査は一番上の前提条件位に合わせる
        '*****************************************************************************************
        nTitleYStart = y
        ' The title band uses a row whose top is y; these centring values are recomputed for the
        ' grid further down.
        nKan_CenterY = y
        T = nKan_CenterY + (nLineHeight - nKanjiHeight) / 2
        nAlp_CenterY = nKan_CenterY + (nLineHeight - nAlphaHeight) / 2
        nNum_CenterY = nKan_CenterY + (nLineHeight - nNumericHeight) / 2

        '物件名
        s = "物件名：" & mdlEGRing.mINP.sProject
        '罫線を描く
        e.Graphics.DrawLine(pHairline75, x, y + h9, CSng(x + 354.33070866141736), y + h9)
        ' The underline under the project name has a fixed length, the same as on the quantity
        ' page.
        nTitleXStart = x
        e.Graphics.DrawString(s, pFont9, Brushes.Black, nTitleXStart, nTitleYStart)

        '中央にタイトルを出す
        s = "EGリング　検討書"
        size = e.Graphics.MeasureString(s, pFont9, 1000, sf)
        '罫線を描く
        e.Graphics.DrawLine(pHairline75, CSng(x + PrintWidth / 2 - size.Width / 2), y + h9, CSng(x + PrintWidth / 2 + size.Width / 2), y + h9)
        ' The title is centred with the same arithmetic as on the quantity page: the page middle
        ' minus half the measured width.
        nTitleXStart = x + PrintWidth / 2 - size.Width / 2
        e.Graphics.DrawString(s, pFont9, Brushes.Black, nTitleXStart, nTitleYStart)

        '日付を右端に出力
        If mdlEGRing.mPrintList.n_chkDate = 1 Then
            ' The date is right-aligned and underlined across exactly its measured width.
            s = "日付：" & DateTimePicker1.Text
            size = e.Graphics.MeasureString(s, pFont9, 1000, sf)
            '罫線を描く
            e.Graphics.DrawLine(pHairline75, x + PrintWidth - size.Width, y + h9, x + PrintWidth, y + h9)
            nTitleXStart = x + PrintWidth - size.Width
            e.Graphics.DrawString(s, pFont9, Brushes.Black, nTitleXStart, nTitleYStart)
        End If
        ' Called once with index 0 at the grid top and the value 2, before the per-beam calls that
        ' pass 3; beam rows start two line heights below this top.
        Call Print_Syuusei_Hari(e, 0, pHairline75, pHairline15, x, y + Pmm(10), nLineHeight, 2, nOption)

        'ヘッダ
        VerticalCount = 0

        '*****************************************************************************************
        '*  修正日  ：2007/05/27
        '*  修正内容：ヘッダー部の描画処理は2行も
        '*****************************************************************************************
        nKan_CenterY = y + Pmm(10)
        T = nKan_CenterY + (nLineHeight - nKanjiHeight) / 2
        nAlp_CenterY = nKan_CenterY + (nLineHeight - nAlphaHeight) / 2
        nNum_CenterY = nKan_CenterY + (nLineHeight - nNumericHeight) / 2

        ' h first counts padded rows to decide how many beams fit, and is then reused as the row
        ' offset for drawing.
        h = 0
        ReturnVerticalCount = nHari
        ' Fits beams onto this page starting at mPrin.NowNo. Each beam takes nRing table rows,
        ' padded to at least 3, and the page holds 39 rows. The test and the running total h both
        ' use the padded count. Example: nRing 5, 2, 10 gives h = 5, 8, 18.
        ' ReturnVerticalCount stays nHari when every remaining beam fits.
        For nBuffUnit = mdlEGRing.mPrin.NowNo To nHari
            ' The OrElse lets the first beam on the page through even if it alone exceeds 39 rows,
            ' so each call places at least one beam and paging always moves forward.
            If Math.Max(mHari(nBuffUnit).nRing, 3) + h <= 39 OrElse nBuffUnit = mdlEGRing.mPrin.NowNo Then
                If mHari(nBuffUnit).nRing < 3 Then
                    h = h + 3
                Else
                    h = h + mHari(nBuffUnit).nRing
                End If
            Else
                ' Stops at the first beam that does not fit. For example, with h at 36 and a beam
                ' of 5 rows, 41 > 39, so the page ends at the beam before it.
                ReturnVerticalCount = nBuffUnit - 1
                ' Leaves the loop early; the label below is the only exit target.
                GoTo HEADEREND
            End If
        Next
HEADEREND:
        '修正形状2行の処理も混ぜる
        h = 0
        ' inum1 starts at 1 and then holds the previous beam's padded row count, so h lags one
        ' beam behind. For nRing 5 then 2, h is 1 for the first beam and 6 for the second.
        inum1 = 1

        For nBuffUnit = mdlEGRing.mPrin.NowNo To ReturnVerticalCount
            ' The block top is y + Pmm(10) + nLineHeight * (h + 1). For h = 1 this is two rows
            ' below the grid top; for h = 6 it is seven rows below.
            h = h + inum1

            '3行目から計算
            '単に*3という訳ではない
            'ヘッダー2行も3行動かさないといけないので*3とした
            '3 = 2 + 1
            nTitleYStart = y + Pmm(10) + nLineHeight * 2 + nLineHeight * (h - 1)
            ' nObjectMark is passed on each beam's call and is not assigned anywhere else in this
            ' method; the star note below reads it after the last call.
            Call Print_Syuusei_Hari(e, nBuffUnit, pHairline75, pHairline15, x, nTitleYStart, nLineHeight, 3, nObjectMark)

            nKan_CenterY = nTitleYStart + Pmm(0.5)
            nKan_CenterY2 = nTitleYStart + (nLineHeight - nKanjiHeight) / 2 + nLineHeight         '修正形状ハッチング印字領域

            nAlp_CenterY = nKan_CenterY2 + nLineHeight - Pmm(0.5)
            nAlp_CenterY2 = nKan_CenterY2 - nLineHeight + Pmm(0.5)

            nAlp_CenterX = nTitleYStart + (nLineHeight) - nKanjiHeight / 2 - Pmm(0.5) '脚高+1スペース　-　文字高さの半分
            nAlp_CenterX2 = nTitleYStart + (nLineHeight * 2) - nKanjiHeight / 2 + Pmm(0.5) '脚高+1スペース+ハッチング+1スペース　+　文字高さの半分
            ' Uses the same padding to 3 as the fitting loop, so drawn positions agree with the
            ' row count used to decide the page break.
            inum1 = mHari(nBuffUnit).nRing
            If inum1 < 3 Then
                inum1 = 3
            End If
        Next
        ' Adds the last beam's rows plus 1; with the initial 1 this equals the two header rows.
        ' For nRing 5 and 2, h = 6 + 3 + 1 = 10, which is 2 header rows plus 8 beam rows.
        h = h + inum1 + 1
        ' The same option test as on the quantity page decides whether the proviso note is shown,
        ' here at two 9-point lines below the top.
        If (mdlEGRing.mKankyou.nOptionON = 1) And (mdlEGRing.mKankyou.nchkProviso = 0) Then
        Else
            nTitleYStart = y + h9 * 2
            s = "※検討書結果の採用は設計者にご確認下さい。"
            size = e.Graphics.MeasureString(s, pFont8, 1000, sf)
            nTitleXStart = x + PrintWidth - size.Width
            e.Graphics.DrawString(s, pFont8, Brushes.Black, nTitleXStart, nTitleYStart)
        End If
        ' Places the NG note Pmm(1) below the last beam block; in the example above that is 10
        ' rows below the grid top.
        nTitleYStart = y + Pmm(10) + nLineHeight * h + Pmm(1)
        s = "※総合判定にNGがある場合は、「NG詳細」を参照してください。"
        size = e.Graphics.MeasureString(s, pFont8, 1000, sf)
        nTitleXStart = x + PrintWidth - size.Width
        e.Graphics.DrawString(s, pFont8, Brushes.Black, nTitleXStart, nTitleYStart)
        ' The star note shares the bottom line with the version and page number, right-aligned.
        If nObjectMark = True Then
            s = "★付きは個別応力リングを示します。"
            size = e.Graphics.MeasureString(s, pFont8, 1000, sf)
            nTitleXStart = x + PrintWidth - size.Width
            nTitleYStart = y + PrintHeight - size.Height
            e.Graphics.DrawString(s, pFont8, Brushes.Black, nTitleXStart, nTitleYStart)
        End If
        'バージョンを左端に出力
        If mdlEGRing.mPrintList.n_chkVersion = 1 Then
            ' The version is placed at the bottom-left on the bottom margin.
            s = String.Format("Ver. {0}", Application.ProductVersion.ToString())
            size = e.Graphics.MeasureString(s, pFont8, 1000, sf)
            nTitleXStart = x
            nTitleYStart = y + PrintHeight - size.Height
            e.Graphics.DrawString(s, pFont8, Brushes.Black, nTitleXStart, nTitleYStart)
        End If

        'ページ数カウント
        mdlEGRing.mPrin.MaxPageNo = mdlEGRing.mPrin.MaxPageNo + 1

        'ページ数を中央に出力
        If mdlEGRing.mPrintList.n_chkPageNo = 1 Then
            ' The page label is advanced only while page numbers are printed; MaxPageNo has
            ' already counted this page.
            mdlEGRing.mPrin.NowPrintPage = mdlEGRing.mPrin.NowPrintPage + 1

            s = "- " & CStr(mdlEGRing.mPrin.NowPrintPage) & " -"
            size = e.Graphics.MeasureString(s, pFont9, 1000, sf)
            nTitleXStart = x + PrintWidth / 2 - size.Width / 2
            nTitleYStart = y + PrintHeight - size.Height
            e.Graphics.DrawString(s, pFont9, Brushes.Black, nTitleXStart, nTitleYStart)
        End If

        '描画に使ったフォント、ペン、フォーマットを破棄する
        pHairline75.Dispose()
        pHairline15.Dispose()
        pHairline05.Dispose()

        pFont9.Dispose()
        pFont8.Dispose()
        pFont7.Dispose()
        pFont6.Dispose()
        sf.Dispose()
        ' When the page ended before nHari, the next call resumes at the beam after the last one
        ' placed; otherwise NowNo is reset to -1 to mark that every beam has been printed.
        If ReturnVerticalCount < mdlEGRing.nHari Then
            mdlEGRing.mPrin.NowNo = ReturnVerticalCount + 1
        Else
            mdlEGRing.mPrin.NowNo = -1 '初期化
        End If
    End Sub
#End Region
End Class
