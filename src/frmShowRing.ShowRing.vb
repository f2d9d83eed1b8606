' Fills the result labels of the form for one selected combination from the fields of iR, turning
' numbers into text (mostly scaled by 1000) and each judgement string into a colored status label.
' When both mMuhokyou.fSetMuhokyou and iR.fFusaiyou are true, it shows only the three dimensions
' and a diameter-based type text, puts dashes in every other label, and returns early. Otherwise
' it fills the dimensions, the overall verdict and judgements one to twelve, then the three stress
' rows, then the hole-position values, which come from input data when iR.nInpStress is 1 and are
' underlined wherever Check_Eq marks a difference from the computed values. The y group appears
' only for type index 0 with combinations 0 to 11, and the p group additionally needs
' mTeki.nchkNoMp to be 0. Judgements thirteen to fifteen are filled last, and every underlinable
' label is reset to Regular on each path because labels keep their font from the previous call.
Partial Public Class frmShowRing
    Inherits System.Windows.Forms.Form

    '選択した組合せに基づいて表示します。
    Private Sub Show_Ring(ByVal tnSetugou As Short, ByVal tindexSyubetu As Short)

        '----------------------------------------------------------------------------
        '計算結果をフォームに表示 (複数の組合せに対応)
        '----------------------------------------------------------------------------

        '2.0.2
        If mMuhokyou.fSetMuhokyou And iR.fFusaiyou Then
            ' The product is converted implicitly to text, so a stored value of 0.5 is shown as
            ' "500"; the same scaling applies to d and E.
            lblRingLh.Text = iR.Lh * 1000
            lblRingd.Text = iR.d * 1000
            lblRingE.Text = iR.E * 1000
            ' In this branch no FW value is shown, so the label gets a dash instead of F_w.
            lblRingFW.Text = "-"
            ' The type text is built from the diameter instead of sDSizeNSF; for example d = 0.03
            ' gives "30Φ".
            lblKatasiki.Text = iR.d * 1000 & "Φ"

            ' Dashes and transparent backgrounds clear any verdict text and color left from a
            ' previously shown combination, since the labels keep their state between calls.
            lblSouHantei.Text = "-"
            lblSouHantei.BackColor = Color.Transparent

            lblDecision01.Text = "-"
            lblDecision01.BackColor = Color.Transparent
            lblDecision02.Text = "-"
            lblDecision02.BackColor = Color.Transparent
            lblDecision03.Text = "-"
            lblDecision03.BackColor = Color.Transparent
            lblDecision04.Text = "-"
            lblDecision04.BackColor = Color.Transparent
            lblDecision05.Text = "-"
            lblDecision05.BackColor = Color.Transparent
            lblDecision06.Text = "-"
            lblDecision06.BackColor = Color.Transparent
            lblDecision07.Text = "-"
            lblDecision07.BackColor = Color.Transparent
            lblDecision08.Text = "-"
            lblDecision08.BackColor = Color.Transparent
            lblDecision09.Text = "-"
            lblDecision09.BackColor = Color.Transparent
            lblDecision10.Text = "-"
            lblDecision10.BackColor = Color.Transparent
            lblDecision11.Text = "-"
            lblDecision11.BackColor = Color.Transparent
            lblDecision12.Text = "-"
            lblDecision12.BackColor = Color.Transparent


            lbl_Mhl.Text = "-"
            lbl_Mhfl.Text = "-"
            lbl_Qhl.Text = "-"

            lbl_Mhy.Text = "-"
            lbl_Mhfy.Text = "-"
            lbl_Qhy.Text = "-"

            lbl_Mhp.Text = "-"
            lbl_Mhfp.Text = "-"
            lbl_Qhp.Text = "-"

            ' Rebuilding the font with Regular removes an underline that a previous call may have
            ' set on a hole-position value.
            lbl_dMhl.Font = New Drawing.Font(lbl_dMhl.Font, Drawing.FontStyle.Regular)

            lbl_dMhl.Text = "-"
            lbl_dQhl.Font = New Drawing.Font(lbl_dQhl.Font, Drawing.FontStyle.Regular)
            lbl_dQhl.Text = "-"
            lbl_LMKT.Text = "-"
            lbl_LQKT.Text = "-"

            lbl_dMhy1.Font = New Drawing.Font(lbl_dMhy1.Font, Drawing.FontStyle.Regular)
            lbl_dMhy2.Font = New Drawing.Font(lbl_dMhy2.Font, Drawing.FontStyle.Regular)
            lbl_dQhy1.Font = New Drawing.Font(lbl_dQhy1.Font, Drawing.FontStyle.Regular)
            lbl_dQhy2.Font = New Drawing.Font(lbl_dQhy2.Font, Drawing.FontStyle.Regular)
            lbl_dMhy1.Text = "-"
            lbl_dMhy2.Text = "-"
            lbl_dQhy1.Text = "-"
            lbl_dQhy2.Text = "-"
            lbl_SMKT.Text = "-"
            lbl_SQKT.Text = "-"

            lbl_dMhp1.Font = New Drawing.Font(lbl_dMhp1.Font, Drawing.FontStyle.Regular)
            lbl_dMhp2.Font = New Drawing.Font(lbl_dMhp2.Font, Drawing.FontStyle.Regular)
            lbl_dQhp1.Font = New Drawing.Font(lbl_dQhp1.Font, Drawing.FontStyle.Regular)
            lbl_dQhp2.Font = New Drawing.Font(lbl_dQhp2.Font, Drawing.FontStyle.Regular)
            lbl_dMhp1.Text = "-"
            lbl_dMhp2.Text = "-"
            lbl_dQhp1.Text = "-"
            lbl_dQhp2.Text = "-"
            lbl_EMKT.Text = "-"
            lbl_EQKT.Text = "-"

            lblDecision13.Text = "-"
            lblDecision13.BackColor = Color.Transparent
            lblDecision14.Text = "-"
            lblDecision14.BackColor = Color.Transparent
            lblDecision15.Text = "-"
            lblDecision15.BackColor = Color.Transparent

            ' The heading is written without the star here because no input comparison is shown in
            ' this branch.
            lblStress.Text = "孔位置応力"

            ' Leaving here skips every computed value and judgement below, so none of the iR
            ' result fields are read in this branch.
            Exit Sub
        End If


        lblRingLh.Text = iR.Lh * 1000
        lblRingd.Text = iR.d * 1000
        lblRingE.Text = iR.E * 1000
        ' F_w is assigned without scaling, unlike the three dimensions above.
        lblRingFW.Text = iR.F_w
        lblKatasiki.Text = iR.sDSizeNSF


        ' The test is an exact, case-sensitive match; any other value, including "-" or an empty
        ' string, makes the overall label read "NG" in light red rather than showing the raw
        ' value.
        If (iR.sHantei = "OK") Then
            lblSouHantei.Text = iR.sHantei
            'Constが指定できないためこのような指定方法（パフォーマンス落ちそう）
            lblSouHantei.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
        Else
            lblSouHantei.Text = "NG"
            lblSouHantei.BackColor = Color.FromArgb(&HFF, &HC0, &HC0)
        End If


        ' Each judgement follows the same three-way rule: exactly "OK" gives light green, exactly
        ' "-" gives a transparent background, and any other text is shown as is on light red.
        lblDecision01.Text = iR.J01_DD_NG
        Select Case iR.J01_DD_NG
            Case "OK" : lblDecision01.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
            Case "-" : lblDecision01.BackColor = Color.Transparent
            Case Else : lblDecision01.BackColor = Color.FromArgb(&HFF, &HC0, &HC0)
        End Select

        lblDecision02.Text = iR.J02_HFT_NG
        Select Case iR.J02_HFT_NG
            Case "OK" : lblDecision02.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
            Case "-" : lblDecision02.BackColor = Color.Transparent
            Case Else : lblDecision02.BackColor = Color.FromArgb(&HFF, &HC0, &HC0)
        End Select


        lblDecision03.Text = iR.J03_RA_NG
        Select Case iR.J03_RA_NG
            Case "OK" : lblDecision03.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
            Case "-" : lblDecision03.BackColor = Color.Transparent
            Case Else : lblDecision03.BackColor = Color.FromArgb(&HFF, &HC0, &HC0)
        End Select

        lblDecision04.Text = iR.J04_H_NG
        Select Case iR.J04_H_NG
            Case "OK" : lblDecision04.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
            Case "-" : lblDecision04.BackColor = Color.Transparent
            Case Else : lblDecision04.BackColor = Color.FromArgb(&HFF, &HC0, &HC0)
        End Select


        lblDecision05.Text = iR.J05_RT_NG
        Select Case iR.J05_RT_NG
            Case "OK" : lblDecision05.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
            Case "-" : lblDecision05.BackColor = Color.Transparent
            Case Else : lblDecision05.BackColor = Color.FromArgb(&HFF, &HC0, &HC0)
        End Select


        lblDecision06.Text = iR.J06_E_NG
        Select Case iR.J06_E_NG
            Case "OK" : lblDecision06.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
            Case "-" : lblDecision06.BackColor = Color.Transparent
            Case Else : lblDecision06.BackColor = Color.FromArgb(&HFF, &HC0, &HC0)
        End Select


        lblDecision07.Text = iR.J07_LH_NG
        Select Case iR.J07_LH_NG
            Case "OK" : lblDecision07.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
            Case "-" : lblDecision07.BackColor = Color.Transparent
            Case Else : lblDecision07.BackColor = Color.FromArgb(&HFF, &HC0, &HC0)
        End Select


        lblDecision08.Text = iR.J08_LHK_NG
        Select Case iR.J08_LHK_NG
            Case "OK" : lblDecision08.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
            Case "-" : lblDecision08.BackColor = Color.Transparent
            Case Else : lblDecision08.BackColor = Color.FromArgb(&HFF, &HC0, &HC0)
        End Select


        lblDecision09.Text = iR.J09_P_NG
        Select Case iR.J09_P_NG
            Case "OK" : lblDecision09.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
            Case "-" : lblDecision09.BackColor = Color.Transparent
            Case Else : lblDecision09.BackColor = Color.FromArgb(&HFF, &HC0, &HC0)
        End Select


        lblDecision10.Text = iR.J10_PP_NG
        Select Case iR.J10_PP_NG
            Case "OK" : lblDecision10.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
            Case "-" : lblDecision10.BackColor = Color.Transparent
            Case Else : lblDecision10.BackColor = Color.FromArgb(&HFF, &HC0, &HC0)
        End Select


        lblDecision11.Text = iR.J11_JJ_NG
        Select Case iR.J11_JJ_NG
            Case "OK" : lblDecision11.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
            Case "-" : lblDecision11.BackColor = Color.Transparent
            ' For this judgement only, the non-OK background is light magenta (red FF, green C0,
            ' blue FF) instead of the light red used by the others.
            Case Else : lblDecision11.BackColor = Color.FromArgb(&HFF, &HC0, &HFF)
        End Select


        lblDecision12.Text = iR.J12_N_NG
        Select Case iR.J12_N_NG
            Case "OK" : lblDecision12.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
            Case "-" : lblDecision12.BackColor = Color.Transparent
            Case Else : lblDecision12.BackColor = Color.FromArgb(&HFF, &HC0, &HC0)
        End Select

        ' A "-" in judgement thirteen means this stress row was not evaluated, so its three values
        ' are dashed instead of formatted.
        If (iR.J13_L_NG = "-") Then
            lbl_Mhl.Text = "-"
            lbl_Mhfl.Text = "-"
            lbl_Qhl.Text = "-"

        Else
            '2.0.2
            lbl_Mhl.Text = Format(iR.OE_Mhl * 1000, "0.0")
            ' Values are scaled by 1000 and rounded to one decimal; for example 0.01234 becomes
            ' 12.34 and is shown as "12.3".
            lbl_Mhfl.Text = Format(iR.OE_Mhfl * 1000, "0.0")
            lbl_Qhl.Text = Format(iR.OE_Qhl * 1000, "0.0")
        End If

        ' Judgement fourteen gates the y stress row the same way.
        If (iR.J14_S_NG = "-") Then
            lbl_Mhy.Text = "-"
            lbl_Mhfy.Text = "-"
            lbl_Qhy.Text = "-"
        Else
            lbl_Mhy.Text = Format(iR.OE_Mhy * 1000, "0.0")
            lbl_Mhfy.Text = Format(iR.OE_Mhfy * 1000, "0.0")
            lbl_Qhy.Text = Format(iR.OE_Qhy * 1000, "0.0")
        End If

        ' Judgement fifteen gates the p stress row the same way.
        If (iR.J15_U_NG = "-") Then
            lbl_Mhp.Text = "-"
            lbl_Mhfp.Text = "-"
            lbl_Qhp.Text = "-"
        Else
            lbl_Mhp.Text = Format(iR.OE_Mhp * 1000, "0.0")
            lbl_Mhfp.Text = Format(iR.OE_Mhfp * 1000, "0.0")
            lbl_Qhp.Text = Format(iR.OE_Qhp * 1000, "0.0")
        End If

		'2.0.3 インプットした場合に文字の先頭に★を付加する
		If (iR.nInpStress = 1) Then
			' The star in front of the heading tells the user that the hole-position values below
			' come from input data, not from the calculation.
			lblStress.Text = "★孔位置応力"
		Else
			lblStress.Text = "孔位置応力"
		End If

		'インプットデータと計算データの比較用
		Dim MhlHikaku As String = ""
		' These comparison results stay empty unless the input branch below runs, so with no input
		' every underline test fails and all labels get the Regular style.
		Dim QhlHikaku As String = ""
		Dim Mhy1Hikaku As String = ""
		Dim Mhy2Hikaku As String = ""
		Dim Qhy1Hikaku As String = ""
		Dim Qhy2Hikaku As String = ""
		Dim Mhp1Hikaku As String = ""
		Dim Mhp2Hikaku As String = ""
		Dim Qhp1Hikaku As String = ""
		Dim Qhp2Hikaku As String = ""

		'比較用
		Dim Mhl As Double
		Dim Qhl As Double
		Dim Mhy1 As Double
		Dim Mhy2 As Double
		Dim Qhy1 As Double
		Dim Qhy2 As Double
		Dim Mhp1 As Double
		Dim Mhp2 As Double
		Dim Qhp1 As Double
		Dim Qhp2 As Double

		'現在のデータ
		Dim oMhl As Double
		' These are assigned only in the input branch and used only as the second argument of
		' Check_Eq.
		Dim oQhl As Double
		Dim oMhy1 As Double
		Dim oMhy2 As Double
		Dim oQhy1 As Double
		Dim oQhy2 As Double
		Dim oMhp1 As Double
		Dim oMhp2 As Double
		Dim oQhp1 As Double
		Dim oQhp2 As Double

		' With input stress, the displayed values are the inp fields and the computed OH_d fields
		' serve only as the comparison baseline; without it, the OH_d fields are displayed
		' directly.
		If (iR.nInpStress = 1) Then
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
			oMhl = iR.OH_dMhl
			oQhl = iR.OH_dQhl
			oMhy1 = iR.OH_dMhy1
			oMhy2 = iR.OH_dMhy2
			oQhy1 = iR.OH_dQhy1
			oQhy2 = iR.OH_dQhy2
			oMhp1 = iR.OH_dMhp1
			oMhp2 = iR.OH_dMhp2
			oQhp1 = iR.OH_dQhp1
			oQhp2 = iR.OH_dQhp2

			' Only a result equal to "★" has any effect below, where it underlines the matching
			' label.
			MhlHikaku = Check_Eq(Mhl, oMhl)
			QhlHikaku = Check_Eq(Qhl, oQhl)
			Mhy1Hikaku = Check_Eq(Mhy1, oMhy1)
			Mhy2Hikaku = Check_Eq(Mhy2, oMhy2)
			Qhy1Hikaku = Check_Eq(Qhy1, oQhy1)
			Qhy2Hikaku = Check_Eq(Qhy2, oQhy2)
			Mhp1Hikaku = Check_Eq(Mhp1, oMhp1)
			Mhp2Hikaku = Check_Eq(Mhp2, oMhp2)
			Qhp1Hikaku = Check_Eq(Qhp1, oQhp1)
			Qhp2Hikaku = Check_Eq(Qhp2, oQhp2)


		Else
			' Without input there is nothing to compare, so the displayed values are the computed
			' ones and no label is underlined.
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


		' The underline is set or cleared on every call, so a label never keeps an underline from
		' an earlier combination.
		If (MhlHikaku = "★") Then
			lbl_dMhl.Font = New Drawing.Font(lbl_dMhl.Font, Drawing.FontStyle.Underline)
		Else
			lbl_dMhl.Font = New Drawing.Font(lbl_dMhl.Font, Drawing.FontStyle.Regular)
		End If
		' The l group is always shown, whatever the type index or combination; for example 0.0125
		' is shown as "12.5".
		lbl_dMhl.Text = Format(Mhl * 1000, "0.0")

		If (QhlHikaku = "★") Then
			lbl_dQhl.Font = New Drawing.Font(lbl_dQhl.Font, Drawing.FontStyle.Underline)
		Else
			lbl_dQhl.Font = New Drawing.Font(lbl_dQhl.Font, Drawing.FontStyle.Regular)
		End If
		lbl_dQhl.Text = Format(Qhl * 1000, "0.0")

		' These two factors are shown without scaling and rounded to two decimals, so 1.234
		' becomes "1.23".
		lbl_LMKT.Text = Format(iR.dLMKT, "0.00")
		lbl_LQKT.Text = Format(iR.dLQKT, "0.00")

        ' The y group is shown only for type index 0; any other index dashes it.
        If (tindexSyubetu = 0) Then
            Select Case tnSetugou

                ' Only combination numbers 0 through 11 carry y values; any other number falls
                ' through to the dashed branch.
                Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                    If (Mhy1Hikaku = "★") Then
                        lbl_dMhy1.Font = New Drawing.Font(lbl_dMhy1.Font, Drawing.FontStyle.Underline)
                    Else
                        lbl_dMhy1.Font = New Drawing.Font(lbl_dMhy1.Font, Drawing.FontStyle.Regular)
                    End If
                    lbl_dMhy1.Text = Format(Mhy1 * 1000, "0.0")
                    If (Mhy2Hikaku = "★") Then
                        lbl_dMhy2.Font = New Drawing.Font(lbl_dMhy2.Font, Drawing.FontStyle.Underline)
                    Else
                        lbl_dMhy2.Font = New Drawing.Font(lbl_dMhy2.Font, Drawing.FontStyle.Regular)
                    End If
                    lbl_dMhy2.Text = Format(Mhy2 * 1000, "0.0")
                    If (Qhy1Hikaku = "★") Then
                        lbl_dQhy1.Font = New Drawing.Font(lbl_dQhy1.Font, Drawing.FontStyle.Underline)
                    Else
                        lbl_dQhy1.Font = New Drawing.Font(lbl_dQhy1.Font, Drawing.FontStyle.Regular)
                    End If
                    lbl_dQhy1.Text = Format(Qhy1 * 1000, "0.0")
                    If (Qhy2Hikaku = "★") Then
                        lbl_dQhy2.Font = New Drawing.Font(lbl_dQhy2.Font, Drawing.FontStyle.Underline)
                    Else
                        lbl_dQhy2.Font = New Drawing.Font(lbl_dQhy2.Font, Drawing.FontStyle.Regular)
                    End If
                    lbl_dQhy2.Text = Format(Qhy2 * 1000, "0.0")
                    ' The larger of the two factors is shown; for 1.2 and 0.8 the label reads
                    ' "1.20", and when they are equal the second one is used, which gives the same
                    ' text.
                    If iR.dSMKT1 > iR.dSMKT2 Then
                        lbl_SMKT.Text = Format(iR.dSMKT1, "0.00")
                    Else
                        lbl_SMKT.Text = Format(iR.dSMKT2, "0.00")
                    End If

                    ' The shear factor uses the same larger-of-two rule.
                    If iR.dSQKT1 > iR.dSQKT2 Then
                        lbl_SQKT.Text = Format(iR.dSQKT1, "0.00")
                    Else
                        lbl_SQKT.Text = Format(iR.dSQKT2, "0.00")
                    End If
                ' Out-of-range combinations get dashes and a Regular font, so no earlier value or
                ' underline stays visible.
                Case Else
                    lbl_dMhy1.Font = New Drawing.Font(lbl_dMhy1.Font, Drawing.FontStyle.Regular)
                    lbl_dMhy2.Font = New Drawing.Font(lbl_dMhy2.Font, Drawing.FontStyle.Regular)
                    lbl_dQhy1.Font = New Drawing.Font(lbl_dQhy1.Font, Drawing.FontStyle.Regular)
                    lbl_dQhy2.Font = New Drawing.Font(lbl_dQhy2.Font, Drawing.FontStyle.Regular)
                    lbl_dMhy1.Text = "-"
                    lbl_dMhy2.Text = "-"
                    lbl_dQhy1.Text = "-"
                    lbl_dQhy2.Text = "-"
                    lbl_SMKT.Text = "-"
                    lbl_SQKT.Text = "-"
            End Select


        Else
            ' For any type index other than 0, the y group is cleared the same way as an
            ' out-of-range combination.
            lbl_dMhy1.Font = New Drawing.Font(lbl_dMhy1.Font, Drawing.FontStyle.Regular)
            lbl_dMhy2.Font = New Drawing.Font(lbl_dMhy2.Font, Drawing.FontStyle.Regular)
            lbl_dQhy1.Font = New Drawing.Font(lbl_dQhy1.Font, Drawing.FontStyle.Regular)
            lbl_dQhy2.Font = New Drawing.Font(lbl_dQhy2.Font, Drawing.FontStyle.Regular)
            lbl_dMhy1.Text = "-"
            lbl_dMhy2.Text = "-"
            lbl_dQhy1.Text = "-"
            lbl_dQhy2.Text = "-"
            lbl_SMKT.Text = "-"
            lbl_SQKT.Text = "-"

        End If


        ' The p group has the same type-index and combination limits as the y group, plus the
        ' extra mTeki.nchkNoMp condition.
        If (tindexSyubetu = 0) Then

            ' Only when mTeki.nchkNoMp is 0 are p values shown; any other value dashes the whole
            ' group whatever the combination.
            If (mTeki.nchkNoMp = 0) Then

                Select Case tnSetugou

                    Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                        If (Mhp1Hikaku = "★") Then
                            lbl_dMhp1.Font = New Drawing.Font(lbl_dMhp1.Font, Drawing.FontStyle.Underline)
                        Else
                            lbl_dMhp1.Font = New Drawing.Font(lbl_dMhp1.Font, Drawing.FontStyle.Regular)
                        End If
                        lbl_dMhp1.Text = Format(Mhp1 * 1000, "0.0")

                        If (Mhp2Hikaku = "★") Then
                            lbl_dMhp2.Font = New Drawing.Font(lbl_dMhp2.Font, Drawing.FontStyle.Underline)
                        Else
                            lbl_dMhp2.Font = New Drawing.Font(lbl_dMhp2.Font, Drawing.FontStyle.Regular)
                        End If
                        lbl_dMhp2.Text = Format(Mhp2 * 1000, "0.0")


                        ' Same underline rule as the other values, so an input that differs from
                        ' the computed value is underlined.
                        If Qhp1Hikaku = "★" Then
                            lbl_dQhp1.Font = New Drawing.Font(lbl_dQhp1.Font, Drawing.FontStyle.Underline)
                        Else
                            lbl_dQhp1.Font = New Drawing.Font(lbl_dQhp1.Font, Drawing.FontStyle.Regular)
                        End If
                        lbl_dQhp1.Text = Format(Qhp1 * 1000, "0.0")


                        If (Qhp2Hikaku = "★") Then
                            lbl_dQhp2.Font = New Drawing.Font(lbl_dQhp2.Font, Drawing.FontStyle.Underline)
                        Else
                            lbl_dQhp2.Font = New Drawing.Font(lbl_dQhp2.Font, Drawing.FontStyle.Regular)
                        End If
                        lbl_dQhp2.Text = Format(Qhp2 * 1000, "0.0")

                        ' The larger of the two factors is shown with two decimals; when they are
                        ' equal the second is used.
                        If iR.dEMKT1 > iR.dEMKT2 Then
                            lbl_EMKT.Text = Format(iR.dEMKT1, "0.00")
                        Else
                            lbl_EMKT.Text = Format(iR.dEMKT2, "0.00")
                        End If


                        ' The shear factor uses the same larger-of-two rule.
                        If iR.dEQKT1 > iR.dEQKT2 Then
                            lbl_EQKT.Text = Format(iR.dEQKT1, "0.00")
                        Else
                            lbl_EQKT.Text = Format(iR.dEQKT2, "0.00")
                        End If

                    ' Out-of-range combinations dash the p group and clear any underline left from
                    ' a previous call.
                    Case Else
                        lbl_dMhp1.Font = New Drawing.Font(lbl_dMhp1.Font, Drawing.FontStyle.Regular)
                        lbl_dMhp2.Font = New Drawing.Font(lbl_dMhp2.Font, Drawing.FontStyle.Regular)
                        lbl_dQhp1.Font = New Drawing.Font(lbl_dQhp1.Font, Drawing.FontStyle.Regular)
                        lbl_dQhp2.Font = New Drawing.Font(lbl_dQhp2.Font, Drawing.FontStyle.Regular)
                        lbl_dMhp1.Text = "-"
                        lbl_dMhp2.Text = "-"
                        lbl_dQhp1.Text = "-"
                        lbl_dQhp2.Text = "-"
                        lbl_EMKT.Text = "-"
                        lbl_EQKT.Text = "-"

                End Select

            Else
                ' When mTeki.nchkNoMp is not 0, the p group is cleared even for a valid
                ' combination and type index.
                lbl_dMhp1.Font = New Drawing.Font(lbl_dMhp1.Font, Drawing.FontStyle.Regular)
                lbl_dMhp2.Font = New Drawing.Font(lbl_dMhp2.Font, Drawing.FontStyle.Regular)
                lbl_dQhp1.Font = New Drawing.Font(lbl_dQhp1.Font, Drawing.FontStyle.Regular)
                lbl_dQhp2.Font = New Drawing.Font(lbl_dQhp2.Font, Drawing.FontStyle.Regular)
                lbl_dMhp1.Text = "-"
                lbl_dMhp2.Text = "-"
                lbl_dQhp1.Text = "-"
                lbl_dQhp2.Text = "-"
                lbl_EMKT.Text = "-"
                lbl_EQKT.Text = "-"


            End If
        Else
            ' For any type index other than 0, the p group is cleared the same way.
            lbl_dMhp1.Font = New Drawing.Font(lbl_dMhp1.Font, Drawing.FontStyle.Regular)
            lbl_dMhp2.Font = New Drawing.Font(lbl_dMhp2.Font, Drawing.FontStyle.Regular)
            lbl_dQhp1.Font = New Drawing.Font(lbl_dQhp1.Font, Drawing.FontStyle.Regular)
            lbl_dQhp2.Font = New Drawing.Font(lbl_dQhp2.Font, Drawing.FontStyle.Regular)
            lbl_dMhp1.Text = "-"
            lbl_dMhp2.Text = "-"
            lbl_dQhp1.Text = "-"
            lbl_dQhp2.Text = "-"
            lbl_EMKT.Text = "-"
            lbl_EQKT.Text = "-"


        End If

        ' Judgements thirteen to fifteen use the same three-way color rule. They are filled after
        ' the value rows, so a "-" here matches the dashed stress row above.
        lblDecision13.Text = iR.J13_L_NG
        Select Case iR.J13_L_NG
            Case "OK" : lblDecision13.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
            Case "-" : lblDecision13.BackColor = Color.Transparent
            Case Else : lblDecision13.BackColor = Color.FromArgb(&HFF, &HC0, &HC0)
        End Select


        ' Judgement fourteen belongs to the y stress row gated earlier.
        lblDecision14.Text = iR.J14_S_NG
        Select Case iR.J14_S_NG
            Case "OK" : lblDecision14.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
            Case "-" : lblDecision14.BackColor = Color.Transparent
            Case Else : lblDecision14.BackColor = Color.FromArgb(&HFF, &HC0, &HC0)
        End Select


        ' Judgement fifteen belongs to the p stress row gated earlier.
        lblDecision15.Text = iR.J15_U_NG
        Select Case iR.J15_U_NG
            Case "OK" : lblDecision15.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
            Case "-" : lblDecision15.BackColor = Color.Transparent
            Case Else : lblDecision15.BackColor = Color.FromArgb(&HFF, &HC0, &HC0)
        End Select


    End Sub


End Class
