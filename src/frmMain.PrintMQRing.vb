Option Strict Off
Option Explicit On
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the block for ring tnRing of mHari(mPrin_NowNo) with its top-left corner at (x0, y0),
    ''' twelve rows of tRowPitch each. p2 draws the outer frame and the separators after the value
    ''' column and the verdict row. p1 draws the main column and band rules, and p3 the thin rules
    ''' inside cells.
    ''' </summary>
    Public Sub Print_MQ_Ring(e As System.Drawing.Printing.PrintPageEventArgs, mPrin_NowNo As Short, tnRing As Short, p1 As Pen, p2 As Pen, p3 As Pen, x0 As Single, y0 As Single, tRowPitch As Single)

        ' Declared with upper bound 17, so each array has 18 entries, indices 0 to 17. Index 0 is
        ' a zero-width start, which lets the running sum in wAryWK begin exactly at x0 and lets
        ' column 1 be centred with the same expression as every other column.
        Dim wAryW(17) As Single
        ' Filled once by the loop below and then only read. Every rule position and every centring
        ' expression in the method takes its left edge from here. Entries are in the same units as
        ' wAryW and pass through Pmm before being added to x0.
        Dim wAryWK(17) As Single
        Dim i As Integer
        ' A default StringFormat that is passed only to MeasureString. Every DrawString call draws
        ' at a point with no format, so the measured width serves purely to compute a centred x
        ' and does not change how the text is drawn.
        Dim sFMT As New System.Drawing.StringFormat
        Dim StdFont08 As New System.Drawing.Font("MS UI Gothic", 9)
        Dim StdFont_Small As New System.Drawing.Font("MS UI Gothic", 8)
        ' Every piece of text in the block is drawn in this 7-point face: labels, values,
        ' headings, verdicts and the coloured marker symbols. Its line height sets the vertical
        ' offset of every text row.
        Dim StdFont_td As New System.Drawing.Font("MS UI Gothic", 7)
        ' Same face and size as StdFont_td with underline added. Widths are always measured with
        ' StdFont_td, so swapping this font in for a stress value changes only the decoration and
        ' leaves the centred position as it was.
        Dim StdFont_td_Under As New System.Drawing.Font("MS UI Gothic", 7, FontStyle.Underline)
        Dim StdFont_Small2 As New System.Drawing.Font("MS UI Gothic", 6)

        ' sTemp is the scratch string that each drawing step loads, measures and draws. Every step
        ' assigns it first, so no value passes from one cell to the next through it.
        Dim sTemp, sPrint As String
        ' These four are reassigned for every rule and text item. fltWidth and fltHeight act as
        ' end coordinates for DrawLine, but as sizes for the diagram call and the final
        ' DrawRectangle, as the notes where they change point out.
        Dim fltSizeW, fltPosX, fltPosY, fltWidth, fltHeight As Single
        ' The ten stresses printed in the table right of the diagram. They are taken either from
        ' the entered inp* values or from the computed OH_d* values. They stay in their stored
        ' unit and are scaled by 1000 only when formatted.
        Dim dMhl, dQhl, dMhy1, dMhy2, dQhy1, dQhy2, dMhp1, dMhp2, dQhp1, dQhp2 As Double
        Dim dMhlK, dQhlK, dMhy1K, dMhy2K, dQhy1K, dQhy2K, dMhp1K, dMhp2K, dQhp1K, dQhp2K As Double

        ' Numeric 0/1 flags held as Single and compared with 1. Each decides whether its stress
        ' cell uses the underlined font, and all ten are reset before the stress source is chosen.
        Dim fltMhlK, fltQhlK, fltMhyK1, fltMhyK2, fltMhpK1, fltMhpK2 As Single
        Dim fltQhyK1, fltQhyK2, fltQhpK1, fltQhpK2 As Single

        ' Formatted cell strings for the stress table. Several are reused for a later row once
        ' their first value has been drawn, so the drawing order of the long-term, short-term and
        ' ultimate rows must stay as it is.
        Dim sMhl, sMhfl, sQhl, sMhp, sMhfp, sQhp, sMhy, sMhfy, sQhy As String
        ' Formatted capacity strings. sMhyK and sMhpK are reused for the short-term M and Q ratios
        ' once the short-term capacity row has been drawn.
        Dim sMhlK, sMhflK, sQhlK, sMhpK, sMhfpK, sQhpK, sMhyK, sMhfyK, sQhyK As String
        ' sMKT, and sQKT below, hold the M and Q ratio texts: first for the long-term row, then
        ' for the ultimate row.
        Dim sMKT As String
        Dim sQKT As String

        Dim sJ1 As String   '判定
        Dim sJ2 As String   '判定
        Dim sJ3 As String   '判定
        Dim sJ4 As String   '判定
        Dim sJ5 As String   '判定
        Dim sJ6 As String   '判定
        Dim sJ7 As String   '判定
        Dim sJ8 As String   '判定
        Dim sJ9 As String   '判定
        Dim sJ10 As String   '判定
        Dim sJ11 As String   '判定
        Dim sJ12 As String   '判定
        ' Holds a verdict string only so that it can be the subject of the Select Case choosing
        ' black or red.
        Dim ret As String  '汎用

        Dim nSyubetu As Short

        Dim fltLms_ll As Single
        Dim fltLms_U As Single
        Dim DrawSize As Single

        ' Size of the most recently measured string. Only its Width is read, to shift text left by
        ' half its width for centring.
        Dim ftlTemp As SizeF

        Dim fltWidth_Hi As Single
        Dim fltWidth_Lo As Single
        Dim fltWidth_dLQKT As Single


        fltHeight = StdFont08.GetHeight(e.Graphics)
        fltWidth_Hi = StdFont_Small.GetHeight(e.Graphics)
        ' Line height of the 7-point font in the units of e.Graphics. fltLms_U is built from it,
        ' so it fixes the vertical position of every text row.
        fltWidth_Lo = StdFont_td.GetHeight(e.Graphics)
        fltWidth_dLQKT = StdFont_Small2.GetHeight(e.Graphics)


        ' wAryW(i) is the width of the i-th column from the left. wAryW(0) stays 0 so the running
        ' sum starts at x0. Columns 1 to 4 hold labels, values, check names with results, and the
        ' strength diagram. 5 holds the period label and 6 to 8 the three capacities. 9 and 12 are
        ' narrow marker cells, 10, 11, 13 and 14 the stress pairs, 15 and 16 the M and Q ratios,
        ' and 17 the verdict. Many hard-coded fltSizeW values below repeat these widths, so a
        ' width changed here must be changed there too.
        wAryW(0) = 0
        ' Widths are in the units Pmm accepts, not page units. Columns 1 to 17 add up to 277, the
        ' width of the outer frame.
        wAryW(1) = 16
        wAryW(2) = 24
        wAryW(3) = 47
        wAryW(4) = 66
        wAryW(5) = 11
        wAryW(6) = 11
        wAryW(7) = 11
        wAryW(8) = 11
        wAryW(9) = 4
        wAryW(10) = 11
        wAryW(11) = 11
        wAryW(12) = 4
        wAryW(13) = 11
        wAryW(14) = 11
        wAryW(15) = 9
        wAryW(16) = 9
        wAryW(17) = 10
        wAryWK(0) = 0

        ' wAryWK(i) is the sum of widths 1 to i, i.e. the left edge of column i+1. For example
        ' wAryWK(2) = 16 + 24 = 40, wAryWK(3) = 87, wAryWK(8) = 197, and wAryWK(17) = 277 is the
        ' full width used for the outer frame.
        For i = 1 To 17
            ' Running sum of the widths. After the loop, wAryWK(5) = 164, wAryWK(8) = 197,
            ' wAryWK(9) = 201, wAryWK(10) = 212, wAryWK(11) = 223, wAryWK(12) = 227, wAryWK(13) =
            ' 238, wAryWK(14) = 249, wAryWK(15) = 258 and wAryWK(16) = 267. These are the edges
            ' used by the table right of the diagram.
            wAryWK(i) = wAryWK(i - 1) + wAryW(i)
        Next i

        ' Every iR field read below belongs to this ring, so tnRing must index an existing entry
        ' of that beam's mRing.
        iR = mHari(mPrin_NowNo).mRing(tnRing)

        nSyubetu = 0

        ' iR is not declared in this method, so it still holds this ring after the call returns.
        ' Ring fields below are read through it, except the ⑤ check used to choose the diagram
        ' mode, which is read through mHari.
        fltPosY = y0
        fltLms_ll = fltPosY + (tRowPitch - fltWidth_Hi) / 2
        ' Top offset that centres a line of the 7-point font vertically in a row; each text row
        ' adds tRowPitch * n to it. For example, a pitch of 20 and a font height of 10 give y0 +
        ' 5.
        fltLms_U = fltPosY + (tRowPitch - fltWidth_Lo) / 2
        DrawSize = fltPosY + (tRowPitch - fltWidth_dLQKT) / 2

        fltPosY = y0
        ' From here fltHeight is the y of the bottom edge of the 12-row block, not a height.
        fltHeight = y0 + (tRowPitch * 12)

        '縦罫線
        fltPosX = x0 + Pmm(wAryWK(1))
        ' Full-height rules close the label, value, check and diagram columns at x 16, 40, 87 and
        ' 153; the value-column rule uses p2.
        e.Graphics.DrawLine(p1, fltPosX, fltPosY, fltPosX, fltHeight)

        ' The rule after the value column uses the heavier p2 and runs the full twelve rows, so
        ' the label and value columns read as one framed group. The rules at 87 and 153 use p1.
        fltPosX = x0 + Pmm(wAryWK(2))
        e.Graphics.DrawLine(p2, fltPosX, fltPosY, fltPosX, fltHeight)

        fltPosX = x0 + Pmm(wAryWK(3))
        e.Graphics.DrawLine(p1, fltPosX, fltPosY, fltPosX, fltHeight)

        fltPosX = x0 + Pmm(wAryWK(4))
        e.Graphics.DrawLine(p1, fltPosX, fltPosY, fltPosX, fltHeight)


        '横罫線
        fltPosX = x0
        ' These row rules span only the label and value columns. The check area gets its own p3
        ' rules later, and the diagram gets none.
        fltWidth = x0 + Pmm(wAryWK(2))
        ' Eleven inner rules divide the twelve rows. The top and bottom edges of the block come
        ' from the outer frame drawn at the end.
        For i = 1 To 11
            fltPosY = y0 + (tRowPitch * i)
            ' The rule under row 1 (overall verdict) uses p2, separating ring number and verdict
            ' from the hole data.
            If i = 2 Then
                e.Graphics.DrawLine(p2, fltPosX, fltPosY, fltWidth, fltPosY)
            Else
                ' Every other row rule in the two left columns uses p1.
                e.Graphics.DrawLine(p1, fltPosX, fltPosY, fltWidth, fltPosY)
            End If
        Next


        'リングNo
        sTemp = "リングNo."
        ' 16 repeats wAryW(1); the label is centred on Pmm(8).
        fltSizeW = 16
        ' MeasureString may wrap text at the 1000-unit layout width, while DrawString at a point
        ' never wraps. The centring below therefore holds only while each label measures narrower
        ' than that width.
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        ' The Pmm result and the MeasureString width are combined directly, so both must be in the
        ' page unit of e.Graphics. Centring rule used throughout: x0 + Pmm(column start + column
        ' width / 2) - text width / 2.
        fltPosX = x0 + Pmm(wAryWK(0) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        ' Row 0 uses fltLms_U with no offset. Each later row adds tRowPitch times its index, which
        ' keeps label rows 0 to 6 level with the values beside them.
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U)
        '----
        sTemp = "総合判定"
        fltSizeW = 16
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(0) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 1))
        '----
        sTemp = "貫通孔径"
        fltSizeW = 16
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(0) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        ' Labels fill rows 0 to 6 only. Rows 7 to 11 of the two left columns keep their rules but
        ' hold no text.
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))
        '----
        sTemp = "型式"
        fltSizeW = 16
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(0) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 3))
        '----
        sTemp = "孔位置（Lh'）"
        fltSizeW = 16
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(0) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))
        '----
        sTemp = "孔レベル（E）"
        fltSizeW = 16
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(0) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 5))
        '----
        sTemp = "F値"
        fltSizeW = 16
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(0) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))
        '----

        'リングNo
        sTemp = iR.sRingNo
        ' Values are centred on 16 + 12 = 28, the middle of the 24-wide value column that starts
        ' at wAryWK(1).
        fltSizeW = 24
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(1) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U)
        '----

        If mMuhokyou.fSetMuhokyou And iR.fFusaiyou = True Then
            ' Shown when mMuhokyou.fSetMuhokyou is set and the ring is marked fFusaiyou. In Visual
            ' Basic '=' binds tighter than 'And', so this reads fSetMuhokyou And (fFusaiyou =
            ' True), and 'And' always evaluates both sides. The same test guards every "-" block
            ' below (type row, F value, checks, diagram, table), so all of them must change
            ' together.
            sTemp = "-"
            fltSizeW = 24
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(1) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 1))
        Else
            ' Any verdict text other than exactly "OK", including empty or "-", is printed as "NG"
            ' in red.
            If iR.sHantei = "OK" Then
                ' Here sTemp becomes the same "OK" that was compared, so the colour test below can
                ' look at sTemp alone.
                sTemp = iR.sHantei
            Else
                sTemp = "NG"
            End If
            fltSizeW = 24
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(1) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            ' Black is used only for "OK". Every other text reaching this point is "NG", so the
            ' overall verdict is red whenever sHantei is not exactly "OK".
            If sTemp = "OK" Then
                e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 1))
            Else
                e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Red, fltPosX, fltLms_U + (tRowPitch * 1))
            End If
        End If

        '貫通孔径
        sTemp = iR.d * 1000
        ' iR.d is scaled by 1000 and turned into a string by Option Strict Off conversion with no
        ' format, so every digit of the Double appears. Lh and E below are printed the same way.
        fltSizeW = 24
        ' The unformatted number's width varies with its digits. Measuring it each time keeps it
        ' centred in the value column whatever its length.
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(1) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))
        '----

        If mMuhokyou.fSetMuhokyou And iR.fFusaiyou = True Then
            ' In this case the type row shows the scaled diameter with a Φ instead of sDSizeNSF.
            sTemp = iR.d * 1000 & "Φ"
        Else
            ' The type text is printed as stored, with no scaling or formatting.
            sTemp = iR.sDSizeNSF
        End If
        fltSizeW = 24
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(1) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 3))

        '孔位置（Lh'）
        sTemp = iR.Lh * 1000
        ' Lh gets the same 24-wide centring as the diameter and is scaled by 1000 in the same way.
        fltSizeW = 24
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(1) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))
        '孔レベル（E）
        sTemp = iR.E * 1000
        fltSizeW = 24
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(1) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 5))
        'F値
        If mMuhokyou.fSetMuhokyou And iR.fFusaiyou = True Then
            sTemp = "-"
        Else
            ' F_w is assigned to a String, so Option Strict Off converts it with no format
            ' applied. Its digits therefore appear as the conversion produces them.
            sTemp = iR.F_w
        End If
        fltSizeW = 24
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(1) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))
        '------
        '横罫線
        fltPosX = x0 + Pmm(wAryWK(2))
        ' Thin row rules for the check area, from x 40 to 87.
        fltWidth = x0 + Pmm(wAryWK(3))
        ' This loop covers the same rows 1 to 11 as the earlier row-rule loop, but uses the thin
        ' p3 pen and is limited to the check column between 40 and 87.
        For i = 1 To 11
            fltPosY = y0 + (tRowPitch * i)
            e.Graphics.DrawLine(p3, fltPosX, fltPosY, fltWidth, fltPosY)
        Next
        '------
        fltPosY = y0
        fltHeight = y0 + (tRowPitch * 12)
        ' Splits the last 11 units off the check column (x 76 to 87) as a strip for the check
        ' results.
        fltPosX = x0 + Pmm(wAryWK(3) - 11)
        ' This full-height thin rule is drawn before the branch, so the result strip is ruled off
        ' in both cases, even when every result shows "-".
        e.Graphics.DrawLine(p3, fltPosX, fltPosY, fltPosX, fltHeight)
        '----------------

        '①【塑性化領域】
        fltPosX = x0 + Pmm(wAryWK(2) + 0.5)

        ' Check names are left-aligned at x 40.5, half a unit inside the rule.
        sTemp = "①最大梁せい"
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        ' Each of rows 0 to 11 carries one numbered check. Both branches below place that check's
        ' result in the same row index.
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U)

        sTemp = "②幅厚比"
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 1))

        sTemp = "③貫通孔径"
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))

        sTemp = "④孔径"
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 3))

        sTemp = "⑤設計リング厚"
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))

        sTemp = "⑥貫通孔の偏芯（レベル）量"
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 5))

        sTemp = "⑦梁端～貫通孔中心距離"
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

        sTemp = "⑧塑性化領域の貫通孔設置数"
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 7))

        sTemp = "⑨貫通孔の最小中心間距離"
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 8))

        sTemp = "⑩縁空き間隔"
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 9))

        sTemp = "⑪継手位置（総合判定の対象外）"
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 10))

        sTemp = "⑫軸力梁適用"
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 11))


        ' When this holds, all twelve results are a black "-" and the diagram is drawn with mode
        ' argument 1. Otherwise each result comes from its own J field and the mode depends on the
        ' ⑤ check.
        If mMuhokyou.fSetMuhokyou And iR.fFusaiyou = True Then
            sTemp = "-"
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            ' Every check result is centred at 87 - 5.5 = 81.5, the middle of the 11-wide result
            ' strip.
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            ' Result for row 0. The next eleven blocks repeat this step for rows 1 to 11, changing
            ' only the row offset.
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U)

            sTemp = "-"
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 1))

            sTemp = "-"
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))

            sTemp = "-"
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 3))

            sTemp = "-"
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))

            sTemp = "-"
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 5))

            sTemp = "-"
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            sTemp = "-"
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 7))

            sTemp = "-"
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 8))

            sTemp = "-"
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 9))

            sTemp = "-"
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 10))

            sTemp = "-"
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 11))

            ' The diagram's origin is the left edge of column 4 at the top of the block.
            fltPosX = x0 + Pmm(wAryWK(3))
            fltPosY = y0
            ' dMhl is borrowed here to hold the diagram width, wAryW(4). It is overwritten with
            ' the stress value further down, so this graph call must stay before that assignment.
            dMhl = Pmm(wAryW(4))
            ' Here fltHeight is the diagram height of 12 rows, not a y coordinate as elsewhere.
            fltHeight = (tRowPitch * 12)
            ' The diagram fills column 4 (x 87 to 153 before Pmm), lowered by Pmm(0.3). The sixth
            ' argument is 1 in this branch.
            Draw_MQ_Graph2(e.Graphics, fltPosX, fltPosY + Pmm(0.3), dMhl, fltHeight, 1, "PRN")
        Else
            ' Rows 0 to 11 read J01 to J12 in order, so the result in row n comes from the J field
            ' numbered n + 1.
            sTemp = iR.J01_DD_NG
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            ' Each check cell prints its text as given. Only "OK" and "-" are black; any other
            ' text, empty included, is red.
            Select Case sTemp
                Case "OK", "-"
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U)
                Case Else
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Red, fltPosX, fltLms_U)
            End Select


            ' J02 goes in row 1, beside ②. Centring and colour follow the row-0 block exactly.
            sTemp = iR.J02_HFT_NG
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            Select Case sTemp
                Case "OK", "-"
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 1))
                Case Else
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Red, fltPosX, fltLms_U + (tRowPitch * 1))
            End Select

            sTemp = iR.J03_RA_NG
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            Select Case sTemp
                Case "OK", "-"
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))
                Case Else
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Red, fltPosX, fltLms_U + (tRowPitch * 2))
            End Select

            sTemp = iR.J04_H_NG
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            Select Case sTemp
                Case "OK", "-"
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 3))
                Case Else
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Red, fltPosX, fltLms_U + (tRowPitch * 3))
            End Select

            ' J05 goes in row 4, beside ⑤. The diagram choice below reads the same field, so a
            ' black "OK" here goes with diagram mode 0.
            sTemp = iR.J05_RT_NG
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            Select Case sTemp
                Case "OK", "-"
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))
                Case Else
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Red, fltPosX, fltLms_U + (tRowPitch * 4))
            End Select

            sTemp = iR.J06_E_NG
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            Select Case sTemp
                Case "OK", "-"
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 5))
                Case Else
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Red, fltPosX, fltLms_U + (tRowPitch * 5))
            End Select

            sTemp = iR.J07_LH_NG
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            Select Case sTemp
                Case "OK", "-"
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))
                Case Else
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Red, fltPosX, fltLms_U + (tRowPitch * 6))
            End Select

            sTemp = iR.J08_LHK_NG
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            Select Case sTemp
                Case "OK", "-"
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 7))
                Case Else
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Red, fltPosX, fltLms_U + (tRowPitch * 7))
            End Select

            ' J09 goes in row 8, beside ⑨. Like every result here, a "-" stays black.
            sTemp = iR.J09_P_NG
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            Select Case sTemp
                Case "OK", "-"
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 8))
                Case Else
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Red, fltPosX, fltLms_U + (tRowPitch * 8))
            End Select

            sTemp = iR.J10_PP_NG
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            Select Case sTemp
                Case "OK", "-"
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 9))
                Case Else
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Red, fltPosX, fltLms_U + (tRowPitch * 9))
            End Select

            sTemp = iR.J11_JJ_NG
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            Select Case sTemp
                Case "OK", "-"
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 10))
                Case Else
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Red, fltPosX, fltLms_U + (tRowPitch * 10))
            End Select

            ' J12 goes in the last row, 11, beside ⑫. Its text baseline is the block's lowest.
            sTemp = iR.J12_N_NG
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(3) - 5.5) - (ftlTemp.Width / 2)
            Select Case sTemp
                Case "OK", "-"
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 11))
                Case Else
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Red, fltPosX, fltLms_U + (tRowPitch * 11))
            End Select

            ' Same origin, size and vertical offset as in the other branch, so the diagram sits in
            ' the same place whichever mode is chosen.
            fltPosX = x0 + Pmm(wAryWK(3))
            fltPosY = y0
            dMhl = Pmm(wAryW(4))
            fltHeight = (tRowPitch * 12)
            ' Reads the row-4 check (⑤) through mHari rather than iR. Only an exact "OK" passes 0
            ' to Draw_MQ_Graph2; any other text passes 1.
            If mHari(mPrin_NowNo).mRing(tnRing).J05_RT_NG = "OK" Then
                Draw_MQ_Graph2(e.Graphics, fltPosX, fltPosY + Pmm(0.3), dMhl, fltHeight, 0, "PRN")
            Else
                Draw_MQ_Graph2(e.Graphics, fltPosX, fltPosY + Pmm(0.3), dMhl, fltHeight, 1, "PRN")
            End If
        End If
        '-----

        fltMhlK = 0
        fltQhlK = 0
        fltMhyK1 = 0
        fltMhyK2 = 0
        fltQhyK1 = 0
        fltQhyK2 = 0
        fltMhpK1 = 0
        fltMhpK2 = 0
        fltQhpK1 = 0
        fltQhpK2 = 0

        ' The ten fltXXK values are 0/1 flags reset above on every call; a 1 makes the matching
        ' stress print underlined. With nInpStress = 1 the entered inp* stresses replace the
        ' computed OH_d* ones, and a flag is raised for each entered value that differs from its
        ' computed value by any amount, since the test is an exact Double inequality.
        If iR.nInpStress = 1 Then
            ' The entered stresses replace the computed ones only for printing. The computed OH_d*
            ' values are still read just below, for the comparison.
            dMhl = iR.inpMhl
            dQhl = iR.inpQhl

            dMhy1 = iR.inpMhy1
            dMhy2 = iR.inpMhy2
            dQhy1 = iR.inpQhy1
            dQhy2 = iR.inpQhy2

            dMhp1 = iR.inpMhp1
            dMhp2 = iR.inpMhp2
            dQhp1 = iR.inpQhp1
            dQhp2 = iR.inpQhp2

            '補正していたらフラグを立てる
            If dMhl <> iR.OH_dMhl Then fltMhlK = 1
            ' Example: an entered dQhl of 0.05 against a computed 0.0500000001 counts as
            ' different. The cell is underlined even though both values print as "50.0".
            If dQhl <> iR.OH_dQhl Then fltQhlK = 1

            If dMhy1 <> iR.OH_dMhy1 Then fltMhyK1 = 1
            If dMhy2 <> iR.OH_dMhy2 Then fltMhyK2 = 1
            If dQhy1 <> iR.OH_dQhy1 Then fltQhyK1 = 1
            If dQhy2 <> iR.OH_dQhy2 Then fltQhyK2 = 1

            If dMhp1 <> iR.OH_dMhp1 Then fltMhpK1 = 1
            If dMhp2 <> iR.OH_dMhp2 Then fltMhpK2 = 1
            If dQhp1 <> iR.OH_dQhp1 Then fltQhpK1 = 1
            If dQhp2 <> iR.OH_dQhp2 Then fltQhpK2 = 1

        Else
            ' Otherwise the computed stresses are printed and every flag stays 0, so nothing is
            ' underlined.
            dMhl = iR.OH_dMhl
            ' dMhl and dQhl are the long-term pair. The y-suffixed and p-suffixed values feed the
            ' short-term and ultimate rows, each in a case 1 and a case 2 variant.
            dQhl = iR.OH_dQhl

            dMhy1 = iR.OH_dMhy1
            dMhy2 = iR.OH_dMhy2
            dQhy1 = iR.OH_dQhy1
            dQhy2 = iR.OH_dQhy2

            dMhp1 = iR.OH_dMhp1
            dMhp2 = iR.OH_dMhp2
            dQhp1 = iR.OH_dQhp1
            dQhp2 = iR.OH_dQhp2
        End If


        '縦罫線

        fltPosY = y0
        ' Rules from here on cover only rows 0 to 6 of the table right of the diagram. Rows 7 to
        ' 11 there stay empty apart from the outer frame.
        fltHeight = y0 + (tRowPitch * 7)

        'リング耐力
        fltPosX = x0 + Pmm(wAryWK(5))
        ' Rule at 164, rows 0 to 6. It closes the period-label cell on its right and opens the
        ' capacity columns.
        e.Graphics.DrawLine(p1, fltPosX, fltPosY, fltPosX, fltHeight)
        '孔位置応力
        fltPosX = x0 + Pmm(wAryWK(8))
        ' Rule at 197, separating the capacities from the stresses.
        e.Graphics.DrawLine(p1, fltPosX, fltPosY, fltPosX, fltHeight)

        '検定比
        fltPosX = x0 + Pmm(wAryWK(14))
        ' Rule at 249, separating the stresses from the ratios.
        e.Graphics.DrawLine(p1, fltPosX, fltPosY, fltPosX, fltHeight)

        '判定
        fltPosX = x0 + Pmm(wAryWK(16))
        ' Rule at 267, separating the ratios from the verdict column.
        e.Graphics.DrawLine(p1, fltPosX, fltPosY, fltPosX, fltHeight)

        '注
        fltPosX = x0 + Pmm(wAryWK(17))
        ' At 277 this rule falls on the right side of the outer frame, which is drawn over it at
        ' the end.
        e.Graphics.DrawLine(p1, fltPosX, fltPosY, fltPosX, fltHeight)

        '縦罫線(②Mhl以後)

        fltPosY = y0 + tRowPitch
        ' Inner column rules start at row 1, so the row-0 titles span several columns: リング耐力 over
        ' 164–197, 孔位置応力 over 197–249, 検定比 over 249–267.
        fltHeight = y0 + (tRowPitch * 7)

        'Mhl
        fltPosX = x0 + Pmm(wAryWK(6))
        ' Rules at 175 and 186 split the three 11-wide capacity columns from row 1 down, leaving
        ' row 0 free for the single heading.
        e.Graphics.DrawLine(p3, fltPosX, fltPosY, fltPosX, fltHeight)

        'Mhfl
        fltPosX = x0 + Pmm(wAryWK(7))
        e.Graphics.DrawLine(p3, fltPosX, fltPosY, fltPosX, fltHeight)

        'dMhl,dQhl
        fltPosX = x0 + Pmm(wAryWK(11))
        ' Rule at 223, splitting the stress area from row 1 down into an M half (197–223) and a Q
        ' half (223–249).
        e.Graphics.DrawLine(p3, fltPosX, fltPosY, fltPosX, fltHeight)

        '全体縁空き判定
        fltPosX = x0 + Pmm(wAryWK(15))
        ' Rule at 258, splitting the M ratio from the Q ratio from row 1 down.
        e.Graphics.DrawLine(p3, fltPosX, fltPosY, fltPosX, fltHeight)

        '縦罫線(②Mhy以後)
        'Mhy1,Mhy2,dMhy1,dMhy2,
        fltPosY = y0 + (tRowPitch * 3)
        ' Rules at wAryWK(10) and wAryWK(13) start at row 3. In rows 1 and 2, dMhl and dQhl
        ' therefore each span a marker cell and two stress columns (197–223 and 223–249).
        fltHeight = y0 + (tRowPitch * 7)

        'Qhy,dQhy1,dQhy2
        fltPosX = x0 + Pmm(wAryWK(10))
        ' Rules at 212 and 238 split each half into its + and - stress columns, from row 3 down.
        e.Graphics.DrawLine(p3, fltPosX, fltPosY, fltPosX, fltHeight)

        fltPosX = x0 + Pmm(wAryWK(13))
        e.Graphics.DrawLine(p3, fltPosX, fltPosY, fltPosX, fltHeight)


        ' Rules at wAryWK(9) are drawn only in value rows 2, 4 and 6, and those at wAryWK(12) only
        ' in rows 4 and 6. They fence the 4-wide marker cells, while the header rows run across
        ' them.
        fltPosY = y0 + (tRowPitch * 2)
        fltHeight = y0 + (tRowPitch * 3)

        'dMhy上下の境線
        fltPosX = x0 + Pmm(wAryWK(9))

        ' Rule at 201 in row 2, fencing the long-term marker cell. Row 2 has no rule at 227, so
        ' the long-term Q value spans 223–249 with no marker cell.
        e.Graphics.DrawLine(p3, fltPosX, fltPosY, fltPosX, fltHeight)


        fltPosY = y0 + (tRowPitch * 4)
        fltHeight = y0 + (tRowPitch * 5)

        'dMhy1上下の境線
        fltPosX = x0 + Pmm(wAryWK(9))

        ' In rows 4 and 6, both halves get a marker cell: 197–201 for M and 223–227 for Q.
        e.Graphics.DrawLine(p3, fltPosX, fltPosY, fltPosX, fltHeight)
        'dQhy1上下の境線
        fltPosX = x0 + Pmm(wAryWK(12))

        e.Graphics.DrawLine(p3, fltPosX, fltPosY, fltPosX, fltHeight)

        fltPosY = y0 + (tRowPitch * 6)
        fltHeight = y0 + (tRowPitch * 7)

        'dMhy上下の境線
        fltPosX = x0 + Pmm(wAryWK(9))

        e.Graphics.DrawLine(p3, fltPosX, fltPosY, fltPosX, fltHeight)

        'dMhy2上下の境線
        fltPosX = x0 + Pmm(wAryWK(12))

        e.Graphics.DrawLine(p3, fltPosX, fltPosY, fltPosX, fltHeight)

        '横罫線(③Mhp以後)
        fltPosX = x0 + Pmm(wAryWK(4))
        ' Band rules at rows 1, 3, 5 and 7 run from the period-label column to the right edge (x
        ' 153 to 277).
        fltWidth = x0 + Pmm(wAryWK(17))

        fltPosY = y0 + tRowPitch
        ' Band rules use p1. The one at row 1 sits under the table titles, and those at rows 3, 5
        ' and 7 close each period band.
        e.Graphics.DrawLine(p1, fltPosX, fltPosY, fltWidth, fltPosY)

        fltPosY = y0 + (tRowPitch * 3)
        e.Graphics.DrawLine(p1, fltPosX, fltPosY, fltWidth, fltPosY)

        fltPosY = y0 + (tRowPitch * 5)
        e.Graphics.DrawLine(p1, fltPosX, fltPosY, fltWidth, fltPosY)

        fltPosY = y0 + (tRowPitch * 7)
        ' Row 7 is the last rule of the table. Below it, x 153 to 277 stays empty down to the
        ' frame.
        e.Graphics.DrawLine(p1, fltPosX, fltPosY, fltWidth, fltPosY)

        ' Thin rules between each band's header row and value row stop at wAryWK(16) and start at
        ' wAryWK(5). This leaves the period label and verdict cells two rows tall, so their text
        ' is drawn at 1.5, 3.5 and 5.5 pitches.
        fltPosX = x0 + Pmm(wAryWK(5))
        fltWidth = x0 + Pmm(wAryWK(16))

        fltPosY = y0 + (tRowPitch * 2)
        ' Thin rule at row 2, between the long-term header row and value row. The rules at rows 4
        ' and 6 do the same for the short-term and ultimate bands.
        e.Graphics.DrawLine(p3, fltPosX, fltPosY, fltWidth, fltPosY)

        fltPosY = y0 + (tRowPitch * 4)
        e.Graphics.DrawLine(p3, fltPosX, fltPosY, fltWidth, fltPosY)


        fltPosY = y0 + (tRowPitch * 6)
        e.Graphics.DrawLine(p3, fltPosX, fltPosY, fltWidth, fltPosY)

        '文字
        'リング耐力
        sTemp = "リング耐力"
        ' 33 = wAryW(6) + wAryW(7) + wAryW(8).
        fltSizeW = 33
        ' The title spans 33 units from 164, so it is centred on 180.5 over the three capacity
        ' columns.
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(5) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U)
        '孔位置応力
        If iR.nInpStress = 1 Then
            ' The star marks that entered stresses are printed instead of computed ones.
            sTemp = "★孔位置応力"
        Else
            sTemp = "孔位置応力"
        End If
        ' 52 = wAryW(9) to wAryW(14) = 4 + 11 + 11 + 4 + 11 + 11.
        fltSizeW = 52
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        ' The title is centred on 197 + 26 = 223 over the whole stress area. The starred text is
        ' wider, and measuring it keeps it centred all the same.
        fltPosX = x0 + Pmm(wAryWK(8) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U)
        '検定比
        sTemp = "検定比"
        ' 18 = wAryW(15) + wAryW(16).
        fltSizeW = 18
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        ' Centred on 249 + 9 = 258, over both ratio columns.
        fltPosX = x0 + Pmm(wAryWK(14) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U)
        '判定
        sTemp = "判定"
        fltSizeW = 10
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        ' Centred on 267 + 5 = 272, in row 0 above the two-row verdict cells.
        fltPosX = x0 + Pmm(wAryWK(16) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U)

        '②Mhl
        sTemp = "Mhl"
        ' The capacity headers Mhl, Mhfl and Qhl are centred at 169.5, 180.5 and 191.5 in row 1.
        ' The Mhy and Mhp bands repeat these positions in rows 3 and 5.
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(5) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 1))
        'Mhfl
        sTemp = "Mhfl"
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(6) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 1))
        'Qhl
        sTemp = "Qhl"
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(7) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 1))

        'dMhl
        sTemp = "dMhl"
        ' 26 = wAryW(9) + wAryW(10) + wAryW(11), the span from wAryWK(8) to wAryWK(11).
        fltSizeW = 26
        ' Centred on 197 + 13 = 210. In row 1 this spans the marker cell and both M stress
        ' columns, which have no rules between them in that row.
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(8) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 1))
        'dQhl
        sTemp = "dQhl"
        ' Centred on 223 + 13 = 236, over the Q half.
        fltSizeW = 26
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(11) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 1))

        'M検定
        sTemp = "M検定"
        ' The M and Q ratio headers are centred at 253.5 and 262.5, and each band repeats them.
        fltSizeW = 9
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(14) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 1))

        'Q検定
        sTemp = "Q検定"
        fltSizeW = 9
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(15) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 1))

        '3段目（Mhy)

        'Mhy1,Mhy2
        sTemp = "Mhy"
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(5) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 3))
        'Mhfy
        sTemp = "Mhfy"
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(6) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 3))
        'Qhy
        sTemp = "Qhy"
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(7) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 3))

        'dMhy1_ng,dMhy1_ok,dMhy2_ng,dMhy2_ng
        sTemp = "dMhy+"
        ' The + headers are centred on the stress column next to the marker cell: 201 + 5.5 =
        ' 206.5 for dMhy+ and 212 + 5.5 = 217.5 for dQhy+.
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(9) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 3))
        'dQhy1_, dQhy2
        sTemp = "dQhy+"
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(10) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 3))

        'dMhy1_ok,dMhy2_ok
        sTemp = "dMhy-"
        ' The - headers are centred at 227 + 5.5 = 232.5 and 238 + 5.5 = 243.5, to the right of
        ' the Q-half marker cell.
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(12) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 3))

        'dQhy1_ok, dQhy2_ok
        sTemp = "dQhy-"
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(13) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 3))

        'M検定
        sTemp = "M検定"
        fltSizeW = 9
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(14) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 3))
        'Q検定
        sTemp = "Q検定"
        fltSizeW = 9
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(15) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 3))
        '5段目（dMhp)

        'dMhp1_ng,dMhp2_ng
        sTemp = "Mhp"
        ' Row 5 places its capacity headers at the same positions as rows 1 and 3.
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(5) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 5))
        'Mhfp
        sTemp = "Mhfp"
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(6) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 5))
        'Qhp
        sTemp = "Qhp"
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(7) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 5))


        ' The ultimate-band stress headers use the same four column positions as the short-term
        ' band in row 3.
        sTemp = "dMhp+"
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(9) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 5))

        sTemp = "dQhp+"
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(10) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 5))

        sTemp = "dMhp-"
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(12) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 5))

        'dQhp1_ok,dQhp2_ok
        sTemp = "dQhp-"
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(13) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 5))

        'M検定
        sTemp = "M検定"
        fltSizeW = 9
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(14) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 5))
        'Q検定
        sTemp = "Q検定"
        fltSizeW = 9
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(15) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 5))

        '長期
        sTemp = "⑬長期"
        ' ⑬ to ⑮ label the three bands (rows 1–2, 3–4, 5–6) in the two-row cell at x 153 to 164.
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(4) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        ' Period labels are centred at 153 + 5.5 = 158.5. The 1.5 offset places the text halfway
        ' down the two-row cell, which has no rule between its rows.
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + tRowPitch * 1.5)

        '短期
        sTemp = "⑭短期"
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(4) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + tRowPitch * 3.5)

        '終局
        sTemp = "⑮終局"
        fltSizeW = 11
        ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
        fltPosX = x0 + Pmm(wAryWK(4) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
        e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + tRowPitch * 5.5)

        ' In this branch every capacity, stress, ratio and verdict cell shows a black "-", and no
        ' marker symbol is drawn.
        If mMuhokyou.fSetMuhokyou And iR.fFusaiyou = True Then
            sTemp = "-"
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(5) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            ' Capacity dashes go in rows 2, 4 and 6, centred in the three 11-wide columns.
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))

            sTemp = "-"
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(6) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))

            sTemp = "-"
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(7) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))


            sTemp = "-"
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(5) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))

            sTemp = "-"
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(6) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))

            sTemp = "-"
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(7) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))

            sTemp = "-"
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(5) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            sTemp = "-"
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(6) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            sTemp = "-"
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(7) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            sTemp = "-"
            fltSizeW = 27
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(8) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            ' Long-term stress dashes go in row 2 and use width 27, so they centre at 210.5 and
            ' 236.5.
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))

            sTemp = "-"
            fltSizeW = 27
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(11) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))

            sTemp = "-"
            fltSizeW = 9
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(14) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            ' Ratio dashes are centred at 253.5 and 262.5 in row 2. Rows 4 and 6 repeat them
            ' below.
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))

            sTemp = "-"
            fltSizeW = 9
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(15) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))
            'dMhy
            sTemp = "-"
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(9) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            ' Short-term dashes go in row 4 at the four stress column positions. The ultimate band
            ' repeats this pattern in row 6.
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))

            sTemp = "-"
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(10) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))

            sTemp = "-"
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(12) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))

            sTemp = "-"
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(13) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))

            sTemp = "-"
            fltSizeW = 9
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(14) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))

            sTemp = "-"
            fltSizeW = 9
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(15) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))
            'dMhp
            sTemp = "-"
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(9) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            sTemp = "-"
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(10) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            sTemp = "-"
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(12) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            sTemp = "-"
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(13) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            sTemp = "-"
            fltSizeW = 9
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(14) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            sTemp = "-"
            fltSizeW = 9
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(15) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            sTemp = "-"
            fltSizeW = 10
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(16) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            ' Verdict dashes are centred at 272, halfway down each two-row band.
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + tRowPitch * 1.5)

            sTemp = "-"
            fltSizeW = 10
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(16) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + tRowPitch * 3.5)

            sTemp = "-"
            fltSizeW = 10
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(16) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + tRowPitch * 5.5)
        Else

            '②接合部耐力検定の結果
            '長期
            If iR.J13_L_NG = "-" Then
                ' A "-" long-term verdict blanks the three long-term capacities. Otherwise each is
                ' scaled by 1000 and formatted "0.0", so 0.01234 prints "12.3". The short-term and
                ' ultimate rows follow the same rule with J14 and J15.
                sMhlK = "-"
                sMhflK = "-"
                sQhlK = "-"
            Else
                ' Example: OE_Mhl = 0.01234 scales to 12.34 and prints "12.3". Format uses the
                ' current culture's decimal separator.
                sMhlK = Format(iR.OE_Mhl * 1000, "0.0")
                sMhflK = Format(iR.OE_Mhfl * 1000, "0.0")
                sQhlK = Format(iR.OE_Qhl * 1000, "0.0")
            End If
            ' The long-term capacities go in row 2, under their row-1 headers.
            sTemp = sMhlK
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(5) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))

            sTemp = sMhflK
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(6) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))

            sTemp = sQhlK
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(7) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))

            ' J14 alone decides whether the short-term capacities in row 4 are printed or blanked.
            If iR.J14_S_NG = "-" Then
                sMhyK = "-"
                sMhfyK = "-"
                sQhyK = "-"
            Else
                sMhyK = Format(iR.OE_Mhy * 1000, "0.0")
                sMhfyK = Format(iR.OE_Mhfy * 1000, "0.0")
                sQhyK = Format(iR.OE_Qhy * 1000, "0.0")
            End If

            sTemp = sMhyK
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(5) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))

            sTemp = sMhfyK
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(6) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))

            sTemp = sQhyK
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(7) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))

            ' J15 alone decides the ultimate capacities in row 6.
            If iR.J15_U_NG = "-" Then
                sMhpK = "-"
                sMhfpK = "-"
                sQhpK = "-"
            Else
                sMhpK = Format(iR.OE_Mhp * 1000, "0.0")
                sMhfpK = Format(iR.OE_Mhfp * 1000, "0.0")
                sQhpK = Format(iR.OE_Qhp * 1000, "0.0")
            End If
            sTemp = sMhpK
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(5) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            sTemp = sMhfpK
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(6) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            sTemp = sQhpK
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(7) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            '③塑性化領域検定結果（発生応力分）
            '長期
            sMhl = Format(dMhl * 1000, "0.0")
            ' The long-term stresses use the same ×1000 "0.0" rule as the capacities. dMhl and
            ' dQhl come from whichever source was chosen above.
            sQhl = Format(dQhl * 1000, "0.0")
            ' Ratios use two decimals, so 0.876 prints "0.88". The long-term stresses and ratios
            ' are printed whatever J13 holds.
            sMKT = Format(iR.dLMKT, "0.00")
            ' Ratios are formatted without scaling.
            sQKT = Format(iR.dLQKT, "0.00")

            sTemp = sMhl
            fltSizeW = 27
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            ' Width 27 from 197 centres the M stress at 210.5 across the marker cell and the two
            ' unruled M columns.
            fltPosX = x0 + Pmm(wAryWK(8) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            ' Underlined only when the entered value differs from the computed one.
            If fltMhlK = 1 Then
                e.Graphics.DrawString(sTemp, StdFont_td_Under, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))
            Else
                e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))
            End If

            sTemp = sQhl
            fltSizeW = 27
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            ' The Q stress is centred at 223 + 13.5 = 236.5.
            fltPosX = x0 + Pmm(wAryWK(11) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            If fltQhlK = 1 Then
                e.Graphics.DrawString(sTemp, StdFont_td_Under, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))
            Else
                e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))
            End If

            sTemp = sMKT
            fltSizeW = 9
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(14) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            ' The long-term M ratio is centred at 253.5 in row 2, and the Q ratio beside it at
            ' 262.5.
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))

            sTemp = sQKT
            fltSizeW = 9
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(15) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 2))


            ' The short-term row is filled only for indexSyubetu = 0 with nSetugou 0 to 11.
            ' Otherwise every cell shows "-" and the underline flags are cleared, so a "-" is
            ' never underlined.
            If mHari(mPrin_NowNo).inH.indexSyubetu = 0 Then
                ' nSetugou values 0 to 11 are listed one by one. Any other value, negative ones
                ' included, falls to Case Else.
                Select Case mHari(mPrin_NowNo).inH.nSetugou
                    Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                        ' Variable reuse: sMhy/sQhy carry case 1 (the dMhy+/dQhy+ columns) and
                        ' sMhp/sQhp carry case 2 (the dMhy-/dQhy- columns). sMhyK and sMhpK
                        ' already held the short-term capacities and are reused here for the M and
                        ' Q ratios, so the capacity rows must be drawn before this point.
                        sMhy = Format(dMhy1 * 1000, "0.0")
                        ' Case 1 stresses go in the + columns of row 4. Example: dMhy1 = 0.0425
                        ' prints "42.5".
                        sQhy = Format(dQhy1 * 1000, "0.0")

                        sMhp = Format(dMhy2 * 1000, "0.0")
                        ' Case 2 stresses go in the - columns of row 4.
                        sQhp = Format(dQhy2 * 1000, "0.0")

                        ' Only the larger of the two cases is printed. On a tie the second is
                        ' used, which is the same value.
                        If iR.dSMKT1 > iR.dSMKT2 Then
                            ' Example: dSMKT1 = 0.62 and dSMKT2 = 0.58 print "0.62". The M and Q
                            ' ratios are chosen separately, so they may come from different cases.
                            sMhyK = Format(iR.dSMKT1, "0.00")
                        Else
                            sMhyK = Format(iR.dSMKT2, "0.00")
                        End If
                        If iR.dSQKT1 > iR.dSQKT2 Then
                            sMhpK = Format(iR.dSQKT1, "0.00")
                        Else
                            sMhpK = Format(iR.dSQKT2, "0.00")
                        End If

                    Case Else '大梁梁中に設置される場合以外は実施せず
                        ' All six short-term cells become "-".
                        sMhy = "-"
                        sMhp = "-"
                        sQhy = "-"
                        sQhp = "-"
                        sMhyK = "-"
                        sMhpK = "-"
                        fltMhyK1 = 0
                        fltMhyK2 = 0
                        fltQhyK1 = 0
                        fltQhyK2 = 0
                End Select
            Else
                ' The same dashes appear whenever indexSyubetu is not 0, whatever nSetugou holds.
                sMhy = "-"
                sMhp = "-"
                sQhy = "-"
                sQhp = "-"
                sMhyK = "-"
                sMhpK = "-"
                fltMhyK1 = 0
                fltMhyK2 = 0
                fltQhyK1 = 0
                fltQhyK2 = 0
            End If


            ' Row 4 cells in order: dMhy+ at 206.5, dQhy+ at 217.5, dMhy- at 232.5 and dQhy- at
            ' 243.5. Each cell checks its own flag.
            sTemp = sMhy
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(9) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            ' fltMhyK1 was raised when the entered dMhy1 differed from OH_dMhy1.
            If fltMhyK1 = 1 Then
                e.Graphics.DrawString(sTemp, StdFont_td_Under, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))
            Else
                e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))
            End If

            sTemp = sQhy
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(10) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            If fltQhyK1 = 1 Then
                e.Graphics.DrawString(sTemp, StdFont_td_Under, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))
            Else
                e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))
            End If

            sTemp = sMhp
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(12) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            ' The dMhy- column is underlined by fltMhyK2, the case 2 flag.
            If fltMhyK2 = 1 Then
                e.Graphics.DrawString(sTemp, StdFont_td_Under, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))
            Else
                e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))
            End If
            sTemp = sQhp
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(13) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            If fltQhyK2 = 1 Then
                e.Graphics.DrawString(sTemp, StdFont_td_Under, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))
            Else
                e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))
            End If

            ' sMhyK now holds the larger short-term M ratio, or "-", not the capacity drawn
            ' earlier in row 4.
            sTemp = sMhyK
            fltSizeW = 9
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(14) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))

            ' sMhpK carries the Q ratio into the Q検定 column at 262.5.
            sTemp = sMhpK
            fltSizeW = 9
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(15) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 4))

            '④塑性化領域検定結果（終局分）
            If mHari(mPrin_NowNo).inH.indexSyubetu = 0 Then
                ' The ultimate row additionally requires mTeki.nchkNoMp = 0. It reuses sMhl, sQhl,
                ' sMhp, sQhp, sMKT and sQKT, whose long-term values have already been drawn. No
                ' underlining is applied in this row.
                If mTeki.nchkNoMp = 0 Then
                    ' Same nSetugou list as the short-term row, so both rows are filled or blanked
                    ' for the same values.
                    Select Case mHari(mPrin_NowNo).inH.nSetugou
                        Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                            ' Case 1 ultimate stresses reuse sMhl and sQhl and go in the + columns
                            ' of row 6.
                            sMhl = Format(dMhp1 * 1000, "0.0")
                            sQhl = Format(dQhp1 * 1000, "0.0")

                            sMhp = Format(dMhp2 * 1000, "0.0")
                            ' Case 2 ultimate stresses reuse sMhp and sQhp and go in the -
                            ' columns.
                            sQhp = Format(dQhp2 * 1000, "0.0")

                            ' Larger of the two ultimate ratios, with the same tie rule as the
                            ' short-term row.
                            If iR.dEMKT1 > iR.dEMKT2 Then
                                ' Example: dEMKT1 = 0.91 and dEMKT2 = 0.95 print "0.95".
                                sMKT = Format(iR.dEMKT1, "0.00")
                            Else
                                sMKT = Format(iR.dEMKT2, "0.00")
                            End If
                            If iR.dEQKT1 > iR.dEQKT2 Then
                                sQKT = Format(iR.dEQKT1, "0.00")
                            Else
                                sQKT = Format(iR.dEQKT2, "0.00")
                            End If

                        Case Else '大梁梁中に設置される場合以外は実施せず
                            ' All six ultimate cells become "-".
                            sMhl = "-"
                            sMhp = "-"
                            sQhl = "-"
                            sQhp = "-"
                            sMKT = "-"
                            sQKT = "-"
                    End Select
                Else
                    ' Dashes also appear when nchkNoMp is not 0, even for a listed nSetugou.
                    sMhl = "-"
                    sMhp = "-"
                    sQhl = "-"
                    sQhp = "-"
                    sMKT = "-"
                    sQKT = "-"
                End If
            Else
                ' And when indexSyubetu is not 0, regardless of the other two settings.
                sMhl = "-"
                sMhp = "-"
                sQhl = "-"
                sQhp = "-"
                sMKT = "-"
                sQKT = "-"
            End If

            ' Row 6 uses the same four stress column positions as row 4, drawn in the plain font.
            sTemp = sMhl
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(9) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            sTemp = sQhl
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(10) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            sTemp = sMhp
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(12) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            sTemp = sQhp
            fltSizeW = 11
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(13) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            ' The ultimate ratios go in row 6, centred at 253.5 and 262.5.
            sTemp = sMKT
            fltSizeW = 9
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(14) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            sTemp = sQKT
            fltSizeW = 9
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(15) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + (tRowPitch * 6))

            '判定
            sTemp = iR.J13_L_NG
            ' Verdicts follow the same colour rule as the check cells ("OK" and "-" black,
            ' anything else red) and sit at the middle of their band.
            fltSizeW = 10
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(16) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            ' ret holds the same text as sTemp, so testing ret decides the colour of the text that
            ' is drawn.
            ret = sTemp
            Select Case ret
                Case "OK", "-"
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + tRowPitch * 1.5)
                Case Else
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Red, fltPosX, fltLms_U + tRowPitch * 1.5)
            End Select

            ' The short-term verdict is centred at 272 and lowered by 3.5 pitches, into the middle
            ' of rows 3 and 4.
            sTemp = iR.J14_S_NG
            fltSizeW = 10
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(16) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            ret = sTemp
            Select Case ret
                Case "OK", "-"
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + tRowPitch * 3.5)
                Case Else
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Red, fltPosX, fltLms_U + tRowPitch * 3.5)
            End Select

            ' The ultimate verdict goes 5.5 pitches down, into the middle of rows 5 and 6.
            sTemp = iR.J15_U_NG
            fltSizeW = 10
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(16) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            ret = sTemp
            Select Case ret
                Case "OK", "-"
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Black, fltPosX, fltLms_U + tRowPitch * 5.5)
                Case Else
                    e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Red, fltPosX, fltLms_U + tRowPitch * 5.5)
            End Select


            '孔位置

            sTemp = "〇"
            ' Coloured marker symbols go in the 4-wide cells: a green 〇 in the long-term row, a
            ' red ■ and ● in the short-term row, and a blue ■ and ● in the ultimate row. They are
            ' drawn only in this branch.
            fltSizeW = 4
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            ' 〇 is centred at 197 + 2 = 199, inside the row-2 cell fenced by the rule at 201.
            fltPosX = x0 + Pmm(wAryWK(8) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Green, fltPosX, fltLms_U + (tRowPitch * 2))

            sTemp = "■"
            fltSizeW = 4
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(8) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            ' A red ■ goes at 199 in row 4, fenced by the row-4 rule at 201.
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Red, fltPosX, fltLms_U + (tRowPitch * 4))

            sTemp = "●"
            fltSizeW = 4
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            ' The ● is centred at 223 + 2 = 225, between the rules at 223 and 227.
            fltPosX = x0 + Pmm(wAryWK(11) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Red, fltPosX, fltLms_U + (tRowPitch * 4))

            sTemp = "■"
            fltSizeW = 4
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(8) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            ' The blue pair in row 6 uses the same two positions as the red pair.
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Blue, fltPosX, fltLms_U + (tRowPitch * 6))

            sTemp = "●"
            fltSizeW = 4
            ftlTemp = e.Graphics.MeasureString(sTemp, StdFont_td, 1000, sFMT)
            fltPosX = x0 + Pmm(wAryWK(11) + (fltSizeW / 2)) - (ftlTemp.Width / 2)
            e.Graphics.DrawString(sTemp, StdFont_td, Brushes.Blue, fltPosX, fltLms_U + (tRowPitch * 6))
        End If


        ' The frame starts at the block origin.
        fltPosX = x0
        fltPosY = y0
        ' Here fltWidth and fltHeight are sizes for DrawRectangle, not edge coordinates: Pmm(277)
        ' wide and 12 rows high. The frame is drawn last, so it lies over the ends of all inner
        ' rules.
        fltWidth = Pmm(wAryWK(17))
        fltHeight = (tRowPitch * 12)
        ' The p2 frame encloses the full 277 units by 12 rows, including the empty area below the
        ' table on the right.
        e.Graphics.DrawRectangle(p2, fltPosX, fltPosY, fltWidth, fltHeight)


        ' The fonts and the StringFormat are created on every call and released here, so nothing
        ' drawn after this point may use them.
        StdFont08.Dispose()
        ' Each Dispose releases a font created at the top of this call, so each call frees what it
        ' made.
        StdFont_Small.Dispose()
        StdFont_td.Dispose()
        StdFont_td_Under.Dispose()
        StdFont_Small2.Dispose()
        ' The StringFormat is released last, after its only use in MeasureString.
        sFMT.Dispose()
    End Sub
End Class
