' Shows a read-only, unsortable grid (dgvCheckEx) that can be copied to the clipboard in one step,
' and draws a scaled, dimensioned elevation sketch of one mHari entry and its rings into a
' PictureBox. Separator rules between grid rows come from dgvCheckEx_RowPostPaint, which asks
' IsBLine whether the painted row index is listed in mBL. Draw_picHari reads the shared state
' mHari, mTeki and mMuhokyou and draws onto an off-screen bitmap, which it then hands to the
' PictureBox. It draws all horizontal items first, then turns the Graphics by -90 degrees through
' RotateAt for the vertical labels. Get_HariNo turns a flat zero-based index into a beam number,
' giving each beam at least eight slots.
Option Explicit On

Public Class frmCheck

    ''' <summary>
    ''' Locks the grid layout so the user can only read and select. Only the columns that exist when
    ''' Load runs are set to NotSortable; columns added later keep their own SortMode. With sorting
    ''' off, displayed row indexes stay in the order the rows were added, and that order is what
    ''' dgvCheckEx_RowPostPaint passes to IsBLine.
    ''' </summary>
    Private Sub frmCheck_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        With dgvCheckEx
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToAddRows = False
            .AllowUserToOrderColumns = False
            .ReadOnly = True
        End With

        'すべての列のソートを禁止する
        For Each clm As DataGridViewColumn In dgvCheckEx.Columns
            clm.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

    End Sub

    Private Sub dgvCheck_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Copies every cell of dgvCheckEx at once. It turns MultiSelect on, selects everything and
    ''' puts the selected cells' clipboard content on the clipboard, then restores single selection
    ''' and clears the selection whether or not anything was copied.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles btnCheckCopy.Click

        Dim msg As String

        Cursor.Current = Cursors.WaitCursor
        ' SelectAll only selects every cell while MultiSelect is True, so MultiSelect is switched
        ' on first.
        dgvCheckEx.MultiSelect = True
        dgvCheckEx.SelectAll()

        ' An empty grid has no selected cells; in that case the clipboard is left unchanged and no
        ' message is shown.
        If dgvCheckEx.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Clipboard.SetDataObject(dgvCheckEx.GetClipboardContent)
            ' The wait cursor is cleared before the modal message box appears.
            Cursor.Current = Cursors.Default
            msg = "クリップボードにコピーしました。"
            MsgBox(msg, MsgBoxStyle.Information, "検討結果一覧")
        End If
        ' Puts the grid back into single selection with nothing highlighted, so it looks as it did
        ' before the copy.
        dgvCheckEx.MultiSelect = False
        dgvCheckEx.ClearSelection()

        ' Also covers the empty-grid path, where the reset inside the If never ran.
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub Panel1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles btnCheckClose.Click

        Me.Close()

    End Sub

    Private Sub picSokumen_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Renders a dimensioned elevation of mHari(n) into a new bitmap the size of picGraph and
    ''' assigns it to picGraph.Image; n must be a valid index into mHari. inH lengths (iLS and iL1
    ''' to iL8) are divided by 1000 before scaling by wS. D, tf, tw, ring d, Lh, E, Lsosei, Rsosei
    ''' and iL0 are multiplied by wS directly and by 1000 for their labels. All horizontal drawing
    ''' comes before the RotateAt call, so any new upright item must go before it.
    ''' </summary>
    Private Sub Draw_picHari(n As Short, picGraph As PictureBox)
        ' 梁スケッチの表示
        ' Input : n     = 梁番号

        Dim pW As Single
        Dim xLeft, xRight, yTop, yBottom As Single
        Dim hFont As Font = New Font("MS UI Gothic", 8)
        Dim AFont As Font = New Font("MS UI Gothic", 8)
        Dim hFonts As Font = New Font("MS UI Gothic", 6)
        Dim i As Short
        Dim myPen As Pen            '梁幅
        Dim myPen2 As Pen           '梁成
        Dim myPen3 As Pen           '中心詳細
        Dim myPen4 As Pen           '補助線（鎖線）
        Dim myPen5 As Pen           '補助線(隠線）
        Dim ringD, ringR As Short
        Dim x, y As Single
        Dim xRing(), yRing(), xText(), yText() As Single
        Dim xEven, yEven As Single
        Dim strFonts As StringFormat = New StringFormat()
        ' Drawing goes to an off-screen bitmap that the PictureBox only receives at the end.
        Dim bmp As Bitmap = New Bitmap(picGraph.Width, picGraph.Height)
        Dim hGra As Graphics = Graphics.FromImage(bmp)
        Dim S As String
        Dim strSize As SizeF
        Dim fSize As Single
        Dim iW, iW1, h1 As Single
        Dim D As Double
        ' tW and tH only feed xLeft, xRight and yTop, and every other coordinate is derived from
        ' those, so changing them moves the whole sketch.
        Dim tW As Single = 0                    '横方向座標補正
        Dim D1 As Double
        Dim fontS, fontH, fontA, xC, yC As Single
        Dim tH As Single = 0                    '縦方向座標補正
        ' At 100 pixels per unit, an iLS of 6000 becomes 6000 / 1000 * 100 = 600 pixels, and a D
        ' of 0.6 becomes 60 pixels.
        Dim wS As Double = 100                  '縮小係数
        Dim w1, xl, xr As Single
        Dim sW As Double = 1                    '表示計数
        Dim xPrev, x1, x2, x3, x4, y1, y2, y3, y4 As Single

        pW = picGraph.Width
        ' fSize is the layout unit for vertical gaps and offsets. A 808-pixel-wide box gives fSize
        ' = 40, so yTop = 3.4 * 40 = 136, and the dimension dots get radius iW1 = 1.2 and diameter
        ' iW = 2.4.
        fSize = pW / 20.2
        iW1 = 0.03 * fSize
        iW = iW1 * 2

        ' Text heights are measured on this Graphics. fontA (from the 8-point hFont) and fontS
        ' (from the 6-point hFonts) shift labels so they sit just above, or just beside, their
        ' dimension lines.
        fontA = hFont.GetHeight(hGra)
        fontH = hFont.GetHeight(hGra)
        fontS = hFonts.GetHeight(hGra)

        ' myPen draws outer flange faces and type-4 ends, myPen2 inner flange faces, end closing
        ' lines and rings, myPen3 dimension lines, myPen4 dash-dot axis lines, and myPen5 dashed
        ' outlines.
        myPen = New Pen(Color.Black, 1)
        myPen2 = New Pen(Color.Black, 0.5)
        myPen3 = New Pen(Color.Black, 0.1)
        myPen4 = New Pen(Color.Black, 0.1)
        myPen4.DashStyle = Drawing2D.DashStyle.DashDot
        myPen5 = New Pen(Color.Black, 0.5)
        myPen5.DashStyle = Drawing2D.DashStyle.Dash

        With mHari(n)
            ' The Select Case blocks below read fLSetuType and fRSetuType only after this call,
            ' which receives them together with nSetugou.
            Get_SetuType(.inH.nSetugou, .inH.fLSetuType, .inH.fRSetuType)
            ' Centres the span iLS on the bitmap and shifts it 2.5 pixels right. With pW = 808 and
            ' iLS = 6000, xLeft = 404 - 300 + 2.5 = 106.5 and xRight = 706.5.
            xLeft = tW + pW / 2 - .inH.iLS / 1000 / 2 * wS + 2.5
            xRight = tW + pW / 2 + .inH.iLS / 1000 / 2 * wS + 2.5
            yTop = tH + 3.4 * fSize
            yBottom = yTop + .D * wS

            y1 = yTop - 2.75 * fSize
            y2 = yBottom + 2 * fSize
            ' Dash-dot axis lines at both ends run from 2.75 fSize above the top face to 2 fSize
            ' below the bottom face; the small circles drawn next mark their upper ends.
            hGra.DrawLine(myPen4, xLeft, y1, xLeft, y2)
            hGra.DrawLine(myPen4, xRight, y1, xRight, y2)

            y = y1
            ringD = 5
            ringR = 2
            x = xLeft
            ' ringD and ringR are borrowed here for a fixed 5-pixel marker. Its box starts 2
            ' pixels left of and 4 pixels above the line end, so the circle is centred about 1.5
            ' pixels above the line's top end.
            hGra.DrawEllipse(myPen, x - ringR, y - ringR * 2, ringD, ringD)
            x = xRight
            hGra.DrawEllipse(myPen, x - ringR, y - ringR * 2, ringD, ringD)

            ' 左端描写
            Select Case .inH.fLSetuType
                ' Each fLSetuType value draws a different outline around xLeft, and a value
                ' outside 0 to 4 draws nothing at this end. Types 0 and 3 draw dashed verticals at
                ' ±iL1/2 with break marks and flange-thickness rectangles. Types 1 and 2 draw a
                ' dashed I-shaped outline iL1 wide with a web tw wide. Type 4 draws one solid
                ' line.
                Case 0
                    y1 = yTop - 1.2 * fSize
                    y2 = yBottom + 1.2 * fSize
                    x1 = xLeft - .inH.iL1 / 1000 / 2 * wS
                    x2 = xLeft + .inH.iL1 / 1000 / 2 * wS
                    hGra.DrawLine(myPen5, x1, y1, x1, y2)
                    hGra.DrawLine(myPen5, x2, y1, x2, y2)

                    ' When iL1 > 0, each dashed pair gets a two-arc wave at both ends. The circles
                    ' have diameter w1 = xl * √2, so a 90° arc spans a chord of exactly xl. The
                    ' first arc therefore joins (x1, y1) to (xLeft, y1) bulging up, and the second
                    ' joins (xLeft, y1) to (x2, y1) bulging down. With iL1 = 400, xl = 20 and w1 ≈
                    ' 28.3.
                    If .inH.iL1 > 0 Then
                        xl = .inH.iL1 / 1000 / 2 * wS
                        w1 = xl * Math.Sqrt(2)
                        h1 = w1
                        x3 = x1 - (w1 - xl) / 2
                        y3 = y1 - (w1 - xl) / 2
                        hGra.DrawArc(myPen5, x3, y3, w1, h1, 225, 90)
                        y4 = y2 - (w1 - xl) / 2
                        hGra.DrawArc(myPen5, x3, y4, w1, h1, 225, 90)
                        x4 = (x1 + x2) / 2 - (w1 - xl) / 2
                        y3 = y1 - ((w1 - xl) / 2 + xl)
                        hGra.DrawArc(myPen5, x4, y3, w1, h1, 135, -90)
                        y4 = y2 - ((w1 - xl) / 2 + xl)
                        hGra.DrawArc(myPen5, x4, y4, w1, h1, 135, -90)
                    End If

                    ' The Case 0 rectangles are iL1 + 2 * iL7 wide, centred on xLeft, and tf +
                    ' 0.02 tall; one lies against the top face and one against the bottom face.
                    ' iL1 = 400 and iL7 = 50 give a width of 50 pixels.
                    x1 = xLeft - (.inH.iL1 / 2 + .inH.iL7) / 1000 * wS
                    y1 = yTop
                    w1 = (.inH.iL1 + .inH.iL7 * 2) / 1000 * wS
                    h1 = (.tf + 0.02) * wS
                    hGra.DrawRectangle(myPen5, x1, y1, w1, h1)
                    y1 = yBottom - h1
                    hGra.DrawRectangle(myPen5, x1, y1, w1, h1)

                    y1 = yTop
                    y2 = yBottom
                    x3 = x2
                    hGra.DrawLine(myPen2, x3, y1, x3, y2)
                Case 3
                    y1 = yTop - 1.2 * fSize
                    y2 = yBottom + 1.2 * fSize
                    x1 = xLeft - .inH.iL1 / 1000 / 2 * wS
                    x2 = xLeft + .inH.iL1 / 1000 / 2 * wS
                    hGra.DrawLine(myPen5, x1, y1, x1, y2)
                    hGra.DrawLine(myPen5, x2, y1, x2, y2)

                    If .inH.iL1 > 0 Then
                        xl = .inH.iL1 / 1000 / 2 * wS
                        w1 = xl * Math.Sqrt(2)
                        h1 = w1
                        x3 = x1 - (w1 - xl) / 2
                        y3 = y1 - (w1 - xl) / 2
                        hGra.DrawArc(myPen5, x3, y3, w1, h1, 225, 90)
                        y4 = y2 - (w1 - xl) / 2
                        hGra.DrawArc(myPen5, x3, y4, w1, h1, 225, 90)
                        x4 = (x1 + x2) / 2 - (w1 - xl) / 2
                        y3 = y1 - ((w1 - xl) / 2 + xl)
                        hGra.DrawArc(myPen5, x4, y3, w1, h1, 135, -90)
                        y4 = y2 - ((w1 - xl) / 2 + xl)
                        hGra.DrawArc(myPen5, x4, y4, w1, h1, 135, -90)
                    End If

                    ' Unlike Case 0, the rectangles here are only iL1 wide, and the closing line
                    ' sits 0.01 * wS (1 pixel at wS = 100) inside x2.
                    x1 = xLeft - .inH.iL1 / 2 / 1000 * wS
                    y1 = yTop
                    w1 = .inH.iL1 / 1000 * wS
                    h1 = (.tf + 0.02) * wS
                    hGra.DrawRectangle(myPen5, x1, y1, w1, h1)
                    y1 = yBottom - h1
                    hGra.DrawRectangle(myPen5, x1, y1, w1, h1)

                    y1 = yTop
                    y2 = yBottom
                    x3 = x2 + 0.01 * wS
                    hGra.DrawLine(myPen2, x3, y1, x3, y2)
                ' Dashed I-shape: flange edges iL1 wide run from each face to depth tf, then step
                ' in to tw/2 on each side of xLeft, where the web joins y3 to y4.
                Case 1
                    y1 = yTop
                    y2 = yBottom
                    y3 = yTop + .tf * wS
                    y4 = yBottom - .tf * wS
                    x1 = xLeft - .inH.iL1 / 1000 / 2 * wS
                    x2 = xLeft + .inH.iL1 / 1000 / 2 * wS
                    x3 = xLeft - .tw / 2 * wS
                    x4 = xLeft + .tw / 2 * wS
                    hGra.DrawLine(myPen5, x1, y1, x2, y1)
                    hGra.DrawLine(myPen5, x1, y2, x2, y2)
                    hGra.DrawLine(myPen5, x1, y1, x1, y3)
                    hGra.DrawLine(myPen5, x1, y4, x1, y2)
                    hGra.DrawLine(myPen5, x2, y1, x2, y3)
                    hGra.DrawLine(myPen5, x2, y4, x2, y2)
                    hGra.DrawLine(myPen5, x1, y3, x3, y3)
                    hGra.DrawLine(myPen5, x2, y3, x4, y3)
                    hGra.DrawLine(myPen5, x1, y4, x3, y4)
                    hGra.DrawLine(myPen5, x2, y4, x4, y4)
                    hGra.DrawLine(myPen5, x3, y3, x3, y4)
                    hGra.DrawLine(myPen5, x4, y3, x4, y4)
                    hGra.DrawLine(myPen5, x1, y3, x1, y4)
                ' Like Case 1, but the outline reaches below the beam by 20% of its depth (60
                ' pixels of depth gives y2 = yBottom + 12). The flange thickness grows by 0.02 and
                ' the half web by 0.005, and a solid closing line is drawn 0.01 * wS beyond x2.
                Case 2
                    y1 = yTop
                    y2 = yBottom + (yBottom - yTop) * 0.2
                    y3 = yTop + (.tf + 0.02) * wS
                    y4 = y2 - (.tf + 0.02) * wS
                    x1 = xLeft - .inH.iL1 / 1000 / 2 * wS
                    x2 = xLeft + .inH.iL1 / 1000 / 2 * wS
                    x3 = xLeft - (.tw / 2 + 0.005) * wS
                    x4 = xLeft + (.tw / 2 + 0.005) * wS
                    hGra.DrawLine(myPen5, x1, y1, x2, y1)
                    hGra.DrawLine(myPen5, x1, y2, x2, y2)
                    hGra.DrawLine(myPen5, x1, y1, x1, y3)
                    hGra.DrawLine(myPen5, x1, y4, x1, y2)
                    hGra.DrawLine(myPen5, x2, y1, x2, y3)
                    hGra.DrawLine(myPen5, x2, y4, x2, y2)
                    hGra.DrawLine(myPen5, x1, y3, x3, y3)
                    hGra.DrawLine(myPen5, x2, y3, x4, y3)
                    hGra.DrawLine(myPen5, x1, y4, x3, y4)
                    hGra.DrawLine(myPen5, x2, y4, x4, y4)
                    hGra.DrawLine(myPen5, x3, y3, x3, y4)
                    hGra.DrawLine(myPen5, x4, y3, x4, y4)

                    y1 = yTop
                    y2 = yBottom
                    x3 = x2 + 0.01 * wS
                    hGra.DrawLine(myPen2, x3, y1, x3, y2)
                ' A plain solid end at xLeft, with no outline.
                Case 4
                    y1 = yTop
                    y2 = yBottom
                    x1 = xLeft
                    hGra.DrawLine(myPen, x1, y1, x1, y2)
            End Select

            ' 右端描写
            Select Case .inH.fRSetuType
                ' Mirrors the left-end cases around xRight, using iL2 and iL8 in place of iL1 and
                ' iL7. Each solid closing line falls on the span side of the end outline, left of
                ' xRight.
                Case 0
                    y1 = yTop - 1.2 * fSize
                    y2 = yBottom + 1.2 * fSize
                    x1 = xRight - .inH.iL2 / 1000 / 2 * wS
                    x2 = xRight + .inH.iL2 / 1000 / 2 * wS
                    hGra.DrawLine(myPen5, x1, y1, x1, y2)
                    hGra.DrawLine(myPen5, x2, y1, x2, y2)

                    If .inH.iL2 > 0 Then
                        xl = .inH.iL2 / 1000 / 2 * wS
                        w1 = xl * Math.Sqrt(2)
                        h1 = w1
                        x3 = x1 - (w1 - xl) / 2
                        y3 = y1 - (w1 - xl) / 2
                        hGra.DrawArc(myPen5, x3, y3, w1, h1, 225, 90)
                        y4 = y2 - (w1 - xl) / 2
                        hGra.DrawArc(myPen5, x3, y4, w1, h1, 225, 90)
                        x4 = (x1 + x2) / 2 - (w1 - xl) / 2
                        y3 = y1 - ((w1 - xl) / 2 + xl)
                        hGra.DrawArc(myPen5, x4, y3, w1, h1, 135, -90)
                        y4 = y2 - ((w1 - xl) / 2 + xl)
                        hGra.DrawArc(myPen5, x4, y4, w1, h1, 135, -90)
                    End If

                    x1 = xRight - (.inH.iL2 / 2 + .inH.iL8) / 1000 * wS
                    y1 = yTop
                    w1 = (.inH.iL2 + .inH.iL8 * 2) / 1000 * wS
                    h1 = (.tf + 0.02) * wS
                    hGra.DrawRectangle(myPen5, x1, y1, w1, h1)
                    y1 = yBottom - h1
                    hGra.DrawRectangle(myPen5, x1, y1, w1, h1)

                    y1 = yTop
                    y2 = yBottom
                    x4 = xRight - .inH.iL2 / 1000 / 2 * wS
                    hGra.DrawLine(myPen2, x4, y1, x4, y2)
                Case 3
                    y1 = yTop - 1.2 * fSize
                    y2 = yBottom + 1.2 * fSize
                    x1 = xRight - .inH.iL2 / 1000 / 2 * wS
                    x2 = xRight + .inH.iL2 / 1000 / 2 * wS
                    hGra.DrawLine(myPen5, x1, y1, x1, y2)
                    hGra.DrawLine(myPen5, x2, y1, x2, y2)

                    If .inH.iL2 > 0 Then
                        xl = .inH.iL2 / 1000 / 2 * wS
                        w1 = xl * Math.Sqrt(2)
                        h1 = w1
                        x3 = x1 - (w1 - xl) / 2
                        y3 = y1 - (w1 - xl) / 2
                        hGra.DrawArc(myPen5, x3, y3, w1, h1, 225, 90)
                        y4 = y2 - (w1 - xl) / 2
                        hGra.DrawArc(myPen5, x3, y4, w1, h1, 225, 90)
                        x4 = (x1 + x2) / 2 - (w1 - xl) / 2
                        y3 = y1 - ((w1 - xl) / 2 + xl)
                        hGra.DrawArc(myPen5, x4, y3, w1, h1, 135, -90)
                        y4 = y2 - ((w1 - xl) / 2 + xl)
                        hGra.DrawArc(myPen5, x4, y4, w1, h1, 135, -90)
                    End If

                    x1 = xRight - .inH.iL2 / 2 / 1000 * wS
                    y1 = yTop
                    w1 = .inH.iL2 / 1000 * wS
                    h1 = (.tf + 0.02) * wS
                    hGra.DrawRectangle(myPen5, x1, y1, w1, h1)
                    y1 = yBottom - h1
                    hGra.DrawRectangle(myPen5, x1, y1, w1, h1)

                    y1 = yTop
                    y2 = yBottom
                    x4 = x1 - 0.01 * wS
                    hGra.DrawLine(myPen2, x4, y1, x4, y2)
                Case 1
                    y1 = yTop
                    y2 = yBottom
                    y3 = yTop + .tf * wS
                    y4 = yBottom - .tf * wS
                    x1 = xRight - .inH.iL2 / 1000 / 2 * wS
                    x2 = xRight + .inH.iL2 / 1000 / 2 * wS
                    x3 = xRight - .tw / 2 * wS
                    x4 = xRight + .tw / 2 * wS
                    hGra.DrawLine(myPen5, x1, y1, x2, y1)
                    hGra.DrawLine(myPen5, x1, y2, x2, y2)
                    hGra.DrawLine(myPen5, x1, y1, x1, y3)
                    hGra.DrawLine(myPen5, x1, y4, x1, y2)
                    hGra.DrawLine(myPen5, x2, y1, x2, y3)
                    hGra.DrawLine(myPen5, x2, y4, x2, y2)
                    hGra.DrawLine(myPen5, x1, y3, x3, y3)
                    hGra.DrawLine(myPen5, x2, y3, x4, y3)
                    hGra.DrawLine(myPen5, x1, y4, x3, y4)
                    hGra.DrawLine(myPen5, x2, y4, x4, y4)
                    hGra.DrawLine(myPen5, x3, y3, x3, y4)
                    hGra.DrawLine(myPen5, x4, y3, x4, y4)
                    hGra.DrawLine(myPen5, x2, y3, x2, y4)
                Case 2
                    y1 = yTop
                    y2 = yBottom + (yBottom - yTop) * 0.2
                    y3 = yTop + (.tf + 0.02) * wS
                    y4 = y2 - (.tf + 0.02) * wS
                    x1 = xRight - .inH.iL2 / 1000 / 2 * wS
                    x2 = xRight + .inH.iL2 / 1000 / 2 * wS
                    x3 = xRight - (.tw / 2 + 0.005) * wS
                    x4 = xRight + (.tw / 2 + 0.005) * wS
                    hGra.DrawLine(myPen5, x1, y1, x2, y1)
                    hGra.DrawLine(myPen5, x1, y2, x2, y2)
                    hGra.DrawLine(myPen5, x1, y1, x1, y3)
                    hGra.DrawLine(myPen5, x1, y4, x1, y2)
                    hGra.DrawLine(myPen5, x2, y1, x2, y3)
                    hGra.DrawLine(myPen5, x2, y4, x2, y2)
                    hGra.DrawLine(myPen5, x1, y3, x3, y3)
                    hGra.DrawLine(myPen5, x2, y3, x4, y3)
                    hGra.DrawLine(myPen5, x1, y4, x3, y4)
                    hGra.DrawLine(myPen5, x2, y4, x4, y4)
                    hGra.DrawLine(myPen5, x3, y3, x3, y4)
                    hGra.DrawLine(myPen5, x4, y3, x4, y4)

                    y1 = yTop
                    y2 = yBottom
                    x3 = x1 - 0.01 * wS
                    hGra.DrawLine(myPen2, x3, y1, x3, y2)
                Case 4
                    y1 = yTop
                    y2 = yBottom
                    x2 = xRight
                    hGra.DrawLine(myPen, x2, y1, x2, y2)
            End Select

            ' Flange lines start where the left end detail stops, chosen by fLSetuType - 2. Type 4
            ' (value 2) starts at xLeft, and types 2 and 3 (values 0 and 1) start iL1/2 + 0.01
            ' past it. Every other type, including 0 and 1, starts iL1/2 + iL7 past it; with iL1 =
            ' 400 and iL7 = 50 that is 25 pixels right of xLeft.
            Select Case .inH.fLSetuType - 2
                Case 2
                    x1 = xLeft
                Case 0, 1
                    x1 = xLeft + (.inH.iL1 / 2 / 1000 + 0.01) * wS
                Case Else
                    x1 = xLeft + (.inH.iL1 / 2 + .inH.iL7) / 1000 * wS
            End Select
            ' Same rule for the right end, using iL2 and iL8 and measuring leftwards from xRight.
            Select Case .inH.fRSetuType - 2
                Case 2
                    x2 = xRight
                Case 0, 1
                    x2 = xRight - (.inH.iL2 / 2 / 1000 + 0.01) * wS
                Case Else
                    x2 = xRight - (.inH.iL2 / 2 + .inH.iL8) / 1000 * wS
            End Select
            ' Top flange: the outer face uses the heavier myPen and the inner face, tf * wS lower,
            ' uses myPen2. The bottom flange mirrors this upward from yBottom.
            y1 = yTop
            y2 = yTop + .tf * wS
            hGra.DrawLine(myPen, x1, y1, x2, y1)
            hGra.DrawLine(myPen2, x1, y2, x2, y2)

            y1 = yBottom
            y2 = yBottom - .tf * wS
            hGra.DrawLine(myPen, x1, y1, x2, y1)
            hGra.DrawLine(myPen2, x1, y2, x2, y2)

            ' 寸法線引き出し線・寸法値
            ' 長さ
            x1 = xLeft
            x2 = xRight
            ' Overall span dimension 2.5 fSize above the top face, with dots at both ends and iLS
            ' centred one text height above the line.
            y1 = yTop - 2.5 * fSize
            hGra.DrawLine(myPen3, x1, y1, x2, y1)
            xEven = x1
            yEven = y1
            hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
            xEven = x2
            yEven = y1
            hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)

            S = Format(.inH.iLS, "#,###.#")
            ' MeasureString with a 1000-pixel layout width gives the text size used to centre the
            ' label on its segment; every label below is centred the same way.
            strSize = hGra.MeasureString(S, hFont, 1000, strFonts)
            xC = (x1 + x2) / 2 - strSize.Width / 2
            yC = y1 - fontA
            hGra.DrawString(S, hFont, Brushes.Black, xC, yC)

            ' Joint-position dimension, drawn only for end types 0 and 1 when iL5 > 0. A line iL5
            ' long runs from xLeft at 2 fSize above the top face, with a tick down to 0.5 fSize
            ' above the face. The value goes above the line and the caption "(joint position)"
            ' below it, and a thin marker crosses the full depth at that position.
            Select Case .inH.fLSetuType
                Case 0, 1
                    If .inH.iL5 > 0 Then
                        x1 = xLeft
                        x2 = xLeft + .inH.iL5 / 1000 * wS
                        y1 = yTop - 2 * fSize
                        hGra.DrawLine(myPen3, x1, y1, x2, y1)
                        y2 = yTop - 0.5 * fSize
                        hGra.DrawLine(myPen3, x2, y1, x2, y2)
                        xEven = x1
                        yEven = y1
                        hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                        xEven = x2
                        yEven = y1
                        hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                        S = Format(.inH.iL5, "#,###.#")
                        strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                        xC = (x1 + x2) / 2 - strSize.Width / 2
                        yC = y1 - fontS
                        hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)
                        S = "（継手位置）"
                        strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                        xC = (x1 + x2) / 2 - strSize.Width / 2
                        yC = y1
                        hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)

                        y1 = yTop
                        y2 = yBottom
                        hGra.DrawLine(myPen3, x2, y1, x2, y2)
                    End If
            End Select

            ' Right-hand counterpart using iL6, measured leftwards from xRight.
            Select Case .inH.fRSetuType
                Case 0, 1
                    If .inH.iL6 > 0 Then
                        x1 = xRight - .inH.iL6 / 1000 * wS
                        x2 = xRight
                        y1 = yTop - 2 * fSize
                        hGra.DrawLine(myPen3, x1, y1, x2, y1)
                        y2 = yTop - 0.5 * fSize
                        hGra.DrawLine(myPen3, x1, y1, x1, y2)
                        xEven = x1
                        yEven = y1
                        hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                        xEven = x2
                        yEven = y1
                        hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                        S = Format(.inH.iL6, "#,###.#")
                        strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                        xC = (x1 + x2) / 2 - strSize.Width / 2
                        yC = y1 - fontS
                        hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)
                        S = "（継手位置）"
                        strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                        xC = (x1 + x2) / 2 - strSize.Width / 2
                        yC = y1
                        hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)

                        y1 = yTop
                        y2 = yBottom
                        hGra.DrawLine(myPen3, x1, y1, x1, y2)
                    End If
            End Select

            ' 梁首、梁尻のハンチ等
            x1 = xLeft
            ' Bottom dimension chain 1.75 fSize below the beam, first spanning the whole length,
            ' then split by the end-specific ticks added below.
            x2 = xRight
            y1 = yBottom + 1.75 * fSize
            hGra.DrawLine(myPen3, x1, y1, x2, y1)
            xEven = x1
            yEven = y1
            hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
            xEven = x2
            yEven = y1
            hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)

            ' xl and xr collect, in inH units, how much of each end the chain covers. They stay 0
            ' for end types other than 0 and 1, and the L0 label is then centred on the whole
            ' span.
            xl = 0
            xr = 0
            ' For types 0 and 1 the chain runs left to right: iL1/2, then iL7 (type 0 only), then
            ' the haunch iL3. Each segment starts at the previous x2, so a skipped segment leaves
            ' x2 in place and the next one still starts at the last drawn tick.
            Select Case .inH.fLSetuType
                Case 0, 1
                    x1 = xLeft
                    x2 = xLeft + .inH.iL1 / 1000 / 2 * wS
                    y2 = yBottom + 0.75 * fSize
                    hGra.DrawLine(myPen3, x2, y1, x2, y2)
                    xEven = x2
                    yEven = y1
                    hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                    S = Format(.inH.iL1 / 2, "#,###.#")
                    strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                    xC = (x1 + x2) / 2 - strSize.Width / 2
                    yC = y1 - fontS
                    hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)

                    If .inH.fLSetuType = 0 Then
                        If .inH.iL7 > 0 Then
                            x1 = x2
                            x2 = x1 + .inH.iL7 / 1000 * wS
                            hGra.DrawLine(myPen3, x2, y1, x2, y2)
                            xEven = x2
                            yEven = y1
                            hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                            S = Format(.inH.iL7, "#,###.#")
                            strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                            xC = (x1 + x2) / 2 - strSize.Width / 2
                            yC = y1
                            hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)
                        End If
                    End If
                    If .inH.iL3 > 0 Then
                        x1 = x2
                        x2 = x1 + .inH.iL3 / 1000 * wS
                        hGra.DrawLine(myPen3, x2, y1, x2, y2)
                        xEven = x2
                        yEven = y1
                        hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                        S = Format(.inH.iL3, "#,###.#")
                        strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                        xC = (x1 + x2) / 2 - strSize.Width / 2
                        yC = y1 - fontS
                        hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)
                        S = "ハンチ"
                        strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                        xC = (x1 + x2) / 2 - strSize.Width / 2
                        yC = y1
                        hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)
                    End If

                    ' This sum sets the left edge of the region in which the L0 label is centred
                    ' further down.
                    xl = .inH.iL1 + .inH.iL3 + .inH.iL7

                    ' The plastic-zone length Lsosei is drawn on a second row 0.75 fSize below the
                    ' beam, starting at the last chain tick. It appears only when mTeki.nchkNoMp
                    ' and nchkLNotSosei are both 0 and Lsosei is positive. Lsosei is scaled by wS
                    ' directly and labelled times 1000, with the caption "plastic zone (hole
                    ' end)".
                    If mTeki.nchkNoMp = 0 And .inH.nchkLNotSosei = 0 Then
                        If .inH.Lsosei > 0 Then
                            x1 = x2
                            x2 = x1 + .inH.Lsosei * wS
                            y1 = yBottom + 0.75 * fSize
                            hGra.DrawLine(myPen3, x1, y1, x2, y1)
                            hGra.DrawLine(myPen3, x2, y1, x2, y2)
                            xEven = x1
                            yEven = y1
                            hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                            xEven = x2
                            hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                            S = Format(.inH.Lsosei * 1000, "#,###.#")
                            strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                            xC = (x1 + x2) / 2 - strSize.Width / 2
                            yC = y1 - fontS
                            hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)
                            S = "塑性化領域（孔端）"
                            strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                            xC = (x1 + x2) / 2 - strSize.Width / 2
                            yC = y1
                            hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)
                        End If
                    End If
                ' Type 3 gets only the iL1/2 segment: no haunch and no plastic zone, and xl stays
                ' 0.
                Case 3
                    x1 = xLeft
                    x2 = xLeft + .inH.iL1 / 1000 / 2 * wS
                    y2 = yBottom + 0.75 * fSize
                    hGra.DrawLine(myPen3, x2, y1, x2, y2)
                    xEven = x2
                    yEven = y1
                    hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                    S = Format(.inH.iL1 / 2, "#,###.#")
                    strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                    xC = (x1 + x2) / 2 - strSize.Width / 2
                    yC = y1 - fontS
                    hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)
            End Select

            ' y1 is reset because the left plastic-zone branch may have moved it to the 0.75 fSize
            ' row.
            y1 = yBottom + 1.75 * fSize
            ' The right chain mirrors the left one, stepping leftwards from xRight: each new
            ' segment sets x2 to the previous x1 and moves x1 further left.
            Select Case .inH.fRSetuType
                Case 0, 1
                    x1 = xRight - .inH.iL2 / 1000 / 2 * wS
                    x2 = xRight
                    y2 = yBottom + 0.75 * fSize
                    hGra.DrawLine(myPen3, x1, y1, x1, y2)
                    xEven = x1
                    yEven = y1
                    hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                    S = Format(.inH.iL2 / 2, "#,###.#")
                    strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                    xC = (x1 + x2) / 2 - strSize.Width / 2
                    yC = y1 - fontS
                    hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)

                    If .inH.fRSetuType = 0 And .inH.iL8 > 0 Then
                        x2 = x1
                        x1 = x2 - .inH.iL8 / 1000 * wS
                        hGra.DrawLine(myPen3, x1, y1, x1, y2)
                        xEven = x1
                        yEven = y1
                        hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                        S = Format(.inH.iL8, "#,###.#")
                        strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                        xC = (x1 + x2) / 2 - strSize.Width / 2
                        yC = y1
                        hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)
                    End If
                    If .inH.iL4 > 0 Then
                        x2 = x1
                        x1 = x2 - .inH.iL4 / 1000 * wS
                        hGra.DrawLine(myPen3, x1, y1, x1, y2)
                        xEven = x1
                        yEven = y1
                        hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                        S = Format(.inH.iL4, "#,###.#")
                        strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                        xC = (x1 + x2) / 2 - strSize.Width / 2
                        yC = y1 - fontS
                        hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)
                        S = "ハンチ"
                        strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                        xC = (x1 + x2) / 2 - strSize.Width / 2
                        yC = y1
                        hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)
                    End If

                    ' The right-hand share used to centre the L0 label.
                    xr = .inH.iL2 + .inH.iL4 + .inH.iL8

                    If mTeki.nchkNoMp = 0 And .inH.nchkRNotSosei = 0 Then
                        If .inH.Rsosei > 0 Then
                            x2 = x1
                            x1 = x2 - .inH.Rsosei * wS
                            y1 = yBottom + 0.75 * fSize
                            hGra.DrawLine(myPen3, x1, y1, x2, y1)
                            hGra.DrawLine(myPen3, x1, y1, x1, y2)
                            xEven = x1
                            yEven = y1
                            hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                            xEven = x2
                            hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                            S = Format(.inH.Rsosei * 1000, "#,###.#")
                            strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                            xC = (x1 + x2) / 2 - strSize.Width / 2
                            yC = y1 - fontS
                            hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)
                            S = "塑性化領域（孔端）"
                            strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                            xC = (x1 + x2) / 2 - strSize.Width / 2
                            yC = y1
                            hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)
                        End If
                    End If
                Case 3
                    x1 = xRight - .inH.iL2 / 1000 / 2 * wS
                    x2 = xRight
                    y2 = yBottom + 0.75 * fSize
                    hGra.DrawLine(myPen3, x1, y1, x1, y2)
                    xEven = x1
                    yEven = y1
                    hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                    S = Format(.inH.iL2 / 2, "#,###.#")
                    strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                    xC = (x1 + x2) / 2 - strSize.Width / 2
                    yC = y1 - fontS
                    hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)
            End Select

            '長さ
            y1 = yBottom + 1.75 * fSize
            ' L0 is centred between the inner ends xLeft + xl and xRight - xr. With wS = 100, xl =
            ' 800 and xr = 0 move the label's centre 40 pixels right of mid-span.
            x1 = xLeft + xl / 1000 * wS
            x2 = xRight - xr / 1000 * wS
            S = "L0 = " & Format(.iL0 * 1000, "#,###.#")
            strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
            xC = (x1 + x2) / 2 - strSize.Width / 2
            yC = y1 - fontS
            hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)

            x1 = xLeft
            x2 = xRight
            y1 = yBottom + 0.5 * fSize
            hGra.DrawLine(myPen3, x1, y1, x2, y1)
            xEven = x1
            yEven = y1
            hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
            xEven = x2
            yEven = y1
            hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)

            ' 中心軸
            x1 = xLeft - 1 * fSize
            ' A bracket one fSize left of the beam covers its depth; the depth value is written
            ' beside it later, after the rotation.
            y1 = yTop
            x2 = x1 + 0.75 * fSize
            y2 = yBottom
            hGra.DrawLine(myPen3, x1, y1, x2, y1)
            hGra.DrawLine(myPen3, x1, y2, x2, y2)
            hGra.DrawLine(myPen3, x1, y1, x1, y2)
            xEven = x1
            yEven = y1
            hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
            xEven = x1
            yEven = y2
            hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)

            xC = x1
            yC = (y1 + y2) / 2

            ' The arrays run 0 to nRing and are used from 1, matching mRing's loop. They carry
            ' each ring's dimension-line x, centre y and label anchor from this pass to the
            ' rotated pass below.
            ReDim xRing(.nRing), yRing(.nRing), xText(.nRing), yText(.nRing)

            ' xPrev starts at the left end, so the first pitch label sits between xLeft and the
            ' first ring. D1 sums pLh so the remaining length can be labelled after the loop.
            xPrev = xLeft
            D1 = 0
            For i = 1 To .nRing
                With .mRing(i)
                    y1 = yBottom + 0.5 * fSize
                    ' The ring diameter d becomes whole pixels through CShort, which rounds half
                    ' to even: d = 0.05 gives 5 pixels and a radius of CShort(2.5) = 2.
                    ringD = CShort(.d * wS)
                    ringR = CShort(ringD / 2)
                    ' Lh places the centre measured from the left end and E measured down from the
                    ' top face, both scaled by wS.
                    x = xLeft + .Lh * wS
                    y = yTop + .E * wS
                    hGra.DrawEllipse(myPen2, x - ringR, y - ringR, ringD, ringD)
                    ' A dash-dot line rises from the pitch baseline through the ring to 0.05 fSize
                    ' above its top.
                    y2 = y - ringR - 0.05 * fSize
                    hGra.DrawLine(myPen4, x, y1, x, y2)
                    ' A horizontal line through the centre ends at x1, 0.25 fSize right of the
                    ' ring. There a vertical dimension line spans the full depth, with dots at the
                    ' top face, the centre height and the bottom face.
                    x2 = x - ringR - 0.05 * fSize
                    x1 = x + ringR + 0.25 * fSize
                    hGra.DrawLine(myPen3, x1, y, x2, y)
                    hGra.DrawLine(myPen3, x1, yTop, x1, yBottom)
                    xEven = x
                    yEven = y1
                    hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                    xEven = x1
                    yEven = yTop
                    hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                    xEven = x1
                    yEven = y
                    hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)
                    xEven = x1
                    yEven = yBottom
                    hGra.FillEllipse(Brushes.Black, xEven - iW1, yEven - iW1, iW, iW)

                    ' Stored for the rotated pass, which writes the E and D - E values just left
                    ' of this line.
                    xRing(i) = x1
                    yRing(i) = y

                    ' The pitch pLh is written above the baseline, midway between the previous
                    ' ring (or xLeft) and this one. pLh_OK, when positive, is written below the
                    ' baseline.
                    S = Format(.pLh * 1000, "#,###.#")
                    strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                    xC = (xPrev + x) / 2 - strSize.Width / 2
                    yC = yBottom + 0.5 * fSize - fontS
                    hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)
                    If .pLh_OK > 0 Then
                        S = Format(.pLh_OK * 1000, "#,###.#")
                        strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                        xC = (xPrev + x) / 2 - strSize.Width / 2
                        yC = yBottom + 0.5 * fSize
                        hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)
                    End If
                    xPrev = x
                    D1 = D1 + .pLh

                    ' When mMuhokyou.fSetMuhokyou and the ring's fFusaiyou are both true, the last
                    ' character of sDSizeNSF is replaced by Φ, which needs sDSizeNSF to be
                    ' non-empty. Any sHantei other than OK is appended. The second loop builds the
                    ' same string, and the two must stay identical so the box drawn here fits the
                    ' rotated text.
                    If mMuhokyou.fSetMuhokyou And .fFusaiyou Then
                        S = .sDSizeNSF
                        S = S.Remove(S.Length - 1, 1)
                        S = S & "Φ"
                        S = "No." & .sRingNo & " " & S
                    Else
                        S = "No." & .sRingNo & " " & .sDSizeNSF
                    End If

                    If Not (.sHantei = "OK") Then S = S & " " & .sHantei

                    ' Width and height are swapped because the text is drawn rotated. The box is
                    ' one text height wide, centred on the ring, and one text width tall, ending
                    ' 0.1 fSize above the top face.
                    strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                    w1 = strSize.Height + 0.1 * fSize
                    h1 = strSize.Width + 0.1 * fSize
                    x1 = x - w1 / 2
                    y1 = yTop - 0.1 * fSize - h1

                    hGra.DrawRectangle(myPen3, x1, y1, w1, h1)

                    ' Anchor for the rotated label: it starts 0.15 fSize above the top face,
                    ' inside the box, and sits half a text height left so the column is centred on
                    ' the ring.
                    xText(i) = x - strSize.Height / 2
                    yText(i) = yTop - 0.15 * fSize
                End With
            Next
            ' Remaining length from the last ring to xRight is iLS minus the summed pitches. With
            ' iLS = 6000 and pitches of 1.0 and 1.5, D1 = 2.5 and the value shown is 3500.
            S = Format(.inH.iLS - D1 * 1000, "#,###.#")
            strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
            xC = (xPrev + xRight) / 2 - strSize.Width / 2
            yC = yBottom + 0.5 * fSize - fontS
            hGra.DrawString(S, hFonts, Brushes.Black, xC, yC)

            ' From here on the Graphics is rotated by -90° about the origin, so a string drawn at
            ' world point (-yC, xC) appears at bitmap point (xC, yC) and runs upward from there.
            ' Each rotated label therefore sets yC half its text width below the wanted centre,
            ' which centres the text vertically.
            RotateAt(hGra, 0, 0, -90)
            S = Format(.D * 1000, "#,###.#")
            strSize = hGra.MeasureString(S, hFont, 1000, strFonts)
            ' Depth label: its column ends at the bracket line xLeft - fSize; a D of 0.6 is
            ' labelled 600.
            xC = xLeft - 1 * fSize - fontA
            yC = (yTop + yBottom) / 2 + strSize.Width / 2
            hGra.DrawString(S, hFont, Brushes.Black, -yC, xC)

            D = .D
            For i = 1 To .nRing
                With .mRing(i)
                    ' E is centred between the top face and the ring centre, and D - E between the
                    ' ring centre and the bottom face, both just left of the ring's dimension
                    ' line.
                    S = Format(.E * 1000, "#,###.#")
                    strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                    xC = xRing(i) - fontS
                    yC = (yTop + yRing(i)) / 2 + strSize.Width / 2
                    hGra.DrawString(S, hFonts, Brushes.Black, -yC, xC)
                    S = Format((D - .E) * 1000, "#,###.#")
                    strSize = hGra.MeasureString(S, hFonts, 1000, strFonts)
                    xC = xRing(i) - fontS
                    yC = (yBottom + yRing(i)) / 2 + strSize.Width / 2
                    hGra.DrawString(S, hFonts, Brushes.Black, -yC, xC)

                    If mMuhokyou.fSetMuhokyou And .fFusaiyou Then
                        S = .sDSizeNSF
                        S = S.Remove(S.Length - 1, 1)
                        S = S & "Φ"
                        S = "No." & .sRingNo & " " & S
                    Else
                        S = "No." & .sRingNo & " " & .sDSizeNSF
                    End If

                    If Not (.sHantei = "OK") Then S = S & " " & .sHantei

                    ' Draws the label built as in the first loop at its stored anchor, inside the
                    ' box drawn there.
                    xC = xText(i)
                    yC = yText(i)
                    hGra.DrawString(S, hFonts, Brushes.Black, -yC, xC)
                End With
            Next

        End With

        ' Clears the rotation before the Graphics is released.
        hGra.ResetTransform()

        hGra.Dispose()

        ' The PictureBox now displays this bitmap, so the bitmap is not disposed here.
        picGraph.Image = bmp

        ' Pens, fonts and the StringFormat are released once drawing is over; the finished bitmap
        ' does not need them.
        myPen.Dispose()
        myPen2.Dispose()
        myPen3.Dispose()
        myPen4.Dispose()
        myPen5.Dispose()
        hFont.Dispose()
        AFont.Dispose()
        hFonts.Dispose()
        strFonts.Dispose()

    End Sub

    ''' <summary>
    ''' Sets gr's transform to a rotation by angle degrees about (cx, cy), replacing any earlier
    ''' transform. The three appended steps apply in order: move (cx, cy) to the origin, rotate,
    ''' move back. Draw_picHari passes (0, 0), which gives a pure rotation about the bitmap's
    ''' top-left corner.
    ''' </summary>
    Private Sub RotateAt(ByVal gr As Graphics, ByVal cx As Integer, ByVal cy As Integer, ByVal angle As Single)
        gr.ResetTransform()

        gr.TranslateTransform(-cx, -cy, Drawing2D.MatrixOrder.Append)

        gr.RotateTransform(angle, Drawing2D.MatrixOrder.Append)

        gr.TranslateTransform(cx, cy, Drawing2D.MatrixOrder.Append)

    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click

    End Sub

    ''' <summary>
    ''' Maps a zero-based running index n to a 1-based beam number, where each mHari entry takes
    ''' nRing slots but never fewer than 8. With beams of 5 and 10 rings, beam 1 covers 0 to 7 and
    ''' beam 2 covers 8 to 17, so n = 8 returns 2. An n past the last slot, or nHari = 0, leaves the
    ''' Short default of 0 as the result.
    ''' </summary>
    Private Function Get_HariNo(n As Short) As Short
        '選択されたプレートの梁の番号を求める

        Dim i As Short

        ' Starting at -1 means that after the first beam's slots are added, HariCount holds that
        ' beam's last zero-based index.
        Dim HariCount As Short = -1
        For i = 1 To nHari
            If mHari(i).nRing <= 8 Then
                HariCount = HariCount + 8
            Else
                HariCount = HariCount + mHari(i).nRing
            End If

            If n <= HariCount Then
                Get_HariNo = i
                Exit Function
            End If
        Next

    End Function

    Private Sub dgvCheckEx_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCheckEx.CellContentClick

    End Sub

    ''' <summary>
    ''' Reports whether n appears among mBL.mBline(1 to mBL.nBLine), using a linear scan that stops
    ''' at the first match. With nBLine = 0 the loop is skipped and the result is False.
    ''' </summary>
    Private Function IsBLine(n As Short) As Boolean

        Dim i As Short

        IsBLine = False
        For i = 1 To mBL.nBLine
            If n = mBL.mBline(i) Then
                IsBLine = True
                Exit Function
            End If
        Next i

    End Function

    ''' <summary>
    ''' After each row is painted, rows accepted by IsBLine get a double rule along their bottom
    ''' edge: black on the last pixel row, white just above it, and black two pixels up. The row
    ''' index must fit in a Short for CShort.
    ''' </summary>
    Private Sub dgvCheckEx_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvCheckEx.RowPostPaint

        Dim pn As Pen
        Dim pn2 As Pen
        pn = New Pen(Color.Black, 1)
        pn2 = New Pen(Color.White, 1)

        If IsBLine(CShort(e.RowIndex)) Then
            ' Lines start after the row header when it is shown. The right end is the total width
            ' of the visible columns minus the horizontal scroll offset, so it follows the
            ' columns' right edge while scrolling.
            Dim x As Integer, xl As Integer = IIf(dgvCheckEx.RowHeadersVisible, dgvCheckEx.RowHeadersWidth, 0)
            Dim y As Integer = e.RowBounds.Top + e.RowBounds.Height - 1
            x = xl + dgvCheckEx.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) - dgvCheckEx.HorizontalScrollingOffset
            e.Graphics.DrawLine(pn, xl, y, x, y)
            e.Graphics.DrawLine(pn, xl, y - 2, x, y - 2)
            e.Graphics.DrawLine(pn2, xl, y - 1, x, y - 1)
        End If
        pn.Dispose()
        pn2.Dispose()
    End Sub

End Class
