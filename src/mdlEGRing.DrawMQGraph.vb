Imports System.Text
Imports EGRing2.clsEGFunction
Imports System.Runtime.InteropServices

Partial Module mdlEGRing

    '入力値格納用


#Region "計算書グラフ描画ルーチン"

    'M-Qグラフ描画ルーチン
    Public Sub Draw_MQ_Graph(ByVal picGraph As PictureBox, ByVal fNG As Short)

        ' Draws the M–Q graph into a new bitmap the size of the PictureBox and sets it as the box
        ' image. The axes and grid are always drawn. The curves are drawn only when the hole size
        ' passes Check_D_OK and fNG is not 1.
        Dim msgBits As Bitmap
        ' MgBuf and QgBuf hold five values each. Index 0 is the grid step and indices 1 to 4 are
        ' two to five steps. Index 3 first holds the raw peak, and the loop below overwrites it
        ' with four steps.
        Dim MgBuf(4), QgBuf(4) As Double
        ' dMgBase and dQgBase are pixels per unit of Q and of M. Every plotted x is Pos_Left plus
        ' a Q value times dMgBase, and every plotted y is pos_bottom minus an M value times
        ' dQgBase.
        Dim dMgBase, dQgBase As Double
        Dim objGr As Graphics
        Dim objFont As Font
        Dim objPen As Pen
        Dim objSFmt As StringFormat
        Dim sWork As String
        Dim sSize As SizeF
        Dim sb As New StringBuilder(1024)

        ' The bitmap takes the control's size at the time of the call, so the grid rescales to
        ' whatever size the box has then.
        msgBits = New Bitmap(picGraph.Width, picGraph.Height)
        ' All drawing goes through this Graphics onto the off-screen bitmap, and nothing reaches
        ' the PictureBox until the image is assigned at the end.
        objGr = Graphics.FromImage(msgBits)
        objSFmt = New StringFormat

        ' A new Bitmap starts out transparent, so it is cleared to white to give the graph an
        ' opaque background.
        objGr.Clear(Color.White)


        '描画位置設定
        Dim Pos_Left As Single

        ' This one 9 pt font is used for every label and notice, and it is the font passed to each
        ' MeasureString call, so the label offsets follow its measured size.
        objFont = New Font("MS UI Gothic", 9)

        '分布荷重追加 2014/10/16
        Dim Mhl, Mhp1, Mhp2, Mhy1, Mhy2 As Double
        Dim Qhl, Qhp1, Qhp2, Qhy1, Qhy2 As Double

        ' When nInpStress is 1, the entered stresses are plotted as the centre point and the two
        ' through points; otherwise the OH_d values are. The boundary lines below always use the
        ' OE values whichever source is chosen.
        If iR.nInpStress = 1 Then
            ' These ten locals feed only the centre point and the through points. The scale and
            ' the three boundary lines read the OE values directly.
            Mhl = iR.inpMhl
            Qhl = iR.inpQhl
            Mhy1 = iR.inpMhy1
            Mhy2 = iR.inpMhy2
            Qhy1 = iR.inpQhy1
            Qhy2 = iR.inpQhy2
            Mhp1 = iR.inpMhp1
            Mhp2 = iR.inpMhp2
            Qhp1 = iR.inpQhp1
            Qhp2 = iR.inpQhp2
        Else
            Mhl = iR.OH_dMhl
            Qhl = iR.OH_dQhl
            Mhy1 = iR.OH_dMhy1
            Mhy2 = iR.OH_dMhy2
            Qhy1 = iR.OH_dQhy1
            Qhy2 = iR.OH_dQhy2
            Mhp1 = iR.OH_dMhp1
            Mhp2 = iR.OH_dMhp2
            Qhp1 = iR.OH_dQhp1
            Qhp2 = iR.OH_dQhp2
        End If

        '描画開始X座標
        Pos_Left = 39

        '描画開始Y座標
        Dim pos_bottom As Single
        ' pos_bottom is the y of the Q axis. The 20 pixels below it hold the Q tick labels and
        ' "Q[kN]", which are drawn at pos_bottom + 2.
        pos_bottom = picGraph.Height - 20

        '取得用MQからMax値取得
        Select Case iH.inH.nSetugou
            ' MgBuf scales the horizontal Q axis and QgBuf the vertical M axis, as the drawing
            ' below uses them. Cases 0 to 11 take the peak from the Mhp/Qhp values, and cases 12
            ' to 19 from the Mhl/Qhl values.
            Case 0 To 11 '内圧のみ
                MgBuf(3) = iR.OE_Qhp
                QgBuf(3) = iR.OE_Mhp
            Case 12 To 19 '外圧のみ
                MgBuf(3) = iR.OE_Qhl
                QgBuf(3) = iR.OE_Mhl
        End Select

        ' A zero peak, including one left by any nSetugou outside 0 to 19, becomes 1.0, and a step
        ' that rounds to zero falls back to a quarter of the peak, so the scale below never divides
        ' by zero. With 1.0 the step works out to 0.25.
        If MgBuf(3) = 0.0 Then MgBuf(3) = 1.0
        If QgBuf(3) = 0.0 Then QgBuf(3) = 1.0

        'BaSe MaX値設定(整数値5の倍数で)
        MgBuf(0) = CInt(MgBuf(3) * 1000 / 4 / 5) * 5 / 1000
        QgBuf(0) = CInt(QgBuf(3) * 1000 / 4 / 5) * 5 / 1000
        ' The fallback applies when the scaled value rounds to 0, which covers any positive peak
        ' up to 0.01. For example 0.01 gives 0.5, then 0, so the step becomes 0.01 / 4 = 0.0025,
        ' which is not rounded to a multiple of 5.
        If MgBuf(0) = 0.0 Then MgBuf(0) = MgBuf(3) / 4
        If QgBuf(0) = 0.0 Then QgBuf(0) = QgBuf(3) / 4

        'MAX値設定
        For cnt1 As Integer = 1 To 4
            ' With a step of 0.035 the values become 0.07, 0.105, 0.14 and 0.175. Index 3 is now
            ' 0.14, close to the original peak of 0.137, which leaves one further step of headroom
            ' above it.
            MgBuf(cnt1) = MgBuf(0) * (cnt1 + 1)
            QgBuf(cnt1) = QgBuf(0) * (cnt1 + 1)
        Next

        'スケール比率
        dMgBase = (picGraph.Width - 40) / MgBuf(4)
        dQgBase = (picGraph.Height - 20) / QgBuf(4)

        '描画開始X座標
        Pos_Left = 39

        '描画開始Y座標
        pos_bottom = picGraph.Height - 20

        'おおよそのスケール線
        objPen = New Pen(Color.LightGray, 1)
        Dim pStart_X, pStart_Y, pEnd_X, pEnd_Y As Single

        '針Y
        pStart_X = Pos_Left
        pEnd_X = picGraph.Width

        ' The fifth grid line lies on the top edge, so only indices 0 to 3 are labelled.
        For cnt As Integer = 0 To 4
            ' One horizontal line is drawn per multiple of the M step, from the M axis to the
            ' right edge. The top one falls at y = 0 because dQgBase maps QgBuf(4) onto the full
            ' height above the axis.
            pStart_Y = pos_bottom - QgBuf(cnt) * dQgBase
            pEnd_Y = pStart_Y

            objGr.DrawLine(objPen, pStart_X, pStart_Y, pEnd_X, pEnd_Y)

            If cnt < 4 Then
                '文字
                sWork = QgBuf(cnt) * 1000
                sSize = objGr.MeasureString(sWork, objFont, 1000, objSFmt)
                ' Each label is right-aligned against the M axis by subtracting its measured
                ' width, and centred vertically on its line with a 2 px downward nudge.
                objGr.DrawString(sWork, objFont, Brushes.Black, Pos_Left - sSize.Width, pStart_Y - sSize.Height / 2 + 2)
            End If
        Next

        '針X
        pStart_Y = pos_bottom
        ' The vertical grid lines run from the Q axis up to the top edge of the bitmap.
        pEnd_Y = 0

        For cnt As Integer = 0 To 4

            ' Vertical grid lines are drawn at one to five Q steps from the M axis. In the
            ' 440-wide example they fall at x = 119, 199, 279, 359 and 439.
            pStart_X = Pos_Left + MgBuf(cnt) * dMgBase
            pEnd_X = pStart_X

            objGr.DrawLine(objPen, pStart_X, pStart_Y, pEnd_X, pEnd_Y)

            If cnt < 4 Then
                '文字
                sWork = MgBuf(cnt) * 1000
                sSize = objGr.MeasureString(sWork, objFont, 1000, objSFmt)
                ' Each Q label is centred under its line, shifted 4 px left, with its top 2 px
                ' below the Q axis.
                objGr.DrawString(sWork, objFont, Brushes.Black, pStart_X - sSize.Width / 2 - 4, pos_bottom + 2)
            End If
        Next

        'メモリ線
        objPen.Dispose()
        ' This darker gray pen draws the two axes over the grid lines.
        objPen = New Pen(Color.Gray, 1)

        '原点
        pStart_X = Pos_Left
        pStart_Y = 0
        pEnd_X = Pos_Left
        pEnd_Y = pos_bottom
        ' The M axis runs down the left edge of the plot from the top of the bitmap to the Q axis.
        objGr.DrawLine(objPen, pStart_X, pStart_Y, pEnd_X, pEnd_Y)

        '原点Q
        pStart_X = Pos_Left
        pStart_Y = pos_bottom
        pEnd_X = picGraph.Width
        pEnd_Y = pos_bottom
        ' The Q axis runs along pos_bottom from the M axis to the right edge.
        objGr.DrawLine(objPen, pStart_X, pStart_Y, pEnd_X, pEnd_Y)


        'B向き

        '針文字（縦）
        sWork = "M"
        sSize = objGr.MeasureString(sWork, objFont, 1000, objSFmt)
        ' "M" is centred on x = 20 in the left margin. The unit below it is offset by its own
        ' measured height.
        objGr.DrawString(sWork, objFont, Brushes.Black, 20 - sSize.Width / 2, 2)

        '単位
        sWork = "[kN・m]"
        sSize = objGr.MeasureString(sWork, objFont, 1000, objSFmt)
        objGr.DrawString(sWork, objFont, Brushes.Black, 20 - sSize.Width / 2, 2 + sSize.Height)

        '針文字（横）
        sWork = "Q[kN]"
        sSize = objGr.MeasureString(sWork, objFont, 1000, objSFmt)
        ' "Q[kN]" is right-aligned to the bitmap edge on the same row as the Q tick labels.
        objGr.DrawString(sWork, objFont, Brushes.Black, picGraph.Width - sSize.Width, pos_bottom + 2)

        ' The hole-size check comes before fNG, so an out-of-range hole shows its own notice even
        ' when the ring is also NG.
        If Check_D_OK(iR.d) = 0 Then
            ' Both notice lines sit at fixed pixel positions (80, 95) and (80, 110) whatever the
            ' box size, and no curves are drawn in this case.
            sWork = "貫通孔径が適応外なので"
            sSize = objGr.MeasureString(sWork, objFont, 1000, objSFmt)
            objGr.DrawString(sWork, objFont, Brushes.Black, 80, 95)

            sWork = "検討グラフは表示できません。"
            sSize = objGr.MeasureString(sWork, objFont, 1000, objSFmt)
            objGr.DrawString(sWork, objFont, Brushes.Black, 80, 110)
        ElseIf fNG = 1 Then
            sWork = "設計リング厚がNGなので"
            sSize = objGr.MeasureString(sWork, objFont, 1000, objSFmt)
            objGr.DrawString(sWork, objFont, Brushes.Black, 80, 95)

            sWork = "検討グラフは表示できません。"
            sSize = objGr.MeasureString(sWork, objFont, 1000, objSFmt)
            objGr.DrawString(sWork, objFont, Brushes.Black, 80, 110)

        Else

            '軸部分描画
            objPen.Dispose()
            ' The green Mhl boundary is drawn whenever the graph is shown, for every nSetugou,
            ' unlike the red and blue boundaries below.
            objPen = New Pen(Color.Green, 2.0F)
            Dim p1x, p1y, p2x, p2y, p3x, p3y As Single
            ' The Mhl boundary runs from Mhl on the M axis to the point (Qhl, Mhfl), then straight
            ' down to Qhl on the Q axis.
            p1x = Pos_Left
            ' Example: pos_bottom 200, dQgBase 1000 and OE_Mhl 0.12 give p1y = 200 − 120 = 80. The
            ' y value is subtracted because GDI+ y grows downward.
            p1y = pos_bottom - iR.OE_Mhl * dQgBase
            p2x = Pos_Left + iR.OE_Qhl * dMgBase
            p2y = pos_bottom - iR.OE_Mhfl * dQgBase
            p3x = Pos_Left + iR.OE_Qhl * dMgBase
            p3y = pos_bottom
            objGr.DrawLine(objPen, p1x, p1y, p2x, p2y)
            objGr.DrawLine(objPen, p2x, p2y, p3x, p3y)

            '軸部:丸
            objGr.DrawEllipse(objPen, p1x - 2, p1y - 2, 3, 3)
            objGr.DrawEllipse(objPen, p2x - 2, p2y - 2, 3, 3)
            objGr.DrawEllipse(objPen, p3x - 2, p3y - 2, 3, 3)

            '軸部文字
            objPen.Dispose()
            objPen = New Pen(Color.Black, 1.0F)
            sWork = "Mhl"
            sSize = objGr.MeasureString(sWork, objFont, 1000, objSFmt)
            ' The label's left edge is at the point's x and its top is one text height above the
            ' point, so the text sits just above and to the right of the marker.
            objGr.DrawString(sWork, objFont, Brushes.Black, p1x, p1y - sSize.Height)

            objPen.Dispose()
            objPen = New Pen(Color.Black, 1.0F)
            sWork = "Mhfl"
            sSize = objGr.MeasureString(sWork, objFont, 1000, objSFmt)
            objGr.DrawString(sWork, objFont, Brushes.Black, p2x, p2y - sSize.Height)

            objPen.Dispose()
            objPen = New Pen(Color.Black, 1.0F)
            sWork = "Qhl"
            sSize = objGr.MeasureString(sWork, objFont, 1000, objSFmt)
            objGr.DrawString(sWork, objFont, Brushes.Black, p3x, p3y - sSize.Height)

            '中心点
            objPen.Dispose()
            ' The centre point is drawn as a hollow 8 px circle centred on its coordinates, using
            ' the 2 px green pen.
            objPen = New Pen(Color.Green, 2.0F)
            ' In this routine the centre point and through points are drawn without a range check,
            ' so anything past the bitmap edge is simply cut off.
            p1x = Pos_Left + Qhl * dMgBase
            ' The centre uses the Qhl and Mhl chosen earlier, so with nInpStress = 1 it shows the
            ' entered stresses against the OE boundary.
            p1y = pos_bottom - Mhl * dQgBase
            objGr.DrawEllipse(objPen, p1x - 4, p1y - 4, 8, 8)

            'RB向き
            If iH.inH.nSetugou >= 0 And iH.inH.nSetugou <= 11 Then
                ' When J14_S_NG is "-", the whole Mhy line and both of its points are left out.
                If iR.J14_S_NG <> "-" Then
                    objPen.Dispose()
                    objPen = New Pen(Color.Red, 2.0F)
                    Dim r_p1x, r_p1y, r_p2x, r_p2y, r_p3x, r_p3y As Single
                    r_p1x = Pos_Left
                    ' This has the same three-point shape as the green line: from OE_Mhy on the M
                    ' axis, to (OE_Qhy, OE_Mhfy), then down to OE_Qhy on the Q axis.
                    r_p1y = pos_bottom - iR.OE_Mhy * dQgBase
                    r_p2x = Pos_Left + iR.OE_Qhy * dMgBase
                    r_p2y = pos_bottom - iR.OE_Mhfy * dQgBase
                    r_p3x = Pos_Left + iR.OE_Qhy * dMgBase
                    r_p3y = pos_bottom
                    objGr.DrawLine(objPen, r_p1x, r_p1y, r_p2x, r_p2y)
                    objGr.DrawLine(objPen, r_p2x, r_p2y, r_p3x, r_p3y)

                    '軸部:丸
                    objGr.DrawEllipse(objPen, r_p1x - 2, r_p1y - 2, 3, 3)
                    objGr.DrawEllipse(objPen, r_p2x - 2, r_p2y - 2, 3, 3)
                    objGr.DrawEllipse(objPen, r_p3x - 2, r_p3y - 2, 3, 3)

                    '軸部文字
                    objPen.Dispose()
                    objPen = New Pen(Color.Black, 1.0F)
                    sWork = "Mhy"
                    sSize = objGr.MeasureString(sWork, objFont, 1000, objSFmt)
                    objGr.DrawString(sWork, objFont, Brushes.Black, r_p1x, r_p1y - sSize.Height)

                    objPen.Dispose()
                    objPen = New Pen(Color.Black, 1.0F)
                    sWork = "Mhfy"
                    sSize = objGr.MeasureString(sWork, objFont, 1000, objSFmt)
                    objGr.DrawString(sWork, objFont, Brushes.Black, r_p2x, r_p2y - sSize.Height)

                    objPen.Dispose()
                    objPen = New Pen(Color.Black, 1.0F)
                    sWork = "Qhy"
                    sSize = objGr.MeasureString(sWork, objFont, 1000, objSFmt)
                    objGr.DrawString(sWork, objFont, Brushes.Black, r_p3x, r_p3y - sSize.Height)


                    objPen.Dispose()
                    objPen = New Pen(Color.Red, 1.0F)

                    '貫通点1
                    r_p1x = Pos_Left + Qhy1 * dMgBase
                    r_p1y = pos_bottom - Mhy1 * dQgBase

                    objGr.FillRectangle(Brushes.Red, r_p1x - 4, r_p1y - 4, 8, 8)

                    '貫通点2
                    r_p1x = Pos_Left + Qhy2 * dMgBase
                    r_p1y = pos_bottom - Mhy2 * dQgBase

                    objGr.FillEllipse(Brushes.Red, r_p1x - 4, r_p1y - 4, 8, 8)

                End If

                'RP向き
                If mTeki.nchkNoMp = 0 Then
                    Select Case iH.inH.nSetugou
                        Case 0 To 11
                            objPen.Dispose()
                            objPen = New Pen(Color.Blue, 2.0F)
                            Dim r_p1x, r_p1y, r_p2x, r_p2y, r_p3x, r_p3y As Single
                            r_p1x = Pos_Left
                            ' OE_Mhp and OE_Qhp are the same values that set the scale for
                            ' nSetugou 0 to 11. The blue corners on the axes therefore land near
                            ' the fourth grid lines, for example 0.137 against a grid line at
                            ' 0.14.
                            r_p1y = pos_bottom - iR.OE_Mhp * dQgBase
                            r_p2x = Pos_Left + iR.OE_Qhp * dMgBase
                            r_p2y = pos_bottom - iR.OE_Mhfp * dQgBase
                            r_p3x = Pos_Left + iR.OE_Qhp * dMgBase
                            r_p3y = pos_bottom
                            objGr.DrawLine(objPen, r_p1x, r_p1y, r_p2x, r_p2y)
                            objGr.DrawLine(objPen, r_p2x, r_p2y, r_p3x, r_p3y)

                            '軸部:丸
                            objGr.DrawEllipse(objPen, r_p1x - 2, r_p1y - 2, 3, 3)
                            objGr.DrawEllipse(objPen, r_p2x - 2, r_p2y - 2, 3, 3)
                            objGr.DrawEllipse(objPen, r_p3x - 2, r_p3y - 2, 3, 3)

                            '軸部文字
                            objPen.Dispose()
                            objPen = New Pen(Color.Black, 1.0F)
                            sWork = "Mhp"
                            sSize = objGr.MeasureString(sWork, objFont, 1000, objSFmt)
                            objGr.DrawString(sWork, objFont, Brushes.Black, r_p1x, r_p1y - sSize.Height)

                            objPen.Dispose()
                            objPen = New Pen(Color.Black, 1.0F)
                            sWork = "Mhfp"
                            sSize = objGr.MeasureString(sWork, objFont, 1000, objSFmt)
                            objGr.DrawString(sWork, objFont, Brushes.Black, r_p2x, r_p2y - sSize.Height)

                            objPen.Dispose()
                            objPen = New Pen(Color.Black, 1.0F)
                            sWork = "Qhp"
                            sSize = objGr.MeasureString(sWork, objFont, 1000, objSFmt)
                            objGr.DrawString(sWork, objFont, Brushes.Black, r_p3x, r_p3y - sSize.Height)

                            objPen.Dispose()
                            objPen = New Pen(Color.Blue, 1.0F)

                            '貫通点1
                            r_p1x = Pos_Left + Qhp1 * dMgBase
                            r_p1y = pos_bottom - Mhp1 * dQgBase

                            ' The blue through points follow the red pattern: a square for point 1
                            ' and a circle for point 2, each 8 px and centred.
                            objGr.FillRectangle(Brushes.Blue, r_p1x - 4, r_p1y - 4, 8, 8)
                            '貫通点2
                            r_p1x = Pos_Left + Qhp2 * dMgBase
                            r_p1y = pos_bottom - Mhp2 * dQgBase

                            objGr.FillEllipse(Brushes.Blue, r_p1x - 4, r_p1y - 4, 8, 8)
                    End Select
                End If

            End If
        End If


        ' objPen holds whichever pen the last branch created. It was first assigned before the
        ' grid, so a pen is always there to dispose.
        objFont.Dispose()
        objPen.Dispose()
        objSFmt.Dispose()
        ' The Graphics is released before the bitmap is handed over. The bitmap itself stays alive
        ' as the PictureBox image.
        objGr.Dispose()

        picGraph.Image = msgBits

    End Sub

    'M-Qグラフ描画ルーチン2(リコンビナート計算書用)
    Public Sub Draw_MQ_Graph2(ByVal g As Graphics, ByVal tLeft As Single, _
                                                   ByVal tTop As Single, _
                                                    ByVal tWidth As Single, _
                                                   ByVal tHeight As Single, _
                                                   ByVal fNG As Short, _
                                                   ByVal tTag As String)

        ' This report version draws onto the caller's Graphics inside tLeft, tTop, tWidth and
        ' tHeight, using the same scale rules as Draw_MQ_Graph. The caller keeps ownership of g,
        ' so it is neither cleared nor disposed here.
        Dim MgBuf(4), QgBuf(4) As Double
        Dim dMgBase, dQgBase As Double
        Dim objFont As Font
        Dim objPen As Pen
        Dim objSFmt As StringFormat
        Dim sWork As String
        Dim sSize As SizeF
        Dim sb As New StringBuilder(1024)
        ' A default StringFormat is passed to every MeasureString call and disposed at the end.
        objSFmt = New StringFormat

        '描画位置設定
        Dim Pos_Left As Single

        '分布荷重追加 2014/10/16
        Dim Mhl, Mhp1, Mhp2, Mhy1, Mhy2 As Double
        Dim Qhl, Qhp1, Qhp2, Qhy1, Qhy2 As Double

        ' The centre and through points come from the entered stresses when nInpStress is 1 and
        ' from the OH_d values otherwise. The boundary lines still use the OE values.
        If iR.nInpStress = 1 Then
            Mhl = iR.inpMhl
            Qhl = iR.inpQhl
            Mhy1 = iR.inpMhy1
            Mhy2 = iR.inpMhy2
            Qhy1 = iR.inpQhy1
            Qhy2 = iR.inpQhy2
            Mhp1 = iR.inpMhp1
            Mhp2 = iR.inpMhp2
            Qhp1 = iR.inpQhp1
            Qhp2 = iR.inpQhp2
        Else
            Mhl = iR.OH_dMhl
            Qhl = iR.OH_dQhl
            Mhy1 = iR.OH_dMhy1
            Mhy2 = iR.OH_dMhy2
            Qhy1 = iR.OH_dQhy1
            Qhy2 = iR.OH_dQhy2
            Mhp1 = iR.OH_dMhp1
            Mhp2 = iR.OH_dMhp2
            Qhp1 = iR.OH_dQhp1
            Qhp2 = iR.OH_dQhp2
        End If
        ' When tTag is "IMG" the 9 pt font is used; any other tag gets 7 pt.
        If tTag = "IMG" Then
            ' Every label offset is measured with the chosen font, so the 7 pt text shifts
            ' positions by its smaller measured size.
            objFont = New Font("MS UI Gothic", 9)
        Else
            objFont = New Font("MS UI Gothic", 7)
        End If


        ' The grid pen is 0.5 wide, thinner than on screen.
        objPen = New Pen(Color.LightGray, 0.5)

        ' A rejected ring shows only this notice, with no axes or grid. The hole-size and NG
        ' notices further down still draw the axes.
        If mMuhokyou.fSetMuhokyou And iR.fFusaiyou Then
            ' The notice is placed at the same offset (80, 95) from tLeft and tTop as the
            ' hole-size and NG notices.
            sWork = "このリングは不採用です。"
            sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
            g.DrawString(sWork, objFont, Brushes.Black, tLeft + 80, tTop + 95)
        Else
            '描画開始X座標
            Pos_Left = tLeft + 39

            '描画開始Y座標
            Dim pos_bottom As Single
            ' Every coordinate is offset by tLeft and tTop, so the graph can sit anywhere on the
            ' page.
            pos_bottom = tTop + tHeight - 20

            '取得用MQからMax値取得
            Select Case iH.inH.nSetugou
                Case 0 To 11 '内圧のみ
                    ' The peak is chosen by the same nSetugou rule as on screen. Any other value
                    ' leaves the peak at 0, which then becomes 1.0.
                    MgBuf(3) = iR.OE_Qhp
                    QgBuf(3) = iR.OE_Mhp
                Case 12 To 19 '外圧のみ
                    MgBuf(3) = iR.OE_Qhl
                    QgBuf(3) = iR.OE_Mhl
            End Select

            If MgBuf(3) = 0.0 Then MgBuf(3) = 1.0
            If QgBuf(3) = 0.0 Then QgBuf(3) = 1.0

            'BaSe MaX値設定(整数値5の倍数で)
            MgBuf(0) = CInt(MgBuf(3) * 1000 / 4 / 5) * 5 / 1000
            QgBuf(0) = CInt(QgBuf(3) * 1000 / 4 / 5) * 5 / 1000
            If MgBuf(0) = 0.0 Then MgBuf(0) = MgBuf(3) / 4
            If QgBuf(0) = 0.0 Then QgBuf(0) = QgBuf(3) / 4

            'MAX値設定
            For cnt1 As Integer = 1 To 4
                MgBuf(cnt1) = MgBuf(0) * (cnt1 + 1)
                QgBuf(cnt1) = QgBuf(0) * (cnt1 + 1)
            Next

            'スケール比率
            dMgBase = (tWidth - 40) / MgBuf(4)
            dQgBase = (tHeight - 20) / QgBuf(4)

            '描画開始X座標
            Pos_Left = tLeft + 39

            '描画開始Y座標
            pos_bottom = tTop + tHeight - 20

            'おおよそのスケール線
            Dim pStart_X, pStart_Y, pEnd_X, pEnd_Y As Single

            '針Y
            pStart_X = Pos_Left
            ' The horizontal grid lines end at the right edge of the given rectangle, not of the
            ' page.
            pEnd_X = tLeft + tWidth

            For cnt As Integer = 0 To 4
                pStart_Y = pos_bottom - QgBuf(cnt) * dQgBase
                pEnd_Y = pStart_Y

                g.DrawLine(objPen, pStart_X, pStart_Y, pEnd_X, pEnd_Y)

                If cnt < 4 Then
                    '文字
                    sWork = QgBuf(cnt) * 1000
                    sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
                    ' The M labels are right-aligned against the M axis and vertically centred on
                    ' their lines, in the font chosen from tTag.
                    g.DrawString(sWork, objFont, Brushes.Black, Pos_Left - sSize.Width, pStart_Y - sSize.Height / 2 + 2)
                End If
            Next

            '針X
            pStart_Y = pos_bottom
            ' The vertical grid lines stop at tTop, the top of the given rectangle.
            pEnd_Y = tTop

            For cnt As Integer = 0 To 4

                pStart_X = Pos_Left + MgBuf(cnt) * dMgBase
                pEnd_X = pStart_X

                g.DrawLine(objPen, pStart_X, pStart_Y, pEnd_X, pEnd_Y)

                If cnt < 4 Then
                    '文字
                    sWork = MgBuf(cnt) * 1000
                    sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
                    g.DrawString(sWork, objFont, Brushes.Black, pStart_X - sSize.Width / 2 - 4, pos_bottom + 2)
                End If
            Next

            'メモリ線
            objPen.Dispose()
            objPen = New Pen(Color.Gray, 1)

            '原点
            pStart_X = Pos_Left
            pStart_Y = tTop
            pEnd_X = Pos_Left
            pEnd_Y = pos_bottom
            ' The M axis runs from tTop down to the Q axis, and the Q axis then runs to tLeft +
            ' tWidth.
            g.DrawLine(objPen, pStart_X, pStart_Y, pEnd_X, pEnd_Y)

            '原点Q
            pStart_X = Pos_Left
            pStart_Y = pos_bottom
            pEnd_X = tLeft + tWidth
            pEnd_Y = pos_bottom
            g.DrawLine(objPen, pStart_X, pStart_Y, pEnd_X, pEnd_Y)


            'B向き

            '針文字（縦）
            sWork = "M"
            sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
            ' The axis titles use the same margin offsets as on screen, shifted by tLeft and tTop.
            g.DrawString(sWork, objFont, Brushes.Black, tLeft + 20 - sSize.Width / 2, tTop + 2)

            '単位
            sWork = "[kN・m]"
            sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
            g.DrawString(sWork, objFont, Brushes.Black, tLeft + 20 - sSize.Width / 2, tTop + 2 + sSize.Height)

            '針文字（横）
            sWork = "Q[kN]"
            sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
            g.DrawString(sWork, objFont, Brushes.Black, tLeft + tWidth - sSize.Width, pos_bottom + 2)

            ' As on screen, the hole-size notice takes precedence over the NG notice.
            If Check_D_OK(iR.d) = 0 Then
                ' The notice positions are relative to tLeft and tTop, so they move with the
                ' rectangle.
                sWork = "貫通孔径が適応外なので"
                sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
                g.DrawString(sWork, objFont, Brushes.Black, tLeft + 80, tTop + 95)

                sWork = "検討グラフは表示できません。"
                sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
                g.DrawString(sWork, objFont, Brushes.Black, tLeft + 80, tTop + 110)
            ElseIf fNG = 1 Then
                sWork = "設計リング厚がNGなので"
                sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
                g.DrawString(sWork, objFont, Brushes.Black, tLeft + 80, tTop + 95)

                sWork = "検討グラフは表示できません。"
                sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
                g.DrawString(sWork, objFont, Brushes.Black, tLeft + 80, tTop + 110)
            Else
                '軸部分描画
                objPen.Dispose()
                ' The boundary pens here are 1.75 wide, thinner than the 2 px pens on screen.
                objPen = New Pen(Color.Green, 1.75)
                Dim p1x, p1y, p2x, p2y, p3x, p3y As Single
                p1x = Pos_Left
                p1y = pos_bottom - iR.OE_Mhl * dQgBase
                p2x = Pos_Left + iR.OE_Qhl * dMgBase
                p2y = pos_bottom - iR.OE_Mhfl * dQgBase
                p3x = Pos_Left + iR.OE_Qhl * dMgBase
                p3y = pos_bottom
                g.DrawLine(objPen, p1x, p1y, p2x, p2y)
                g.DrawLine(objPen, p2x, p2y, p3x, p3y)

                '軸部:丸
                g.FillEllipse(Brushes.Green, p1x - 2, p1y - 2, 4, 4)
                g.FillEllipse(Brushes.Green, p2x - 2, p2y - 2, 4, 4)
                g.FillEllipse(Brushes.Green, p3x - 2, p3y - 2, 4, 4)

                '軸部文字
                objPen.Dispose()
                objPen = New Pen(Color.Black, 1)
                sWork = "Mhl"
                sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
                ' As on screen, each label's top-left sits one text height above its point.
                g.DrawString(sWork, objFont, Brushes.Black, p1x, p1y - sSize.Height)

                objPen.Dispose()
                objPen = New Pen(Color.Black, 1)
                sWork = "Mhfl"
                sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
                g.DrawString(sWork, objFont, Brushes.Black, p2x, p2y - sSize.Height)

                objPen.Dispose()
                objPen = New Pen(Color.Black, 1)
                sWork = "Qhl"
                sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
                g.DrawString(sWork, objFont, Brushes.Black, p3x, p3y - sSize.Height)

                '中心点
                objPen.Dispose()
                ' The centre circle uses a 1.5 wide green pen.
                objPen = New Pen(Color.Green, 1.5)
                p1x = Pos_Left + Qhl * dMgBase
                p1y = pos_bottom - Mhl * dQgBase

                ' Markers outside the plot rectangle are skipped; otherwise they would land on
                ' other content drawn on the same g. The boundary lines themselves are not
                ' range-checked.
                If Pos_Left <= p1x And p1x <= tLeft + tWidth And tTop <= p1y And p1y <= pos_bottom Then

                    g.DrawEllipse(objPen, p1x - 4, p1y - 4, 8, 8)

                End If

                'RB向き
                If iH.inH.nSetugou >= 0 And iH.inH.nSetugou <= 11 Then
                    If iR.J14_S_NG <> "-" Then
                        objPen.Dispose()
                        objPen = New Pen(Color.Red, 1.75)
                        Dim rb_p1x, rb_p1y, rb_p2x, rb_p2y, rb_p3x, rb_p3y As Single
                        rb_p1x = Pos_Left
                        rb_p1y = pos_bottom - iR.OE_Mhy * dQgBase
                        rb_p2x = Pos_Left + iR.OE_Qhy * dMgBase
                        rb_p2y = pos_bottom - iR.OE_Mhfy * dQgBase
                        rb_p3x = Pos_Left + iR.OE_Qhy * dMgBase
                        rb_p3y = pos_bottom
                        g.DrawLine(objPen, rb_p1x, rb_p1y, rb_p2x, rb_p2y)
                        g.DrawLine(objPen, rb_p2x, rb_p2y, rb_p3x, rb_p3y)

                        '軸部:丸
                        g.FillEllipse(Brushes.Red, rb_p1x - 2, rb_p1y - 2, 4, 4)
                        g.FillEllipse(Brushes.Red, rb_p2x - 2, rb_p2y - 2, 4, 4)
                        g.FillEllipse(Brushes.Red, rb_p3x - 2, rb_p3y - 2, 4, 4)

                        '軸部文字
                        objPen.Dispose()
                        objPen = New Pen(Color.Black, 1.0F)
                        sWork = "Mhy"
                        sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
                        g.DrawString(sWork, objFont, Brushes.Black, rb_p1x, rb_p1y - sSize.Height)

                        objPen.Dispose()
                        objPen = New Pen(Color.Black, 1.0F)
                        sWork = "Mhfy"
                        sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
                        g.DrawString(sWork, objFont, Brushes.Black, rb_p2x, rb_p2y - sSize.Height)

                        objPen.Dispose()
                        objPen = New Pen(Color.Black, 1.0F)
                        sWork = "Qhy"
                        sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
                        g.DrawString(sWork, objFont, Brushes.Black, rb_p3x, rb_p3y - sSize.Height)


                        objPen.Dispose()
                        objPen = New Pen(Color.Red, 1.0F)

                        '貫通点1
                        rb_p1x = Pos_Left + Qhy1 * dMgBase
                        rb_p1y = pos_bottom - Mhy1 * dQgBase
                        ' The same rectangle check applies to each through point.
                        If Pos_Left <= rb_p1x And rb_p1x <= tLeft + tWidth And tTop <= rb_p1y And rb_p1y <= pos_bottom Then
                            ' Through point 1 is a filled 8 px square centred on the point, and it
                            ' is drawn only if its centre passes the rectangle test.
                            g.FillRectangle(Brushes.Red, rb_p1x - 4, rb_p1y - 4, 8, 8)

                        End If

                        '貫通点2
                        rb_p1x = Pos_Left + Qhy2 * dMgBase
                        rb_p1y = pos_bottom - Mhy2 * dQgBase
                        If Pos_Left <= rb_p1x And rb_p1x <= tLeft + tWidth And tTop <= rb_p1y And rb_p1y <= pos_bottom Then
                            g.FillEllipse(Brushes.Red, rb_p1x - 4, rb_p1y - 4, 8, 8)

                        End If

                    End If

                    'RP向き

                    If mTeki.nchkNoMp = 0 Then
                        ' The blue boundary follows the same pattern as the red: three corners,
                        ' filled markers, labels, then the range-checked through points.
                        Select Case iH.inH.nSetugou
                            Case 0 To 11
                                objPen.Dispose()
                                objPen = New Pen(Color.Blue, 1.75)
                                Dim rp_p1x, rp_p1y, rp_p2x, rp_p2y, rp_p3x, rp_p3y As Single
                                rp_p1x = Pos_Left
                                rp_p1y = pos_bottom - iR.OE_Mhp * dQgBase
                                rp_p2x = Pos_Left + iR.OE_Qhp * dMgBase
                                rp_p2y = pos_bottom - iR.OE_Mhfp * dQgBase
                                rp_p3x = Pos_Left + iR.OE_Qhp * dMgBase
                                rp_p3y = pos_bottom
                                g.DrawLine(objPen, rp_p1x, rp_p1y, rp_p2x, rp_p2y)
                                g.DrawLine(objPen, rp_p2x, rp_p2y, rp_p3x, rp_p3y)

                                '軸部:丸
                                g.FillEllipse(Brushes.Blue, rp_p1x - 2, rp_p1y - 2, 4, 4)
                                g.FillEllipse(Brushes.Blue, rp_p2x - 2, rp_p2y - 2, 4, 4)
                                g.FillEllipse(Brushes.Blue, rp_p3x - 2, rp_p3y - 2, 4, 4)

                                '軸部文字
                                objPen.Dispose()
                                objPen = New Pen(Color.Black, 1.0F)
                                sWork = "Mhp"
                                sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
                                g.DrawString(sWork, objFont, Brushes.Black, rp_p1x, rp_p1y - sSize.Height)

                                objPen.Dispose()
                                objPen = New Pen(Color.Black, 1.0F)
                                sWork = "Mhfp"
                                sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
                                g.DrawString(sWork, objFont, Brushes.Black, rp_p2x, rp_p2y - sSize.Height)

                                objPen.Dispose()
                                objPen = New Pen(Color.Black, 1.0F)
                                sWork = "Qhp"
                                sSize = g.MeasureString(sWork, objFont, 1000, objSFmt)
                                g.DrawString(sWork, objFont, Brushes.Black, rp_p3x, rp_p3y - sSize.Height)

                                objPen.Dispose()
                                objPen = New Pen(Color.Blue, 1.0F)

                                '貫通点1
                                rp_p1x = Pos_Left + Qhp1 * dMgBase
                                rp_p1y = pos_bottom - Mhp1 * dQgBase
                                ' The blue through points get the same rectangle test as the red
                                ' ones before they are filled.
                                If Pos_Left <= rp_p1x And rp_p1x <= tLeft + tWidth And tTop <= rp_p1y And rp_p1y <= pos_bottom Then
                                    g.FillRectangle(Brushes.Blue, rp_p1x - 4, rp_p1y - 4, 8, 8)

                                End If

                                '貫通点2
                                rp_p1x = Pos_Left + Qhp2 * dMgBase
                                rp_p1y = pos_bottom - Mhp2 * dQgBase
                                If Pos_Left <= rp_p1x And rp_p1x <= tLeft + tWidth And tTop <= rp_p1y And rp_p1y <= pos_bottom Then
                                    g.FillEllipse(Brushes.Blue, rp_p1x - 4, rp_p1y - 4, 8, 8)

                                End If

                        End Select
                    End If
                End If
            End If

        End If

        ' g is not disposed because it belongs to the caller.
        objFont.Dispose()
        ' objPen always holds a pen at this point, because it is assigned before the rejection
        ' check and each later replacement disposes the previous pen first.
        objPen.Dispose()
        objSFmt.Dispose()

    End Sub

#End Region

End Module
