' Draws onto a print page a scaled elevation of the record mHari(n): two vertical end lines, an
' end shape on each side chosen by fLSetuType and fRSetuType, top and bottom edge lines, rows of
' dimension lines with values, and one circle with labels for each mHari(n).mRing entry. A red
' zone section can follow, with red boundaries and an optional pair of 100 offset marks. Draw_Hari
' reads the shared records mHari, mKankyou, mTeki, mMuhokyou and mPrintList. It refills mRyo.n and
' mRyo.mR and reads them back later in the same call. Rotated text is done in two stages: the
' first pass stores page positions in xArray, yArray, ix and iy, and after RotateAt with -90 the
' labels are drawn at swapped coordinates before the transform is reset. Every pen, font and the
' StringFormat is created at the start and disposed at the end.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "帳票"

#Region "テキスト"
    ''' <summary>
    ''' All drawing stays inside the box given by tLeft, tTop, tWidth and tHeight. tCMz is page
    ''' units per base length unit, so a value v in base units spans v*tCMz. Fields of inH such as
    ''' iLS, iLL1, iL3 and iL5 are divided by 1000 before that scaling. D, tf, tw, B, Lsosei and the
    ''' ring fields E, Lh and d are scaled directly and multiplied by 1000 only to form labels.
    ''' nKentouType is used only in the test that decides whether the red section is drawn.
    ''' </summary>
    Public Sub Draw_Hari(ByVal n As Short, _
                         ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                         ByVal tLeft As Single, _
                         ByVal tTop As Single, _
                         ByVal tWidth As Single, _
                         ByVal tHeight As Single, _
                         ByVal tCMz As Double, _
                         ByVal nKentouType As Short)

        Dim Yrng4 As Single
        Dim Xrn1, Xrn2, Yrn1, Yrn2, YrnBtm, YrnTop As Single
        ' fm is used only for the zone numerals, fMru for the overall length and depth values, and
        ' fs for every other label.
        Dim fm As New Font("MS UI Gothic", 8)
        Dim fMru As New Font("MS UI Gothic", 7)
        Dim fs As New Font("MS UI Gothic", 6)
        Dim i, j As Short
        Dim Xrn1_Flg, Xrn2_Flg As Single
        Dim penR, penR_05, penR_025, penRB, penRB_10, penRBBw, penRBBw_05, penRB50 As Pen
        Dim rw, rs As Short
        Dim xw, yw As Single
        Dim ix() As Single
        Dim iy() As Single
        Dim xArray() As Single
        Dim yArray() As Single
        Dim xr, yr, Yrn0 As Single
        Dim mu_sum, sK, sW As Double

        ' cnvsStr is passed only to MeasureString, with a 1000 width limit. The DrawString calls
        ' use their default format, so each text box is measured and then placed by its top-left
        ' corner.
        Dim cnvsStr As System.Drawing.StringFormat
        cnvsStr = New System.Drawing.StringFormat
        Dim str_temp As String
        Dim sz As SizeF
        Dim sDraw As String

        Dim k, XM, Hkijyun, w2 As Single
        Dim k1, D_sum As Double
        Dim xti, yti, w1, r4, SL1_sum, SL2_sum As Single
        Dim Yrn1m_Db_Label, Yrn1Beki3, Yrn1m_LS5, Yrn1m_LS6 As Single
        Dim Yrn1_Dim3, Yrn1m_LS1, Yrn1m_LS2, Yrn1m_LS3, Yrn1_Dim8 As Single
        Dim hei, wid As Single

        ' k is a length unit that grows linearly with tWidth, used for offsets that do not follow
        ' tCMz. For example, tWidth = 1000 gives 1000 / 20.2 / 1090 * 801, about 36.4 page units.
        k = tWidth / 20.2 / (1176 - 86) * 801

        ' Every black or red dot is FillEllipse at (xr - Hkijyun, yr - Hkijyun) with size XM =
        ' 2*Hkijyun, so it is centred exactly on (xr, yr).
        Hkijyun = Pmm(0.25)

        XM = Hkijyun * 2

        ' 線の太さ
        penR = New Pen(Color.Black, 0.75)
        penR_05 = New Pen(Color.Black, 0.5)
        penR_025 = New Pen(Color.Black, 0.25)
        penRB = New Pen(Color.Black, 0.5)
        ' GDI+ reads DashPattern entries as multiples of the pen width. At width 0.5, {60, 3, 3,
        ' 3} gives a 30-unit dash, a 1.5 gap, a 1.5 dot and a 1.5 gap.
        penRB.DashStyle = DashStyle.Custom

        Dim Xrng, Xrng1, Xrng2, Xrng3, Xrng4, Yrng1, Yrng2, Yrng3, Yrn5_0, Yrn5_1 As Single

        penRB.DashPattern = New Single() {60, 3, 3, 3}
        penRB_10 = New Pen(Color.Black, 0.5)
        penRB_10.DashStyle = DashStyle.Custom
        ' penRB_10 draws short even dashes, 1.5 on and 1.5 off at width 0.5, for every end-shape
        ' outline.
        penRB_10.DashPattern = New Single() {3, 3}
        ' The three red pens are used only in the zone section and the 100 marks: solid penRBBw,
        ' penRBBw_05 with 2 on and 2 off at width 0.4, and penRB50 with 4 on and 2 off.
        penRBBw = New Pen(Color.Red, 0.4)
        penRBBw_05 = New Pen(Color.Red, 0.4)
        penRBBw_05.DashStyle = DashStyle.Custom
        penRBBw_05.DashPattern = New Single() {5, 5}
        penRB50 = New Pen(Color.Red, 0.4)
        penRB50.DashStyle = DashStyle.Custom
        penRB50.DashPattern = New Single() {10, 5}

        ' Get_SetuType receives nSetugou together with both end-type fields. It runs before any
        ' code below reads fLSetuType or fRSetuType.
        Call Get_SetuType(mHari(n).inH.nSetugou, mHari(n).inH.fLSetuType, mHari(n).inH.fRSetuType)

        ' The span iLS is centred in the box and then shifted right by Pmm(2.5). For example,
        ' tLeft = 0, tWidth = 800, iLS = 6000 and tCMz = 100 put the end lines at 100 and 700,
        ' each plus Pmm(2.5).
        Xrn1 = tLeft + tWidth / 2 - mHari(n).inH.iLS / 1000 / 2 * tCMz + Pmm(2.5)
        Xrn2 = tLeft + tWidth / 2 + mHari(n).inH.iLS / 1000 / 2 * tCMz + Pmm(2.5)

        ' Yrn1 is the top edge, set Pmm(30) below tTop so the label rows above have room. The
        ' depth D sets the bottom edge; D = 0.6 with tCMz = 100 puts Yrn2 60 units lower.
        Yrn1 = tTop + Pmm(30)
        Yrn2 = Yrn1 + mHari(n).D * tCMz

        ' The dash-dot end lines reach Pmm(25) above the top edge and Pmm(15) below the bottom
        ' edge.
        Yrng1 = Yrn1 - Pmm(25)
        Yrng2 = Yrn2 + Pmm(15)

        e.Graphics.DrawLine(penRB, Xrn1, Yrng1, Xrn1, Yrng2)    ' Line ( 左右)
        e.Graphics.DrawLine(penRB, Xrn2, Yrng1, Xrn2, Yrng2)    ' Line ( 左右)

        '頂部丸
        yw = Yrng1
        rw = CShort(Pmm(3))
        rs = CShort(Pmm(1.5))
        xw = Xrn1
        ' The box starts 2*rs above the line's top end, so the circle sits on that end with its
        ' lowest point at yw. CShort rounds both sizes separately, so rw and 2*rs can differ by
        ' one unit.
        e.Graphics.DrawEllipse(penR, xw - rs, yw - rs * 2, CSng(rw), CSng(rw))
        xw = Xrn2
        e.Graphics.DrawEllipse(penR, xw - rs, yw - rs * 2, CSng(rw), CSng(rw))

        ' YrnTop and YrnBtm lie 0.8k outside the edges. Types 0 and 3 run their band lines between
        ' them and draw their wavy cross marks at those heights.
        YrnTop = Yrn1 - 0.8 * k
        YrnBtm = Yrn2 + 0.8 * k

        ' Left end shape. Types 0 and 3 draw a band of width iLL1 with wavy marks and thin boxes
        ' at both edges, types 1 and 2 outline a flanged section, and type 4 draws one solid line.
        ' Any other value draws nothing on this side.
        Select Case mHari(n).inH.fLSetuType
            Case 0
                Xrng1 = Xrn1 - mHari(n).inH.iLL1 / 1000 / 2 * tCMz
                Xrng2 = Xrn1 + mHari(n).inH.iLL1 / 1000 / 2 * tCMz
                e.Graphics.DrawLine(penRB_10, Xrng1, YrnTop, Xrng1, YrnBtm)
                e.Graphics.DrawLine(penRB_10, Xrng2, YrnTop, Xrng2, YrnBtm)
                ' The arcs are skipped when iLL1 is not positive, because r4 would be zero or
                ' negative and the arc boxes empty or inverted.
                If mHari(n).inH.iLL1 > 0 Then
                    r4 = mHari(n).inH.iLL1 / 1000 / 2 * tCMz
                    ' Each arc is 90 degrees of a circle whose box size w1 = r4*sqrt(2), giving
                    ' radius r4/sqrt(2) and a chord of exactly r4. With iLL1 = 400 and tCMz = 100:
                    ' r4 = 20, w1 ≈ 28.28 and the box offset (w1 - r4)/2 ≈ 4.14.
                    w1 = r4 * Math.Sqrt(2)
                    w2 = w1
                    Xrng3 = Xrng1 - (w1 - r4) / 2
                    Yrng3 = YrnTop - (w1 - r4) / 2
                    ' Angles 225 to 315 trace the upper part of the circle. With the offsets
                    ' above, the ends land at (Xrng1, YrnTop) and (Xrng1 + r4, YrnTop), bulging
                    ' about 4.14 above YrnTop in the example.
                    e.Graphics.DrawArc(penRB_10, Xrng3, Yrng3, w1, w2, 225, 90)
                    Yrng4 = YrnBtm - (w1 - r4) / 2
                    e.Graphics.DrawArc(penRB_10, Xrng3, Yrng4, w1, w2, 225, 90)
                    Xrng4 = (Xrng1 + Xrng2) / 2 - (w1 - r4) / 2
                    Yrng3 = YrnTop - ((w1 - r4) / 2 + r4)
                    ' The negative sweep from 135 to 45 traces the lower part. Its ends are the
                    ' band midpoint and Xrng2 on the same height, so the two arcs form one
                    ' S-shaped wave across the band.
                    e.Graphics.DrawArc(penRB_10, Xrng4, Yrng3, w1, w2, 135, -90)
                    Yrng4 = YrnBtm - ((w1 - r4) / 2 + r4)
                    e.Graphics.DrawArc(penRB_10, Xrng4, Yrng4, w1, w2, 135, -90)
                End If
                ' The boxes span iLL1 plus iL7 on each side, centred on Xrn1, and are tf + 0.02
                ' tall. For example, iLL1 = 400 and iL7 = 100 give 600/1000*tCMz wide, starting
                ' 0.3*tCMz left of Xrn1.
                Xrng1 = Xrn1 - (mHari(n).inH.iLL1 / 2 + mHari(n).inH.iL7) / 1000 * tCMz
                Yrng1 = Yrn1
                w1 = (mHari(n).inH.iLL1 + mHari(n).inH.iL7 * 2) / 1000 * tCMz
                w2 = (mHari(n).tf + 0.02) * tCMz
                e.Graphics.DrawRectangle(penRB_10, Xrng1, Yrng1, w1, w2)
                ' The bottom box is placed so that its lower side lies on Yrn2, mirroring the top
                ' box hanging from Yrn1.
                Yrng1 = Yrn2 - w2
                e.Graphics.DrawRectangle(penRB_10, Xrng1, Yrng1, w1, w2)
                Yrng1 = Yrn1
                Yrng2 = Yrn2
                ' A thin line through the full depth marks the inner edge of the iLL1 band, Xrng2,
                ' which still holds Xrn1 + half of iLL1.
                Xrng3 = Xrng2
                e.Graphics.DrawLine(penR_05, Xrng3, Yrng1, Xrng3, Yrng2)

            Case 3
                Xrng1 = Xrn1 - mHari(n).inH.iLL1 / 1000 / 2 * tCMz
                Xrng2 = Xrn1 + mHari(n).inH.iLL1 / 1000 / 2 * tCMz
                e.Graphics.DrawLine(penRB_10, Xrng1, YrnTop, Xrng1, YrnBtm)
                e.Graphics.DrawLine(penRB_10, Xrng2, YrnTop, Xrng2, YrnBtm)
                If mHari(n).inH.iLL1 > 0 Then
                    r4 = mHari(n).inH.iLL1 / 1000 / 2 * tCMz
                    w1 = r4 * Math.Sqrt(2)
                    w2 = w1
                    Xrng3 = Xrng1 - (w1 - r4) / 2
                    Yrng3 = YrnTop - (w1 - r4) / 2
                    e.Graphics.DrawArc(penRB_10, Xrng3, Yrng3, w1, w2, 225, 90)
                    Yrng4 = YrnBtm - (w1 - r4) / 2
                    e.Graphics.DrawArc(penRB_10, Xrng3, Yrng4, w1, w2, 225, 90)
                    Xrng4 = (Xrng1 + Xrng2) / 2 - (w1 - r4) / 2
                    Yrng3 = YrnTop - ((w1 - r4) / 2 + r4)
                    e.Graphics.DrawArc(penRB_10, Xrng4, Yrng3, w1, w2, 135, -90)
                    Yrng4 = YrnBtm - ((w1 - r4) / 2 + r4)
                    e.Graphics.DrawArc(penRB_10, Xrng4, Yrng4, w1, w2, 135, -90)
                End If
                ' Type 3 repeats type 0 except that the boxes are only iLL1 wide, with no iL7
                ' margin.
                Xrng1 = Xrn1 - mHari(n).inH.iLL1 / 2 / 1000 * tCMz
                Yrng1 = Yrn1
                w1 = mHari(n).inH.iLL1 / 1000 * tCMz
                w2 = (mHari(n).tf + 0.02) * tCMz
                e.Graphics.DrawRectangle(penRB_10, Xrng1, Yrng1, w1, w2)
                Yrng1 = Yrn2 - w2
                e.Graphics.DrawRectangle(penRB_10, Xrng1, Yrng1, w1, w2)
                Yrng1 = Yrn1
                Yrng2 = Yrn2
                Xrng3 = Xrng2 + 0.01 * tCMz
                e.Graphics.DrawLine(penR_05, Xrng3, Yrng1, Xrng3, Yrng2)

            Case 1
                Yrng1 = Yrn1
                Yrng2 = Yrn2
                ' Type 1 is an outline of a flanged section iLL1 wide: flange bands of thickness
                ' tf at top and bottom, joined by a web of width tw centred on Xrn1.
                Yrng3 = Yrn1 + mHari(n).tf * tCMz
                Yrng4 = Yrn2 - mHari(n).tf * tCMz
                Xrng1 = Xrn1 - mHari(n).inH.iLL1 / 1000 / 2 * tCMz
                Xrng2 = Xrn1 + mHari(n).inH.iLL1 / 1000 / 2 * tCMz
                Xrng3 = Xrn1 - mHari(n).tw / 2 * tCMz
                Xrng4 = Xrn1 + mHari(n).tw / 2 * tCMz
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng1, Xrng2, Yrng1)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng2, Xrng2, Yrng2)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng1, Xrng1, Yrng3)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng4, Xrng1, Yrng2)
                e.Graphics.DrawLine(penRB_10, Xrng2, Yrng1, Xrng2, Yrng3)
                e.Graphics.DrawLine(penRB_10, Xrng2, Yrng4, Xrng2, Yrng2)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng3, Xrng3, Yrng3)
                e.Graphics.DrawLine(penRB_10, Xrng2, Yrng3, Xrng4, Yrng3)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng4, Xrng3, Yrng4)
                e.Graphics.DrawLine(penRB_10, Xrng2, Yrng4, Xrng4, Yrng4)
                e.Graphics.DrawLine(penRB_10, Xrng3, Yrng3, Xrng3, Yrng4)
                e.Graphics.DrawLine(penRB_10, Xrng4, Yrng3, Xrng4, Yrng4)
                ' This extra line covers the left outer edge between the flange bands, so that
                ' edge runs unbroken over the full depth. The right-end type 1 does the same at
                ' Xrng2.
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng3, Xrng1, Yrng4)

            Case 2
                Yrng1 = Yrn1
                ' Type 2 extends the bottom by 20 percent of the drawn depth; a 60-unit depth puts
                ' Yrng2 12 units below Yrn2. The bands here are tf + 0.02 thick.
                Yrng2 = Yrn2 + (Yrn2 - Yrn1) * 0.2
                Yrng3 = Yrn1 + (mHari(n).tf + 0.02) * tCMz
                Yrng4 = Yrng2 - (mHari(n).tf + 0.02) * tCMz
                ' With mKankyou.nchkPinHari = 1 the width comes from iLL1 (thousandths); otherwise
                ' it comes from B (base units).
                If mKankyou.nchkPinHari = 1 Then
                    Xrng1 = Xrn1 - mHari(n).inH.iLL1 / 1000 / 2 * tCMz
                    Xrng2 = Xrn1 + mHari(n).inH.iLL1 / 1000 / 2 * tCMz
                Else
                    Xrng1 = Xrn1 - mHari(n).B / 2 * tCMz
                    Xrng2 = Xrn1 + mHari(n).B / 2 * tCMz
                End If
                ' The web of type 2 is drawn 0.005 base units wider on each side than tw.
                Xrng3 = Xrn1 - (mHari(n).tw / 2 + 0.005) * tCMz
                Xrng4 = Xrn1 + (mHari(n).tw / 2 + 0.005) * tCMz
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng1, Xrng2, Yrng1)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng2, Xrng2, Yrng2)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng1, Xrng1, Yrng3)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng4, Xrng1, Yrng2)
                e.Graphics.DrawLine(penRB_10, Xrng2, Yrng1, Xrng2, Yrng3)
                e.Graphics.DrawLine(penRB_10, Xrng2, Yrng4, Xrng2, Yrng2)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng3, Xrng3, Yrng3)
                e.Graphics.DrawLine(penRB_10, Xrng2, Yrng3, Xrng4, Yrng3)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng4, Xrng3, Yrng4)
                e.Graphics.DrawLine(penRB_10, Xrng2, Yrng4, Xrng4, Yrng4)
                e.Graphics.DrawLine(penRB_10, Xrng3, Yrng3, Xrng3, Yrng4)
                e.Graphics.DrawLine(penRB_10, Xrng4, Yrng3, Xrng4, Yrng4)
                Yrng1 = Yrn1
                Yrng2 = Yrn2
                Xrng3 = Xrng2 + 0.01 * tCMz
                e.Graphics.DrawLine(penR_05, Xrng3, Yrng1, Xrng3, Yrng2)

            ' Type 4 draws only a solid line on the left end line over the section depth.
            Case 4
                Yrng1 = Yrn1
                Yrng2 = Yrn2
                Xrng1 = Xrn1
                e.Graphics.DrawLine(penR, Xrng1, Yrng1, Xrng1, Yrng2)
        End Select

        ' Right end shape, mirroring the left one with iLL2, iL8 and Xrn2. Here the thin depth
        ' line goes on the left (inner) band edge.
        Select Case mHari(n).inH.fRSetuType
            Case 0
                Xrng1 = Xrn2 - mHari(n).inH.iLL2 / 1000 / 2 * tCMz
                Xrng2 = Xrn2 + mHari(n).inH.iLL2 / 1000 / 2 * tCMz
                e.Graphics.DrawLine(penRB_10, Xrng1, YrnTop, Xrng1, YrnBtm)
                e.Graphics.DrawLine(penRB_10, Xrng2, YrnTop, Xrng2, YrnBtm)
                If mHari(n).inH.iLL2 > 0 Then
                    r4 = mHari(n).inH.iLL2 / 1000 / 2 * tCMz
                    w1 = r4 * Math.Sqrt(2)
                    w2 = w1
                    Xrng3 = Xrng1 - (w1 - r4) / 2
                    Yrng3 = YrnTop - (w1 - r4) / 2
                    e.Graphics.DrawArc(penRB_10, Xrng3, Yrng3, w1, w2, 225, 90)
                    Yrng4 = YrnBtm - (w1 - r4) / 2
                    e.Graphics.DrawArc(penRB_10, Xrng3, Yrng4, w1, w2, 225, 90)
                    Xrng4 = (Xrng1 + Xrng2) / 2 - (w1 - r4) / 2
                    Yrng3 = YrnTop - ((w1 - r4) / 2 + r4)
                    e.Graphics.DrawArc(penRB_10, Xrng4, Yrng3, w1, w2, 135, -90)
                    Yrng4 = YrnBtm - ((w1 - r4) / 2 + r4)
                    e.Graphics.DrawArc(penRB_10, Xrng4, Yrng4, w1, w2, 135, -90)
                End If
                Xrng1 = Xrn2 - (mHari(n).inH.iLL2 / 2 + mHari(n).inH.iL8) / 1000 * tCMz
                Yrng1 = Yrn1
                w1 = (mHari(n).inH.iLL2 + mHari(n).inH.iL8 * 2) / 1000 * tCMz
                w2 = (mHari(n).tf + 0.02) * tCMz
                e.Graphics.DrawRectangle(penRB_10, Xrng1, Yrng1, w1, w2)
                Yrng1 = Yrn2 - w2
                e.Graphics.DrawRectangle(penRB_10, Xrng1, Yrng1, w1, w2)
                Yrng1 = Yrn1
                Yrng2 = Yrn2
                Xrng4 = Xrn2 - mHari(n).inH.iLL2 / 1000 / 2 * tCMz
                ' Xrng4 is recomputed because Xrng1 now holds the left edge of the wider iL8 box,
                ' not the band edge.
                e.Graphics.DrawLine(penR_05, Xrng4, Yrng1, Xrng4, Yrng2)

            Case 3
                Xrng1 = Xrn2 - mHari(n).inH.iLL2 / 1000 / 2 * tCMz
                Xrng2 = Xrn2 + mHari(n).inH.iLL2 / 1000 / 2 * tCMz
                e.Graphics.DrawLine(penRB_10, Xrng1, YrnTop, Xrng1, YrnBtm)
                e.Graphics.DrawLine(penRB_10, Xrng2, YrnTop, Xrng2, YrnBtm)
                If mHari(n).inH.iLL2 > 0 Then
                    r4 = mHari(n).inH.iLL2 / 1000 / 2 * tCMz
                    w1 = r4 * Math.Sqrt(2)
                    w2 = w1
                    Xrng3 = Xrng1 - (w1 - r4) / 2
                    Yrng3 = YrnTop - (w1 - r4) / 2
                    e.Graphics.DrawArc(penRB_10, Xrng3, Yrng3, w1, w2, 225, 90)
                    Yrng4 = YrnBtm - (w1 - r4) / 2
                    e.Graphics.DrawArc(penRB_10, Xrng3, Yrng4, w1, w2, 225, 90)
                    Xrng4 = (Xrng1 + Xrng2) / 2 - (w1 - r4) / 2
                    Yrng3 = YrnTop - ((w1 - r4) / 2 + r4)
                    e.Graphics.DrawArc(penRB_10, Xrng4, Yrng3, w1, w2, 135, -90)
                    Yrng4 = YrnBtm - ((w1 - r4) / 2 + r4)
                    e.Graphics.DrawArc(penRB_10, Xrng4, Yrng4, w1, w2, 135, -90)
                End If
                Xrng1 = Xrn2 - mHari(n).inH.iLL2 / 2 / 1000 * tCMz
                Yrng1 = Yrn1
                w1 = mHari(n).inH.iLL2 / 1000 * tCMz
                w2 = (mHari(n).tf + 0.02) * tCMz
                e.Graphics.DrawRectangle(penRB_10, Xrng1, Yrng1, w1, w2)
                Yrng1 = Yrn2 - w2
                e.Graphics.DrawRectangle(penRB_10, Xrng1, Yrng1, w1, w2)
                Yrng1 = Yrn1
                Yrng2 = Yrn2
                ' Here Xrng1 is the left band edge Xrn2 - iLL2/2, because the type 3 box is
                ' exactly iLL2 wide.
                Xrng4 = Xrng1 - 0.01 * tCMz
                e.Graphics.DrawLine(penR_05, Xrng4, Yrng1, Xrng4, Yrng2)

            Case 1
                Yrng1 = Yrn1
                Yrng2 = Yrn2
                Yrng3 = Yrn1 + mHari(n).tf * tCMz
                Yrng4 = Yrn2 - mHari(n).tf * tCMz
                Xrng1 = Xrn2 - mHari(n).inH.iLL2 / 1000 / 2 * tCMz
                Xrng2 = Xrn2 + mHari(n).inH.iLL2 / 1000 / 2 * tCMz
                Xrng3 = Xrn2 - mHari(n).tw / 2 * tCMz
                Xrng4 = Xrn2 + mHari(n).tw / 2 * tCMz
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng1, Xrng2, Yrng1)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng2, Xrng2, Yrng2)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng1, Xrng1, Yrng3)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng4, Xrng1, Yrng2)
                e.Graphics.DrawLine(penRB_10, Xrng2, Yrng1, Xrng2, Yrng3)
                e.Graphics.DrawLine(penRB_10, Xrng2, Yrng4, Xrng2, Yrng2)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng3, Xrng3, Yrng3)
                e.Graphics.DrawLine(penRB_10, Xrng2, Yrng3, Xrng4, Yrng3)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng4, Xrng3, Yrng4)
                e.Graphics.DrawLine(penRB_10, Xrng2, Yrng4, Xrng4, Yrng4)
                e.Graphics.DrawLine(penRB_10, Xrng3, Yrng3, Xrng3, Yrng4)
                e.Graphics.DrawLine(penRB_10, Xrng4, Yrng3, Xrng4, Yrng4)
                ' Mirrors the left type 1 closing line, this time on the right outer edge.
                e.Graphics.DrawLine(penRB_10, Xrng2, Yrng3, Xrng2, Yrng4)

            Case 2
                Yrng1 = Yrn1
                Yrng2 = Yrn2 + (Yrn2 - Yrn1) * 0.2
                Yrng3 = Yrn1 + (mHari(n).tf + 0.02) * tCMz
                Yrng4 = Yrng2 - (mHari(n).tf + 0.02) * tCMz
                If mKankyou.nchkPinHari = 1 Then
                    Xrng1 = Xrn2 - mHari(n).inH.iLL2 / 1000 / 2 * tCMz
                    Xrng2 = Xrn2 + mHari(n).inH.iLL2 / 1000 / 2 * tCMz
                Else
                    Xrng1 = Xrn2 - mHari(n).B / 2 * tCMz
                    Xrng2 = Xrn2 + mHari(n).B / 2 * tCMz
                End If
                Xrng3 = Xrn2 - (mHari(n).tw / 2 + 0.005) * tCMz
                Xrng4 = Xrn2 + (mHari(n).tw / 2 + 0.005) * tCMz
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng1, Xrng2, Yrng1)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng2, Xrng2, Yrng2)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng1, Xrng1, Yrng3)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng4, Xrng1, Yrng2)
                e.Graphics.DrawLine(penRB_10, Xrng2, Yrng1, Xrng2, Yrng3)
                e.Graphics.DrawLine(penRB_10, Xrng2, Yrng4, Xrng2, Yrng2)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng3, Xrng3, Yrng3)
                e.Graphics.DrawLine(penRB_10, Xrng2, Yrng3, Xrng4, Yrng3)
                e.Graphics.DrawLine(penRB_10, Xrng1, Yrng4, Xrng3, Yrng4)
                e.Graphics.DrawLine(penRB_10, Xrng2, Yrng4, Xrng4, Yrng4)
                e.Graphics.DrawLine(penRB_10, Xrng3, Yrng3, Xrng3, Yrng4)
                e.Graphics.DrawLine(penRB_10, Xrng4, Yrng3, Xrng4, Yrng4)
                Yrng1 = Yrn1
                Yrng2 = Yrn2
                Xrng3 = Xrng1 - 0.01 * tCMz
                e.Graphics.DrawLine(penR_05, Xrng3, Yrng1, Xrng3, Yrng2)

            Case 4
                Yrng1 = Yrn1
                Yrng2 = Yrn2
                Xrng2 = Xrn2
                e.Graphics.DrawLine(penR, Xrng2, Yrng1, Xrng2, Yrng2)
        End Select

        ' Start x of the top and bottom edge lines, chosen from the left type: Xrn1 for type 4,
        ' and just past the band or box for types 2 and 3. Case Else covers 0, 1 and any other
        ' value and starts past iLL1/2 + iL7; with iLL1 = 400 and iL7 = 100 that is Xrn1 +
        ' 0.3*tCMz.
        Select Case mHari(n).inH.fLSetuType
            Case 4
                Xrng1 = Xrn1
            Case 2
                If mKankyou.nchkPinHari = 1 Then
                    Xrng1 = Xrn1 + (mHari(n).inH.iLL1 / 1000 / 2 + 0.01) * tCMz
                Else
                    Xrng1 = Xrn1 + (mHari(n).B / 2 + 0.01) * tCMz
                End If
            Case 3
                Xrng1 = Xrn1 + (mHari(n).inH.iLL1 / 1000 / 2 + 0.01) * tCMz
            Case Else
                Xrng1 = Xrn1 + (mHari(n).inH.iLL1 / 2 + mHari(n).inH.iL7) / 1000 * tCMz
        End Select

        ' End x of the edge lines, mirrored from the right type using iLL2, B and iL8.
        Select Case mHari(n).inH.fRSetuType
            Case 4
                Xrng2 = Xrn2
            Case 2
                If mKankyou.nchkPinHari = 1 Then
                    Xrng2 = Xrn2 - (mHari(n).inH.iLL2 / 1000 / 2 + 0.01) * tCMz
                Else
                    Xrng2 = Xrn2 - (mHari(n).B / 2 + 0.01) * tCMz
                End If
            Case 3
                Xrng2 = Xrn2 - (mHari(n).inH.iLL2 / 1000 / 2 + 0.01) * tCMz
            Case Else
                Xrng2 = Xrn2 - (mHari(n).inH.iLL2 / 2 + mHari(n).inH.iL8) / 1000 * tCMz
        End Select

        'フランジ
        Yrng1 = Yrn1
        ' The outer edge is drawn with the heavier pen and a thinner line tf inside it, at both
        ' top and bottom.
        Yrng2 = Yrn1 + mHari(n).tf * tCMz
        e.Graphics.DrawLine(penR, Xrng1, Yrng1, Xrng2, Yrng1)
        e.Graphics.DrawLine(penR_05, Xrng1, Yrng2, Xrng2, Yrng2)
        Yrng1 = Yrn2
        Yrng2 = Yrn2 - mHari(n).tf * tCMz
        e.Graphics.DrawLine(penR, Xrng1, Yrng1, Xrng2, Yrng1)
        e.Graphics.DrawLine(penR_05, Xrng1, Yrng2, Xrng2, Yrng2)

        ' The edge-line extents are kept here because Xrng1 and Xrng2 are reused at once. The 100
        ' marks near the end draw between these saved values.
        Xrn1_Flg = Xrng1
        Xrn2_Flg = Xrng2

        Xrng1 = Xrn1
        Xrng2 = Xrn2

        ' The overall span dimension sits Pmm(17.5) above the top edge, with dots on both end
        ' lines and iLS centred above it in fMru.
        Yrn1m_Db_Label = Yrn1 - Pmm(17.5)

        e.Graphics.DrawLine(penR_025, Xrng1, Yrn1m_Db_Label, Xrng2, Yrn1m_Db_Label)
        xr = Xrng1
        yr = Yrn1m_Db_Label
        e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
        xr = Xrng2
        yr = Yrn1m_Db_Label
        e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)

        ' The "#,###.#" format adds thousands separators and at most one decimal, dropping the
        ' point for whole values: 6000 gives "6,000" and 1234.56 gives "1,234.6".
        str_temp = Format(mHari(n).inH.iLS, "#,###.#")
        sz = e.Graphics.MeasureString(str_temp, fMru, 1000, cnvsStr)
        xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
        yti = Yrn1m_Db_Label - sz.Height
        e.Graphics.DrawString(str_temp, fMru, Brushes.Black, xti, yti)

        ' LS5 (Pmm(14) above) is the joint dimension row, and its end tick drops to LS6 (Pmm(8)
        ' above). LS6 is also where the red zone boundaries switch from solid to dashed.
        Yrn1m_LS5 = Yrn1 - Pmm(14)
        Yrn1m_LS6 = Yrn1 - Pmm(8)

        '継手位置
        Select Case mHari(n).inH.fLSetuType
            ' The left joint distance is drawn only for end types 0 and 1 when iL5 is positive. It
            ' is measured from Xrn1, with the value above the line and the caption below it.
            Case 0, 1
                If mHari(n).inH.iL5 > 0 Then
                    Xrng1 = Xrn1
                    Xrng2 = Xrn1 + mHari(n).inH.iL5 / 1000 * tCMz
                    e.Graphics.DrawLine(penR_025, Xrng1, Yrn1m_LS5, Xrng2, Yrn1m_LS5)               'L
                    e.Graphics.DrawLine(penR_025, Xrng2, Yrn1m_LS5, Xrng2, Yrn1m_LS6)               'L

                    xr = Xrng1
                    yr = Yrn1m_LS5
                    e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
                    xr = Xrng2
                    yr = Yrn1m_LS5
                    e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)

                    str_temp = Format(mHari(n).inH.iL5, "#,###.#")
                    sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                    xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                    yti = Yrn1m_LS5 - sz.Height
                    e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)

                    str_temp = "（継手位置）"
                    sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                    xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                    yti = Yrn1m_LS5
                    e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)

                    Yrng1 = Yrn1
                    Yrng2 = Yrn2
                    ' A thin line through the full depth marks the joint at Xrn1 + iL5.
                    e.Graphics.DrawLine(penR_025, Xrng2, Yrng1, Xrng2, Yrng2) 'L
                End If
        End Select

        '継手位置
        Select Case mHari(n).inH.fRSetuType
            Case 0, 1
                If mHari(n).inH.iL6 > 0 Then
                    ' The right joint distance is measured leftward from Xrn2, so the tick and the
                    ' depth line sit on its left end.
                    Xrng1 = Xrn2 - mHari(n).inH.iL6 / 1000 * tCMz
                    Xrng2 = Xrn2
                    e.Graphics.DrawLine(penR_025, Xrng1, Yrn1m_LS5, Xrng2, Yrn1m_LS5) ' - L -
                    e.Graphics.DrawLine(penR_025, Xrng1, Yrn1m_LS5, Xrng1, Yrn1m_LS6) 'L

                    xr = Xrng1
                    yr = Yrn1m_LS5
                    e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
                    xr = Xrng2
                    yr = Yrn1m_LS5
                    e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)

                    str_temp = Format(mHari(n).inH.iL6, "#,###.#")
                    sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                    xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                    yti = Yrn1m_LS5 - sz.Height
                    e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)

                    str_temp = "（継手位置）"
                    sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                    xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                    yti = Yrn1m_LS5
                    e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)

                    Yrng1 = Yrn1
                    Yrng2 = Yrn2
                    e.Graphics.DrawLine(penR_025, Xrng1, Yrng1, Xrng1, Yrng2) 'L
                End If
        End Select

        ' Rows below the outline: extension lines stop at Dim3 (Pmm(0.5) below Yrn2), the ring
        ' chain runs on LS1 (Pmm(4)), the Lsosei span on LS3 (Pmm(7.5)) and the end chain on Dim8
        ' (Pmm(11)). LS2, Pmm(4) above Yrn1, is where the Lsosei markers end.
        Yrn1_Dim3 = Yrn2 + Pmm(0.5)

        Yrn1m_LS1 = Yrn2 + Pmm(4)
        Yrn1m_LS2 = Yrn1 - Pmm(4)
        Yrn1m_LS3 = Yrn2 + Pmm(7.5)
        Yrn1_Dim8 = Yrn2 + Pmm(11)

        '座標（0 ; Dim8 )
        Xrng1 = Xrn1
        Xrng2 = Xrn2
        ' The Dim8 line always spans the full length. The end segments below only add ticks, dots
        ' and values along it.
        e.Graphics.DrawLine(penR_025, Xrng1, Yrn1_Dim8, Xrng2, Yrn1_Dim8)  '- L
        xr = Xrng1
        yr = Yrn1_Dim8
        e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
        xr = Xrng2
        yr = Yrn1_Dim8
        e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)

        ' The sums stay 0 unless the matching end type is 0 or 1, which centres the L0 value on
        ' the whole span.
        SL1_sum = 0
        SL2_sum = 0

        Select Case mHari(n).inH.fLSetuType
            Case 0, 1
                Xrng1 = Xrn1
                ' The left chain begins with half of iLL1, from Xrn1 to the band edge; iLL1 = 400
                ' is labelled "200".
                Xrng2 = Xrn1 + mHari(n).inH.iLL1 / 1000 / 2 * tCMz
                e.Graphics.DrawLine(penR_025, Xrng2, Yrn1_Dim8, Xrng2, Yrn1_Dim3)      'L
                xr = Xrng2
                yr = Yrn1_Dim8
                e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
                str_temp = Format(mHari(n).inH.iLL1 / 2, "#,###.#")
                sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                yti = Yrn1_Dim8 - sz.Height
                e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)

                ' iL7 is added only for type 0, and its value is drawn below the line, so it does
                ' not share a side with the values before and after it.
                If mHari(n).inH.fLSetuType = 0 Then
                    If mHari(n).inH.iL7 > 0 Then
                        Xrng1 = Xrng2
                        Xrng2 = Xrng1 + mHari(n).inH.iL7 / 1000 * tCMz
                        e.Graphics.DrawLine(penR_025, Xrng2, Yrn1_Dim8, Xrng2, Yrn1_Dim3)      'L
                        xr = Xrng2
                        yr = Yrn1_Dim8
                        e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
                        str_temp = Format(mHari(n).inH.iL7, "#,###.#")
                        sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                        xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                        yti = Yrn1_Dim8
                        e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)
                    End If
                End If

                'ハンチ
                If mHari(n).inH.iL3 > 0 Then
                    ' The iL3 segment starts wherever the chain ended: after iL7 when that was
                    ' drawn, otherwise at the band edge. The caption ハンチ is drawn beneath its
                    ' value.
                    Xrng1 = Xrng2
                    Xrng2 = Xrng1 + mHari(n).inH.iL3 / 1000 * tCMz
                    e.Graphics.DrawLine(penR_025, Xrng2, Yrn1_Dim8, Xrng2, Yrn1_Dim3) 'L
                    xr = Xrng2
                    yr = Yrn1_Dim8
                    e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
                    str_temp = Format(mHari(n).inH.iL3, "#,###.#")
                    sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                    xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                    yti = Yrn1_Dim8 - sz.Height
                    e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)
                    str_temp = "ハンチ"
                    sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                    xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                    yti = Yrn1_Dim8
                    e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)
                End If

                ' SL1_sum uses the full iLL1 plus iL3 and iL7, giving the left offset for placing
                ' the L0 value. For example, 400 + 300 + 100 = 800 moves the L0 centre 0.8*tCMz in
                ' from Xrn1.
                SL1_sum = mHari(n).inH.iLL1 + mHari(n).inH.iL3 + mHari(n).inH.iL7

                '塑性化領域（孔端）
                If mHari(n).inH.indexSyubetu = 0 Then
                    ' The left Lsosei span needs indexSyubetu = 0, mTeki.nchkNoMp = 0,
                    ' nchkLNotSosei = 0 and a positive Lsosei. VB's And evaluates both sides here.
                    ' The span continues from the end of the chain above, one row lower on LS3.
                    If mTeki.nchkNoMp = 0 And mHari(n).inH.nchkLNotSosei = 0 Then
                        If mHari(n).inH.Lsosei > 0 Then
                            Xrng1 = Xrng2
                            Xrng2 = Xrng1 + mHari(n).inH.Lsosei * tCMz
                            e.Graphics.DrawLine(penR_025, Xrng1, Yrn1m_LS3, Xrng2, Yrn1m_LS3) 'L
                            ' The far end gets a dash-dot line from LS3 up through the outline to
                            ' LS2, above the top edge.
                            e.Graphics.DrawLine(penRB, Xrng2, Yrn1m_LS3, Xrng2, Yrn1m_LS2) '-

                            xr = Xrng1
                            yr = Yrn1m_LS3
                            e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
                            xr = Xrng2
                            e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
                            ' Lsosei is in base units, so it is multiplied by 1000 to match the
                            ' other labels.
                            str_temp = Format(mHari(n).inH.Lsosei * 1000, "#,###.#")
                            sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                            xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                            yti = Yrn1m_LS3 - sz.Height
                            e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)
                            str_temp = "塑性化領域（孔端）"
                            sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                            xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                            yti = Yrn1m_LS3
                            e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)
                        End If
                    End If
                End If

            ' Type 3 adds only the half-iLL1 segment and leaves SL1_sum at 0.
            Case 3
                Xrng1 = Xrn1
                Xrng2 = Xrn1 + mHari(n).inH.iLL1 / 1000 / 2 * tCMz
                e.Graphics.DrawLine(penR_025, Xrng2, Yrn1_Dim8, Xrng2, Yrn1_Dim3)      'L
                xr = Xrng2
                yr = Yrn1_Dim8
                e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
                str_temp = Format(mHari(n).inH.iLL1 / 2, "#,###.#")
                sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                yti = Yrn1_Dim8 - sz.Height
                e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)
        End Select

        Select Case mHari(n).inH.fRSetuType
            Case 0, 1
                ' The right chain mirrors the left by stepping leftward: each new segment moves
                ' the old left end into Xrng2 and computes a new Xrng1.
                Xrng1 = Xrn2 - mHari(n).inH.iLL2 / 1000 / 2 * tCMz
                Xrng2 = Xrn2
                e.Graphics.DrawLine(penR_025, Xrng1, Yrn1_Dim8, Xrng1, Yrn1_Dim3)      'L
                xr = Xrng1
                yr = Yrn1_Dim8
                e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
                str_temp = Format(mHari(n).inH.iLL2 / 2, "#,###.#")
                sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                yti = Yrn1_Dim8 - sz.Height
                e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)

                ' For the right side, the type 0 test and the iL8 > 0 test share one If.
                If mHari(n).inH.fRSetuType = 0 And mHari(n).inH.iL8 > 0 Then
                    Xrng2 = Xrng1
                    Xrng1 = Xrng2 - mHari(n).inH.iL8 / 1000 * tCMz
                    e.Graphics.DrawLine(penR_025, Xrng1, Yrn1_Dim8, Xrng1, Yrn1_Dim3)      'L
                    xr = Xrng1
                    yr = Yrn1_Dim8
                    e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
                    str_temp = Format(mHari(n).inH.iL8, "#,###.#")
                    sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                    xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                    yti = Yrn1_Dim8
                    e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)
                End If

                'ハンチ
                If mHari(n).inH.iL4 > 0 Then
                    Xrng2 = Xrng1
                    Xrng1 = Xrng2 - mHari(n).inH.iL4 / 1000 * tCMz
                    e.Graphics.DrawLine(penR_025, Xrng1, Yrn1_Dim8, Xrng1, Yrn1_Dim3) 'L
                    xr = Xrng1
                    yr = Yrn1_Dim8
                    e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
                    str_temp = Format(mHari(n).inH.iL4, "#,###.#")
                    sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                    xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                    yti = Yrn1_Dim8 - sz.Height
                    e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)
                    str_temp = "ハンチ"
                    sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                    xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                    yti = Yrn1_Dim8
                    e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)
                End If

                SL2_sum = mHari(n).inH.iLL2 + mHari(n).inH.iL4 + mHari(n).inH.iL8

                '塑性化領域（孔端）
                If mHari(n).inH.indexSyubetu = 0 Then
                    ' Same four conditions as the left span, using nchkRNotSosei and Rsosei. The
                    ' dashed marker goes on the far-left end of the span.
                    If mTeki.nchkNoMp = 0 And mHari(n).inH.nchkRNotSosei = 0 Then
                        If mHari(n).inH.Rsosei > 0 Then
                            Xrng2 = Xrng1
                            Xrng1 = Xrng2 - mHari(n).inH.Rsosei * tCMz
                            e.Graphics.DrawLine(penR_025, Xrng1, Yrn1m_LS3, Xrng2, Yrn1m_LS3) 'L
                            e.Graphics.DrawLine(penRB, Xrng1, Yrn1m_LS3, Xrng1, Yrn1m_LS2) 'L
                            xr = Xrng1
                            yr = Yrn1m_LS3
                            e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
                            xr = Xrng2
                            e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
                            str_temp = Format(mHari(n).inH.Rsosei * 1000, "#,###.#")
                            sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                            xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                            yti = Yrn1m_LS3 - sz.Height
                            e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)
                            str_temp = "塑性化領域（孔端）"
                            sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                            xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                            yti = Yrn1m_LS3
                            e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)
                        End If
                    End If
                End If

            Case 3
                Xrng1 = Xrn2 - mHari(n).inH.iLL2 / 1000 / 2 * tCMz
                Xrng2 = Xrn2
                e.Graphics.DrawLine(penR_025, Xrng1, Yrn1_Dim8, Xrng1, Yrn1_Dim3) 'L
                xr = Xrng1
                yr = Yrn1_Dim8
                e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
                str_temp = Format(mHari(n).inH.iLL2 / 2, "#,###.#")
                sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                yti = Yrn1_Dim8 - sz.Height
                e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)
        End Select

        'L0
        Xrng1 = Xrn1 + SL1_sum / 1000 * tCMz
        Xrng2 = Xrn2 - SL2_sum / 1000 * tCMz
        ' L0 is placed midway between the two chain offsets and drawn above Dim8, converted from
        ' base units with *1000.
        str_temp = "L0 = " & Format(mHari(n).iL0 * 1000, "#,###.#")
        sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
        xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
        yti = Yrn1_Dim8 - sz.Height
        e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)

        Xrng1 = Xrn1
        Xrng2 = Xrn2
        ' LS1 carries the ring position chain. The loop below adds one dot per ring and values
        ' between consecutive circle centres.
        e.Graphics.DrawLine(penR_025, Xrng1, Yrn1m_LS1, Xrng2, Yrn1m_LS1)  '- L
        xr = Xrng1
        yr = Yrn1m_LS1
        e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
        xr = Xrng2
        yr = Yrn1m_LS1
        e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)

        '梁高枠描画
        Xrng1 = Xrn1 - 1 * k
        ' A bracket 0.75k wide stands 1k left of Xrn1 and spans the full depth. The rotated depth
        ' value is later drawn beside its left side.
        Yrng1 = Yrn1
        Xrng2 = Xrng1 + 0.75 * k
        Yrng2 = Yrn2

        e.Graphics.DrawLine(penR_025, Xrng1, Yrng1, Xrng2, Yrng1)
        e.Graphics.DrawLine(penR_025, Xrng1, Yrng2, Xrng2, Yrng2)
        e.Graphics.DrawLine(penR_025, Xrng1, Yrng1, Xrng1, Yrng2)
        xr = Xrng1
        yr = Yrng1
        e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
        xr = Xrng1
        yr = Yrng2
        e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)

        xti = Xrng1
        yti = (Yrng1 + Yrng2) / 2

        ' The arrays hold indices 0 to nRing, and only 1 to nRing are filled. With nRing = 0 both
        ' ring loops are skipped.
        ReDim xArray(mHari(n).nRing)
        ReDim yArray(mHari(n).nRing)
        ReDim ix(mHari(n).nRing)
        ReDim iy(mHari(n).nRing)

        ' Xrng holds the previous circle centre, starting at Xrn1, so each spacing value is
        ' centred between neighbours.
        Xrng = Xrn1
        D_sum = 0
        For j = 1 To mHari(n).nRing
            With mHari(n).mRing(j)
                ' CShort rounds the diameter to whole page units; .d = 0.1 with tCMz = 100 gives
                ' rw = 10 and rs = 5. Lh places the centre from the left end line and E from the
                ' top edge.
                rw = CShort(.d * tCMz)
                rs = CShort(rw / 2)

                xw = Xrn1 + .Lh * tCMz
                yw = Yrn1 + .E * tCMz

                ' 注目点（小円）
                e.Graphics.DrawEllipse(penR_05, xw - rs, yw - rs, CSng(rw), CSng(rw))

                ' A dash-dot line drops from the LS1 row to 0.05k above the circle.
                Yrng2 = yw - rs - 0.05 * k
                e.Graphics.DrawLine(penRB, xw, Yrn1m_LS1, xw, Yrng2)

                ' A thin line runs from 0.05k left of the circle to 0.25k right of it. At that
                ' right end a thin line crosses the full depth, with dots at top, centre height
                ' and bottom.
                Xrng2 = xw - rs - 0.05 * k
                Xrng1 = xw + rs + 0.25 * k
                e.Graphics.DrawLine(penR_025, Xrng1, yw, Xrng2, yw)

                e.Graphics.DrawLine(penR_025, Xrng1, Yrn1, Xrng1, Yrn2)

                xr = xw
                yr = Yrn1m_LS1
                e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
                xr = Xrng1
                yr = Yrn1
                e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
                xr = Xrng1
                yr = yw
                e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)
                xr = Xrng1
                yr = Yrn2
                e.Graphics.FillEllipse(Brushes.Black, xr - Hkijyun, yr - Hkijyun, XM, XM)

                ' These page positions feed the rotated E values in the second loop.
                xArray(j) = Xrng1
                yArray(j) = yw

                ' pLh is the spacing from the previous centre (or Xrn1) and is drawn above LS1.
                ' pLh_OK is drawn below LS1 only when positive.
                str_temp = Format(.pLh * 1000, "#,###.#")
                sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                xti = (Xrng + xw) / 2 - sz.Width / 2
                yti = Yrn1m_LS1 - sz.Height
                e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)

                If .pLh_OK > 0 Then
                    str_temp = Format(.pLh_OK * 1000, "#,###.#")
                    sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                    xti = (Xrng + xw) / 2 - sz.Width / 2
                    yti = Yrn1m_LS1
                    e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)
                End If

                Xrng = xw

                ' D_sum collects the spacings so the gap from the last circle to Xrn2 can be
                ' labelled after the loop.
                D_sum = D_sum + .pLh
                ' When both flags are set, the last character of sDSizeNSF is replaced by Φ. The
                ' string must hold at least one character here, or Remove throws. For example,
                ' sRingNo "3" with "ABC" gives "No.3 ABΦ".
                If mMuhokyou.fSetMuhokyou = True And .fFusaiyou = True Then
                    sDraw = .sDSizeNSF
                    sDraw = sDraw.Remove(sDraw.Length - 1, 1)
                    sDraw = sDraw & "Φ"
                    sDraw = "No." & .sRingNo & " " & sDraw
                Else
                    sDraw = "No." & .sRingNo & " " & .sDSizeNSF
                End If
                ' Any sHantei other than "OK" is appended after a space.
                If .sHantei <> "OK" Then
                    sDraw = sDraw & " " & .sHantei
                End If

                sz = e.Graphics.MeasureString(sDraw, fs, 1000, cnvsStr)
                ' 座標（注目点用四角 を囲む）
                hei = sz.Height + 0.1 * k
                wid = sz.Width + 0.1 * k

                Xrng1 = xw - hei / 2
                Yrng1 = Yrn1 - 0.1 * k - wid
                e.Graphics.DrawRectangle(penR_025, Xrng1, Yrng1, hei, wid)

                ' ix and iy keep the page point where the rotated label will start, inside the box
                ' just drawn.
                ix(j) = xw - sz.Height / 2
                iy(j) = Yrn1 - 0.15 * k

            End With
        Next j

        ' The last gap is iLS minus the summed spacings. For example, iLS = 6000 with spacings 1.2
        ' and 2.0 gives "2,800", centred between the last circle and Xrn2.
        str_temp = Format(mHari(n).inH.iLS - D_sum * 1000, "#,###.#")
        sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
        xti = (Xrng + Xrn2) / 2 - sz.Width / 2
        yti = Yrn1m_LS1 - sz.Height
        e.Graphics.DrawString(str_temp, fs, Brushes.Black, xti, yti)

        ' A -90 degree rotation about the origin maps the drawn point (-y, x) to page point (x,
        ' y). Every DrawString until ResetTransform therefore passes (-yti, xti) and its text
        ' reads bottom to top.
        RotateAt(e.Graphics, 0, 0, -90)

        str_temp = Format(mHari(n).D * 1000, "#,###.#")
        sz = e.Graphics.MeasureString(str_temp, fMru, 1000, cnvsStr)
        xti = Xrn1 - 1 * k - sz.Height
        ' Adding half the text width centres the rotated depth value on the section's mid-height.
        ' xti places it just left of the bracket.
        yti = (Yrn1 + Yrn2) / 2 + sz.Width / 2
        e.Graphics.DrawString(str_temp, fMru, Brushes.Black, -yti, xti)

        k1 = mHari(n).D

        For j = 1 To mHari(n).nRing
            With mHari(n).mRing(j)
                ' E is labelled between the top edge and the circle centre, and D - E between the
                ' centre and the bottom edge. D = 0.6 with E = 0.25 gives "250" and "350".
                str_temp = Format(.E * 1000, "#,###.#")
                sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                xti = xArray(j) - sz.Height
                yti = (Yrn1 + yArray(j)) / 2 + sz.Width / 2
                e.Graphics.DrawString(str_temp, fs, Brushes.Black, -yti, xti)

                str_temp = Format((k1 - .E) * 1000, "#,###.#")
                sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                xti = xArray(j) - sz.Height
                yti = (Yrn2 + yArray(j)) / 2 + sz.Width / 2
                e.Graphics.DrawString(str_temp, fs, Brushes.Black, -yti, xti)

                ' The label is rebuilt exactly as in the first loop, so the text matches the box
                ' measured for it.
                If mMuhokyou.fSetMuhokyou = True And .fFusaiyou = True Then
                    sDraw = .sDSizeNSF
                    sDraw = sDraw.Remove(sDraw.Length - 1, 1)
                    sDraw = sDraw & "Φ"
                    sDraw = "No." & .sRingNo & " " & sDraw
                Else
                    sDraw = "No." & .sRingNo & " " & .sDSizeNSF
                End If
                If .sHantei <> "OK" Then
                    sDraw = sDraw & " " & .sHantei
                End If

                xti = ix(j)
                yti = iy(j)
                e.Graphics.DrawString(sDraw, fs, Brushes.Black, -yti, xti)
            End With
        Next j

        ' The transform must be reset before drawing in page coordinates again.
        e.Graphics.ResetTransform()

        ' VB gives And priority over Or, so the section is drawn when fSetMuhokyou is set and
        ' nSetugou_6 >= 0, or when nKentouType is not -1. Both operators evaluate all their
        ' operands.
        If mMuhokyou.fSetMuhokyou = True And mHari(n).inH.nSetugou_6 >= 0 Or nKentouType <> -1 Then

            ' Red boundary lines start at tTop, and their lengths are labelled on Yrn1Beki3,
            ' Pmm(21) above the top edge.
            Yrn0 = tTop
            Yrn1Beki3 = Yrn1 - Pmm(21)
            Yrng2 = Yrn1 - 1 * k
            Yrng3 = Yrn2 + 0.5 * k

            ' The red reference line runs between the two offsets muOffX1 and muOffX2, each
            ' measured in from its end line.
            Xrng = Xrn1 + mHari(n).inH.muOffX1 / 1000 * tCMz
            Xrng1 = Xrn2 - mHari(n).inH.muOffX2 / 1000 * tCMz

            e.Graphics.DrawLine(penRBBw, Xrng, Yrn1Beki3, Xrng1, Yrn1Beki3)

            sW = 0.1
            sK = 0.15
            mu_sum = 1 - sW * 2 - sK * 2

            ' nSetugou picks how many zones there are (5, 3 or 2) and their numeral order. Any
            ' value outside 0 to 19 leaves mRyo as it was before this call.
            Select Case mHari(n).inH.nSetugou
                Case 0, 1, 2, 3

                    mRyo.n = 5

                    ' ReDim without Preserve clears earlier contents, so entries 0 to n are
                    ' rebuilt each time.
                    ReDim mRyo.mR(mRyo.n)

                    ' dPN holds each zone's length in inH units as the difference of neighbouring
                    ' positions. For example, muOffX1 = 200 and D1 = 1200 give mR(1).dPN = 1000.
                    mRyo.mR(0).dPN = mHari(n).inH.muOffX1
                    mRyo.mR(1).dPN = mHari(n).inH.D1 - mHari(n).inH.muOffX1
                    mRyo.mR(2).dPN = mHari(n).inH.D2 - mHari(n).inH.D1
                    mRyo.mR(3).dPN = mHari(n).inH.D3 - mHari(n).inH.D2
                    mRyo.mR(4).dPN = mHari(n).inH.D4 - mHari(n).inH.D3
                    mRyo.mR(5).dPN = mHari(n).inH.D5 - mHari(n).inH.D4

                    ' dON holds the same boundaries as positions from Xrn1 in base units, ready to
                    ' multiply by tCMz.
                    mRyo.mR(0).dON = mHari(n).inH.muOffX1 / 1000
                    mRyo.mR(1).dON = mHari(n).inH.D1 / 1000
                    mRyo.mR(2).dON = mHari(n).inH.D2 / 1000
                    mRyo.mR(3).dON = mHari(n).inH.D3 / 1000
                    mRyo.mR(4).dON = mHari(n).inH.D4 / 1000
                    mRyo.mR(5).dON = mHari(n).inH.D5 / 1000

                    ' Entry 0 is only the starting boundary and gets no numeral; each later entry
                    ' names the zone ending at its boundary.
                    mRyo.mR(1).sRyo = "Ⅲ"
                    mRyo.mR(2).sRyo = "Ⅱ"
                    mRyo.mR(3).sRyo = "Ⅰ"
                    mRyo.mR(4).sRyo = "Ⅱ"
                    mRyo.mR(5).sRyo = "Ⅲ"

                Case 4, 5, 6, 7
                    mRyo.n = 3

                    ReDim mRyo.mR(mRyo.n)

                    mRyo.mR(0).dPN = mHari(n).inH.muOffX1
                    mRyo.mR(1).dPN = mHari(n).inH.D1 - mHari(n).inH.muOffX1
                    mRyo.mR(2).dPN = mHari(n).inH.D2 - mHari(n).inH.D1
                    mRyo.mR(3).dPN = mHari(n).inH.D3 - mHari(n).inH.D2

                    mRyo.mR(0).dON = mHari(n).inH.muOffX1 / 1000
                    mRyo.mR(1).dON = mHari(n).inH.D1 / 1000
                    mRyo.mR(2).dON = mHari(n).inH.D2 / 1000
                    mRyo.mR(3).dON = mHari(n).inH.D3 / 1000

                    mRyo.mR(1).sRyo = "Ⅲ"
                    mRyo.mR(2).sRyo = "Ⅱ"
                    mRyo.mR(3).sRyo = "Ⅰ"

                Case 8, 9, 10, 11
                    mRyo.n = 3

                    ReDim mRyo.mR(mRyo.n)

                    mRyo.mR(0).dPN = mHari(n).inH.muOffX1
                    mRyo.mR(1).dPN = mHari(n).inH.D1 - mHari(n).inH.muOffX1
                    mRyo.mR(2).dPN = mHari(n).inH.D2 - mHari(n).inH.D1
                    mRyo.mR(3).dPN = mHari(n).inH.D3 - mHari(n).inH.D2

                    mRyo.mR(0).dON = mHari(n).inH.muOffX1 / 1000
                    mRyo.mR(1).dON = mHari(n).inH.D1 / 1000
                    mRyo.mR(2).dON = mHari(n).inH.D2 / 1000
                    mRyo.mR(3).dON = mHari(n).inH.D3 / 1000

                    mRyo.mR(1).sRyo = "Ⅰ"
                    mRyo.mR(2).sRyo = "Ⅱ"
                    mRyo.mR(3).sRyo = "Ⅲ"

                Case 12, 13, 14, 15
                    mRyo.n = 3

                    ReDim mRyo.mR(mRyo.n)

                    mRyo.mR(0).dPN = mHari(n).inH.muOffX1
                    mRyo.mR(1).dPN = mHari(n).inH.D1 - mHari(n).inH.muOffX1
                    mRyo.mR(2).dPN = mHari(n).inH.D2 - mHari(n).inH.D1
                    mRyo.mR(3).dPN = mHari(n).inH.D3 - mHari(n).inH.D2

                    mRyo.mR(0).dON = mHari(n).inH.muOffX1 / 1000
                    mRyo.mR(1).dON = mHari(n).inH.D1 / 1000
                    mRyo.mR(2).dON = mHari(n).inH.D2 / 1000
                    mRyo.mR(3).dON = mHari(n).inH.D3 / 1000

                    mRyo.mR(1).sRyo = "Ⅱ"
                    mRyo.mR(2).sRyo = "Ⅰ"
                    mRyo.mR(3).sRyo = "Ⅱ"

                Case 16, 17
                    mRyo.n = 2

                    ReDim mRyo.mR(mRyo.n)

                    mRyo.mR(0).dPN = mHari(n).inH.muOffX1
                    mRyo.mR(1).dPN = mHari(n).inH.D1 - mHari(n).inH.muOffX1
                    mRyo.mR(2).dPN = mHari(n).inH.D2 - mHari(n).inH.D1

                    mRyo.mR(0).dON = mHari(n).inH.muOffX1 / 1000
                    mRyo.mR(1).dON = mHari(n).inH.D1 / 1000
                    mRyo.mR(2).dON = mHari(n).inH.D2 / 1000

                    mRyo.mR(1).sRyo = "Ⅱ"
                    mRyo.mR(2).sRyo = "Ⅰ"

                Case 18, 19
                    mRyo.n = 2

                    ReDim mRyo.mR(mRyo.n)

                    mRyo.mR(0).dPN = mHari(n).inH.muOffX1
                    mRyo.mR(1).dPN = mHari(n).inH.D1 - mHari(n).inH.muOffX1
                    mRyo.mR(2).dPN = mHari(n).inH.D2 - mHari(n).inH.D1

                    mRyo.mR(0).dON = mHari(n).inH.muOffX1 / 1000
                    mRyo.mR(1).dON = mHari(n).inH.D1 / 1000
                    mRyo.mR(2).dON = mHari(n).inH.D2 / 1000

                    mRyo.mR(1).sRyo = "Ⅰ"
                    mRyo.mR(2).sRyo = "Ⅱ"

            End Select

            ' Each boundary i gets a solid red line from tTop to LS6, a dashed red line down to
            ' the bottom of the box, and a dot on Yrn1Beki3.
            For i = 0 To mRyo.n
                Xrng2 = Xrn1 + mRyo.mR(i).dON * tCMz
                Select Case i
                    Case 0
                        e.Graphics.DrawLine(penRBBw, Xrng2, Yrn0, Xrng2, Yrn1m_LS6) '縦
                        e.Graphics.DrawLine(penRBBw_05, Xrng2, Yrn1m_LS6, Xrng2, tTop + tHeight)
                        xr = Xrng2
                        yr = Yrn1Beki3
                        e.Graphics.FillEllipse(Brushes.Red, xr - Hkijyun, yr - Hkijyun, XM, XM)

                    ' All filled cases give n of at least 2, so Case 0 and this case never meet.
                    ' This last boundary draws the same as the middle ones.
                    Case mRyo.n
                        e.Graphics.DrawLine(penRBBw, Xrng2, Yrn0, Xrng2, Yrn1m_LS6) '縦
                        e.Graphics.DrawLine(penRBBw_05, Xrng2, Yrn1m_LS6, Xrng2, tTop + tHeight)
                        xr = Xrng2
                        yr = Yrn1Beki3
                        e.Graphics.FillEllipse(Brushes.Red, xr - Hkijyun, yr - Hkijyun, XM, XM)

                        ' Each zone length is centred between boundaries i-1 and i, above
                        ' Yrn1Beki3.
                        Xrng1 = Xrn1 + mRyo.mR(i - 1).dON * tCMz
                        str_temp = Format(mRyo.mR(i).dPN, "##,###.#")
                        sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                        xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                        yti = Yrn1Beki3 - sz.Height
                        e.Graphics.DrawString(str_temp, fs, Brushes.Red, xti, yti)

                        ' The zone numeral is centred in the same zone and touches the bottom edge
                        ' of the box.
                        str_temp = mRyo.mR(i).sRyo
                        sz = e.Graphics.MeasureString(str_temp, fm, 1000, cnvsStr)
                        xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                        yti = tTop + tHeight - sz.Height
                        e.Graphics.DrawString(str_temp, fm, Brushes.Red, xti, yti)

                    Case Else
                        e.Graphics.DrawLine(penRBBw, Xrng2, Yrn0, Xrng2, Yrn1m_LS6) '縦
                        e.Graphics.DrawLine(penRBBw_05, Xrng2, Yrn1m_LS6, Xrng2, tTop + tHeight)
                        xr = Xrng2
                        yr = Yrn1Beki3
                        e.Graphics.FillEllipse(Brushes.Red, xr - Hkijyun, yr - Hkijyun, XM, XM)

                        Xrng1 = Xrn1 + mRyo.mR(i - 1).dON * tCMz
                        str_temp = Format(mRyo.mR(i).dPN, "##,###.#")
                        sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                        xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                        yti = Yrn1Beki3 - sz.Height
                        e.Graphics.DrawString(str_temp, fs, Brushes.Red, xti, yti)

                        str_temp = mRyo.mR(i).sRyo
                        sz = e.Graphics.MeasureString(str_temp, fm, 1000, cnvsStr)
                        xti = (Xrng1 + Xrng2) / 2 - sz.Width / 2
                        yti = tTop + tHeight - sz.Height
                        e.Graphics.DrawString(str_temp, fm, Brushes.Red, xti, yti)

                End Select
            Next i

            ' With n_chk100mm = 1, red dashed lines are drawn 0.1 base units inside the top and
            ' bottom edges, and both offsets are dimensioned at the right end.
            If mPrintList.n_chk100mm = 1 Then      '100mm表示　ON

                Yrng1 = Yrn1
                ' 0.1 base units corresponds to the label "100", since labels are base units times
                ' 1000.
                Yrng2 = Yrn1 + 0.1 * tCMz
                Yrng3 = Yrn2 - 0.1 * tCMz
                Yrng4 = Yrn2

                ' These lines span the saved edge-line extents, not the end lines.
                e.Graphics.DrawLine(penRB50, Xrn1_Flg, Yrng2, Xrn2_Flg, Yrng2) 'L
                e.Graphics.DrawLine(penRB50, Xrn1_Flg, Yrng3, Xrn2_Flg, Yrng3) 'L

                ' The ticks run from 0.2k left to 0.3k right of Xrn2. The dimension line at Xrng2
                ' overshoots by 0.1 inward and 0.3 outward (base units).
                Xrng1 = Xrn2 - 0.2 * k
                Xrng2 = Xrn2 + 0.3 * k
                e.Graphics.DrawLine(penRBBw, Xrng1, Yrng1, Xrng2, Yrng1) 'L
                e.Graphics.DrawLine(penRBBw, Xrng1, Yrng2, Xrng2, Yrng2) 'L

                Yrn5_0 = Yrng2 + 0.1 * tCMz
                Yrn5_1 = Yrng1 - 0.3 * tCMz
                e.Graphics.DrawLine(penRBBw, Xrng2, Yrn5_0, Xrng2, Yrn5_1) 'L
                xr = Xrng2
                yr = Yrng1
                e.Graphics.FillEllipse(Brushes.Red, xr - Hkijyun, yr - Hkijyun, XM, XM)
                xr = Xrng2
                yr = Yrng2
                e.Graphics.FillEllipse(Brushes.Red, xr - Hkijyun, yr - Hkijyun, XM, XM)

                e.Graphics.DrawLine(penRBBw, Xrng1, Yrng3, Xrng2, Yrng3) 'L
                e.Graphics.DrawLine(penRBBw, Xrng1, Yrng4, Xrng2, Yrng4) 'L

                Yrn5_0 = Yrng3 - 0.1 * tCMz
                Yrn5_1 = Yrng4 + 0.3 * tCMz
                e.Graphics.DrawLine(penRBBw, Xrng2, Yrn5_0, Xrng2, Yrn5_1) 'L
                xr = Xrng2
                yr = Yrng3
                e.Graphics.FillEllipse(Brushes.Red, xr - Hkijyun, yr - Hkijyun, XM, XM)
                xr = Xrng2
                yr = Yrng4
                e.Graphics.FillEllipse(Brushes.Red, xr - Hkijyun, yr - Hkijyun, XM, XM)

            End If

            ' Rotated again for the ▽ position values, which are placed beside their boundaries at
            ' Yrn1 - Pmm(21).
            RotateAt(e.Graphics, 0, 0, -90)

            Select Case mHari(n).inH.nSetugou
                ' For these groups the positions are measured from the left: boundary i shows
                ' dON*1000, for i = 1 to n.
                Case 0, 1, 2, 3, 4, 5, 6, 7, 16, 17
                    For i = 1 To mRyo.n
                        str_temp = "▽" & Format(mRyo.mR(i).dON * 1000, "#,###.#")
                        sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                        xti = Xrn1 + mRyo.mR(i).dON * tCMz - sz.Height
                        yti = Yrn1 - Pmm(21)
                        e.Graphics.DrawString(str_temp, fs, Brushes.Red, -yti, xti)
                    Next i

                ' For these groups the positions are measured from the right end: boundary i shows
                ' (last dON - its dON)*1000 + muOffX2, for i = 0 to n-1. With D3 = 5000, D1 = 1200
                ' and muOffX2 = 300, boundary 1 shows 4,100. Groups 12 to 15 get no ▽ values.
                Case 8, 9, 10, 11, 18, 19
                    For i = 0 To mRyo.n - 1
                        str_temp = "▽" & Format((mRyo.mR(mRyo.n).dON - mRyo.mR(i).dON) * 1000 + mHari(n).inH.muOffX2, "#,###.#")
                        sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                        xti = Xrn1 + mRyo.mR(i).dON * tCMz - sz.Height
                        yti = Yrn1 - Pmm(21)
                        e.Graphics.DrawString(str_temp, fs, Brushes.Red, -yti, xti)
                    Next i

            End Select

            ' This uses Yrng1 and Yrng4 as set in the earlier block under the same flag, placing
            ' one "100" at the top offset and one at the bottom.
            If mPrintList.n_chk100mm = 1 Then      '100mm表示　ON
                str_temp = "100"
                sz = e.Graphics.MeasureString(str_temp, fs, 1000, cnvsStr)
                xti = Xrn2 + 0.3 * k - sz.Height
                yti = Yrng1
                e.Graphics.DrawString(str_temp, fs, Brushes.Red, -yti, xti)

                xti = Xrn2 + 0.3 * k - sz.Height
                yti = Yrng4 + sz.Width
                e.Graphics.DrawString(str_temp, fs, Brushes.Red, -yti, xti)
            End If

            ' The rotation is cleared so later drawing on the same Graphics uses page coordinates.
            e.Graphics.ResetTransform()
        End If

        ' 開放
        penR.Dispose()
        ' Only objects created in this method are disposed. Brushes.Black and Brushes.Red are
        ' shared library brushes and are left alone.
        penR_05.Dispose()
        penR_025.Dispose()
        penRB.Dispose()
        penRB_10.Dispose()
        penRBBw.Dispose()
        penRBBw_05.Dispose()
        penRB50.Dispose()

        fm.Dispose()
        fMru.Dispose()
        fs.Dispose()
        cnvsStr.Dispose()

    End Sub
#End Region
#End Region
End Class
