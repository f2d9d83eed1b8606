' Derives five candidate values, dW1 to dW5, for a member described in the shared iH structure,
' then picks the governing one. Calc_W1234 compares the main section with the optional left and
' right sections and keeps the one with the largest Pcore. It takes that section's Qmax, Mc and
' stiffness, applies the formula set chosen by tSetugou, and writes the results into iH.inH.
' Calc_W works on an inpH record afterwards: it returns the smallest candidate whose check flag is
' set and records the winner in sYouin, so the dW fields must already be filled.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module mdlEGRing

    ''' <summary>
    ''' Reads dimensions, strengths and spans from iH and iH.inH and writes dW1 to dW5 back into
    ''' iH.inH; tSetugou selects the formula set, while the side-section comparison below is driven
    ''' separately by iH.inH.nSetugou.
    ''' </summary>
    Public Sub Calc_W1234(ByVal tSetugou As Short)
        Dim B1, H1, tw1, ts1 As Double
        Dim E, Pcre, Pcore, Pcore2, Pcore3 As Double
        Dim Qa0, Qmax As Double
        Dim Ix As Double

        Dim iL1, iL2, iL3, iL4, iL5, iL6, iL7, iL8 As Double
        Dim Fw1, Fw2, Fw3 As Double

        Dim Mc As Double
        Dim W0, W1 As Double
        Dim iL0 As Double
        Dim Kg As Double
        Dim i, ngTHL As Short
        Dim ii As Short

        ' E is a fixed constant used only to turn the chosen Ix into the stiffness Kg.
        E = 205800.00000000003

        ' The hybrid flag makes Fw1 to Fw3 come from the ...Ff fields instead of the ...Fw fields;
        ' later web-strength terms and Mc still read MFw, LFw and RFw directly, so they ignore
        ' this flag.
        If iH.inH.nchkHybrid = 1 Then
            Fw1 = iH.inH.MFf
            Fw2 = iH.inH.LFf
            Fw3 = iH.inH.RFf
        Else
            Fw1 = iH.inH.MFw
            Fw2 = iH.inH.LFw
            Fw3 = iH.inH.RFw
        End If
        ' The iL values serve only to decide whether the left or right side section joins the
        ' Pcore comparison.
        iL1 = iH.inH.iL1
        iL3 = iH.inH.iL3
        iL5 = iH.inH.iL5
        iL7 = iH.inH.iL7

        iL2 = iH.inH.iL2
        iL4 = iH.inH.iL4
        iL6 = iH.inH.iL6
        iL8 = iH.inH.iL8

        'Weak Axis
        If mTeki.nchkNoWeb = 1 Then
            ' With nchkNoWeb set, Pcore uses only the width tw1 = Be - tw over depths D and h; the
            ' other branch adds a flange term based on ts1.
            B1 = iH.D
            H1 = iH.h
            ts1 = iH.B
            tw1 = iH.Be - iH.tw

            Pcore = (tw1 * B1 ^ 3 - tw1 * H1 ^ 3) / (6.0# * B1) * Fw1 * 1000.0#
            ' ngTHL records the governing section (0 main, 1 left, 2 right) and selects whose
            ' properties are used after the comparisons.
            ngTHL = 0
            ' The left section counts only for these nSetugou values, with nchkLTan set, and
            ' either iL3 positive with iL1/2 + iL7 + iL3 below iL5, or iL3 zero with iL5 positive;
            ' e.g. iL1=200, iL7=50, iL3=100, iL5=300 gives 250 < 300, so it qualifies.
            Select Case iH.inH.nSetugou
                Case 0, 1, 2, 3, 4, 5, 6, 7, 16, 17
                    If iH.inH.nchkLTan = 1 Then
                        If (0.0# < iL3 And iL1 / 2.0# + iL7 + iL3 < iL5) Or _
                        (0.0# = iL3 And 0.0# < iL5) Then
                            B1 = iH.LD
                            H1 = iH.Lh
                            ts1 = iH.LB
                            tw1 = iH.LBe - iH.Ltw

                            Pcore2 = (tw1 * B1 ^ 3 - tw1 * H1 ^ 3) / (6.0# * B1) * Fw2 * 1000.0#
                            ' The strict comparison means a tie keeps the main section.
                            If Pcore < Pcore2 Then
                                Pcore = Pcore2
                                ngTHL = 1
                            End If
                        End If
                    End If
            End Select
            ' The right side is compared with the current Pcore, which may already hold the left
            ' value, so Pcore ends as the largest qualifying value and ngTHL names the section
            ' that last raised it.
            Select Case iH.inH.nSetugou
                Case 0, 1, 2, 3, 8, 9, 10, 11, 18, 19
                    If iH.inH.nchkRTan = 1 Then
                        If (0.0# < iL4 And iL2 / 2.0# + iL8 + iL4 < iL6) Or _
                        (0.0# = iL4 And 0.0# < iL6) Then
                            B1 = iH.RD
                            H1 = iH.Rh
                            ts1 = iH.RB
                            tw1 = iH.RBe - iH.Rtw
                            Pcore3 = (tw1 * B1 ^ 3 - tw1 * H1 ^ 3) / (6.0# * B1) * Fw3 * 1000.0#
                            If Pcore < Pcore3 Then
                                Pcore = Pcore3
                                ngTHL = 2
                            End If
                        End If
                    End If
            End Select
        Else
            B1 = iH.D
            H1 = iH.h
            ts1 = iH.B
            tw1 = iH.Be - iH.tw
            If iH.inH.nchkHybrid = 1 Then
                ' Hybrid form: the full width ts1 over depth B1, minus the hollow width ts1 - tw
                ' over H1, all at Fw1.
                Pcore = (ts1 * B1 ^ 3 - (ts1 - iH.tw) * H1 ^ 3) / (6.0# * B1) * Fw1 * 1000.0#
            Else
                ' Non-hybrid form: the web-width term plus a separate (ts1 - tw1)·B1²/6 term at
                ' MFw; Fw1 equals MFw in this branch, so both terms use that strength.
                Pcore = (tw1 * B1 ^ 3 - tw1 * H1 ^ 3) / (6.0# * B1) * Fw1 * 1000.0# + (ts1 - tw1) * (B1 ^ 2) / 6.0# * (iH.inH.MFw) * 1000.0#
            End If
            ngTHL = 0
            Select Case iH.inH.nSetugou
                Case 0, 1, 2, 3, 4, 5, 6, 7, 16, 17
                    If iH.inH.nchkLTan = 1 Then
                        If (0.0# < iL3 And iL1 / 2.0# + iL7 + iL3 < iL5) Or _
                        (0.0# = iL3 And 0.0# < iL5) Then
                            B1 = iH.LD
                            H1 = iH.Lh
                            ts1 = iH.LB
                            tw1 = iH.LBe - iH.Ltw
                            If iH.inH.nchkHybrid = 1 Then
                                Pcore2 = (ts1 * B1 ^ 3 - (ts1 - iH.Ltw) * H1 ^ 3) / (6.0# * B1) * Fw2 * 1000.0#
                            Else
                                Pcore2 = (tw1 * B1 ^ 3 - tw1 * H1 ^ 3) / (6.0# * B1) * Fw2 * 1000.0# + (ts1 - tw1) * (B1 ^ 2) / 6.0# * (iH.inH.LFw) * 1000.0#
                            End If
                            If Pcore < Pcore2 Then
                                Pcore = Pcore2
                                ngTHL = 1
                            End If
                        End If
                    End If
            End Select
            Select Case iH.inH.nSetugou
                Case 0, 1, 2, 3, 8, 9, 10, 11, 18, 19
                    If iH.inH.nchkRTan = 1 Then
                        If (0.0# < iL4 And iL2 / 2.0# + iL8 + iL4 < iL6) Or _
                        (0.0# = iL4 And 0.0# < iL6) Then
                            B1 = iH.RD
                            H1 = iH.Rh
                            ts1 = iH.RB
                            tw1 = iH.RBe - iH.Rtw
                            If iH.inH.nchkHybrid = 1 Then
                                Pcore3 = (ts1 * B1 ^ 3 - (ts1 - iH.Rtw) * H1 ^ 3) / (6.0# * B1) * Fw3 * 1000.0#
                            Else
                                Pcore3 = (tw1 * B1 ^ 3 - tw1 * H1 ^ 3) / (6.0# * B1) * Fw3 * 1000.0# + (ts1 - tw1) * (B1 ^ 2) / 6.0# * (iH.inH.RFw) * 1000.0#
                            End If
                            If Pcore < Pcore3 Then
                                Pcore = Pcore3
                                ngTHL = 2
                            End If
                        End If
                    End If
            End Select
        End If

        ' Qa0 takes the governing Pcore; Pcore2 and Pcore3 are assigned only when their side
        ' qualified, which is also the only way ngTHL reaches 1 or 2.
        Select Case ngTHL
            Case 0
                ' Qmax adds a flange term B·tf·(D - tf)·Fw1 and a web term tw/4·(D - 2tf)²·MFw,
                ' each scaled by 1000.
                Qmax = iH.B * iH.tf * (iH.D - iH.tf) * Fw1 * 1000.0# + iH.tw / 4.0# * ((iH.D - 2.0# * iH.tf) ^ 2) * (iH.inH.MFw) * 1000.0#
                Qa0 = Pcore
                Mc = (iH.inH.MFw) * 1000.0#
                ' Ix is the full B by h rectangle minus the (B - tw) by (h - 2tf) hollow, divided
                ' by 12.
                Ix = (iH.B * (iH.h ^ 3) - (iH.B - iH.tw) * (iH.h - 2.0# * iH.tf) ^ 3) / 12.0#
                Kg = E * Ix * 1000.0#
            Case 1
                Qmax = iH.LB * iH.Ltf * (iH.LD - iH.Ltf) * Fw2 * 1000.0# + iH.Ltw / 4.0# * ((iH.LD - 2.0# * iH.Ltf) ^ 2) * (iH.inH.LFw) * 1000.0#
                Qa0 = Pcore2
                Mc = (iH.inH.LFw) * 1000.0#
                Ix = (iH.LB * (iH.Lh ^ 3) - (iH.LB - iH.Ltw) * (iH.Lh - 2.0# * iH.Ltf) ^ 3) / 12.0#
                Kg = E * Ix * 1000.0#
            Case 2
                Qmax = iH.RB * iH.Rtf * (iH.RD - iH.Rtf) * Fw3 * 1000.0# + iH.Rtw / 4.0# * ((iH.RD - 2.0# * iH.Rtf) ^ 2) * (iH.inH.RFw) * 1000.0#
                Qa0 = Pcore3
                Mc = (iH.inH.RFw) * 1000.0#
                Ix = (iH.RB * (iH.Rh ^ 3) - (iH.RB - iH.Rtw) * (iH.Rh - 2.0# * iH.Rtf) ^ 3) / 12.0#
                Kg = E * Ix * 1000.0#
        End Select

        ' A tSetugou outside 0 to 19 matches no case and leaves dW1 to dW5 unchanged.
        Select Case tSetugou
            Case 0, 1, 2, 3
                ' dW1 uses the local iL0 taken from dW1_Futanhaba, not iH.iL0, which every other
                ' formula divides by.
                Pcre = iH.inH.dW1_Yukakajyuu
                iL0 = iH.inH.dW1_Futanhaba
                iH.inH.dW1 = Round_2mm(Pcre * iL0)

                ' W0 and W1 are both scaled by the percentage dW2_Tairyoku/100, and dW2 takes the
                ' smaller; e.g. Qa0 = 1,000,000, iH.iL0 = 1000 and a percentage of 100 give W0 =
                ' 8·1,000,000/1,000,000 = 8.
                W0 = 8.0# * Qa0 / (iH.iL0 ^ 2) * iH.inH.dW2_Tairyoku / 100.0#
                W1 = 4.0# / 3.0# / System.Math.Sqrt(3.0#) / iH.iL0 * iH.h * iH.tw * Mc * iH.inH.dW2_Tairyoku / 100.0#
                If W0 < W1 Then
                    iH.inH.dW2 = Round_2mm(W0)
                Else
                    iH.inH.dW2 = Round_2mm(W1)
                End If

                ' A zero dW3_Tawami or iH.iL0 makes this Double division produce infinity rather
                ' than raise an error.
                iH.inH.dW3 = Round_2mm(384.0# / (iH.iL0 ^ 3) * Kg / iH.inH.dW3_Tawami)

                ' The signed end values are added before the absolute value is taken, so opposite
                ' signs cancel: LQL = 30, RQL = -10 and iH.iL0 = 10 give 2 before rounding.
                iH.inH.dW4 = Round_2mm(System.Math.Abs(iH.inH.dW4_LQL + iH.inH.dW4_RQL) / iH.iL0)

                ' The span is reduced by Lsosei + Rsosei before squaring; if they sum to iH.iL0
                ' the divisor is zero.
                iH.inH.dW5 = Round_2mm(4.0# * Qmax / ((iH.iL0 - (iH.inH.Lsosei + iH.inH.Rsosei)) ^ 2))

            Case 4, 5, 6, 7
                Pcre = iH.inH.dW1_Yukakajyuu
                iL0 = iH.inH.dW1_Futanhaba
                iH.inH.dW1 = Round_2mm(Pcre * iL0)

                ' Cases 4 to 7 use 16/3 instead of 8 for W0 and a smaller coefficient for W1 than
                ' cases 0 to 3.
                W0 = 16.0# / 3.0# / (iH.iL0 ^ 2) * Qa0 * iH.inH.dW2_Tairyoku / 100.0#
                W1 = 1.0666666666666667 / (System.Math.Sqrt(3.0#)) / iH.iL0 * iH.h * iH.tw * Mc * iH.inH.dW2_Tairyoku / 100.0#
                If W0 < W1 Then
                    iH.inH.dW2 = Round_2mm(W0)
                Else
                    iH.inH.dW2 = Round_2mm(W1)
                End If

                iH.inH.dW3 = Round_2mm((185.0# / (iH.iL0 ^ 3) * Kg / iH.inH.dW3_Tawami))

                ' Only the end with the larger magnitude is used, not the sum: LQL = 30, RQL = -40
                ' and iH.iL0 = 10 give 8·40/(5·10) = 6.4.
                If Math.Abs(iH.inH.dW4_LQL) > Math.Abs(iH.inH.dW4_RQL) Then
                    iH.inH.dW4 = Round_2mm(8.0# * Math.Abs(iH.inH.dW4_LQL) / (5.0# * iH.iL0))
                Else
                    iH.inH.dW4 = Round_2mm(8.0# * Math.Abs(iH.inH.dW4_RQL) / (5.0# * iH.iL0))
                End If

                iH.inH.dW5 = Round_2mm(2.0# * Qmax / ((iH.iL0 - (iH.inH.Lsosei + iH.inH.Rsosei)) ^ 2))

            ' Cases 8 to 11 repeat the formulas of cases 4 to 7 exactly.
            Case 8, 9, 10, 11
                'Tanstiffner

                Pcre = iH.inH.dW1_Yukakajyuu
                iL0 = iH.inH.dW1_Futanhaba
                iH.inH.dW1 = Round_2mm(Pcre * iL0)

                W0 = 16.0# / 3.0# / (iH.iL0 ^ 2) * Qa0 * iH.inH.dW2_Tairyoku / 100.0#
                W1 = 1.0666666666666667 / (System.Math.Sqrt(3.0#)) / iH.iL0 * iH.h * iH.tw * Mc * iH.inH.dW2_Tairyoku / 100.0#
                If W0 < W1 Then
                    iH.inH.dW2 = Round_2mm(W0)
                Else
                    iH.inH.dW2 = Round_2mm(W1)
                End If

                iH.inH.dW3 = Round_2mm((185.0# / (iH.iL0 ^ 3) * Kg / iH.inH.dW3_Tawami))

                If Math.Abs(iH.inH.dW4_LQL) > Math.Abs(iH.inH.dW4_RQL) Then
                    iH.inH.dW4 = Round_2mm(8.0# * Math.Abs(iH.inH.dW4_LQL) / (5.0# * iH.iL0))
                Else
                    iH.inH.dW4 = Round_2mm(8.0# * Math.Abs(iH.inH.dW4_RQL) / (5.0# * iH.iL0))
                End If

                iH.inH.dW5 = Round_2mm(2.0# * Qmax / ((iH.iL0 - (iH.inH.Lsosei + iH.inH.Rsosei)) ^ 2))

            ' Cases 12 to 15 mix rules: 16/3 for W0, the 4/3 W1 coefficient of cases 0 to 3, 76.8
            ' for dW3, a summed dW4, and dW5 fixed at zero.
            Case 12, 13, 14, 15
                'Tanstiffner
                Pcre = iH.inH.dW1_Yukakajyuu
                iL0 = iH.inH.dW1_Futanhaba
                iH.inH.dW1 = Round_2mm(Pcre * iL0)

                W0 = 16.0# / 3.0# / (iH.iL0 ^ 2) * Qa0 * iH.inH.dW2_Tairyoku / 100.0#
                W1 = 4.0# / 3.0# / (System.Math.Sqrt(3.0#)) / iH.iL0 * iH.h * iH.tw * Mc * iH.inH.dW2_Tairyoku / 100.0#
                If W0 < W1 Then
                    iH.inH.dW2 = Round_2mm(W0)
                Else
                    iH.inH.dW2 = Round_2mm(W1)
                End If

                iH.inH.dW3 = Round_2mm(76.8 / (iH.iL0 ^ 3) * Kg / iH.inH.dW3_Tawami)

                iH.inH.dW4 = Round_2mm(System.Math.Abs(iH.inH.dW4_LQL + iH.inH.dW4_RQL) / iH.iL0)

                iH.inH.dW5 = 0.0#

            ' Cases 16 and 17 use the smallest coefficients; dW4 is the larger end divided by the
            ' span only, and dW5 is zero.
            Case 16, 17
                'Tangirder
                Pcre = iH.inH.dW1_Yukakajyuu
                iL0 = iH.inH.dW1_Futanhaba
                iH.inH.dW1 = Round_2mm(Pcre * iL0)

                W0 = 4.0# / 3.0# / (iH.iL0 ^ 2) * Qa0 * iH.inH.dW2_Tairyoku / 100.0#
                W1 = 2.0# / 3.0# / (System.Math.Sqrt(3.0#)) / iH.iL0 * iH.h * iH.tw * Mc * iH.inH.dW2_Tairyoku / 100.0#
                If W0 < W1 Then
                    iH.inH.dW2 = Round_2mm(W0)
                Else
                    iH.inH.dW2 = Round_2mm(W1)
                End If

                iH.inH.dW3 = Round_2mm(8.0# / (iH.iL0 ^ 3) * Kg / iH.inH.dW3_Tawami)

                If Math.Abs(iH.inH.dW4_LQL) > Math.Abs(iH.inH.dW4_RQL) Then
                    iH.inH.dW4 = Round_2mm(Math.Abs(iH.inH.dW4_LQL) / iH.iL0)
                Else
                    iH.inH.dW4 = Round_2mm(Math.Abs(iH.inH.dW4_RQL) / iH.iL0)
                End If

                iH.inH.dW5 = 0.0#

            ' Cases 18 and 19 repeat the formulas of cases 16 and 17 exactly.
            Case 18, 19
                'Single shear connection

                Pcre = iH.inH.dW1_Yukakajyuu
                iL0 = iH.inH.dW1_Futanhaba
                iH.inH.dW1 = Round_2mm(Pcre * iL0)

                W0 = 4.0# / 3.0# / (iH.iL0 ^ 2) * Qa0 * iH.inH.dW2_Tairyoku / 100.0#
                W1 = 2.0# / 3.0# / (System.Math.Sqrt(3.0#)) / iH.iL0 * iH.h * iH.tw * Mc * iH.inH.dW2_Tairyoku / 100.0#
                If W0 < W1 Then
                    iH.inH.dW2 = Round_2mm(W0)
                Else
                    iH.inH.dW2 = Round_2mm(W1)
                End If

                iH.inH.dW3 = Round_2mm(8.0# / (iH.iL0 ^ 3) * Kg / iH.inH.dW3_Tawami)

                If Math.Abs(iH.inH.dW4_LQL) > Math.Abs(iH.inH.dW4_RQL) Then
                    iH.inH.dW4 = Round_2mm(Math.Abs(iH.inH.dW4_LQL) / iH.iL0)
                Else
                    iH.inH.dW4 = Round_2mm(Math.Abs(iH.inH.dW4_RQL) / iH.iL0)
                End If

                iH.inH.dW5 = 0.0#

        End Select

    End Sub

    ''' <summary>
    ''' Returns the smallest enabled candidate among dW1 to dW5, falling back to dW0 when none is
    ''' enabled, and writes the name of the governing candidate into tH.sYouin.
    ''' </summary>
    Public Function Calc_W(ByRef tH As inpH) As Double
        Dim i, ngW As Short
        Dim tW As Double

        ' ngW = 0 means nothing chosen yet; the first enabled candidate seeds tW, and later ones
        ' replace it only when strictly smaller, so ties keep the lower-numbered candidate.
        ngW = 0
        If tH.nchkW1 = 1 Then
            If ngW = 0 Then
                tW = tH.dW1
                ngW = 1
            End If
        End If
        If tH.nchkW2 = 1 Then
            If ngW = 0 Then
                tW = tH.dW2
                ngW = 2
            Else
                If tH.dW2 < tW Then
                    tW = tH.dW2
                    ngW = 2
                End If
            End If
        End If
        If tH.nchkW3 = 1 Then
            If ngW = 0 Then
                tW = tH.dW3
                ngW = 3
            Else
                If tH.dW3 < tW Then
                    tW = tH.dW3
                    ngW = 3
                End If
            End If
        End If

        ' dW4 and dW5 are candidates only for nSetugou 0 to 11; for other values their flags are
        ' ignored.
        Select Case tH.nSetugou
            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                If tH.nchkW4 = 1 Then
                    If ngW = 0 Then
                        tW = tH.dW4
                        ngW = 4
                    Else
                        If tH.dW4 < tW Then
                            tW = tH.dW4
                            ngW = 4
                        End If
                    End If
                End If
                If tH.nchkW5 = 1 Then
                    If ngW = 0 Then
                        tW = tH.dW5
                        ngW = 5
                    Else
                        If tH.dW5 < tW Then
                            tW = tH.dW5
                            ngW = 5
                        End If
                    End If
                End If
        End Select

        ' With no candidate enabled, the result is dW0 with a fixed label; otherwise the label
        ' names the winner, e.g. flagged dW1 = 50 and dW2 = 40 return 40 with "W2".
        Select Case ngW
            Case 0
                tH.sYouin = "直接入力"
                tW = tH.dW0
            Case 1
                tH.sYouin = "W1"
            Case 2
                tH.sYouin = "W2"
            Case 3
                tH.sYouin = "W3"
            Case 4
                tH.sYouin = "W4"
            Case 5
                tH.sYouin = "W5"
        End Select

        ' tH is passed ByRef, so the sYouin written above is visible to the caller along with the
        ' returned value.
        Calc_W = tW
    End Function

End Module
