' Check_Ring evaluates one entry of iH.mRing against a series of pass/fail judgments and writes
' the outcome back into the same slot. It first derives demand forces (the OH_d* fields) from span
' geometry and the nSetugou load case. It then reads two candidate rows, suffixed N and S, from a
' profile file through GetPrivateProfileString and computes capacities (the OE_* fields) for each.
' Size, spacing, eccentricity and strength checks run on each candidate in turn. Each check writes
' a J-coded status into iR and appends its NG code to that candidate's arrHantei slot. A selection
' step then keeps the N or S snapshot, and demand-to-capacity ratios are computed from the final
' iR before it is stored back.
Option Strict Off
Option Explicit On
Partial Module mdlEGRing
	
	''' <summary>
	''' n indexes iH.mRing. The element is loaded into iR at the start and stored back to the same
	''' index at the end. iR is not declared here, so it is shared with the rest of the module.
	''' </summary>
	Sub Check_Ring(ByVal n As Short)
		Dim nSizeNG As Short
		Dim v As Short
		Dim y As Short
		Dim w As Short
		Dim x As Short
		Dim x_nn As Short
		Dim fAllOK1 As Short
		Dim fAllOK2 As Short
		Dim u As Short
		Dim nnn As Short
		Dim nLTanUmu As Short
		Dim Int1 As Short
		Dim Int2 As Short
		Dim w_nn As Short
		' rN and rS hold the state of iR at the end of the N pass and the S pass. The selection at
		' the end restores one of them into iR.
		Dim rN As typeR
		Dim rS As typeR
		Dim sSel As String
		Dim sHan As String
		Dim fsHan As String
		Dim eGRing_Name As String
		Dim istrBtn As String
		Dim S1 As String
		Dim fRS As String
		Dim S2() As String
		Dim sDSize() As String
		Dim arrHantei() As String
		Dim nMin As Integer
		Dim nRet As Integer
		' Buffer for every GetPrivateProfileString read. Its capacity is passed as the maximum
		' length, so longer profile values are cut at that size.
		Dim sBufs As New System.Text.StringBuilder(1024)
		Dim sMojiDD As Double
		Dim MFw As Double
		Dim LFw As Double
		Dim RFw As Double
		Dim iL1 As Double
		Dim iL2 As Double
		Dim iL3 As Double
		Dim iL4 As Double
		Dim iL5 As Double
		Dim iL6 As Double
		Dim iL7 As Double
		Dim iL8 As Double
		Dim dMax As Double
		Dim Dmax_L As Double
		Dim D1 As Double
		Dim H1 As Double
		Dim B1 As Double
		Dim tw1 As Double
		Dim q As Double
		Dim LQ As Double
		Dim RQ As Double
		Dim cN As Double
		Dim Mau As Double
		Dim MR As Double
		Dim Mh_L As Double
		Dim Mh_L2 As Double
		Dim QR As Double
		Dim D As Double
		Dim B As Double
		Dim Be As Double
		Dim h As Double
		Dim tw As Double
		Dim tf As Double
		Dim F As Double
		Dim Fw As Double
		Dim Fy As Double
		Dim dTwmm As Double
		Dim dX_aA As Double
		Dim dX_aA2 As Double
		Dim dX_1T As Double
		Dim dX_1Tf As Double
		Dim pjp1 As Double
		Dim pjp2 As Double
		Dim pjp3 As Double
		Dim pjp5 As Double
		Dim pMp As Double
		Dim fa As Double
		Dim dOMth As Double
		Dim pTb_hole As Double
		Dim dPM As Double
		Dim dPP As Double
		Dim dMpF As Double
		Dim dMpW As Double
		Dim dMpR As Double
		Dim F1 As Double
		Dim Ib As Double
		Dim lPos As Double
		Dim rPos As Double
		Dim dLimit1L As Double
		Dim dLimit2L As Double
		Dim ShiftD1 As Double
		Dim ShiftD2 As Double
		Dim ShiftR1 As Double
		Dim ShiftR2 As Double
		Dim OE_Mhl As Double
		Dim OE_Qhl As Double
		Dim OE_Mhy1 As Double
		Dim OE_Mhy2 As Double
		Dim OE_Qhy1 As Double
		Dim OE_Qhy2 As Double
		Dim OE_Mhp1 As Double
		Dim OE_Mhp2 As Double
		Dim OE_Qhp1 As Double
		Dim OE_Qhp2 As Double
		Dim m1 As Double
		Dim wS() As Short
		Dim wE() As Short
		Dim wL() As Short
		Dim dTi() As Double
		Dim dPi() As Double
		Dim nnH_NG() As Short
		Dim nnP_NG() As Short
		Dim nnDD_NG() As Short
		Dim nnHF_NG() As Short
		Dim nnHF_OK() As Short
		Dim nnRA_NG() As Short
		Dim nnE_NG() As Short
		Dim nnLH_NG() As Short
		Dim nnJJ_NG() As Short
		Dim nnN_NG() As Short
		Dim nnRT_NG() As Short
		Dim nnS_NG() As Short
		Dim nnU_NG() As Short
		Dim arQhp() As Double
		Dim arMhfp() As Double
		Dim arMhp() As Double
		Dim arMhy() As Double
		Dim arMhfy() As Double
		Dim arQhy() As Double
		Dim arMhl() As Double
		Dim arMhfl() As Double
		Dim arQhl() As Double
		' Each per-candidate array gets two slots: index 0 for the N pass and index 1 for the S
		' pass. The NG flag arrays start at 0 and are set to 1 (or -1 for "not applicable") by the
		' checks.
		fsHan = ""
		sHan = ""
		ReDim sDSize(1)
		ReDim wS(1)
		ReDim wE(1)
		ReDim dTi(1)
		ReDim dPi(1)
		ReDim arrHantei(1)
		eGRing_Name = ""
		ReDim nnH_NG(1)
		ReDim nnP_NG(1)
		ReDim nnDD_NG(1)
		ReDim nnHF_NG(1)
		ReDim nnRA_NG(1)
		ReDim nnHF_OK(1)
		ReDim nnE_NG(1)
		ReDim nnLH_NG(1)
		ReDim nnJJ_NG(1)
		ReDim nnN_NG(1)
		ReDim nnRT_NG(1)
		ReDim arQhp(1)
		ReDim arMhfp(1)
		ReDim arMhp(1)
		ReDim arMhy(1)
		ReDim arMhfy(1)
		ReDim arQhy(1)
		ReDim arMhl(1)
		ReDim arMhfl(1)
		ReDim arQhl(1)
		ReDim wL(1)
		ReDim nnS_NG(1)
		ReDim nnU_NG(1)
		
		' R is half of d. sMojiDD is d times 1000 and is used both in the size switch and as the
		' key prefix; for example, d = 0.3 gives keys "300N_W" and "300S_W".
		iR = iH.mRing(n)
		iR.R = iR.d / 2
		sMojiDD = iR.d * 1000
		
		' With the hybrid flag set, the flange strengths MFf/LFf/RFf replace the web strengths in
		' MFw/LFw/RFw. Formulas below that read iH.inH.MFw directly still use the web value.
		If iH.inH.nchkHybrid = 1 Then
			'ハイブリッドの場合
			MFw = iH.inH.MFf
			LFw = iH.inH.LFf
			RFw = iH.inH.RFf
		Else
			MFw = iH.inH.MFw
			LFw = iH.inH.LFw
			RFw = iH.inH.RFw
		End If
		
		iL1 = iH.inH.iL1
		iL3 = iH.inH.iL3
		iL5 = iH.inH.iL5
		iL7 = iH.inH.iL7
		iL2 = iH.inH.iL2
		iL4 = iH.inH.iL4
		iL6 = iH.inH.iL6
		iL8 = iH.inH.iL8
		
		' Judgments already stored in iR for J08 and J09 mark both candidates at once, because
		' they do not depend on the N/S data.
		If iR.J08_LHK_NG = "LHK_NG" Then
			nnH_NG(0) = 1
			nnH_NG(1) = 1
			arrHantei(0) = arrHantei(0) & " " & iR.J08_LHK_NG
			arrHantei(1) = arrHantei(1) & " " & iR.J08_LHK_NG
		End If
		
		If iR.J09_P_NG = "P_NG" Then
			nnP_NG(0) = 1
			nnP_NG(1) = 1
			arrHantei(0) = arrHantei(0) & " " & iR.J09_P_NG
			arrHantei(1) = arrHantei(1) & " " & iR.J09_P_NG
		End If
		
		' d is accepted only when d*1000 exactly equals one of the listed sizes and also lies
		' inside mTeki.dd_100..dd_750. An unlisted size sets nSizeNG to -1, which skips the whole
		' N/S evaluation further down.
		Select Case iR.d * 1000
			Case 100, 125, 150, 175, 200, 250, 300, 350, 400, 450, 500, 550, 600, 650, 700, 750
				If iR.d * 1000 < mTeki.dd_100 Then
					iR.J04_H_NG = "H_NG"
					w = -1
				ElseIf mTeki.dd_750 < iR.d * 1000 Then
					iR.J04_H_NG = "H_NG"
					w = -1
				Else
					iR.J04_H_NG = "OK"
				End If
			Case Else
				iR.J04_H_NG = "H_NG"
				w = -1
				nSizeNG = -1
				nnH_NG(0) = 1
				nnH_NG(1) = 1
				arrHantei(0) = arrHantei(0) & " " & iR.J04_H_NG
				arrHantei(1) = arrHantei(1) & " " & iR.J04_H_NG
		End Select
		
		' QR below takes dMax, and Mh_L takes Dmax_L, which is iR.Lh shortened by offL0.
		dMax = iH.iL0
		Dmax_L = iR.Lh - iH.inH.offL0
		
		' With nchkNoWeb set, q uses only the tw1 term (tw1 = Be - tw). The other branch adds a
		' second term, or uses the hybrid form. Both branches then let the left or right section
		' replace q when that section applies and its value is larger.
		If mTeki.nchkNoWeb = 1 Then
			D1 = iH.D
			H1 = iH.h
			B1 = iH.B
			tw1 = iH.Be - iH.tw
			
			' q = tw1*(D1^3 - H1^3)/(6*D1)*strength*1000. Example: tw1 0.01, D1 0.5, H1 0.46,
			' strength 235 gives 0.00027664/3*235*1000 ≈ 21.67.
			q = (tw1 * D1 ^ 3 - tw1 * H1 ^ 3) / (6 * D1) * MFw * 1000
			' nnn records which section governs: 0 for the main section, 1 for left, 2 for right.
			' It picks the cN formula and the Mau value below.
			nnn = 0
			Select Case iH.inH.nSetugou
				Case 0, 1, 2, 3, 4, 5, 6, 7, 16, 17
					If iH.inH.nchkLTan = 1 Then
						' The left section counts when iL3 > 0 and iL1/2 + iL7 + iL3 is below iL5,
						' or when iL3 is 0 and iL5 is positive.
						If (0 < iL3 And iL1 / 2 + iL7 + iL3 < iH.inH.iL5) Or (0 = iL3 And 0 < iL5) Then
							D1 = iH.LD
							H1 = iH.Lh
							B1 = iH.LB
							tw1 = iH.LBe - iH.Ltw
							LQ = (tw1 * D1 ^ 3 - tw1 * H1 ^ 3) / (6 * D1) * LFw * 1000
							If q < LQ Then
								q = LQ
								nnn = 1
							End If
						End If
					End If
			End Select
			
			' The right-side test runs after the left one and compares against the current q. The
			' larger of LQ and RQ therefore wins when both exceed the main value.
			Select Case iH.inH.nSetugou
				Case 0, 1, 2, 3, 8, 9, 10, 11, 18, 19
					If iH.inH.nchkRTan = 1 Then
						If (0 < iL4 And iL2 / 2 + iL8 + iL4 < iL6) Or (0 = iL4 And 0 < iL6) Then
							D1 = iH.RD
							H1 = iH.Rh
							B1 = iH.RB
							tw1 = iH.RBe - iH.Rtw
							RQ = (tw1 * D1 ^ 3 - tw1 * H1 ^ 3) / (6 * D1) * RFw * 1000
							If q < RQ Then
								q = RQ
								nnn = 2
							End If
						End If
					End If
			End Select
		Else
			D1 = iH.D
			H1 = iH.h
			B1 = iH.B
			tw1 = iH.Be - iH.tw
			If iH.inH.nchkHybrid = 1 Then
				q = (B1 * D1 ^ 3 - (B1 - iH.tw) * H1 ^ 3) / (6 * D1) * MFw * 1000
			Else
				q = (tw1 * D1 ^ 3 - tw1 * H1 ^ 3) / (6 * D1) * MFw * 1000 + (B1 - tw1) * D1 ^ 2 / 6 * iH.inH.MFw * 1000
			End If
			nnn = 0
			Select Case iH.inH.nSetugou
				Case 0, 1, 2, 3, 4, 5, 6, 7, 16, 17
					If iH.inH.nchkLTan = 1 Then
						If (0 < iL3 And iL1 / 2 + iL7 + iL3 < iH.inH.iL5) Or (0 = iL3 And 0 < iL5) Then
							D1 = iH.LD
							H1 = iH.Lh
							B1 = iH.LB
							tw1 = iH.LBe - iH.Ltw
							If iH.inH.nchkHybrid = 1 Then
								LQ = (B1 * D1 ^ 3 - (B1 - iH.Ltw) * H1 ^ 3) / (6 * D1) * LFw * 1000
							Else
								LQ = (tw1 * D1 ^ 3 - tw1 * H1 ^ 3) / (6 * D1) * LFw * 1000 + (B1 - tw1) * D1 ^ 2 / 6 * iH.inH.LFw * 1000
							End If
							If q < LQ Then
								q = LQ
								nnn = 1
							End If
						End If
					End If
			End Select
			
			Select Case iH.inH.nSetugou
				Case 0, 1, 2, 3, 8, 9, 10, 11, 18, 19
					If iH.inH.nchkRTan = 1 Then
						If (0 < iL4 And iL2 / 2 + iL8 + iL4 < iL6) Or (0 = iL4 And 0 < iL6) Then
							D1 = iH.RD
							H1 = iH.Rh
							B1 = iH.RB
							tw1 = iH.RBe - iH.Rtw
							If iH.inH.nchkHybrid = 1 Then
								RQ = (B1 * D1 ^ 3 - (B1 - iH.Rtw) * H1 ^ 3) / (6 * D1) * RFw * 1000
							Else
								RQ = (tw1 * D1 ^ 3 - tw1 * H1 ^ 3) / (6 * D1) * RFw * 1000 + (B1 - tw1) * D1 ^ 2 / 6 * iH.inH.RFw * 1000
							End If
							If q < RQ Then
								q = RQ
								nnn = 2
							End If
						End If
					End If
			End Select
		End If
		
		' cN is always built from the section that nnn names. Its first term uses the
		' possibly-hybrid strength and its second term uses the plain inH strength. Mau takes that
		' section's q value.
		Select Case nnn
			Case 0
				cN = iH.B * iH.tf * (iH.D - iH.tf) * MFw * 1000 + iH.tw / 4 * (iH.D - 2 * iH.tf) ^ 2 * iH.inH.MFw * 1000
				Mau = q
			Case 1
				cN = iH.LB * iH.Ltf * (iH.LD - iH.Ltf) * LFw * 1000 + iH.Ltw / 4 * (iH.LD - 2 * iH.Ltf) ^ 2 * iH.inH.LFw * 1000
				Mau = LQ
			Case 2
				cN = iH.RB * iH.Rtf * (iH.RD - iH.Rtf) * RFw * 1000 + iH.Rtw / 4 * (iH.RD - 2 * iH.Rtf) ^ 2 * iH.inH.RFw * 1000
				Mau = RQ
		End Select
		
		' MR, Mh_L and QR are aliases for iH.w, Dmax_L and dMax, which keeps the formulas below
		' short. Mh_L2 is precomputed once.
		MR = iH.w
		Mh_L = Dmax_L
		QR = dMax
		Mh_L2 = Mh_L ^ 2
		' Mpx stays 0 unless the case 0–3 branch with indexSyubetu 0 sets it.
		iH.Mpx = 0
		' Each result is truncated with Floor(|x|*10)/10000, which keeps one decimal and scales by
		' 1/1000. For example, x = 123.456 gives Floor(1234.56) = 1234, so the result is 0.1234.
		' Cases 12–19 and any indexSyubetu other than 0 compute only Mhl and Qhl and zero the
		' other eight results.
		Select Case iH.inH.nSetugou
			Case 0, 1, 2, 3      '２点集中
				iR.OH_dMhl = Math.Floor(Math.Abs(0.5 * MR * Mh_L2 - 0.5 * MR * QR * Mh_L + 1 / 12 * MR * QR ^ 2) * 10) / 10000 '固定側モーメント
				iR.OH_dQhl = Math.Floor(Math.Abs(MR * Mh_L - 0.5 * MR * QR) * 10) / 10000  '固定側せん断力
				If iH.inH.indexSyubetu = 0 Then
					iR.OH_dMhy1 = Math.Floor(Math.Abs(0.5 * MR * Mh_L2 - 1 / 3 * MR * QR * Mh_L - 2 / QR * Mau * Mh_L + Mau) * 10) / 10000   'Ｙs1
					iR.OH_dMhy2 = Math.Floor(Math.Abs(0.5 * MR * Mh_L2 - 2 / 3 * MR * QR * Mh_L + 2 / QR * Mau * Mh_L + 1 / 6 * MR * QR ^ 2 - Mau) * 10) / 10000   'Ｙs2
					iR.OH_dQhy1 = Math.Floor(Math.Abs(MR * Mh_L - 1 / 3 * MR * QR - 2 / QR * Mau) * 10) / 10000  'Ｙs1
					iR.OH_dQhy2 = Math.Floor(Math.Abs(MR * Mh_L - 2 / 3 * MR * QR + 2 / QR * Mau) * 10) / 10000 'Ｙs2
					' Mpx = 2*sqrt(cN*MR)/MR chooses the branch. For example, cN 100 and MR 4 give
					' 2*20/4 = 10, so QR = 12 takes the first branch. With MR = 0 the Double
					' result is NaN, the comparison is False, and the second branch runs.
					iH.Mpx = 2 * Math.Sqrt(cN * MR) / MR
					If QR > iH.Mpx Then
						' dWarimasiMp scales only the moment results of the P set. The shear
						' results are never multiplied by it.
						iR.OH_dMhp1 = Math.Floor(mTeki.dWarimasiMp * Math.Abs(MR / 2 * Mh_L2 - MR * QR * Mh_L + 2 * Math.Sqrt(cN * MR) * Mh_L + cN - 2 * Math.Sqrt(cN * MR) * QR + MR * QR ^ 2 / 2) * 10) / 10000
						iR.OH_dMhp2 = Math.Floor(mTeki.dWarimasiMp * Math.Abs(MR / 2 * Mh_L2 - 2 * Math.Sqrt(cN * MR) * Mh_L + cN) * 10) / 10000
						iR.OH_dQhp1 = Math.Floor(Math.Abs(MR * Mh_L - MR * QR + 2 * Math.Sqrt(cN * MR)) * 10) / 10000
						iR.OH_dQhp2 = Math.Floor(Math.Abs(MR * Mh_L - 2 * Math.Sqrt(cN * MR)) * 10) / 10000
					Else
						iR.OH_dMhp1 = Math.Floor(mTeki.dWarimasiMp * Math.Abs(0.5 * MR * Mh_L2 - 0.5 * MR * QR * Mh_L + 2 / QR * cN * Mh_L - cN) * 10) / 10000
						iR.OH_dMhp2 = Math.Floor(mTeki.dWarimasiMp * Math.Abs(0.5 * MR * Mh_L2 - 0.5 * MR * QR * Mh_L - 2 / QR * cN * Mh_L + cN) * 10) / 10000
						iR.OH_dQhp1 = Math.Floor(Math.Abs(MR * Mh_L - 0.5 * MR * QR + 2 / QR * cN) * 10) / 10000
						iR.OH_dQhp2 = Math.Floor(Math.Abs(MR * Mh_L - 0.5 * MR * QR - 2 / QR * cN) * 10) / 10000
					End If
				Else
					iR.OH_dMhy1 = 0 : iR.OH_dQhy1 = 0 : iR.OH_dMhy2 = 0 : iR.OH_dQhy2 = 0
					iR.OH_dMhp1 = 0 : iR.OH_dQhp1 = 0 : iR.OH_dMhp2 = 0 : iR.OH_dQhp2 = 0
				End If
			Case 4, 5, 6, 7      '等分集中
				iR.OH_dMhl = Math.Floor(Math.Abs(0.5 * MR * Mh_L2 - 5 / 8 * MR * QR * Mh_L + 1 / 8 * MR * QR ^ 2) * 10) / 10000 '固定側モーメント
				iR.OH_dQhl = Math.Floor(Math.Abs(MR * Mh_L - 5 / 8 * MR * QR) * 10) / 10000  '固定側せん断力
				If iH.inH.indexSyubetu = 0 Then
					iR.OH_dMhy1 = Math.Floor(Math.Abs(0.5 * MR * Mh_L2 - 0.5 * MR * QR * Mh_L - 1 / QR * Mau * Mh_L + Mau) * 10) / 10000 'Ｙs1
					iR.OH_dMhy2 = Math.Floor(Math.Abs(0.5 * MR * Mh_L2 - 0.5 * MR * QR * Mh_L + 1 / QR * Mau * Mh_L - Mau) * 10) / 10000 'Ｙs2
					iR.OH_dQhy1 = Math.Floor(Math.Abs(MR * Mh_L - 0.5 * MR * QR - 1 / QR * Mau) * 10) / 10000 'Ｙs1
					iR.OH_dQhy2 = Math.Floor(Math.Abs(MR * Mh_L - 0.5 * MR * QR + 1 / QR * Mau) * 10) / 10000
					iR.OH_dMhp1 = Math.Floor(mTeki.dWarimasiMp * Math.Abs(0.5 * MR * Mh_L2 - 0.5 * MR * QR * Mh_L - 1 / QR * cN * Mh_L + cN) * 10) / 10000 'Ｙp1
					iR.OH_dQhp1 = Math.Floor(Math.Abs(MR * Mh_L - 0.5 * MR * QR - 1 / QR * cN) * 10) / 10000 'Ｙp1
					' The branch threshold here is sqrt(2*cN*MR)/MR, not the Mpx form used for
					' cases 0–3.
					If Math.Sqrt(2 * cN * MR) / MR < QR Then
						iR.OH_dMhp2 = Math.Floor(mTeki.dWarimasiMp * Math.Abs(0.5 * MR * Mh_L2 - MR * QR * Mh_L + Math.Sqrt(2 * cN * MR) * Mh_L + 0.5 * MR * QR ^ 2 - Math.Sqrt(2 * cN * MR) * QR) * 10) / 10000 'Ｙp2
						iR.OH_dQhp2 = Math.Floor(Math.Abs(MR * Mh_L - MR * QR + Math.Sqrt(2 * cN * MR)) * 10) / 10000 'Ｙp2
					Else
						iR.OH_dMhp2 = Math.Floor(mTeki.dWarimasiMp * Math.Abs(0.5 * MR * Mh_L2 - 0.5 * MR * QR * Mh_L + 1 / QR * cN * Mh_L - cN) * 10) / 10000 'Ｙp2
						iR.OH_dQhp2 = Math.Floor(Math.Abs(MR * Mh_L - 0.5 * MR * QR + 1 / QR * cN) * 10) / 10000 'Ｙp2
					End If
				Else
					iR.OH_dMhy1 = 0 : iR.OH_dQhy1 = 0 : iR.OH_dMhy2 = 0 : iR.OH_dQhy2 = 0
					iR.OH_dMhp1 = 0 : iR.OH_dQhp1 = 0 : iR.OH_dMhp2 = 0 : iR.OH_dQhp2 = 0
				End If
			Case 8, 9, 10, 11    '両端集中
				iR.OH_dMhl = Math.Floor(Math.Abs(0.5 * MR * Mh_L2 - 3 / 8 * MR * QR * Mh_L) * 10) / 10000 '固定側モーメント
				iR.OH_dQhl = Math.Floor(Math.Abs(MR * Mh_L - 3 / 8 * MR * QR) * 10) / 10000   '固定側せん断力
				If iH.inH.indexSyubetu = 0 Then
					iR.OH_dMhy1 = Math.Floor(Math.Abs(0.5 * MR * Mh_L2 - 0.5 * MR * QR * Mh_L + 1 / QR * Mau * Mh_L) * 10) / 10000 'Ｙs1
					iR.OH_dMhy2 = Math.Floor(Math.Abs(0.5 * MR * Mh_L2 - 0.5 * MR * QR * Mh_L - 1 / QR * Mau * Mh_L) * 10) / 10000 'Ｙs2
					iR.OH_dQhy1 = Math.Floor(Math.Abs(MR * Mh_L - 0.5 * MR * QR + 1 / QR * Mau) * 10) / 10000 'Ｙs1
					iR.OH_dQhy2 = Math.Floor(Math.Abs(MR * Mh_L - 0.5 * MR * QR - 1 / QR * Mau) * 10) / 10000
					iR.OH_dMhp1 = Math.Floor(mTeki.dWarimasiMp * Math.Abs(0.5 * MR * Mh_L2 - 0.5 * MR * QR * Mh_L + 1 / QR * cN * Mh_L) * 10) / 10000 'Ｙp1
					iR.OH_dQhp1 = Math.Floor(Math.Abs(MR * Mh_L - 0.5 * MR * QR + 1 / QR * cN) * 10) / 10000 'Ｙp1
					If Math.Sqrt(2 * cN * MR) / MR < QR Then
						iR.OH_dMhp2 = Math.Floor(mTeki.dWarimasiMp * Math.Abs(0.5 * MR * Mh_L2 - Math.Sqrt(2 * cN * MR) * Mh_L) * 10) / 10000 'Ｙp2
						iR.OH_dQhp2 = Math.Floor(Math.Abs(MR * Mh_L - Math.Sqrt(2 * cN * MR)) * 10) / 10000 'Ｙp2
					Else
						iR.OH_dMhp2 = Math.Floor(mTeki.dWarimasiMp * Math.Abs(0.5 * MR * Mh_L2 - 0.5 * MR * QR * Mh_L - 1 / QR * cN * Mh_L) * 10) / 10000 'Ｙp2
						iR.OH_dQhp2 = Math.Floor(Math.Abs(MR * Mh_L - 0.5 * MR * QR - 1 / QR * cN) * 10) / 10000 'Ｙp2
					End If
				Else
					iR.OH_dMhy1 = 0 : iR.OH_dQhy1 = 0 : iR.OH_dMhy2 = 0 : iR.OH_dQhy2 = 0
					iR.OH_dMhp1 = 0 : iR.OH_dQhp1 = 0 : iR.OH_dMhp2 = 0 : iR.OH_dQhp2 = 0
				End If
			Case 12, 13, 14, 15  '等分布
				iR.OH_dMhl = Math.Floor(Math.Abs(0.5 * MR * Mh_L2 - 0.5 * MR * QR * Mh_L) * 10) / 10000 '固定側モーメント
				iR.OH_dQhl = Math.Floor(Math.Abs(MR * Mh_L - 0.5 * MR * QR) * 10) / 10000  '固定側せん断力
				iR.OH_dMhy1 = 0 : iR.OH_dQhy1 = 0 : iR.OH_dMhy2 = 0 : iR.OH_dQhy2 = 0
				iR.OH_dMhp1 = 0 : iR.OH_dQhp1 = 0 : iR.OH_dMhp2 = 0 : iR.OH_dQhp2 = 0
			Case 16, 17  '片端等分布
				iR.OH_dMhl = Math.Floor(Math.Abs(0.5 * MR * Mh_L2 - MR * QR * Mh_L + 0.5 * MR * QR ^ 2) * 10) / 10000 '固定側モーメント
				iR.OH_dQhl = Math.Floor(Math.Abs(MR * Mh_L - MR * QR) * 10) / 10000    '固定側せん断力
				iR.OH_dMhy1 = 0 : iR.OH_dQhy1 = 0 : iR.OH_dMhy2 = 0 : iR.OH_dQhy2 = 0
				iR.OH_dMhp1 = 0 : iR.OH_dQhp1 = 0 : iR.OH_dMhp2 = 0 : iR.OH_dQhp2 = 0
			Case 18, 19
				iR.OH_dMhl = Math.Floor(Math.Abs(0.5 * MR * Mh_L2) * 10) / 10000    '固定側モーメント
				iR.OH_dQhl = Math.Floor(Math.Abs(MR * Mh_L) * 10) / 10000
				iR.OH_dMhy1 = 0 : iR.OH_dQhy1 = 0 : iR.OH_dMhy2 = 0 : iR.OH_dQhy2 = 0
				iR.OH_dMhp1 = 0 : iR.OH_dQhp1 = 0 : iR.OH_dMhp2 = 0 : iR.OH_dQhp2 = 0
		End Select
		
		' nLTanUmu picks the section whose dimensions feed the capacity formulas, judged by ring
		' position rather than by strength as nnn was. The value is 1 when Lh lies within iL5/1000
		' of the left end and 2 when it lies within iL6/1000 of the right end. The right test runs
		' second, so it wins when both hold.
		nLTanUmu = 0
		Select Case iH.inH.nSetugou
			Case 0, 1, 2, 3, 4, 5, 6, 7, 16, 17
				If iH.inH.nchkLTan = 1 Then
					If iR.Lh <= iH.inH.iL5 / 1000 Then
						nLTanUmu = 1
					End If
				End If
		End Select
		
		Select Case iH.inH.nSetugou
			Case 0, 1, 2, 3, 8, 9, 10, 11, 18, 19
				If iH.inH.nchkRTan = 1 Then
					If iH.inH.iLS / 1000 - iH.inH.iL6 / 1000 <= iR.Lh Then
						nLTanUmu = 2
					End If
				End If
		End Select
		
		' The profile file name depends on whether the chosen section's plain inH strength is
		' exactly 235. D, B, Be, h, tw and tf are copied from that section for all checks below.
		Select Case nLTanUmu
			Case 0
				If iH.inH.MFw = 235 Then
					eGRing_Name = sEG_RING400203_Name
				Else
					eGRing_Name = sEG_RING203_Name
				End If
				D = iH.D
				B = iH.B
				Be = iH.Be
				h = iH.h
				tw = iH.tw
				tf = iH.tf
				' Val returns 0 for a fillet string with no leading number, so F would then be 0.
				F = Val(iH.inH.sMFillet) / 1000
				Fw = iH.inH.MFw
				' Fy takes the possibly-hybrid value, while Fw keeps the plain inH value. The
				' flange moment terms use Fy and the web terms use Fw.
				Fy = MFw
			Case 1
				If iH.inH.LFw = 235 Then
					eGRing_Name = sEG_RING400203_Name
				Else
					eGRing_Name = sEG_RING203_Name
				End If
				D = iH.LD
				B = iH.LB
				Be = iH.LBe
				h = iH.Lh
				tw = iH.Ltw
				tf = iH.Ltf
				F = Val(iH.inH.sLFillet) / 1000
				Fw = iH.inH.LFw
				Fy = LFw
			Case 2
				If iH.inH.RFw = 235 Then
					eGRing_Name = sEG_RING400203_Name
				Else
					eGRing_Name = sEG_RING203_Name
				End If
				D = iH.RD
				B = iH.RB
				Be = iH.RBe
				h = iH.Rh
				tw = iH.Rtw
				tf = iH.Rtf
				F = Val(iH.inH.sRFillet) / 1000
				Fw = iH.inH.RFw
				Fy = RFw
		End Select
		
		' x tracks overall pass status. It starts at 1 here and is reset to 0 by most hard
		' failures.
		If nSizeNG <> -1 Then
			'DDのデータを検索
			x = 1
			sDSize(0) = sMojiDD & "N"
			' The "<size>N_W" row of section DATA must hold at least four '|'-separated fields:
			' the web thickness range start and end in mm, dTi and dPi. If the key is missing, the
			' "default" text has no '|', and S2(1) raises an index error.
			nMin = GetPrivateProfileString("DATA", sDSize(0) & "_W", "default", sBufs, sBufs.Capacity, eGRing_Name)
			istrBtn = sBufs.ToString
			S1 = istrBtn
			S2 = S1.Split(CChar("|"))
			wS(0) = CShort(Val(S2(0)))
			wE(0) = CShort(Val(S2(1)))
			dTi(0) = Val(S2(2))
			dPi(0) = Val(S2(3))
			
			sDSize(1) = sMojiDD & "S"
			nMin = GetPrivateProfileString("DATA", sDSize(1) & "_W", "default", sBufs, sBufs.Capacity, eGRing_Name)
			istrBtn = sBufs.ToString
			S1 = istrBtn
			S2 = S1.Split(CChar("|"))
			wS(1) = CShort(Val(S2(0)))
			wE(1) = CShort(Val(S2(1)))
			dTi(1) = Val(S2(2))
			dPi(1) = Val(S2(3))
			
			' w and x_nn are reset for each pass. The other per-candidate results go into slot u
			' of the arrays.
			For u = 0 To 1 '2ケースRingのN/Sに関する全ての計算
				w = 0
				x_nn = 0
				Select Case u
					Case 0
						sHan = "N"
						' With nOptionON = 0 the default strength is used. With 1, n_OpN (1-based)
						' maps 1→325, 2→355, 3→385 and 4→440, and that number is appended to the
						' fsHan label; any other value falls back to the default. F_w carries the
						' chosen value into the ring formulas.
						Select Case mKankyou.nOptionON
							Case 0
								iR.F_OpN = iR.F_DefN
								iR.F_w = iR.F_DefN
								fsHan = sDSize(u)
							Case 1
								Select Case iR.n_OpN - 1
									Case 0
										iR.F_OpN = 325
										fsHan = sDSize(u) & "325"
									Case 1
										iR.F_OpN = 355
										fsHan = sDSize(u) & "355"
									Case 2
										iR.F_OpN = 385
										fsHan = sDSize(u) & "385"
									Case 3
										iR.F_OpN = 440
										fsHan = sDSize(u) & "440"
									Case Else
										iR.F_OpN = iR.F_DefN
										fsHan = sDSize(u)
								End Select
								iR.F_w = iR.F_OpN
						End Select
					Case 1
						sHan = "S"
						Select Case mKankyou.nOptionON
							Case 0
								iR.F_OpS = iR.F_DefS
								iR.F_w = iR.F_DefS
								fsHan = sDSize(u)
							Case 1
								Select Case iR.n_OpS - 1
									Case 0
										iR.F_OpS = 325
										fsHan = sDSize(u) & "325"
									Case 1
										iR.F_OpS = 355
										fsHan = sDSize(u) & "355"
									Case 2
										iR.F_OpS = 385
										fsHan = sDSize(u) & "385"
									Case 3
										iR.F_OpS = 440
										fsHan = sDSize(u) & "440"
									Case Else
										iR.F_OpS = iR.F_DefS
										fsHan = sDSize(u)
								End Select
								iR.F_w = iR.F_OpS
						End Select
				End Select
				
				'RTを計算
				dTwmm = tw * 1000
				If dTwmm < wS(u) Or wE(u) < dTwmm Then
					w = -1
				Else
					' Get_RS turns the thickness into the key suffix for the detail row. That row
					' supplies dTd and dPr (both divided by 1000), dlHole, nsDan and naDan.
					fRS = Get_RS(dTwmm)
					nMin = GetPrivateProfileString("DATA", sDSize(u) & "_" & fRS, "default", sBufs, sBufs.Capacity, eGRing_Name)
					istrBtn = sBufs.ToString
					S1 = istrBtn
					S2 = S1.Split(CChar("|"))
					iR.dTd = Val(S2(0)) / 1000
					iR.dPr = Val(S2(1)) / 1000
					iR.dlHole = Val(S2(2))
					iR.nsDan = CShort(Val(S2(3)))
					iR.naDan = CShort(Val(S2(4)))
					
					iR.dOutD = dTi(u) / 1000              'mmからmへの変換
					
					' These ratios drive the capacity polynomials. dX_1T is capped at 5.5 before
					' scaling by F_w/Fw. For example, dTd 0.022 and tw 0.009 give 2.44, and F_w
					' 325 with Fw 235 raises it to about 3.38.
					dX_aA = iR.R / h
					dX_aA2 = tf / h
					dX_1T = iR.dTd / tw
					If dX_1T > 5.5 Then
						dX_1T = 5.5
					End If
					dX_1Tf = iR.F_w / Fw * dX_1T
					
					pjp1 = 2 * iR.dPr / iR.R + 0.15 * dX_aA
					pjp2 = 3.9 * dX_aA * (iR.dPr / iR.R - 0.5) + 1
					pjp3 = 12.98 * dX_aA ^ 3 - 2.788 * dX_aA ^ 2 + 1.754 * dX_aA - 0.033
					pMp = pjp2 * ((0.59 * dX_1Tf - 0.93) * (2 * dX_aA) ^ 3 + (-0.16 * dX_1Tf + 0.25) * (2 * dX_aA) ^ 2 + (0.026 * dX_1Tf + 0.26) * 2 * dX_aA)
					fa = (1 - 0.93 * dX_aA2) * dX_aA
					pjp5 = 1 - 0.334 * fa - 0.064 * fa ^ 2 - 2.336 * fa ^ 3
					dOMth = pjp3 * pjp1 * (dX_1Tf - 1) + pjp5
					
					' pTb_hole reduces shear capacity as d/D grows. For example, d/D = 0.5 gives 1
					' + 0.01595 - 0.12225 = 0.8937.
					pTb_hole = 1 + 0.0319 * (iR.d / D) - 0.489 * (iR.d / D) ^ 2
					dPM = Be * tf * (h + tf) * Fy
					dPP = 1 / Math.Sqrt(3) * h * tw * Fw
					
					' Only the P-level capacities are computed here. The Y level is 0.87 of P for
					' moments and 0.8 for shear, and the L level is 2/3 of Y. Copying them into
					' the ar* slots keeps each candidate's values, because the S pass overwrites
					' the iR fields.
					iR.OE_Qhp = Math.Abs(pTb_hole * dOMth * (1 - 2 * dX_aA) * dPP)
					iR.OE_Mhfp = Math.Abs((1 - pMp * h * tw / (2 * B * tf)) * dPM)
					dMpF = Be * tf * (h + tf) * Fy
					dMpW = 0.25 * (h ^ 2 - 4 * (iR.R + iR.dPr) ^ 2) * tw * Fw
					dMpR = iR.dTd * iR.dPr * (2 * iR.R + iR.dPr) * iR.F_w
					iR.OE_Mhp = Math.Abs(dMpF + dMpW + dMpR)
					iR.OE_Mhy = 0.87 * iR.OE_Mhp
					iR.OE_Mhfy = 0.87 * iR.OE_Mhfp
					iR.OE_Qhy = 0.8 * iR.OE_Qhp
					iR.OE_Mhl = 2 / 3 * iR.OE_Mhy
					iR.OE_Mhfl = 2 / 3 * iR.OE_Mhfy
					iR.OE_Qhl = 2 / 3 * iR.OE_Qhy
					arQhp(u) = iR.OE_Qhp
					arMhfp(u) = iR.OE_Mhfp
					arMhp(u) = iR.OE_Mhp
					arMhy(u) = iR.OE_Mhy
					arMhfy(u) = iR.OE_Mhfy
					arQhy(u) = iR.OE_Qhy
					arMhl(u) = iR.OE_Mhl
					arMhfl(u) = iR.OE_Mhfl
					arQhl(u) = iR.OE_Qhl
				End If
				
				' These fields record which data row and option label produced this pass, so the
				' snapshot taken later carries them.
				iR.sDSizeNS = sDSize(u)
				iR.sDSizeNSF = fsHan
				iR.sSignNS = sHan
				
				' This is a depth limit on the chosen section: D in mm must not exceed
				' mTeki.dD_1500.
				If D * 1000 > mTeki.dD_1500 Then
					iR.J01_DD_NG = "DD_NG"
					nnDD_NG(u) = 1
					arrHantei(u) = arrHantei(u) & " " & iR.J01_DD_NG
					w = -1
					x = 0
				Else
					iR.J01_DD_NG = "OK"
				End If
				
				' The axial check runs only when enabled. Get_TotalStress_01 is stored into
				' iH.inH, and the result must reach dJikuForce. A zero dJikuForce marks the check
				' "-".
				If iH.inH.nchkJikuForce = 1 Then
					iH.inH.dTotalStress_01 = Get_TotalStress_01()
					If iH.inH.dJikuForce <> 0 Then
						If iH.inH.dTotalStress_01 >= iH.inH.dJikuForce Then
							iR.J12_N_NG = "OK"
						Else
							iR.J12_N_NG = "N_NG"
							nnN_NG(u) = 1
							arrHantei(u) = arrHantei(u) & " " & iR.J12_N_NG
							w = -1
							x = 0
						End If
					Else
						iR.J12_N_NG = "-"
					End If
				Else
					iR.J12_N_NG = "-"
				End If
				
				' F1 = (D - 2*tf)/tw is binned against 60, 65 and 71 times sqrt(235/Fw), and each
				' bin passes only if its mTeki flag is 1. For example, D 0.6, tf 0.016, tw 0.009
				' and Fw 235 give F1 ≈ 63.1, which is bin 1. This result is counted in nnHF_NG but
				' not appended to arrHantei.
				iR.J02_HFT_NG = "NG" '仮定
				F1 = (D - tf * 2) / tw
				
				If F1 <= 60 * Math.Sqrt(235 / Fw) Then
					Ib = 0
					If mTeki.nchkFA = 1 Then
						iR.J02_HFT_NG = "OK"
					End If
				ElseIf F1 <= 65 * Math.Sqrt(235 / Fw) Then
					Ib = 1
					If mTeki.nchkFB = 1 Then
						iR.J02_HFT_NG = "OK"
					End If
				ElseIf F1 <= 71 * Math.Sqrt(235 / Fw) Then
					Ib = 2
					If mTeki.nchkFC = 1 Then
						iR.J02_HFT_NG = "OK"
					End If
				Else
					Ib = 3
					If mTeki.nchkFD = 1 Then
						iR.J02_HFT_NG = "OK"
					End If
				End If
				If iR.J02_HFT_NG = "NG" Then
					nnHF_NG(u) = 1
				End If
				
				'RAのチェック
				If iR.d * 1000 < mTeki.dd_100 Or mTeki.dd_750 < iR.d * 1000 Then
					iR.J03_RA_NG = "RA_NG"
					arrHantei(u) = arrHantei(u) & " " & iR.J03_RA_NG
					w = -1
					x = 0
				Else
					If iR.d * 1000 > D * 1000 * mTeki.n2D / mTeki.nD3 Then
						iR.J03_RA_NG = "RA_NG"
						arrHantei(u) = arrHantei(u) & " " & iR.J03_RA_NG
						w = -1
						x = 0
					Else
						If iR.dOutD + (F - (iR.naDan - iR.nsDan) * 0.006) * 2 > D - tf * 2 Then
							iR.J03_RA_NG = "RA_NG"
							arrHantei(u) = arrHantei(u) & " " & iR.J03_RA_NG
							w = -1
							x = 0
						Else
							If iR.dOutD + 0.014 > D - tf * 2 Then
								iR.J03_RA_NG = "RA_NG"
								arrHantei(u) = arrHantei(u) & " " & iR.J03_RA_NG
								w = -1
								x = 0
							Else
								iR.J03_RA_NG = "OK"
							End If
						End If
					End If
				End If
				If iR.J03_RA_NG = "RA_NG" Then
					nnRA_NG(u) = 1
				End If
				
				'ここからRing偏心Ｅのチェック
				Select Case iR.fInsosei
					Case 1, 2
						If Math.Round(iR.E - (iR.dOutD / 2 + F - (iR.naDan - iR.nsDan) * 0.006), 5, MidpointRounding.AwayFromZero) < tf Or Math.Round(iR.E + (iR.dOutD / 2 + F - (iR.naDan - iR.nsDan) * 0.006), 5, MidpointRounding.AwayFromZero) > D - tf Then
							iR.J06_E_NG = "E_NG"
							arrHantei(u) = arrHantei(u) & " " & iR.J06_E_NG
							w = -1
							x = 0
						Else
							If Math.Round(iR.E - iR.dOutD / 2, 5, MidpointRounding.AwayFromZero) < tf Or Math.Round(iR.E + iR.dOutD / 2, 5, MidpointRounding.AwayFromZero) > D - tf Then
								iR.J06_E_NG = "E_NG"
								arrHantei(u) = arrHantei(u) & " " & iR.J06_E_NG
								w = -1
								x = 0
							Else
								If Math.Round(iR.E - iR.d / 2, 5, MidpointRounding.AwayFromZero) < Math.Round(D / 6, 5, MidpointRounding.AwayFromZero) Or Math.Round(iR.E + iR.d / 2, 5, MidpointRounding.AwayFromZero) > Math.Round(D / 6 * 5, 5, MidpointRounding.AwayFromZero) Then
									iR.J06_E_NG = "E_NG"
									arrHantei(u) = arrHantei(u) & " " & iR.J06_E_NG
									w = -1
									x = 0
								Else
									iR.J06_E_NG = "OK"
								End If
							End If
						End If
					Case Else
						If Math.Round(iR.E - (iR.dOutD / 2 + F - (iR.naDan - iR.nsDan) * 0.006), 5, MidpointRounding.AwayFromZero) < tf Or Math.Round(iR.E + (iR.dOutD / 2 + F - (iR.naDan - iR.nsDan) * 0.006), 5, MidpointRounding.AwayFromZero) > D - tf Then
							iR.J06_E_NG = "E_NG"
							arrHantei(u) = arrHantei(u) & " " & iR.J06_E_NG
							w = -1
							x = 0
						Else
							If Math.Round(iR.E - iR.dOutD / 2, 5, MidpointRounding.AwayFromZero) < tf Or Math.Round(iR.E + iR.dOutD / 2, 5, MidpointRounding.AwayFromZero) > D - tf Then
								iR.J06_E_NG = "E_NG"
								arrHantei(u) = arrHantei(u) & " " & iR.J06_E_NG
								w = -1
								x = 0
							Else
								If Math.Round(iR.E - iR.d / 2, 5, MidpointRounding.AwayFromZero) < Math.Round(D / 9, 5, MidpointRounding.AwayFromZero) Or Math.Round(iR.E + iR.d / 2, 5, MidpointRounding.AwayFromZero) > Math.Round(D / 9 * 8, 5, MidpointRounding.AwayFromZero) Then
									iR.J06_E_NG = "E_NG"
									arrHantei(u) = arrHantei(u) & " " & iR.J06_E_NG
									w = -1
									x = 0
								Else
									iR.J06_E_NG = "OK"
								End If
							End If
						End If
				End Select
				
				If iR.J06_E_NG = "E_NG" Then
					nnE_NG(u) = 1
				End If
				
				'既設ジョイントへの接近限界チェック用の変数を計算する。
				w_nn = 0
				Int1 = 0
				Int2 = 0
				lPos = iR.Lh
				rPos = iH.inH.iLS / 1000 - iR.Lh
				dLimit1L = iH.inH.iLL1 / 2 + 10 + 40 + 40 + mTeki.dPP_30
				dLimit2L = iH.inH.iLL2 / 2 + 10 + 40 + 40 + mTeki.dPP_30
				' Int1 and Int2 take 1 for a near-limit hit and 2 for a hard hit. In the first
				' case group the clearance is 0.25 for D up to 750 mm and D/3 beyond that, plus
				' hL1 or hL2 and the ring radius.
				Select Case iH.inH.nSetugou
					Case 0, 1, 2, 3, 4, 5, 6, 7, 16, 17
						If D * 1000 <= 750 Then
							If lPos < iH.inH.hL1 / 1000 + 0.25 + iR.d / 2 Then
								Int1 = 1
							End If
						Else
							If lPos < iH.inH.hL1 / 1000 + D / 3 + iR.d / 2 Then
								Int1 = 1
							End If
						End If
					Case 8, 9, 10, 11, 12, 13, 14, 15
						If lPos < dLimit1L / 1000 + iR.dOutD / 2 Then Int1 = 2
					Case 18, 19
						If lPos < mTeki.dPP_30 / 1000 + iR.dOutD / 2 Then Int1 = 2
				End Select
				Select Case iH.inH.nSetugou
					Case 0, 1, 2, 3, 8, 9, 10, 11, 18, 19
						If D * 1000 <= 750 Then
							If rPos < iH.inH.hL2 / 1000 + 0.25 + iR.d / 2 Then
								Int2 = 1
							End If
						Else
							If rPos < iH.inH.hL2 / 1000 + D / 3 + iR.d / 2 Then
								Int2 = 1
							End If
						End If
					Case 4, 5, 6, 7, 12, 13, 14, 15
						If rPos < dLimit2L / 1000 + iR.dOutD / 2 Then
							Int2 = 2
						End If
					Case 16, 17
						If rPos < mTeki.dPP_30 / 1000 + iR.dOutD / 2 Then Int2 = 2
				End Select
				
				' A level-2 hit fails the pass in both passes. A level-1 hit records LH_NG in both
				' passes, but only the S pass also sets w to -1.
				Select Case u
					Case 0
						If Int1 = 0 And Int2 = 0 Then
							iR.J07_LH_NG = "OK"
						Else
							If Int1 = 2 Or Int2 = 2 Then
								iR.J07_LH_NG = "LH_NG"
								arrHantei(u) = arrHantei(u) & " " & iR.J07_LH_NG
								w = -1
								x = 0
							Else
								If Int1 = 1 Or Int2 = 1 Then
									iR.J07_LH_NG = "LH_NG"
									arrHantei(u) = arrHantei(u) & " " & iR.J07_LH_NG
								End If
							End If
						End If
						
						If iR.J07_LH_NG = "LH_NG" Then
							nnLH_NG(u) = 1
						End If
					Case 1
						If Int1 = 0 And Int2 = 0 Then
							iR.J07_LH_NG = "OK"
						Else
							If Int1 = 2 Or Int2 = 2 Then
								iR.J07_LH_NG = "LH_NG"
								arrHantei(u) = arrHantei(u) & " " & iR.J07_LH_NG
								w = -1
								x = 0
							Else
								If Int1 = 1 Or Int2 = 1 Then
									iR.J07_LH_NG = "LH_NG"
									arrHantei(u) = arrHantei(u) & " " & iR.J07_LH_NG
									w = -1
								End If
							End If
						End If
				End Select
				
				If iR.J07_LH_NG = "LH_NG" Then
					nnLH_NG(u) = 1
				End If
				
				'JJのチェック（自ＬＨへの接近検討）
				w_nn = 0
				Select Case iH.inH.nSetugou
					Case 0, 1, 2, 3, 4, 5, 6, 7, 16, 17
						If iH.inH.iL5 > 0 Then
							w_nn = 1
							ShiftD1 = (iH.inH.iL5 - (85 + mTeki.dPP_30)) / 1000
							ShiftD2 = (iH.inH.iL5 + (85 + mTeki.dPP_30)) / 1000
							ShiftR1 = iR.Lh - iR.dOutD / 2
							ShiftR2 = iR.Lh + iR.dOutD / 2
							If ShiftR2 <= ShiftD1 Or ShiftD2 <= ShiftR1 Then
							Else
								w_nn = -1
							End If
						End If
				End Select
				
				If w_nn = 0 Or w_nn = 1 Then
					Select Case iH.inH.nSetugou
						Case 0, 1, 2, 3, 8, 9, 10, 11, 18, 19
							If iH.inH.iL6 > 0 Then
								w_nn = 1
								ShiftD1 = iH.inH.iLS / 1000 - (iH.inH.iL6 + (85 + mTeki.dPP_30)) / 1000
								ShiftD2 = iH.inH.iLS / 1000 - (iH.inH.iL6 - (85 + mTeki.dPP_30)) / 1000
								ShiftR1 = iR.Lh - iR.dOutD / 2
								ShiftR2 = iR.Lh + iR.dOutD / 2
								If ShiftR2 <= ShiftD1 Or ShiftD2 <= ShiftR1 Then
								Else
									w_nn = -1
								End If
							End If
					End Select
				End If
				
				Select Case w_nn
					Case -1
						iR.J11_JJ_NG = "JJ_NG"
					Case 0
						iR.J11_JJ_NG = "-"
					Case 1
						iR.J11_JJ_NG = "OK"
				End Select
				
				If iR.J11_JJ_NG = "JJ_NG" Then
					nnJJ_NG(u) = 1
				End If
				
				' This repeats the thickness range test from the capacity step. On failure, none
				' of the strength checks run, and J13 through J16 keep the values already stored
				' in iR.
				If dTwmm < wS(u) Or wE(u) < dTwmm Then
					iR.J05_RT_NG = "RT_NG"
					nnRT_NG(u) = 1
					arrHantei(u) = arrHantei(u) & " " & iR.J05_RT_NG
					w = -1
				Else
					iR.J05_RT_NG = "OK"
					' With nInpStress = 1, the entered forces replace the OH_d* values computed at
					' the top. These locals are also used by the ratio step after the loop.
					If iR.nInpStress = 1 Then
						OE_Mhl = iR.inpMhl
						OE_Qhl = iR.inpQhl
						OE_Mhy1 = iR.inpMhy1
						OE_Mhy2 = iR.inpMhy2
						OE_Qhy1 = iR.inpQhy1
						OE_Qhy2 = iR.inpQhy2
						OE_Mhp1 = iR.inpMhp1
						OE_Mhp2 = iR.inpMhp2
						OE_Qhp1 = iR.inpQhp1
						OE_Qhp2 = iR.inpQhp2
					Else
						OE_Mhl = iR.OH_dMhl
						OE_Qhl = iR.OH_dQhl
						OE_Mhy1 = iR.OH_dMhy1
						OE_Mhy2 = iR.OH_dMhy2
						OE_Qhy1 = iR.OH_dQhy1
						OE_Qhy2 = iR.OH_dQhy2
						OE_Mhp1 = iR.OH_dMhp1
						OE_Mhp2 = iR.OH_dMhp2
						OE_Qhp1 = iR.OH_dQhp1
						OE_Qhp2 = iR.OH_dQhp2
					End If
					' Calc_MQ compares one shear and moment demand pair with the L-level
					' capacities of this candidate and returns 0 on pass. wL records 1 for NG and
					' 0 for OK.
					nRet = Calc_MQ(arMhl(u), arMhfl(u), arQhl(u), OE_Qhl, OE_Mhl)
					If nRet = 0 Then
						iR.J13_L_NG = "OK"
						iR.fsOE_Tyouki = "OK"
					Else
						iR.J13_L_NG = "L_NG"
						arrHantei(u) = arrHantei(u) & " " & iR.J13_L_NG
						w = -1
						x_nn = -1
						iR.fsOE_Tyouki = "NG"
					End If
					Select Case iR.J13_L_NG
						Case "L_NG"
							wL(u) = 1
						Case "OK"
							wL(u) = 0
						Case Else
							wL(u) = -1
					End Select
					' The S check runs only where Y forces were computed (indexSyubetu 0 and load
					' cases 0–11). Both the Ys1 and Ys2 pairs must pass, and "-" maps to -1 in
					' nnS_NG.
					If iH.inH.indexSyubetu = 0 Then
						Select Case iH.inH.nSetugou
							Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
								If Calc_MQ(arMhy(u), arMhfy(u), arQhy(u), OE_Qhy1, OE_Mhy1) = 0 Then    'Ｙs1
									iR.fsOE_Tanki1 = "OK"
								Else
									iR.fsOE_Tanki1 = "NG"
								End If
								If Calc_MQ(arMhy(u), arMhfy(u), arQhy(u), OE_Qhy2, OE_Mhy2) = 0 Then    'Ｙs2
									iR.fsOE_Tanki2 = "OK"
								Else
									iR.fsOE_Tanki2 = "NG"
								End If
								If iR.fsOE_Tanki1 = "NG" Or iR.fsOE_Tanki2 = "NG" Then
									iR.J14_S_NG = "S_NG"
									arrHantei(u) = arrHantei(u) & " " & iR.J14_S_NG
									w = -1
									x_nn = -1
								Else
									iR.J14_S_NG = "OK"
								End If
							Case Else
								iR.J14_S_NG = "-"
								iR.fsOE_Tanki1 = "-"
								iR.fsOE_Tanki2 = "-"
						End Select
					Else
						iR.J14_S_NG = "-"
						iR.fsOE_Tanki1 = "-"
						iR.fsOE_Tanki2 = "-"
					End If
					Select Case iR.J14_S_NG
						Case "S_NG"
							nnS_NG(u) = 1
						Case "-"
							nnS_NG(u) = -1
						Case Else
							nnS_NG(u) = 0
					End Select
					
					' The U check has the same conditions plus nchkNoMp = 0. It checks Yp1 and Yp2
					' against the P-level capacities.
					If iH.inH.indexSyubetu = 0 Then
						If mTeki.nchkNoMp = 0 Then
							Select Case iH.inH.nSetugou
								Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
									If Calc_MQ(arMhp(u), arMhfp(u), arQhp(u), OE_Qhp1, OE_Mhp1) = 0 Then    'Ｙp1
										iR.fsOE_Syuukyoku1 = "OK"
									Else
										iR.fsOE_Syuukyoku1 = "NG"
									End If
									If Calc_MQ(arMhp(u), arMhfp(u), arQhp(u), OE_Qhp2, OE_Mhp2) = 0 Then    'Ｙp2
										iR.fsOE_Syuukyoku2 = "OK"
									Else
										iR.fsOE_Syuukyoku2 = "NG"
									End If
									If iR.fsOE_Syuukyoku1 = "NG" Or iR.fsOE_Syuukyoku2 = "NG" Then
										iR.J15_U_NG = "U_NG"
										arrHantei(u) = arrHantei(u) & " " & iR.J15_U_NG
										w = -1
										x_nn = -1
									Else
										iR.J15_U_NG = "OK"
									End If
								Case Else
									iR.J15_U_NG = "-"
									iR.fsOE_Syuukyoku1 = "-"
									iR.fsOE_Syuukyoku2 = "-"
							End Select
						Else
							iR.J15_U_NG = "-"
							iR.fsOE_Syuukyoku1 = "-"
							iR.fsOE_Syuukyoku2 = "-"
						End If
					Else
						iR.J15_U_NG = "-"
						iR.fsOE_Syuukyoku1 = "-"
						iR.fsOE_Syuukyoku2 = "-"
					End If
					Select Case iR.J15_U_NG
						Case "U_NG"
							nnU_NG(u) = 1
						Case "-"
							nnU_NG(u) = -1
						Case Else
							nnU_NG(u) = 0
					End Select
					
					iR.J16_NA_NG = "-"
				End If
				
				' The snapshot is taken after all checks of the pass, so it holds every J field
				' and capacity set during that pass.
				Select Case u
					Case 0
						rN = iR
					Case 1
						rS = iR
				End Select
			Next
			
			' v and y count the geometric failures for N and S. JJ, axial and thickness-range
			' failures are not counted here.
			If nnH_NG(0) + nnP_NG(0) + nnDD_NG(0) + nnRA_NG(0) + nnHF_NG(0) + nnE_NG(0) + nnLH_NG(0) > 0 Then
				v = 1
			End If
			If nnH_NG(1) + nnP_NG(1) + nnDD_NG(1) + nnRA_NG(1) + nnHF_NG(1) + nnE_NG(1) + nnLH_NG(1) > 0 Then
				y = 1
			End If
			
			' The strength summary treats only 1 as a failure, so checks marked "-" (-1) count as
			' passing.
			If wL(0) <> 1 And nnS_NG(0) <> 1 And nnU_NG(0) <> 1 Then
				fAllOK1 = 1
			Else
				fAllOK1 = 0
			End If
			
			If wL(1) <> 1 And nnS_NG(1) <> 1 And nnU_NG(1) <> 1 Then
				fAllOK2 = 1
			Else
				fAllOK2 = 0
			End If
			
			' With S-type on, S is chosen unless N passes strength and S fails geometry or
			' strength, or N fails geometry. Otherwise, a strength-passing N is kept; when N's
			' strength or thickness fails, S is chosen only if N has no geometric failure.
			If mKankyou.nchkSType = 1 And iR.fSType = True Then
				Select Case nnRT_NG(0)
					Case 0
						Select Case fAllOK1
							Case 1
								If v = 0 Then
									If y = 0 And fAllOK2 = 1 Then
										sSel = "S"
									Else
										sSel = "N"
									End If
								Else
									sSel = "S"
								End If
							Case 0
								If v = 0 Then
									sSel = "S"
								Else
									sSel = "S"
								End If
							Case -1
						End Select
					Case 1
						If v = 0 Then
							sSel = "S"
						Else
							sSel = "S"
						End If
				End Select
			Else
				Select Case nnRT_NG(0)
					Case 0
						Select Case fAllOK1
							Case 1
								If v = 0 Then
									sSel = "N"
								Else
									sSel = "N"
								End If
							Case 0
								If v = 0 Then
									sSel = "S"
								Else
									sSel = "N"
								End If
							Case -1
						End Select
					Case 1
						If v = 0 Then
							sSel = "S"
						Else
							sSel = "N"
						End If
				End Select
			End If
		End If
		
		' When the size was off-list, sSel is never set and Case Else runs: iR is not replaced and
		' the N slot's codes, already holding H_NG, are reported.
		Select Case sSel
			Case "N"
				iR = rN
				If arrHantei(0) <> "" Then
					iR.sHantei = arrHantei(0)
				Else
					iR.sHantei = "OK"
				End If
			Case "S"
				iR = rS
				If arrHantei(1) <> "" Then
					iR.sHantei = arrHantei(1)
				Else
					iR.sHantei = "OK"
				End If
			Case Else
				If arrHantei(0) <> "" Then
					iR.sHantei = arrHantei(0)
				Else
					iR.sHantei = "OK"
				End If
		End Select
		
		' The allowed moment is interpolated linearly from OE_Mhl at zero shear to OE_Mhfl at
		' shear OE_Qhl, and each ratio is rounded to two decimals. For example, 100, 60 and 50 at
		' shear 25 give m1 = 80, so a moment of 40 gives 0.5. Division by a zero capacity yields
		' Infinity or NaN, not an exception.
		m1 = (iR.OE_Mhfl - iR.OE_Mhl) / iR.OE_Qhl * OE_Qhl + iR.OE_Mhl
		iR.dLMKT = Math.Round(OE_Mhl / m1 * 100) / 100
		iR.dLQKT = Math.Round(OE_Qhl / iR.OE_Qhl * 100) / 100
		
		' The Y and P ratios follow the same interpolation, each evaluated at the shear of its own
		' load point 1 or 2.
		m1 = (iR.OE_Mhfy - iR.OE_Mhy) / iR.OE_Qhy * OE_Qhy1 + iR.OE_Mhy
		iR.dSMKT1 = Math.Round(OE_Mhy1 / m1 * 100) / 100
		m1 = (iR.OE_Mhfy - iR.OE_Mhy) / iR.OE_Qhy * OE_Qhy2 + iR.OE_Mhy
		iR.dSMKT2 = Math.Round(OE_Mhy2 / m1 * 100) / 100
		iR.dSQKT1 = Math.Round(OE_Qhy1 / iR.OE_Qhy * 100) / 100
		iR.dSQKT2 = Math.Round(OE_Qhy2 / iR.OE_Qhy * 100) / 100
		
		m1 = (iR.OE_Mhfp - iR.OE_Mhp) / iR.OE_Qhp * OE_Qhp1 + iR.OE_Mhp
		iR.dEMKT1 = Math.Round(OE_Mhp1 / m1 * 100) / 100
		m1 = (iR.OE_Mhfp - iR.OE_Mhp) / iR.OE_Qhp * OE_Qhp2 + iR.OE_Mhp
		iR.dEMKT2 = Math.Round(OE_Mhp2 / m1 * 100) / 100
		iR.dEQKT1 = Math.Round(OE_Qhp1 / iR.OE_Qhp * 100) / 100
		iR.dEQKT2 = Math.Round(OE_Qhp2 / iR.OE_Qhp * 100) / 100
		
		' Writing back is the only way the selected candidate and its ratios reach iH.mRing.
		iH.mRing(n) = iR
	End Sub
	
End Module
