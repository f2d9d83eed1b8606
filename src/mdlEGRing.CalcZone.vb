' Works out, for each of 32 catalogue ring sizes, whether the ring fits the beam web and where
' along and across the beam it may go. Calc_Zone first finds the governing part: the main section,
' or the left or right end part when one is enabled and long enough, whichever gives the largest
' flange-modulus-times-strength value. It pairs that value with the part's plastic value and
' derives the limit Mpx and a super-long flag. It then hands each size in sKatasiki to
' Calc_Zone_One, which reads ring data from two profile files, rejects sizes that break thickness
' or clearance limits, and writes depth and length limits into iH.mZone(n) before Check_Zone sets
' nNG. IsDiffH picks which part's fillet applies, and every result goes into the shared iH
' structure, so iH must be fully set beforehand.
Partial Module mdlEGRing

#Region "初期設定時定数設定"

#End Region

#Region "計算関数"

    Public Sub Calc_Zone()
        Dim dTD, dPR, b_PP_2, gZs, gZp, b_PP As Double
        Dim n As Short
        Dim tM, tL, tR As Double
        Dim Ll, Lm, Lr, Ln, Lp As Double
        Dim L32, L54, L65 As Double
        Dim isZsF As Short
        Dim ZsF, ZsL, ZsR As Double
        Dim fSuperLong As Short

        ' With the hybrid flag set, the flange strengths MFf/LFf/RFf feed the flange terms;
        ' otherwise the web strengths are used for them too.
        If iH.inH.nchkHybrid = 1 Then
            tM = iH.inH.MFf
            tL = iH.inH.LFf
            tR = iH.inH.RFf
        Else
            tM = iH.inH.MFw
            tL = iH.inH.LFw
            tR = iH.inH.RFw
        End If

        ' The Ll/Lr/L54/L32 group decides below whether the left end part is considered, and
        ' Lm/Ln/L65/Lp does the same for the right.
        Ll = iH.inH.iL1
        Lr = iH.inH.iL3
        L32 = iH.inH.iL5
        L54 = iH.inH.iL7
        Lm = iH.inH.iL2
        Ln = iH.inH.iL4
        Lp = iH.inH.iL6
        L65 = iH.inH.iL8

        ' In this branch only the flange width net of the web counts: (Be - tw)(D^3 - h^3)/(6D) ×
        ' strength × 1000. Example: Be - tw = 0.2, D = 0.5, h = 0.46, tM = 325 gives 0.2 ×
        ' 0.027664 / 3 × 325000 ≈ 599.4.
        If mTeki.nchkNoWeb = 1 Then
            b_PP = iH.D
            b_PP_2 = iH.h
            dTD = iH.B
            dPR = iH.Be - iH.tw
            ZsF = (dPR * b_PP ^ 3 - dPR * b_PP_2 ^ 3) / (6 * b_PP) * tM * 1000
            ' isZsF records the governing part (0 main, 1 left, 2 right). It later selects gZp,
            ' the web thickness, the ring table and the strength in Calc_Zone_One.
            isZsF = 0

            Select Case iH.inH.nSetugou
                Case 0, 1, 2, 3, 4, 5, 6, 7, 16, 17
                    If iH.inH.nchkLTan = 1 Then
                        ' The left part is considered only when its lengths leave room. Example:
                        ' Ll = 600, L54 = 100, Lr = 200 gives 300 + 100 + 200 = 600 < L32 = 800,
                        ' so it is checked. With Lr = 0, any positive L32 is enough.
                        If (0 < Lr And Ll / 2 + L54 + Lr < L32) Or (0 = Lr And 0 < L32) Then
                            b_PP = iH.LD
                            b_PP_2 = iH.Lh
                            dTD = iH.LB
                            dPR = iH.LBe - iH.Ltw
                            ZsL = (dPR * b_PP ^ 3 - dPR * b_PP_2 ^ 3) / (6 * b_PP) * tL * 1000
                            ' The comparison is strict, so on a tie the earlier part keeps the
                            ' governing role.
                            If ZsF < ZsL Then
                                ZsF = ZsL
                                isZsF = 1
                            End If
                        End If

                    End If
            End Select

            ' The right part mirrors the left test with its own joint-type list, and it competes
            ' against whichever of main or left currently holds ZsF.
            Select Case iH.inH.nSetugou
                Case 0, 1, 2, 3, 8, 9, 10, 11, 18, 19
                    If iH.inH.nchkRTan = 1 Then
                        If (0 < Ln And Lm / 2 + L65 + Ln < Lp) Or (0 = Ln And 0 < Lp) Then
                            b_PP = iH.RD
                            b_PP_2 = iH.Rh
                            dTD = iH.RB
                            dPR = iH.RBe - iH.Rtw
                            ZsR = (dPR * b_PP ^ 3 - dPR * b_PP_2 ^ 3) / (6 * b_PP) * tR * 1000
                            If ZsF < ZsR Then
                                ZsF = ZsR
                                isZsF = 2
                            End If
                        End If

                    End If
            End Select
        Else
            b_PP = iH.D
            b_PP_2 = iH.h
            dTD = iH.B
            dPR = iH.Be - iH.tw
            ' With the web included, the hybrid form subtracts the hollow (B - tw)h^3 from BD^3 at
            ' flange strength. The other form keeps the net-flange term and adds (B - (Be -
            ' tw))·D^2/6 at web strength.
            If iH.inH.nchkHybrid = 1 Then
                ZsF = (dTD * b_PP ^ 3 - (dTD - iH.tw) * b_PP_2 ^ 3) / (6 * b_PP) * tM * 1000
            Else
                ZsF = (dPR * b_PP ^ 3 - dPR * b_PP_2 ^ 3) / (6 * b_PP) * tM * 1000 + (dTD - dPR) * b_PP ^ 2 / 6 * iH.inH.MFw * 1000
            End If

            isZsF = 0
            Select Case iH.inH.nSetugou
                Case 0, 1, 2, 3, 4, 5, 6, 7, 16, 17
                    If iH.inH.nchkLTan = 1 Then
                        If (0 < Lr And Ll / 2 + L54 + Lr < L32) Or (0 = Lr And 0 < L32) Then
                            b_PP = iH.LD
                            b_PP_2 = iH.Lh
                            dTD = iH.LB
                            dPR = iH.LBe - iH.Ltw
                            If iH.inH.nchkHybrid = 1 Then
                                ZsL = (dTD * b_PP ^ 3 - (dTD - iH.Ltw) * b_PP_2 ^ 3) / (6 * b_PP) * tL * 1000
                            Else
                                ZsL = (dPR * b_PP ^ 3 - dPR * b_PP_2 ^ 3) / (6 * b_PP) * tL * 1000 + (dTD - dPR) * b_PP ^ 2 / 6 * iH.inH.LFw * 1000
                            End If

                            If ZsF < ZsL Then
                                ZsF = ZsL
                                isZsF = 1
                            End If
                        End If

                    End If
            End Select
            Select Case iH.inH.nSetugou
                Case 0, 1, 2, 3, 8, 9, 10, 11, 18, 19
                    If iH.inH.nchkRTan = 1 Then
                        If (0 < Ln And Lm / 2 + L65 + Ln < Lp) Or (0 = Ln And 0 < Lp) Then
                            b_PP = iH.RD
                            b_PP_2 = iH.Rh
                            dTD = iH.RB
                            dPR = iH.RBe - iH.Rtw
                            If iH.inH.nchkHybrid = 1 Then
                                ZsR = (dTD * b_PP ^ 3 - (dTD - iH.Rtw) * b_PP_2 ^ 3) / (6 * b_PP) * tR * 1000
                            Else
                                ZsR = (dPR * b_PP ^ 3 - dPR * b_PP_2 ^ 3) / (6 * b_PP) * tR * 1000 + (dTD - dPR) * b_PP ^ 2 / 6 * iH.inH.RFw * 1000
                            End If
                            If ZsF < ZsR Then
                                ZsF = ZsR
                                isZsF = 2
                            End If
                        End If
                    End If
            End Select
        End If

        If mTeki.nchkNoWeb = 1 Then

            ' gZp is the governing part's plastic value: B·tf·(D - tf) at flange strength plus
            ' tw/4·(D - 2tf)^2 at web strength. gZs is its matching value from above.
            Select Case isZsF
                Case 0
                    gZp = iH.B * iH.tf * (iH.D - iH.tf) * tM * 1000 + iH.tw / 4 * (iH.D - 2 * iH.tf) ^ 2 * iH.inH.MFw * 1000
                    gZs = ZsF
                Case 1
                    gZp = iH.LB * iH.Ltf * (iH.LD - iH.Ltf) * tL * 1000 + iH.Ltw / 4 * (iH.LD - 2 * iH.Ltf) ^ 2 * iH.inH.LFw * 1000
                    gZs = ZsL

                Case 2
                    gZp = iH.RB * iH.Rtf * (iH.RD - iH.Rtf) * tR * 1000 + iH.Rtw / 4 * (iH.RD - 2 * iH.Rtf) ^ 2 * iH.inH.RFw * 1000
                    gZs = ZsR
            End Select

        Else
            Select Case isZsF
                Case 0
                    gZp = iH.B * iH.tf * (iH.D - iH.tf) * tM * 1000 + iH.tw / 4 * (iH.D - 2 * iH.tf) ^ 2 * iH.inH.MFw * 1000
                    gZs = ZsF
                Case 1
                    gZp = iH.LB * iH.Ltf * (iH.LD - iH.Ltf) * tL * 1000 + iH.Ltw / 4 * (iH.LD - 2 * iH.Ltf) ^ 2 * iH.inH.LFw * 1000
                    gZs = ZsL

                Case 2
                    gZp = iH.RB * iH.Rtf * (iH.RD - iH.Rtf) * tR * 1000 + iH.Rtw / 4 * (iH.RD - 2 * iH.Rtf) ^ 2 * iH.inH.RFw * 1000
                    gZs = ZsR
            End Select
        End If

        ' Mpx = 2√(gZp·w)/w. For example, gZp = 400 and w = 100 give 2 × 200 / 100 = 4, and any
        ' iL0 above that marks the member super-long.
        iH.Mpx = 2 * Math.Sqrt(gZp * iH.w) / iH.w
        If iH.iL0 > iH.Mpx Then
            fSuperLong = 1
        Else
            fSuperLong = 0
        End If

        ' Each entry's numeric value is a size in millimetres. A size above D·n2D/nD3 is marked NG
        ' without reading profile data, and only the rest go to Calc_Zone_One, which sets nNG
        ' itself.
        For n = 1 To 32
            dTD = Val(sKatasiki(n)) / 1000
            If dTD * 1000 > iH.D * 1000 * mTeki.n2D / mTeki.nD3 Then
                iH.mZone(n).nNG = 1
            Else
                Call Calc_Zone_One(n, sKatasiki(n), isZsF, gZs, gZp, fSuperLong)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Evaluates one ring size for the part Calc_Zone chose. It sets nNG = 1 and stops at the first
    ''' failed test; otherwise it fills the zone fields and leaves nNG to Check_Zone. It also
    ''' overwrites the module-level arrays gOutSize, gN1, gN2, gFs and the values gR_dTd, gR_dPr, so
    ''' these hold the last size processed.
    ''' </summary>
    Private Sub Calc_Zone_One(ByVal n As Short, ByVal sDSizeNS As String, ByVal isZsF As Short, ByVal ZsF As Double, ByVal ZpF As Double, ByVal fSuperLong As Short)

        Dim sbString = New System.Text.StringBuilder(1024)
        Dim sts As Integer
        Dim resultString As String
        Dim sALLSTEEL_Name As String = ""

        iH.mZone(n).nNG = 0

        Dim sData As String()
        Dim dDSize, gDs, dDfillet, dN1, dN2, gT As Double
        Dim nN1, nN2 As Short

        dDSize = Val(sDSizeNS) / 1000 'パイプリング外径D0(m)
        ' Both tables are read under key "<size>_W" and split on "|". Fields 0 and 1 are the
        ' web-thickness bounds, field 2 is the ring outer size in mm, and field 3 is the strength.
        ' Index 0 of each array holds the first file and index 1 the second.
        sts = GetPrivateProfileString("DATA", sDSizeNS & "_W", "default", sbString, sbString.Capacity, sEG_RING203_Name)
        resultString = sbString.ToString()
        sData = resultString.Split("|")
        gOutSize(0) = Val(sData(2)) / 1000
        gN1(0) = Val(sData(0))
        gN2(0) = Val(sData(1))
        gFs(0) = Val(sData(3))
        sts = GetPrivateProfileString("DATA", sDSizeNS & "_W", "default", sbString, sbString.Capacity, sEG_RING400203_Name)
        resultString = sbString.ToString()
        sData = resultString.Split("|")
        gOutSize(1) = Val(sData(2)) / 1000
        gN1(1) = Val(sData(0))
        gN2(1) = Val(sData(1))
        gFs(1) = Val(sData(3))
        ' A ring-strength option of 1 to 4 replaces both table strengths with a fixed value; any
        ' other option keeps the file values.
        Select Case mKankyou.nOptionRingF - 1
            Case 0
                gFs(0) = 325
                gFs(1) = 325
            Case 1
                gFs(0) = 355
                gFs(1) = 355
            Case 2
                gFs(0) = 385
                gFs(1) = 385
            Case 3
                gFs(0) = 440
                gFs(1) = 440
        End Select


        ' A governing part whose web strength is exactly 235 uses the second table (index 1), and
        ' any other strength uses the first. gT is that part's web thickness in mm.
        Select Case isZsF
            Case 0
                If iH.inH.MFw = 235 Then
                    sALLSTEEL_Name = sEG_RING400203_Name
                    gDs = gOutSize(1)
                    dN1 = gN1(1)
                    dN2 = gN2(1)
                Else
                    sALLSTEEL_Name = sEG_RING203_Name
                    gDs = gOutSize(0)
                    dN1 = gN1(0)
                    dN2 = gN2(0)
                End If
                gT = iH.tw * 1000
            Case 1
                If iH.inH.LFw = 235 Then
                    sALLSTEEL_Name = sEG_RING400203_Name
                    gDs = gOutSize(1)
                    dN1 = gN1(1)
                    dN2 = gN2(1)

                Else
                    sALLSTEEL_Name = sEG_RING203_Name
                    gDs = gOutSize(0)
                    dN1 = gN1(0)
                    dN2 = gN2(0)
                End If
                gT = iH.Ltw * 1000
            Case 2
                If iH.inH.RFw = 235 Then
                    sALLSTEEL_Name = sEG_RING400203_Name
                    gDs = gOutSize(1)
                    dN1 = gN1(1)
                    dN2 = gN2(1)

                Else
                    sALLSTEEL_Name = sEG_RING203_Name
                    gDs = gOutSize(0)
                    dN1 = gN1(0)
                    dN2 = gN2(0)
                End If
                gT = iH.Rtw * 1000

        End Select
        ' The web thickness must lie within the table bounds, ends included.
        If gT < dN1 Or dN2 < gT Then
            iH.mZone(n).nNG = 1
            Exit Sub

        End If

        ' Get_RS turns the thickness into the key suffix of the detailed row. Fields 0 and 1
        ' become gR_dTd and gR_dPr in metres. Fields 3 and 4 give nN1 and nN2, and their
        ' difference × 6 mm is taken off the fillet allowance below.
        resultString = Get_RS(gT)
        sts = GetPrivateProfileString("DATA", sDSizeNS & "_" & resultString, "default", sbString, sbString.Capacity, sALLSTEEL_Name)
        resultString = sbString.ToString
        sData = resultString.Split("|")
        gR_dTd = Val(sData(0)) / 1000
        gR_dPr = Val(sData(1)) / 1000


        nN1 = Val(sData(3))
        nN2 = Val(sData(4))

        ' The magnitude of IsDiffH's result picks which part's fillet text (mm) applies; its sign
        ' makes no difference here.
        iH.fDiffH = IsDiffH(iH)
        Select Case iH.fDiffH
            Case -1, 1
                dDfillet = Val(iH.inH.sMFillet) / 1000
            Case -2, 2
                dDfillet = Val(iH.inH.sLFillet) / 1000
            Case -3, 3
                dDfillet = Val(iH.inH.sRFillet) / 1000
        End Select

        If dDSize * 1000 < mTeki.dd_100 Or mTeki.dd_750 < dDSize * 1000 Then
            iH.mZone(n).nNG = 1
            Exit Sub
        End If
        If dDSize * 1000 > iH.D * 1000 * mTeki.n2D / mTeki.nD3 Then
            iH.mZone(n).nNG = 1
            Exit Sub
        End If
        ' The ring plus twice the net fillet must fit between the flanges, D - 2tf. Example: D =
        ' 0.6, tf = 0.025 leaves 0.55; gDs = 0.4, fillet 0.012 and nN2 - nN1 = 1 give 0.4 + 2 ×
        ' 0.006 = 0.412, which passes.
        If gDs + (dDfillet - (nN2 - nN1) * 0.006) * 2 > iH.D - iH.tf * 2 Then
            iH.mZone(n).nNG = 1
            Exit Sub
        End If

        ' A separate test requires 14 mm of total free space, whatever the fillet.
        If gDs + 14 / 1000 > iH.D - iH.tf * 2 Then
            iH.mZone(n).nNG = 1
            Exit Sub
        End If
        Dim dLh As Double
        Dim dXX As Double

        ' dE1 becomes the largest of three depths, each rounded to 5 places: ring half-size plus
        ' net fillet plus tf, ring half-size plus tf, and a depth tied to D and the ring size.
        ' dsE1 starts from the first of these.
        iH.mZone(n).dE1 = (Math.Round((gDs / 2 + dDfillet - (nN2 - nN1) * 0.006 + iH.tf), 5, MidpointRounding.AwayFromZero))
        iH.mZone(n).dsE1 = iH.mZone(n).dE1
        dXX = Math.Round((gDs / 2 + iH.tf), 5, MidpointRounding.AwayFromZero)
        If dXX > iH.mZone(n).dE1 Then
            iH.mZone(n).dE1 = dXX
        End If
        ' Here D is divided by a fixed constant, while the dsE1 term below uses D/3. Example for
        ' the dsE1 term: D = 0.6, dDSize = 0.3 gives (300 - (200 - 150))/1000 = 0.25.
        dXX = Math.Round(((iH.D * 1000 / 2) - ((iH.D * 1000 / 2.5714285714285716) - dDSize * 1000 / 2)) / 1000, 5, MidpointRounding.AwayFromZero)
        If dXX > iH.mZone(n).dE1 Then
            iH.mZone(n).dE1 = dXX
        End If

        dXX = Math.Round(((iH.D * 1000 / 2) - ((iH.D * 1000 / 3) - dDSize * 1000 / 2)) / 1000, 5, MidpointRounding.AwayFromZero)
        If dXX > iH.mZone(n).dsE1 Then
            iH.mZone(n).dsE1 = dXX
        End If

        ' Each second limit is D minus the first, taken from the 5-place value before the
        ' millimetre rounding.
        iH.mZone(n).dE2 = Math.Round((iH.D - iH.mZone(n).dE1), 5, MidpointRounding.AwayFromZero)
        iH.mZone(n).dsE2 = Math.Round((iH.D - iH.mZone(n).dsE1), 5, MidpointRounding.AwayFromZero)

        ' The first limits round up and the second round down to whole mm. For example, dE1 =
        ' 0.31234 becomes 0.313, and dE2 = 0.28766 becomes 0.287.
        iH.mZone(n).dE1 = Math.Ceiling(iH.mZone(n).dE1 * 1000) / 1000
        iH.mZone(n).dsE1 = Math.Ceiling(iH.mZone(n).dsE1 * 1000) / 1000

        iH.mZone(n).dE2 = Math.Floor(iH.mZone(n).dE2 * 1000) / 1000
        iH.mZone(n).dsE2 = Math.Floor(iH.mZone(n).dsE2 * 1000) / 1000


        ' These start at zero. For joint types 4–11 and 16–19, dLh0 and the local dLh stay 0, so
        ' Check_Zone receives 0 for dLh.
        iH.mZone(n).dLh0 = 0
        iH.mZone(n).dLh1 = 0
        iH.mZone(n).dLh2 = 0

        Dim lk As Double
        Dim lk32 As Double
        ' Offsets in mm from each end: half of iLL1 or iLL2, plus 90, plus dPP_30.
        lk = iH.inH.iLL1 / 2 + 10 + 40 + 40 + mTeki.dPP_30
        lk32 = iH.inH.iLL2 / 2 + 10 + 40 + 40 + mTeki.dPP_30

        Select Case iH.inH.nSetugou
            Case 0, 1, 2, 3
                ' The ring centre is kept 0.25 m plus half the ring size from each end when D ≤
                ' 0.75 m, and D/3 plus half otherwise; both give 0.25 at D = 0.75.
                If iH.D <= 0.75 Then
                    iH.mZone(n).dLh1 = iH.inH.hL1 / 1000 + (0.25 + dDSize / 2)
                    iH.mZone(n).dLh2 = iH.inH.iLS / 1000 - iH.inH.hL2 / 1000 - (0.25 + dDSize / 2)
                    ' Only the super-long path clamps the midpoint into [dLh1, dLh2], which
                    ' matters when dLh1 > dLh2. With 2 and 1, the midpoint 1.5 is raised to 2 and
                    ' then lowered to 1, while the other path keeps 1.5.
                    If fSuperLong = 1 Then
                        iH.mZone(n).dLh0 = (iH.mZone(n).dLh1 + iH.mZone(n).dLh2) / 2
                        If iH.mZone(n).dLh0 < iH.mZone(n).dLh1 Then
                            iH.mZone(n).dLh0 = iH.mZone(n).dLh1
                        End If
                        If iH.mZone(n).dLh0 > iH.mZone(n).dLh2 Then
                            iH.mZone(n).dLh0 = iH.mZone(n).dLh2
                        End If
                        dLh = iH.mZone(n).dLh0
                    Else
                        iH.mZone(n).dLh0 = (iH.mZone(n).dLh1 + iH.mZone(n).dLh2) / 2
                        dLh = iH.mZone(n).dLh0
                    End If
                Else
                    iH.mZone(n).dLh1 = iH.inH.hL1 / 1000 + (iH.D / 3 + dDSize / 2)
                    iH.mZone(n).dLh2 = iH.inH.iLS / 1000 - iH.inH.hL2 / 1000 - (iH.D / 3 + dDSize / 2)
                    If fSuperLong = 1 Then
                        iH.mZone(n).dLh0 = (iH.mZone(n).dLh1 + iH.mZone(n).dLh2) / 2
                        If iH.mZone(n).dLh0 < iH.mZone(n).dLh1 Then
                            iH.mZone(n).dLh0 = iH.mZone(n).dLh1
                        End If
                        If iH.mZone(n).dLh0 > iH.mZone(n).dLh2 Then
                            iH.mZone(n).dLh0 = iH.mZone(n).dLh2
                        End If
                        dLh = iH.mZone(n).dLh0
                    Else
                        iH.mZone(n).dLh0 = (iH.mZone(n).dLh1 + iH.mZone(n).dLh2) / 2
                        dLh = iH.mZone(n).dLh0
                    End If
                End If
            Case 4, 5, 6, 7

                If iH.D <= 0.75 Then
                    iH.mZone(n).dLh1 = iH.inH.hL1 / 1000 + (0.25 + dDSize / 2)
                    ' An end measured with lk, lk32 or dPP_30 uses half the ring outer size gDs
                    ' rather than the D-based offset.
                    iH.mZone(n).dLh2 = iH.inH.iLS / 1000 - lk32 / 1000 - gDs / 2
                Else
                    iH.mZone(n).dLh1 = iH.inH.hL1 / 1000 + (iH.D / 3 + dDSize / 2)
                    iH.mZone(n).dLh2 = iH.inH.iLS / 1000 - lk32 / 1000 - gDs / 2
                End If
            Case 8, 9, 10, 11
                If iH.D <= 0.75 Then
                    iH.mZone(n).dLh1 = (lk / 1000) + gDs / 2
                    iH.mZone(n).dLh2 = iH.inH.iLS / 1000 - iH.inH.hL2 / 1000 - (0.25 + dDSize / 2)
                Else
                    iH.mZone(n).dLh1 = (lk / 1000) + gDs / 2
                    iH.mZone(n).dLh2 = iH.inH.iLS / 1000 - iH.inH.hL2 / 1000 - (iH.D / 3 + dDSize / 2)
                End If
            ' Types 12–15 use offsets at both ends and take the plain midpoint without clamping.
            Case 12, 13, 14, 15
                iH.mZone(n).dLh1 = lk / 1000 + gDs / 2
                iH.mZone(n).dLh2 = iH.inH.iLS / 1000 - lk32 / 1000 - gDs / 2
                iH.mZone(n).dLh0 = (iH.mZone(n).dLh1 + iH.mZone(n).dLh2) / 2
                dLh = iH.mZone(n).dLh0
            Case 16, 17
                If iH.D <= 0.75 Then
                    iH.mZone(n).dLh1 = iH.inH.hL1 / 1000 + (0.25 + dDSize / 2)
                    iH.mZone(n).dLh2 = iH.inH.iLS / 1000 - mTeki.dPP_30 / 1000 - gDs / 2
                Else
                    iH.mZone(n).dLh1 = iH.inH.hL1 / 1000 + (iH.D / 3 + dDSize / 2)
                    iH.mZone(n).dLh2 = iH.inH.iLS / 1000 - mTeki.dPP_30 / 1000 - gDs / 2
                End If
            Case 18, 19
                If iH.D <= 0.75 Then
                    iH.mZone(n).dLh1 = mTeki.dPP_30 / 1000 + gDs / 2
                    iH.mZone(n).dLh2 = iH.inH.iLS / 1000 - iH.inH.hL2 / 1000 - (0.25 + dDSize / 2)
                Else
                    iH.mZone(n).dLh1 = mTeki.dPP_30 / 1000 + gDs / 2
                    iH.mZone(n).dLh2 = iH.inH.iLS / 1000 - iH.inH.hL2 / 1000 - (iH.D / 3 + dDSize / 2)
                End If
        End Select
        iH.mZone(n).nNG = Check_Zone(n, dLh, isZsF, ZsF, ZpF, fSuperLong)
    End Sub
    ''' <summary>
    ''' Returns ±1, ±2 or ±3 for main, left or right: the enabled part with the thickest flange,
    ''' with ties staying with the earlier part. The result is negative when an enabled end part's
    ''' depth differs from D.
    ''' </summary>
    Function IsDiffH(ByVal tH As typeH) As Integer
        Dim fDiff As Integer = 1
        ' An end part counts only when its taper check is on and one of its lengths applies.
        If tH.inH.nchkLTan = 1 And (tH.inH.iL3 > 0 Or tH.inH.iL5 > 0) Then
            If tH.tf < tH.Ltf Then fDiff = 2
        End If
        If tH.inH.nchkRTan = 1 And (tH.inH.iL4 > 0 Or tH.inH.iL6 > 0) Then
            ' The right flange is compared with whichever flange currently wins.
            Select Case fDiff
                Case 0, 1
                    If tH.tf < tH.Rtf Then fDiff = 3
                Case 2
                    If tH.Ltf < tH.Rtf Then fDiff = 3
            End Select
        End If
        If (tH.inH.nchkLTan = 1 And (tH.inH.iL3 > 0 Or tH.inH.iL5)) Then

            ' A left depth mismatch negates the result and returns at once, so the right-side
            ' check cannot flip the sign back.
            If tH.D <> tH.LD Then
                fDiff = fDiff * -1
                Return fDiff
            End If
        End If

        If (tH.inH.nchkRTan = 1 And (tH.inH.iL4 > 0 Or tH.inH.iL6)) Then
            If tH.D <> tH.RD Then
                fDiff = fDiff * -1
            End If
        End If
        Return fDiff
    End Function
#End Region

End Module
