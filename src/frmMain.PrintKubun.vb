' Draws one printed page, the sheet titled 区分設定基準, onto the Graphics of a PrintPageEventArgs. It
' reads shared form state: the project name, the settings in mMuhokyou, the print options in
' mPrintList, the date picker and the images in pic123 and pic_E. It also advances the page
' counters in mPrin. Every row position is computed from the top margin plus Pmm(10) and multiples
' of one row height, H_cell. The left column of tables and the right column of tables therefore
' line up only while each section keeps the row counts assumed here. Drawing runs strictly top to
' bottom within each column: a section reuses y1 and x1 values left by the section before it, so
' reordering blocks moves things on the page.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBUtil = EGRing2.VBUtil
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 区分設定基準 印刷
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Print_Kubun(e As System.Drawing.Printing.PrintPageEventArgs)

        Dim x1 As Single
        Dim x2 As Single
        Dim y1 As Single
        Dim y2 As Single
        Dim a As Double

        ' Thirteen labels, indexes 0 to 12. Each nIndex_D1 to nIndex_D6 value used below picks one
        ' of them and must stay within 0..12, or the array access throws IndexOutOfRangeException.
        Dim sKubun(12) As String

        sKubun(0) = "不可"
        sKubun(1) = "100"
        sKubun(2) = "125"
        sKubun(3) = "150"
        sKubun(4) = "175"
        sKubun(5) = "200"
        sKubun(6) = "250"
        sKubun(7) = "300"

        sKubun(8) = "350"
        sKubun(9) = "400"
        sKubun(10) = "D/2"
        sKubun(11) = "D/3"
        sKubun(12) = "2D/3"

        Dim sTitle As String
        Dim szString As SizeF

        Dim Ylist As Integer

        Dim H_10 As Single
        Dim H_12 As Single
        Dim H_14 As Single
        Dim H_cell As Single
        Dim H_btm As Single
        Dim W_box As Single
        Dim H_box As Single

        Dim Y_t As Single
        Dim Y_tx As Single
        Dim Y_t0 As Single
        Dim Y_t1 As Single
        Dim Y_t2 As Single
        Dim Y_t2x As Single
        Dim Y_2 As Single

        Dim i As Short

        Dim c As Short
        Dim hImage As Image

        Dim j As Short
        Dim X0 As Integer
        Dim Y0 As Integer
        Dim W_L As Integer
        Dim H_L As Integer

        ' MarginBounds is in the Graphics' page units, so every coordinate below is an offset
        ' inside the printable margin rectangle.
        X0 = e.MarginBounds.Left
        Y0 = e.MarginBounds.Top
        W_L = e.MarginBounds.Width  'ページ横幅
        H_L = e.MarginBounds.Height 'ページ縦幅

        a = 1 'カウンター

        ' The suffixes 16/14/12/10 do not match the point sizes: objFont_16 is 9 pt, objFont_14 is
        ' 8 pt, objFont_12 is 7 pt and objFont_10 is 6 pt.
        Dim objFont_16 As New Font("MS UI Gothic", 9) '16
        Dim objFont_14 As New Font("MS UI Gothic", 8) '14
        Dim objFont_12 As New Font("MS UI Gothic", 7) '12
        Dim objFont_10 As New Font("MS UI Gothic", 6) '10

        ' A default StringFormat, passed to every MeasureString with a layout width of 1000, so
        ' measured widths are single-line widths used for centring and right-alignment.
        Dim objSF As New StringFormat()
        Dim Pen1 As New System.Drawing.Pen(Color.Black, 0.75) '普通
        Dim Pen2 As New System.Drawing.Pen(Color.Black, 1.5) '太い
        Dim Pen4 As New System.Drawing.Pen(Color.Black, 0.5) '細い

        ' The line height of the 9 pt font, rounded to an Integer by CInt. It is the header row
        ' height and the distance to the header underline.
        Ylist = CInt(objFont_16.GetHeight(e.Graphics))
        H_14 = objFont_14.GetHeight(e.Graphics)
        H_12 = objFont_12.GetHeight(e.Graphics) '行間の高さを取得（ピクセル）
        H_10 = objFont_10.GetHeight(e.Graphics) '行間の高さを取得（ピクセル）
        ' One table row is the 9 pt line height plus Pmm(1). All vertical layout below is
        ' expressed in multiples of H_cell.
        H_cell = Ylist + Pmm(1)

        '****************************************
        'ファイル名印刷
        '****************************************

        y1 = Y0
        ' y2 is the underline position shared by the project name, the centred title and the
        ' optional date. All three are drawn on one baseline row at the top margin.
        y2 = Y0 + Ylist

        Y_t2 = y1
        sTitle = "物件名：" & mINP.sProject
        x1 = X0
        ' 354.33 equals 90 mm expressed in hundredths of an inch (90 / 25.4 × 100), giving a fixed
        ' 90 mm underline under the project name whatever its length.
        x2 = X0 + 354.33070866141736 '90mm
        e.Graphics.DrawLine(Pen1, x1, y2, x2, y2)
        ' Y_tx holds an x coordinate here, as it does throughout this method. Y_t2 holds the y.
        Y_tx = x1
        e.Graphics.DrawString(sTitle, objFont_16, Brushes.Black, Y_tx, Y_t2)

        '****************************************
        '見出し
        '****************************************
        sTitle = "EGリング　区分設定基準"
        szString = e.Graphics.MeasureString(sTitle, objFont_16, 1000, objSF)

        ' Centres the title across the margin width. For example, W_L = 750 and a measured width
        ' of 100 give x1 = X0 + 325 and x2 = X0 + 425, and that span is also underlined.
        x1 = X0 + W_L / 2 - szString.Width / 2
        x2 = X0 + W_L / 2 + szString.Width / 2
        e.Graphics.DrawLine(Pen1, x1, y2, x2, y2)
        Y_tx = x1
        e.Graphics.DrawString(sTitle, objFont_16, Brushes.Black, Y_tx, Y_t2)

        '****************************************
        '日付印刷
        '****************************************
        If mPrintList.n_chkDate = 1 Then

            ' Right-aligned to the margin edge. x2 is the right margin and x1 is moved left by the
            ' measured width, so the underline exactly spans the text.
            sTitle = "日付：" & DateTimePicker1.Text
            szString = e.Graphics.MeasureString(sTitle, objFont_16, 1000, objSF)

            x2 = X0 + W_L
            x1 = x2 - szString.Width
            e.Graphics.DrawLine(Pen1, x1, y2, x2, y2)
            Y_tx = x1
            e.Graphics.DrawString(sTitle, objFont_16, Brushes.Black, Y_tx, Y_t2)
        End If

        '****************************************
        '表タイトルを印刷
        '****************************************
        c = 0
        Y_t2 = Y0 + Pmm(10) + Pmm(0.5)
        ' The left-hand tables start Pmm(10) below the top margin. Row k of the layout begins at
        ' Y0 + Pmm(10) + k × H_cell.
        y1 = Y0 + Pmm(10)
        ' Vertically centres 8 pt text in a row by adding half the spare height (H_cell − H_14) /
        ' 2. The same pattern with H_12 centres the 7 pt text.
        Y_t0 = y1 + (H_cell - H_14) / 2

        sTitle = "補強タイプ"
        szString = e.Graphics.MeasureString(sTitle, objFont_14, 1000, objSF)
        Y_tx = X0
        e.Graphics.DrawString(sTitle, objFont_14, Brushes.Black, Y_tx, Y_t0)

        y1 = Y0 + Pmm(10) + H_cell
        Y_2 = y1 + (H_cell - H_12) / 2
        sTitle = "タイプ"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        ' The columns of the reinforcement-type table are Pmm widths 12, 28, 20, 20 and 20,
        ' summing to 100. Each label is centred at column start + width / 2 − text width / 2.
        Y_tx = X0 + Pmm(12) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "種別/接合部"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = X0 + Pmm(12) + Pmm(28) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "Ⅰ"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = X0 + Pmm(40) + Pmm(20) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "Ⅱ"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = X0 + Pmm(60) + Pmm(20) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "Ⅲ"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = X0 + Pmm(80) + Pmm(20) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        '****************************************
        '表部分を印刷
        '****************************************

        '*********************************************
        'データ
        '*********************************************

        y1 = Y0 + Pmm(10) + H_cell * 2
        '2行目以降の表部分を印刷
        For i = 1 To 11
            ' c is incremented on every pass, even for switched-off types, so after the loop c is
            ' always 11. A switched-off type still occupies an empty row, and the grid below is
            ' sized from c.
            c = c + 1
            ' Row c of the data sits two rows below the section title (title row, then header
            ' row). It is centred the same way as the header text.
            Y_2 = y1 + (c - 1) * H_cell + (H_cell - H_12) / 2
            ' mHokyouType is read at indexes 1 to 11; only entries with fOnOff = 1 have their
            ' texts printed.
            With mMuhokyou.mHokyouType(i)
                If .fOnOff = 1 Then

                    sTitle = .sSign
                    szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
                    Y_tx = X0 + Pmm(12) / 2 - szString.Width / 2
                    e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

                    sTitle = .sHoSetugou_6
                    szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
                    Y_tx = X0 + Pmm(12) + Pmm(28) / 2 - szString.Width / 2
                    e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

                    sTitle = .sHoType_1
                    szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
                    Y_tx = X0 + Pmm(40) + Pmm(20) / 2 - szString.Width / 2
                    e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

                    sTitle = .sHoType_2
                    szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
                    Y_tx = X0 + Pmm(60) + Pmm(20) / 2 - szString.Width / 2
                    e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

                    sTitle = .sHoType_3
                    szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
                    Y_tx = X0 + Pmm(80) + Pmm(20) / 2 - szString.Width / 2
                    e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

                End If
            End With
        Next i


        '****************************************
        '線を描く
        '****************************************

        x1 = X0
        ' The horizontal rules span the 100-wide table, matching the column widths above.
        x2 = X0 + Pmm(100)

        ' With c = 11 this draws 13 rules, at rows 2 to 14 below the section top. The first
        ' separates the header from the data. The twelfth closes the eleventh data row. The
        ' thirteenth sits under the note row drawn later.
        For j = 1 To c + 2 'c=表の行数
            ' The offset is one H_cell for the title row plus j rows, so j = 1 falls at the top of
            ' the first data row.
            y1 = Y0 + Pmm(10) + H_cell + H_cell * j
            e.Graphics.DrawLine(Pen1, x1, y1, x2, y1)
        Next j

        y1 = Y0 + Pmm(10) + H_cell
        ' The vertical dividers run from the header row top through the last data row, that is (c
        ' + 1) rows, and stop above the note row.
        y2 = Y0 + Pmm(10) + H_cell + (c + 1) * H_cell
        ' The dividers are placed cumulatively at 12, 40, 60 and 80, the left edges of the columns
        ' after the first.
        x1 = X0 + Pmm(12)
        e.Graphics.DrawLine(Pen1, x1, y1, x1, y2)
        x1 = x1 + Pmm(28)
        e.Graphics.DrawLine(Pen1, x1, y1, x1, y2)
        x1 = x1 + Pmm(20)
        e.Graphics.DrawLine(Pen1, x1, y1, x1, y2)
        x1 = x1 + Pmm(20)
        e.Graphics.DrawLine(Pen1, x1, y1, x1, y2)

        '****************************************
        '区分設定範囲
        '****************************************
        hImage = pic123.Image
        ' Places the pic123 image 14 rows below the header row top, which is below the note row
        ' and the 説明 line. Its size is fixed at Pmm(100) by Pmm(45). pic123.Image must be set,
        ' because DrawImage throws ArgumentNullException for Nothing.
        e.Graphics.DrawImage(hImage, New Rectangle(X0,
                                                   CInt(y1 + H_cell * 14),
                                                   CInt(Pmm(100)),
                                                   CInt(Pmm(45))))
        x1 = X0
        ' x2 and y2 are the width and height passed to DrawRectangle, not end coordinates.
        x2 = Pmm(100)
        y1 = Y0 + Pmm(10) + H_cell
        ' A height of c + 14 rows (25 with c = 11) is chosen so the thick frame encloses the
        ' header, the data, the note lines and the image. It ends at row 26, one row above the
        ' next section at row 27. Changing c, H_cell or the image height means recomputing this.
        y2 = (c + 14) * H_cell '逆算の手法
        e.Graphics.DrawRectangle(Pen2, x1, y1, x2, y2)

        '****************************************
        '備考
        '****************************************
        Y_2 = y1 + H_cell * 12 + (H_cell - H_12) / 2
        ' The note row is 12 rows below the header row top, which is the row after the 11 data
        ' rows. The following 説明 line goes one row further down.
        sTitle = "【※】 d≦D/3 の場合：無補強  D/3<d≦D/2 の場合：補強"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = X0 + Pmm(20)
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        Y_2 = Y_2 + H_cell
        sTitle = "Ⅰ,Ⅱ,Ⅲの説明"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = X0 + Pmm(2)
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)


        '****************************************
        '区分二
        '****************************************
        y1 = Y0 + Pmm(10) + H_cell * 27
        ' Starts the block titled 梁せいと最大貫通径 at row 27. It shares its title row with the pitch
        ' block, which is drawn at X0 + Pmm(52) to its right.
        Y_t0 = y1 + (H_cell - H_14) / 2
        sTitle = "梁せいと最大貫通径（d）の関係"
        szString = e.Graphics.MeasureString(sTitle, objFont_14, 1000, objSF)
        Y_tx = X0
        e.Graphics.DrawString(sTitle, objFont_14, Brushes.Black, Y_tx, Y_t0)

        y1 = y1 + H_cell
        Y_2 = y1 + (H_cell - H_12) / 2
        sTitle = "D ≦250"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        ' The first and last range labels use fixed offsets (Pmm(10.5) and Pmm(4)). The middle
        ' ones are centred in the 24-wide left column.
        Y_t = X0 + Pmm(10.5)
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t, Y_2)

        ' The right column shows the label chosen by each stored index. For example, nIndex_D1 =
        ' 10 prints "D/2" and 0 prints "不可".
        sTitle = sKubun(mMuhokyou.nIndex_D1)
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_t2x = X0 + Pmm(24) + Pmm(24) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t2x, Y_2)

        Y_2 = Y_2 + H_cell
        sTitle = "250 < D ≦300"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_t = X0 + Pmm(24) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t, Y_2)

        sTitle = sKubun(mMuhokyou.nIndex_D2)
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_t2x = X0 + Pmm(24) + Pmm(24) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t2x, Y_2)

        Y_2 = Y_2 + H_cell
        sTitle = "300 < D ≦350"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_t = X0 + Pmm(24) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t, Y_2)

        sTitle = sKubun(mMuhokyou.nIndex_D3)
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_t2x = X0 + Pmm(24) + Pmm(24) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t2x, Y_2)

        Y_2 = Y_2 + H_cell
        sTitle = "350 < D ≦400"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_t = X0 + Pmm(24) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t, Y_2)

        sTitle = sKubun(mMuhokyou.nIndex_D4)
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_t2x = X0 + Pmm(24) + Pmm(24) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t2x, Y_2)

        Y_2 = Y_2 + H_cell
        sTitle = "400 < D ≦450"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_t = X0 + Pmm(24) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t, Y_2)

        sTitle = sKubun(mMuhokyou.nIndex_D5)
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_t2x = X0 + Pmm(24) + Pmm(24) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t2x, Y_2)

        Y_2 = Y_2 + H_cell
        sTitle = "450 < D"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_t = X0 + Pmm(4)
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t, Y_2)

        sTitle = sKubun(mMuhokyou.nIndex_D6)
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_t2x = X0 + Pmm(24) + Pmm(24) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t2x, Y_2)

        x1 = X0
        x2 = X0 + Pmm(48)
        ' Six rules under the six range rows. The last one coincides with the bottom of the thick
        ' frame drawn below.
        For j = 1 To 6
            Y_t1 = y1 + H_cell * j
            e.Graphics.DrawLine(Pen1, x1, Y_t1, x2, Y_t1)
        Next


        ' A single divider at Pmm(24) splits the 48-wide box into its label and value columns.
        y2 = y1 + H_cell * 6
        x1 = X0 + Pmm(24)
        e.Graphics.DrawLine(Pen1, x1, y1, x1, y2)

        x1 = X0
        x2 = Pmm(48)
        ' The frame is 48 wide and 6 rows tall, starting at the first range row, so the title row
        ' stays outside it.
        y2 = H_cell * 6
        e.Graphics.DrawRectangle(Pen2, x1, y1, x2, y2)

        '****************************************
        '区分2
        '****************************************
        y1 = Y0 + Pmm(10) + H_cell * 27
        Y_t0 = y1 + (H_cell - H_14) / 2
        sTitle = "孔の最小ピッチ（P）"
        szString = e.Graphics.MeasureString(sTitle, objFont_14, 1000, objSF)
        ' Placed Pmm(52) from the left, 4 units to the right of the 48-wide box, so that its own
        ' 48-wide frame ends at Pmm(100), flush with the tables above.
        Y_tx = X0 + Pmm(52)
        e.Graphics.DrawString(sTitle, objFont_14, Brushes.Black, Y_tx, Y_t0)


        ' 「P ≧　◯◯ × (d1＋d2)」を記載
        '      又は「P ≧　◯◯ × (D)」の小さい方を採用する。
        y1 = y1 + H_cell
        ' The extra half row offsets this three-line formula within the 6-row frame.
        Y_2 = y1 + H_cell / 2 + (H_cell - H_12) / 2
        sTitle = CStr(mMuhokyou.dP_150)

        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        ' The number is right-aligned to end at Pmm(57) and the multiplier text starts exactly
        ' there, so the two pieces join regardless of the value's length. The value is converted
        ' with CStr, so its format follows the current culture.
        Y_t = X0 + Pmm(57) - szString.Width
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t, Y_2)

        sTitle = "×(d1+d2)"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_t2x = X0 + Pmm(57)
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t2x, Y_2)

        sTitle = "かつ"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        ' The "かつ" line and the second formula each move down one row, giving three lines at rows
        ' 1.5, 2.5 and 3.5 of the frame.
        Y_2 = Y_2 + H_cell
        Y_t = X0 + Pmm(60)
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t, Y_2)

        sTitle = CStr(mMuhokyou.dP_D)
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_2 = Y_2 + H_cell
        Y_t = X0 + Pmm(57) - szString.Width
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t, Y_2)

        sTitle = "×D の小さい方"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_t2x = X0 + Pmm(57)
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t2x, Y_2)

        y2 = y1 + H_cell
        x1 = X0 + Pmm(100)
        e.Graphics.DrawLine(Pen1, x1, y1, x1, y2)

        x1 = X0 + Pmm(52)
        x2 = Pmm(48)
        y2 = H_cell * 6
        ' This frame has the same 6-row height as the neighbouring box, so both bottoms align at
        ' row 34.
        e.Graphics.DrawRectangle(Pen2, x1, y1, x2, y2)

        '****************************************
        '区分3
        '****************************************
        y1 = Y0 + Pmm(10) + H_cell * 35
        Y_t0 = y1 + (H_cell - H_14) / 2
        sTitle = "梁天からの下がり(E)"
        szString = e.Graphics.MeasureString(sTitle, objFont_14, 1000, objSF)
        Y_tx = X0
        e.Graphics.DrawString(sTitle, objFont_14, Brushes.Black, Y_tx, Y_t0)

        y1 = y1 + H_cell
        ' Both condition lines are left-aligned at X0 + Pmm(1), starting half a row into the
        ' frame. Y_t2x is set but not read in this block.
        Y_2 = y1 + H_cell / 2 + (H_cell - H_12) / 2
        Y_t2x = X0 + Pmm(20)
        sTitle = "d ≦ D/3 の場合 ： 100+d/2 ≦ E ≦ D-100-d/2"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_t = X0 + Pmm(1)
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t, Y_2)
        sTitle = "D/3 < d ≦ D/2 の場合 ： E = D/2"
        Y_2 = Y_2 + H_cell
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_t, Y_2)

        hImage = pic_E.Image
        ' The pic_E image sits in the right part of the 100-wide frame, Pmm(62) to Pmm(99) across
        ' and Pmm(16) tall. It must be non-null for DrawImage.
        e.Graphics.DrawImage(hImage, New Rectangle(CInt(X0 + Pmm(62)),
                                                   CInt(y1 + Pmm(2)),
                                                   CInt(Pmm(37)),
                                                   CInt(Pmm(16))))

        x1 = X0
        x2 = Pmm(100)
        ' Five rows are chosen to contain both the text lines and the image. If the image height
        ' or H_cell changes, this value has to be checked.
        y2 = H_cell * 5 '逆算の手法
        e.Graphics.DrawRectangle(Pen2, x1, y1, x2, y2)

        '****************************************
        '補強設定
        '****************************************
        c = 0
        ' Starts the right-hand column. It has the same top row as the left tables, and c is
        ' reset, although c is not used in this column.
        y1 = Y0 + Pmm(10)
        Y_t0 = y1 + (H_cell - H_14) / 2
        ' The right-hand tables begin Pmm(105) from the left margin. That leaves a 5-wide gap
        ' after the 100-wide left column.
        x1 = X0 + Pmm(105)
        sTitle = "補強設定"
        szString = e.Graphics.MeasureString(sTitle, objFont_14, 1000, objSF)
        Y_tx = x1
        e.Graphics.DrawString(sTitle, objFont_14, Brushes.Black, Y_tx, Y_t0)

        y1 = Y0 + Pmm(10) + H_cell
        Y_2 = y1 + (H_cell - H_12) / 2

        sTitle = "梁符号"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = x1 + Pmm(20) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "階"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = x1 + Pmm(20) + Pmm(12) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "接合部"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        ' The columns are Pmm widths 20, 12, 28, 20, 20, 20, 20 and 20, summing to 160. From the
        ' fourth column on, each starts at a multiple of 20, since 20 + 12 + 28 = 60.
        Y_tx = x1 + Pmm(20) + Pmm(12) + Pmm(28) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "補強タイプ"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = x1 + Pmm(20) * 3 + Pmm(20) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "Ⅰ"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = x1 + Pmm(20) * 4 + Pmm(20) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "Ⅱ"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = x1 + Pmm(20) * 5 + Pmm(20) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "Ⅲ"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = x1 + Pmm(20) * 6 + Pmm(20) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "ハンチ考慮"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = x1 + Pmm(20) * 7 + Pmm(20) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        ' Y_2 is reset to the header row and advanced at the top of each pass, so list entry j is
        ' drawn j rows below the header.
        Y_2 = y1 + (H_cell - H_12) / 2

        ' mMuList is read at indexes 1 to nMu. When nMu is 0 no rows, rules or extra height are
        ' drawn, and the frame is just the header row.
        For j = 1 To mMuhokyou.nMu
            Y_2 = Y_2 + H_cell

            With mMuhokyou.mMuList(j)
                sTitle = .sMuSign
                szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
                Y_tx = x1 + Pmm(20) / 2 - szString.Width / 2
                e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

                sTitle = .sMuFL
                szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
                Y_tx = x1 + Pmm(20) + Pmm(12) / 2 - szString.Width / 2
                e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

                sTitle = .sMuSetugou_19
                szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
                Y_tx = x1 + Pmm(20) + Pmm(12) + Pmm(28) / 2 - szString.Width / 2
                e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

                sTitle = .sMuHokyouType_AK
                szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
                Y_tx = x1 + Pmm(20) * 3 + Pmm(20) / 2 - szString.Width / 2
                e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

                ' nR1 to nR3 are printed with CStr and centred under the Ⅰ, Ⅱ and Ⅲ headers.
                sTitle = CStr(.nR1)
                szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
                Y_tx = x1 + Pmm(20) * 4 + Pmm(20) / 2 - szString.Width / 2
                e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

                sTitle = CStr(.nR2)
                szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
                Y_tx = x1 + Pmm(20) * 5 + Pmm(20) / 2 - szString.Width / 2
                e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

                sTitle = CStr(.nR3)
                szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
                Y_tx = x1 + Pmm(20) * 6 + Pmm(20) / 2 - szString.Width / 2
                e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

                ' Only fHanch = 1 prints する; any other value prints a dash.
                If .fHanch = 1 Then
                    sTitle = "する"
                Else
                    sTitle = "-"
                End If
                szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
                Y_tx = x1 + Pmm(20) * 7 + Pmm(20) / 2 - szString.Width / 2
                e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)
            End With

        Next j

        x2 = x1 + Pmm(160)
        ' One rule under the header and under each row except the last, whose lower edge comes
        ' from the frame.
        For j = 1 To mMuhokyou.nMu
            Y_t1 = y1 + H_cell * j
            e.Graphics.DrawLine(Pen1, x1, Y_t1, x2, Y_t1)
        Next j

        '縦線
        Y_t1 = y1
        ' The dividers reach the bottom of the last row: the header plus nMu rows.
        H_btm = y1 + H_cell * (mMuhokyou.nMu + 1)

        x1 = x1 + Pmm(20)
        e.Graphics.DrawLine(Pen1, x1, Y_t1, x1, H_btm)
        x1 = x1 + Pmm(12)
        e.Graphics.DrawLine(Pen1, x1, Y_t1, x1, H_btm)
        x1 = x1 + Pmm(28)
        e.Graphics.DrawLine(Pen1, x1, Y_t1, x1, H_btm)
        x1 = x1 + Pmm(20)
        e.Graphics.DrawLine(Pen1, x1, Y_t1, x1, H_btm)
        x1 = x1 + Pmm(20)
        e.Graphics.DrawLine(Pen1, x1, Y_t1, x1, H_btm)
        x1 = x1 + Pmm(20)
        e.Graphics.DrawLine(Pen1, x1, Y_t1, x1, H_btm)
        x1 = x1 + Pmm(20)
        e.Graphics.DrawLine(Pen1, x1, Y_t1, x1, H_btm)

        '外枠
        x1 = X0 + Pmm(105)
        W_box = Pmm(160)
        ' The frame height grows with nMu, so the table below shifts down as more rows are listed.
        H_box = (mMuhokyou.nMu + 1) * H_cell
        e.Graphics.DrawRectangle(Pen2, x1, y1, W_box, H_box)

        '******************************************************************************************
        '区分設定適用範囲外
        '******************************************************************************************
        c = 0
        ' Starts the out-of-range table Pmm(5) below the frame just drawn. It is measured from the
        ' header row top plus H_box, so its position follows nMu.
        y1 = y1 + H_box + Pmm(5)
        Y_t0 = y1 + (H_cell - H_14) / 2
        x1 = X0 + Pmm(105)
        sTitle = "区分設定適用範囲外"
        szString = e.Graphics.MeasureString(sTitle, objFont_14, 1000, objSF)
        Y_tx = x1
        e.Graphics.DrawString(sTitle, objFont_14, Brushes.Black, Y_tx, Y_t0)

        y1 = y1 + H_cell
        Y_2 = y1 + (H_cell - H_12) / 2

        sTitle = "NA記号"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = x1 + Pmm(20) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "NA種類"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        ' This table has three columns of widths 20, 30 and 110, again totalling 160. The
        ' description column is left-aligned at Pmm(3) rather than centred.
        Y_tx = x1 + Pmm(20) + Pmm(30) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "対応方法"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = x1 + Pmm(20) + Pmm(30) + Pmm(110) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)


        ' Recomputed from the header row and moved down one row for the first of the three fixed
        ' entries.
        Y_2 = y1 + (H_cell - H_12) / 2
        Y_2 = Y_2 + H_cell

        sTitle = "D_NA"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = x1 + Pmm(20) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "最⼤径適⽤外"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = x1 + Pmm(20) + Pmm(30) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "貫通孔径が適⽤範囲を超えています。"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = x1 + Pmm(20) + Pmm(30) + Pmm(3)
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)


        Y_2 = Y_2 + H_cell

        sTitle = "P_NA"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = x1 + Pmm(20) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "ピッチ適⽤外"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = x1 + Pmm(20) + Pmm(30) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "連続孔のピッチ間隔が適⽤範囲を超えています。"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = x1 + Pmm(20) + Pmm(30) + Pmm(3)
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        Y_2 = Y_2 + H_cell

        sTitle = "E_NA"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = x1 + Pmm(20) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "偏⼼適⽤外"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = x1 + Pmm(20) + Pmm(30) / 2 - szString.Width / 2
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        sTitle = "貫通孔⾼さが適⽤範囲を超えています。"
        szString = e.Graphics.MeasureString(sTitle, objFont_12, 1000, objSF)
        Y_tx = x1 + Pmm(20) + Pmm(30) + Pmm(3)
        e.Graphics.DrawString(sTitle, objFont_12, Brushes.Black, Y_tx, Y_2)

        '再度同じ処理
        x2 = x1 + Pmm(160)
        ' Three rules: under the header and under the first two entries. The frame supplies the
        ' bottom edge of the fourth row.
        For j = 1 To 3
            Y_t1 = y1 + H_cell * j
            e.Graphics.DrawLine(Pen1, x1, Y_t1, x2, Y_t1)
        Next j

        '縦線
        Y_t1 = y1
        ' The dividers span the header plus the three fixed rows.
        H_btm = y1 + H_cell * 4

        x1 = x1 + Pmm(20)
        e.Graphics.DrawLine(Pen1, x1, Y_t1, x1, H_btm)
        x1 = x1 + Pmm(30)
        e.Graphics.DrawLine(Pen1, x1, Y_t1, x1, H_btm)

        '外枠
        x1 = X0 + Pmm(105)
        W_box = Pmm(160)
        H_box = 4 * H_cell
        e.Graphics.DrawRectangle(Pen2, x1, y1, W_box, H_box)

        If mPrintList.n_chkVersion = 1 Then

            ' Printed at the bottom-left of the margin area, with its top placed so the measured
            ' text height ends at the bottom margin.
            sTitle = String.Format("Ver. {0}", Application.ProductVersion.ToString)
            szString = e.Graphics.MeasureString(sTitle, objFont_14, 1000, objSF)
            Y_tx = X0
            Y_t2 = Y0 + H_L - szString.Height
            e.Graphics.DrawString(sTitle, objFont_14, Brushes.Black, Y_tx, Y_t2)
        End If

        '****************************************
        'ページ番号印刷
        '****************************************
        mPrin.MaxPageNo = CShort(mPrin.MaxPageNo + 1)
        ' MaxPageNo is counted for every page drawn by this method. NowPrintPage advances only
        ' when page numbers are shown, and it is drawn centred on the bottom margin.
        If mPrintList.n_chkPageNo = 1 Then
            mPrin.NowPrintPage = CShort(mPrin.NowPrintPage + 1)
            sTitle = "- " & CStr(mPrin.NowPrintPage) & " -"
            szString = e.Graphics.MeasureString(sTitle, objFont_16, 1000, objSF)
            Y_tx = X0 + W_L / 2 - szString.Width / 2
            Y_t2 = Y0 + H_L - szString.Height
            e.Graphics.DrawString(sTitle, objFont_16, Brushes.Black, Y_tx, Y_t2)
        End If

        ' The pens, fonts and StringFormat are created on every call and released here after the
        ' last drawing call that uses them.
        Pen1.Dispose()
        Pen2.Dispose()
        Pen4.Dispose() '細い

        objFont_16.Dispose()
        objFont_14.Dispose()
        objFont_12.Dispose()
        objFont_10.Dispose()

        objSF.Dispose()

        ' NowNo is set to -1 only after all drawing and counter updates for this page are
        ' complete.
        mPrin.NowNo = -1

    End Sub

End Class
