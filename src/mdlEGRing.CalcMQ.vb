' Holds the ring-layout checks and small helpers of the mdlEGRing module, all reading the shared
' iH and mTeki state. Check_LHK_P resets each ring's sHantei to an empty string and then adds
' LHK_NG and P_NG tags to it, and Check_PP adds PP_NG tags and then trims sHantei or sets it to
' "OK". Calc_MQ, Get_RS and Get_TotalStress_01 are pure calculations on their arguments or on iH.
Option Strict Off
Option Explicit On
Partial Module mdlEGRing

    'R.3.06.09
    Public Function Get_TotalStress_01() As Double

        ' Adds the two flanges, each B by tf and weighted by MFf, to the web between them, (D -
        ' 2*tf) by tw and weighted by MFw, then scales the sum by 0.1. For example, B=200, tf=10,
        ' D=400, tw=8 with both factors 1 gives (4000 + 3040) * 0.1 = 704.
        Get_TotalStress_01 = (2 * iH.B _
                   * iH.tf * iH.inH.MFf _
                   + (iH.D - 2 * iH.tf) _
                   * iH.tw * iH.inH.MFw) * 0.1

    End Function


    Public Function Calc_MQ(ByVal a As Double, ByVal b As Double, ByVal c As Double, ByVal d As Double,
                ByVal e As Double) As Integer

        ' Returns 1 when d exceeds c, which is tested first and so wins over the combined check.
        ' Otherwise it returns 2 when e/a + (d/c)*((a-b)/a) exceeds 1, and 0 in every other case.
        ' For example, a=10, b=4, c=5, d=3, e=7 gives 0.7 + 0.36 = 1.06, so the result is 2.
        Calc_MQ = 0
        If d > c Then
            Calc_MQ = 1
        ElseIf e / a + d / c * ((a - b) / a) > 1 Then   'a=Db, b=Dc
            Calc_MQ = 2
        Else
            Calc_MQ = 0
        End If

    End Function

    Public Function Get_RS(ByVal ttw As Double) As String

        Dim buff As Short

        ' Fix truncates toward zero, so 26.7 becomes 26. A value outside the Short range fails on
        ' this assignment.
        buff = Fix(ttw)

        ' Only truncated values from 21 to 41 are snapped, as 26 → offset 6 → 25. Values of 20 or
        ' below, and 42 or above, fall through unchanged. The Short result becomes a String
        ' through implicit conversion.
        If buff > 20 Then
            Select Case (buff - 20)
                Case 0, 1
                    buff = 20
                Case 2, 3, 4
                    buff = 22
                Case 5, 6, 7
                    buff = 25
                Case 8, 9, 10, 11
                    buff = 28
                Case 12, 13, 14, 15
                    buff = 32
                Case 16, 17, 18, 19
                    buff = 36
                Case 20, 21
                    buff = 40

            End Select
        End If


        Get_RS = buff

    End Function

    Public Sub Check_LHK_P()

        'R2.4.20
        Dim a() As Short
        ' Clears every ring's sHantei. Because of this, the first tag added later goes through the
        ' append branch and gets a leading space, which the final loop of Check_PP trims off.
        For i As Short = 1 To iH.nRing
            iH.mRing(i).sHantei = ""
        Next
        'R3.6.18
        ReDim a(iH.nRing)

        ' Any one of these conditions marks every ring "-" and skips both end checks. Otherwise
        ' every ring starts at "OK" with fInsosei cleared.
        If mTeki.nchkNoMp = 1 Or (iH.inH.nchkLNotSosei = 1 And
            iH.inH.nchkRNotSosei = 1) Or iH.inH.indexSyubetu <> 0 Then
            For i As Short = 1 To iH.nRing
                iH.mRing(i).J08_LHK_NG = "-"
                iH.mRing(i).fInsosei = 0
            Next
        Else

            For i As Short = 1 To iH.nRing
                iH.mRing(i).J08_LHK_NG = "OK"
                iH.mRing(i).fInsosei = 0
            Next

            If iH.inH.nchkLNotSosei = 0 Then

                Select Case iH.inH.nSetugou
                    Case 0, 1, 2, 3, 4, 5, 6, 7, 16, 17
                        If iH.inH.nchkLNotSosei = 0 Then

                            'R3.8.13
                            Dim L_jyouhou As Double = 0
                            Dim D_jyouhou As Double = 0
                            Dim sousei_jyouhou As Double = 0
                            ' The limit is the larger of the enabled length-based and depth-based
                            ' values. A disabled option contributes 0, so with both disabled the
                            ' limit stays 0 and no ring is tested.
                            If mTeki.nchkSoseiL = 1 Then L_jyouhou = iH.iL0 * mTeki.dSoseiL_01
                            If mTeki.nchkSoseiD = 1 Then D_jyouhou = iH.D * mTeki.dSoseiD_2
                            If L_jyouhou > D_jyouhou Then
                                sousei_jyouhou = L_jyouhou
                            Else
                                sousei_jyouhou = D_jyouhou
                            End If
                            If sousei_jyouhou > 0 Then
                                ' Moves the limit in from the left end by the end dimensions,
                                ' scaled by 1/1000. A ring counts when its near edge, Lh - d/2,
                                ' lies inside that limit.
                                sousei_jyouhou = sousei_jyouhou + (iH.inH.iLL1 / 2 + iH.inH.iL3 + iH.inH.iL7) / 1000
                                Dim co_so_phat_sai As Short = 0
                                For i As Short = 1 To iH.nRing
                                    If iH.mRing(i).Lh - iH.mRing(i).d / 2 < sousei_jyouhou Then
                                        co_so_phat_sai = co_so_phat_sai + 1
                                        iH.mRing(i).fInsosei = 1
                                    End If
                                Next
                                ' Marks rings only when the count exceeds nSoseiN, so a count
                                ' equal to nSoseiN leaves them all OK.
                                If co_so_phat_sai > mTeki.nSoseiN Then
                                    For i As Short = 1 To iH.nRing
                                        If iH.mRing(i).fInsosei = 1 Then iH.mRing(i).J08_LHK_NG = "LHK_NG"
                                    Next
                                Else
                                End If
                            Else
                            End If
                        Else

                        End If
                End Select

            End If
            If iH.inH.nchkRNotSosei = 0 Then
                Select Case iH.inH.nSetugou
                    Case 0, 1, 2, 3, 8, 9, 10, 11, 18, 19

                        If iH.inH.nchkRNotSosei = 0 Then
                            'R3.8.13
                            Dim L_jyouhou As Double = 0
                            Dim D_jyouhou As Double = 0
                            Dim sousei_jyouhou As Double = 0
                            If mTeki.nchkSoseiL = 1 Then L_jyouhou = iH.iL0 * mTeki.dSoseiL_01
                            If mTeki.nchkSoseiD = 1 Then D_jyouhou = iH.D * mTeki.dSoseiD_2
                            If L_jyouhou > D_jyouhou Then
                                sousei_jyouhou = L_jyouhou
                            Else
                                sousei_jyouhou = D_jyouhou
                            End If
                            If sousei_jyouhou > 0 Then
                                ' Mirrors the left check from the far end iLS, so a ring counts
                                ' when its far edge, Lh + d/2, passes the limit. A ring caught by
                                ' both ends ends up with fInsosei = 2, but any LHK_NG it got from
                                ' the left check stays.
                                sousei_jyouhou = iH.inH.iLS / 1000 - (sousei_jyouhou + (iH.inH.iLL2 / 2 + iH.inH.iL4 + iH.inH.iL8) / 1000)

                                Dim co_so_phat_sai As Short = 0
                                For i As Short = 1 To iH.nRing
                                    If iH.mRing(i).Lh + iH.mRing(i).d / 2 > sousei_jyouhou Then
                                        co_so_phat_sai = co_so_phat_sai + 1
                                        iH.mRing(i).fInsosei = 2
                                    End If
                                Next
                                If co_so_phat_sai > mTeki.nSoseiN Then
                                    For i As Short = 1 To iH.nRing
                                        If iH.mRing(i).fInsosei = 2 Then iH.mRing(i).J08_LHK_NG = "LHK_NG"
                                    Next
                                Else
                                End If
                            Else
                            End If
                        Else
                        End If

                End Select
            End If
            For i As Short = 1 To iH.nRing
                If iH.mRing(i).J08_LHK_NG = "LHK_NG" Then
                    If iH.mRing(i).sHantei = "OK" Then
                        iH.mRing(i).sHantei = "LHK_NG"
                    Else
                        iH.mRing(i).sHantei = iH.mRing(i).sHantei & " " & "LHK_NG"
                    End If
                End If
            Next

        End If


        iH.mRing(1).J09_P_NG = "OK"
        Dim Lh_OK As Double ''R3.06.08
        For i As Short = 2 To iH.nRing

            ' The required pitch comes from the sum of the two neighbouring ring values d, scaled
            ' by dP_075 and passed to Round_1M. When nchkP075 is 1, that requirement is capped at
            ' the depth D.
            Lh_OK = Round_1M(mTeki.dP_075 * (iH.mRing(i - 1).d + iH.mRing(i).d))   'R3.06.08
            If mTeki.nchkP075 = 1 Then
                If iH.D < Lh_OK Then
                    Lh_OK = iH.D
                End If
            End If

            ' A failing pair marks both rings and stores the required pitch on the later ring. A
            ' passing pair sets only ring i back to OK, so ring i-1 keeps any P_NG it got from the
            ' pair before.
            If iH.mRing(i).pLh < Lh_OK Then
                iH.mRing(i).J09_P_NG = "P_NG"
                iH.mRing(i - 1).J09_P_NG = "P_NG"
                iH.mRing(i).pLh_OK = Lh_OK

                'R3.6.18
                If a(i) = 0 Then
                    If iH.mRing(i).sHantei = "OK" Then
                        iH.mRing(i).sHantei = "P_NG"
                    Else
                        iH.mRing(i).sHantei = iH.mRing(i).sHantei & " " & "P_NG"
                    End If
                    a(i) = 1
                End If

                If a(i - 1) = 0 Then
                    If iH.mRing(i - 1).sHantei = "OK" Then
                        iH.mRing(i - 1).sHantei = "P_NG"
                    Else
                        iH.mRing(i - 1).sHantei = iH.mRing(i - 1).sHantei & " " & "P_NG"
                    End If
                    a(i - 1) = 1
                End If
            Else
                iH.mRing(i).J09_P_NG = "OK"
            End If
        Next

    End Sub


    Public Sub Check_PP()
        Dim i As Short

        iH.mRing(1).J10_PP_NG = "OK"
        For i = 2 To iH.nRing
            Dim pp As Integer = 0
            If mMuhokyou.fSetMuhokyou = True Then
                ' With mMuhokyou.fSetMuhokyou set, the clearance check runs only when both rings
                ' of the pair have nMuhoType 1. Any other pair passes outright.
                If iH.mRing(i - 1).nMuhoType <> 1 Or iH.mRing(i).nMuhoType <> 1 Then
                    pp = 1
                End If
            End If
            If pp = 0 Then
                ' The gap between outer faces, in thousandths, is compared with dPP_30. For
                ' example, pLh=0.1 with dOutD values 0.05 and 0.07 gives 100 - 60 = 40. If that is
                ' short, the required pitch is dPP_30/1000 + 0.06. This overwrites any pLh_OK
                ' stored by Check_LHK_P, and only ring i gets the PP_NG text.
                If iH.mRing(i).pLh * 1000 - (iH.mRing(i - 1).dOutD + iH.mRing(i).dOutD) * 1000 / 2 < mTeki.dPP_30 Then
                    iH.mRing(i - 1).J10_PP_NG = "PP_NG"
                    iH.mRing(i).J10_PP_NG = "PP_NG"
                    iH.mRing(i).pLh_OK = mTeki.dPP_30 / 1000 + (iH.mRing(i - 1).dOutD + iH.mRing(i).dOutD) / 2
                    If iH.mRing(i).sHantei = "OK" Then
                        iH.mRing(i).sHantei = "PP_NG"
                    Else
                        iH.mRing(i).sHantei = iH.mRing(i).sHantei & " " & "PP_NG"
                    End If
                Else
                    iH.mRing(i).J10_PP_NG = "OK"
                End If
            Else
                iH.mRing(i).J10_PP_NG = "OK"
            End If
        Next

        ' Ends the tagging. It strips the leading space left by the appends and turns any sHantei
        ' that is still empty into "OK".
        For i = 1 To iH.nRing
            If iH.mRing(i).sHantei <> "" Then
                iH.mRing(i).sHantei = iH.mRing(i).sHantei.Trim
            Else
                iH.mRing(i).sHantei = "OK"
            End If

        Next

    End Sub


End Module
