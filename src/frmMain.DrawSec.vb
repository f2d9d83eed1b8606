' Draws an I-shaped section for entry n of mHari, scaled to fit the given rectangle of a print
' page, and annotates it. The section is drawn first as one closed outline. Upper and lower limit
' lines are then placed at one third and two thirds of its depth, followed by an E dimension from
' the top face to the centreline. Get_Katasiki looks up a name's index in sKatasiki. RotateAt sets
' a Graphics transform that rotates about a given point.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form
	
	' 正規化断面図を表示する
	Sub Draw_Sec(n As Short, e As PrintPageEventArgs, tLeft As Single, tTop As Single, tWidth As Single, tHeight As Single)
		Dim aX1 As Single
		Dim aX2 As Single
		Dim aY1 As Single
		Dim aY2 As Single
		Dim aFont As Font
		Dim aHFont As Font
		aHFont = New Font("MS UI Gothic", 8)
		aFont = New Font("MS UI Gothic", 6)
		Dim aX11 As Single
		Dim aX12 As Single
		Dim aX13 As Single
		Dim aX14 As Single
		Dim aX15 As Single
		Dim aX16 As Single
		Dim aX17 As Single
		Dim aX18 As Single
		Dim aX19 As Single
		Dim aY11 As Single
		Dim aPen1 As Pen
		Dim aPen2 As Pen
		Dim aPen3 As Pen
		Dim aPen1a As Pen
		Dim aPen2a As Pen
		Dim SF As New StringFormat
		Dim sMsg As String
		Dim S As SizeF
		Dim HariWidth As Single
		Dim K As Double
		Dim wPix As Single
		Dim w2Pix As Single
		Dim dd As Single
		Dim ddd As Single
		Dim hH As Single
		Dim hF As Single
		Dim A1 As Single
		Dim A2 As Single
		K = 1
		HariWidth = tWidth / 4.4
		ddd = 0.03 * HariWidth
		dd = ddd * 2
		hH = aHFont.GetHeight(e.Graphics)
		hF = aFont.GetHeight(e.Graphics)
		aPen1 = New Pen(Color.Black, 1)
		aPen2 = New Pen(Color.Black, 0.5)
		aPen3 = New Pen(Color.Black, 0.1)
		aPen1a = New Pen(Color.Black, 0.1)
		aPen1a.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
		aPen2a = New Pen(Color.Black, 0.5)
		aPen2a.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
		With mHari(n)
			' K maps section units to drawing units so depth D fills 80% of tHeight; e.g. tHeight
			' 100 and D 200 give K 0.4, so B 100 draws 40 wide.
			K = tHeight * 0.8 / .D
			aX1 = tLeft + tWidth / 2 - .B / 2 * K
			aX2 = tLeft + tWidth / 2 + .B / 2 * K
			' The section is centred in the rectangle, then raised by Pmm(1).
			aY1 = tTop + tHeight / 2 - .D / 2 * K - Pmm(1)
			aY2 = tTop + tHeight / 2 + .D / 2 * K - Pmm(1)
			Dim dUT As Single
			Dim dLT As Single
			dUT = aY1
			dLT = aY2
			Dim dUF As Single
			Dim dLF As Single
			' dUF and dLF are the inner flange faces, each tf*K in from its outer face.
			dUF = dUT + .tf * K
			dLF = dLT - .tf * K
			
			aX11 = aX1
			aX12 = aX2
			aX13 = (aX1 + aX2) / 2 - .tw / 2 * K
			aX14 = (aX1 + aX2) / 2 + .tw / 2 * K
			e.Graphics.DrawLine(aPen2, aX11, dUT, aX11, dUF)
			e.Graphics.DrawLine(aPen2, aX11, dUF, aX13, dUF)
			e.Graphics.DrawLine(aPen2, aX13, dUF, aX13, dLF)
			e.Graphics.DrawLine(aPen2, aX13, dLF, aX11, dLF)
			e.Graphics.DrawLine(aPen2, aX11, dLF, aX11, dLT)
			e.Graphics.DrawLine(aPen2, aX11, dLT, aX12, dLT)
			e.Graphics.DrawLine(aPen2, aX12, dLT, aX12, dLF)
			e.Graphics.DrawLine(aPen2, aX12, dLF, aX14, dLF)
			e.Graphics.DrawLine(aPen2, aX14, dLF, aX14, dUF)
			e.Graphics.DrawLine(aPen2, aX14, dUF, aX12, dUF)
			e.Graphics.DrawLine(aPen2, aX12, dUF, aX12, dUT)
			e.Graphics.DrawLine(aPen2, aX12, dUT, aX11, dUT) '20180702
			
			aX15 = (aX1 + aX2) / 2
			aY11 = (dUT + dLT) / 2
			' aX17 to aX19 hold vertical positions: the top face, one third down and two thirds
			' down; e.g. a drawn depth of 90 puts them at 0, 30 and 60 below the top.
			aX17 = dUT
			aX18 = dUT + ((dLT - dUT) / 3)
			aX19 = dLT - ((dLT - dUT) / 3)

			' The x variables are reused for annotations. aX11 is the left margin, aX13 ends at
			' centre plus Pmm(3), aX14 is the marker column left of the section, and aX16 is the
			' column right of it.
			aX11 = tLeft + Pmm(4)
			aX13 = aX1 - Pmm(2)
			aX13 = aX15 + Pmm(3)
			aX14 = aX1 - Pmm(3)
			aX15 = aX15 - Pmm(3)
			aX16 = aX2 + Pmm(3)
			
			' Upper limit: the label sits above the line, and 不可 sits above an upward arrow rising
			' from a circle on the line.
			e.Graphics.DrawLine(aPen1a, aX11, aX18, aX13, aX18)
			sMsg = "不可"
			S = e.Graphics.MeasureString(sMsg, aFont, 1000, SF)
			A1 = aX14 - S.Width / 2
			A2 = aX18 - Pmm(3) - S.Height
			e.Graphics.DrawString(sMsg, aFont, Brushes.Black, A1, A2)
			e.Graphics.DrawLine(aPen3, aX14, aX18, aX14, aX18 - Pmm(3))
			e.Graphics.DrawLine(aPen3, aX14 - Pmm(1.0#), aX18 - Pmm(2), aX14, aX18 - Pmm(3))
			e.Graphics.DrawLine(aPen3, aX14 + Pmm(1), aX18 - Pmm(2), aX14, aX18 - Pmm(3))
			e.Graphics.DrawEllipse(aPen2, aX14 - Pmm(0.5), aX18 - Pmm(0.5), Pmm(1), Pmm(1))
			sMsg = "▽上限"
			S = e.Graphics.MeasureString(sMsg, aFont, 1000, SF)
			A1 = aX11
			A2 = aX18 - S.Height
			e.Graphics.DrawString(sMsg, aFont, Brushes.Black, A1, A2)
			
			' Lower limit mirrors the upper one, with the arrow and 不可 below the line.
			e.Graphics.DrawLine(aPen1a, aX11, aX19, aX13, aX19)
			sMsg = "不可"
			S = e.Graphics.MeasureString(sMsg, aFont, 1000, SF)
			A1 = aX14 - S.Width / 2
			A2 = aX19 + Pmm(3)
			e.Graphics.DrawString(sMsg, aFont, Brushes.Black, A1, A2)
			e.Graphics.DrawLine(aPen3, aX14, aX19, aX14, aX19 + Pmm(3))
			e.Graphics.DrawLine(aPen3, aX14 - Pmm(1), aX19 + Pmm(2), aX14, aX19 + Pmm(3))
			e.Graphics.DrawLine(aPen3, aX14 + Pmm(1), aX19 + Pmm(2), aX14, aX19 + Pmm(3))
			e.Graphics.DrawEllipse(aPen2, aX14 - Pmm(0.5), aX19 - Pmm(0.5), Pmm(1), Pmm(1))
			sMsg = "▽下限"
			S = e.Graphics.MeasureString(sMsg, aFont, 1000, SF)
			A1 = aX11
			A2 = aX19 - S.Height
			e.Graphics.DrawString(sMsg, aFont, Brushes.Black, A1, A2)

			' E dimension: a tick at the top face, a dash-dot centreline, and a downward arrow
			' from a dot at the top to the centre, with E at the midpoint.
			e.Graphics.DrawLine(aPen3, aX12 + Pmm(1), aX17, aX16 + Pmm(1), aX17)
			e.Graphics.DrawLine(aPen1a, aX15, aY11, aX16 + Pmm(1), aY11)
			e.Graphics.DrawLine(aPen3, aX16, aX17, aX16, aY11)
			e.Graphics.DrawLine(aPen3, aX16 - Pmm(1), aY11 - Pmm(1), aX16, aY11)
			e.Graphics.DrawLine(aPen3, aX16 + Pmm(1), aY11 - Pmm(1), aX16, aY11)
			e.Graphics.FillEllipse(Brushes.Black, aX16 - Pmm(0.3), aX17 - Pmm(0.3), Pmm(0.6), Pmm(0.6))
			sMsg = "E"
			S = e.Graphics.MeasureString(sMsg, aHFont, 1000, SF)
			A1 = aX16
			A2 = (aX17 + aY11) / 2 - S.Height / 2
			e.Graphics.DrawString(sMsg, aHFont, Brushes.Black, A1, A2)
		End With
		' Only objects created here are disposed; Brushes.Black is shared.
		aPen1.Dispose()
		aPen2.Dispose()
		aPen3.Dispose()
		aPen1a.Dispose()
		aPen2a.Dispose()
		aHFont.Dispose()
		aFont.Dispose()
		SF.Dispose()
	End Sub
	
	''' <summary>
	''' Linear search of indices 1 to 32; the first match wins, and no match returns 0.
	''' </summary>
	Function Get_Katasiki(sKata As String) As Short
		Dim I As Short
		For I = 1 To 32
			If sKata = sKatasiki(I) Then Get_Katasiki = I : Exit For
		Next I
	End Function
	
	''' <summary>
	''' With Append order, the point is moved to the origin, rotated, and moved back, so the
	''' rotation is about (cx, cy); any earlier transform is discarded.
	''' </summary>
	Private Sub RotateAt(gr As Graphics, cx As Integer, cy As Integer, angle As Single)
		gr.ResetTransform()
		gr.TranslateTransform(-cx, -cy, MatrixOrder.Append)
		gr.RotateTransform(angle, MatrixOrder.Append)
		gr.TranslateTransform(cx, cy, MatrixOrder.Append)
	End Sub

End Class
