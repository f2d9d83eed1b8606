' Works out, for every ring of every mHari entry, whether the ring must be shifted and by how
' much, so that its measured Lh and E fall inside the tolerance bands in that entry's mZone table.
' Each ring is first sorted by its inspection strings into a verdict: 0 means no shift, 1
' horizontal only, 2 vertical only, 3 both. The mZone row chosen by the ring's size code then
' supplies the bounds, and the signed shifts are written to dIdouX and dIdouY. A second pass does
' the same for rings whose size code ends in "N", using the following zone row and writing
' fIdouJudge_S, dIdouX_S and dIdouY_S. The bound variables are shared by both passes and by all
' rings, so the order in which they are loaded matters.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Module mdlEGRing
	'***********************************************************************
	'*　耐震スリーブ２．１ｘ　メインプログラム
	'*  module : mdlEGRing
	'*
	'*　関数仕様
	'*		袖ｷｰ,ｲｼﾞ量のチェック
	'***********************************************************************
	
	Sub Check_IdouJudge()
		' Takes no arguments and works in place on mHari, so each ring's Lh, E, fInsosei, size
		' code and J-result strings, and each zone row, must be filled before this runs.
		Dim i As Short
		Dim j As Short
		Dim k As Short
		' Row index into mZone, from 1 to 32, taken from the ring's size code.
		Dim nDsizeNs As Short
		Dim nNG As Short
		' Picks the layout of allowed Lh bands: 0 gives one band, 1 gives two, 2 gives three.
		Dim fDev As Short
        ' Declared once for the whole sub, so whatever one ring loads stays here until a later
        ' ring, or the second pass, loads a zone row again.
        Dim Lh1, Lh2, Lh3, Lh4, Lh5, Lh6, E1, E2, sE1, sE2 As Double
		Dim IdouX As Double
		Dim IdouY As Double
		' Records which limit was crossed: 1 below Lh1, 2 above the top limit, 3 inside the first
		' gap between bands, 4 inside the second gap.
		Dim eKind As Short
		' Hold the shifts to the two edges of a gap, and the one with the smaller magnitude is
		' kept.
		Dim Work1 As Double
		Dim Work2 As Double

        For i = 1 To nHari
            With mHari(i)
                For j = 1 To .nRing
                    With .mRing(j)
                        ' Both verdicts start at 1 and all shifts at 0, so a ring that takes no
                        ' shift branch below reports 0 and not a value left from an earlier call.
                        .fIdouJudge = 1
                        .dIdouX = 0#
                        .dIdouY = 0#
                        .fIdouJudge_S = 1
                        .dIdouX_S = 0#
                        .dIdouY_S = 0#
                        eKind = 0
                        IdouX = 0
                        IdouY = 0


                        '溶接など不合格
                        If .sHantei = "OK" Then
                            ' A ring whose overall result is "OK" needs no move, and because the
                            ' second pass only runs while fIdouJudge_S is 1, that pass is skipped
                            ' as well.
                            .fIdouJudge = 0
                            .fIdouJudge_S = 0
                        Else
                            ' A failure in any of J01 to J04 rules out the first pass. Only the
                            ' first match is tested, since every branch sets the same value.
                            If .J01_DD_NG = "DD_NG" Then
                                .fIdouJudge = 0
                            ElseIf .J02_HFT_NG = "NG" Then
                                .fIdouJudge = 0
                            ElseIf .J03_RA_NG = "RA_NG" Then
                                .fIdouJudge = 0
                            ElseIf .J04_H_NG = "H_NG" Then
                                .fIdouJudge = 0

                            End If
                            ' LHK, P and PP failures cancel the first pass only when none of E,
                            ' LH, L, S or U failed. If one of those did fail, a P, PP or LHK
                            ' failure leaves the verdict at 1.
                            If .J06_E_NG <> "E_NG" And .J07_LH_NG <> "LH_NG" _
                                And .J13_L_NG <> "L_NG" And .J14_S_NG <> "S_NG" _
                                And .J15_U_NG <> "U_NG" Then
                                If .J08_LHK_NG = "LHK_NG" Then
                                    .fIdouJudge = 0
                                ElseIf .J09_P_NG = "P_NG" Then
                                    .fIdouJudge = 0
                                ElseIf .J10_PP_NG = "PP_NG" Then
                                    .fIdouJudge = 0
                                Else

                                End If

                            End If
                        End If
                        '節内ｷｰの寸法
                        If .fIdouJudge = 1 Then

                            ' A ring still at 1 whose J06 result is neither "OK" nor "-" becomes
                            ' 3, which adds the vertical check to the horizontal one.
                            If .J06_E_NG <> "OK" And .J06_E_NG <> "-" Then
                                .fIdouJudge = 3                 '袖内側ｷｰ無し
                            End If
                        End If

                            ' Nominal sizes from 100 to 750 go in ascending order, with N on the
                            ' odd row and S on the following even row, e.g. "150N" gives 5 and
                            ' "150S" gives 6. Any code not listed falls back to row 1, the "100N"
                            ' row.
                            Select Case .sDSizeNS
                                Case "100N"
                                    nDsizeNs = 1
                                Case "100S"
                                    nDsizeNs = 2
                                Case "125N"
                                    nDsizeNs = 3
                                Case "125S"
                                    nDsizeNs = 4
                                Case "150N"
                                    nDsizeNs = 5
                                Case "150S"
                                    nDsizeNs = 6
                                Case "175N"
                                    nDsizeNs = 7
                                Case "175S"
                                    nDsizeNs = 8
                                Case "200N"
                                    nDsizeNs = 9
                                Case "200S"
                                    nDsizeNs = 10
                                Case "250N"
                                    nDsizeNs = 11
                                Case "250S"
                                    nDsizeNs = 12
                                Case "300N"
                                    nDsizeNs = 13
                                Case "300S"
                                    nDsizeNs = 14
                                Case "350N"
                                    nDsizeNs = 15
                                Case "350S"
                                    nDsizeNs = 16
                                Case "400N"
                                    nDsizeNs = 17
                                Case "400S"
                                    nDsizeNs = 18
                                Case "450N"
                                    nDsizeNs = 19
                                Case "450S"
                                    nDsizeNs = 20
                                Case "500N"
                                    nDsizeNs = 21
                                Case "500S"
                                    nDsizeNs = 22
                                Case "550N"
                                    nDsizeNs = 23
                                Case "550S"
                                    nDsizeNs = 24
                                Case "600N"
                                    nDsizeNs = 25
                                Case "600S"
                                    nDsizeNs = 26
                                Case "650N"
                                    nDsizeNs = 27
                                Case "650S"
                                    nDsizeNs = 28
                                Case "700N"
                                    nDsizeNs = 29
                                Case "700S"
                                    nDsizeNs = 30
                                Case "750N"
                                    nDsizeNs = 31
                                Case "750S"
                                    nDsizeNs = 32
                                Case Else
                                    nDsizeNs = 1
                            End Select

                        ' A zone is looked up only when the string checks above left the verdict
                        ' above 0.
                        If .fIdouJudge <> 0 Then
                            With mHari(i).mZone(nDsizeNs)
                                ' A row with Lh1, Lh2, E1 and E2 all zero gives no tolerance. A
                                ' ring at 3 drops to 2 and keeps only the vertical check, and any
                                ' other ring drops to 0.
                                If .dLh1 = 0# And .dLh2 = 0# And .dE1 = 0# And .dE2 = 0# Then
                                    '許容値がないもの
                                    If mHari(i).mRing(j).fIdouJudge = 3 Then
                                        mHari(i).mRing(j).fIdouJudge = 2         'ｷｰ無しもOK
                                    Else
                                        mHari(i).mRing(j).fIdouJudge = 0
                                    End If
                                Else
                                    ' Every bound is multiplied by 1000 so that it compares in the
                                    ' same scale as .Lh * 1000 and .E * 1000 below. Verdicts 1 and
                                    ' 3 survive this block only on this branch, so their bounds
                                    ' always come from this ring's own row.
                                    nNG = .nNG
                                    fDev = .fDev
                                    Lh1 = .dLh1 * 1000		'＋側下限
                                    Lh2 = .dLh2 * 1000		'＋側上限
                                    Lh3 = .dLh3 * 1000		'－側上限
                                    Lh4 = .dLh4 * 1000		'－側下限
                                    Lh5 = .dLh5 * 1000		'－側下限2
                                    Lh6 = .dLh6 * 1000		'－側下限3
                                    E1 = .dE1 * 1000		'上側
                                    E2 = .dE2 * 1000		'上側
                                    sE1 = .dsE1 * 1000		'下側
                                    sE2 = .dsE2 * 1000		'下側
                                End If
                            End With
                            '
                            'ｲｼﾞ量判定(のりしろが考慮されている為に常にNS)
                            Select Case .fIdouJudge
                                ' The vertical shift is computed for verdicts 2 and 3 only.
                                Case 2 To 3
                                    ' fInsosei 1 or 2 selects the sE1 to sE2 band, and any other
                                    ' value selects E1 to E2.
                                    Select Case .fInsosei
                                        Case 1 To 2
                                            If .E * 1000 < sE1 Then
                                                .dIdouY = sE1 - (.E * 1000)
                                            ElseIf .E * 1000 > sE2 Then
                                                .dIdouY = sE2 - (.E * 1000)
                                            End If
                                        Case Else
                                            ' Each shift is the bound minus E * 1000, so it is
                                            ' positive when E is too low and negative when it is
                                            ' too high. For example, E1 = 5 and E = 0.003 give 3 <
                                            ' 5, so dIdouY = 2. A value inside the band, edges
                                            ' included, leaves the shift at 0.
                                            If .E * 1000 < E1 Then
                                                .dIdouY = E1 - (.E * 1000)
                                            ElseIf .E * 1000 > E2 Then
                                                .dIdouY = E2 - (.E * 1000)
                                            End If
                                    End Select
                            End Select
                            '
                            Select Case .fIdouJudge
                                ' The horizontal shift is computed for verdicts 1 and 3. An fDev
                                ' other than 0, 1 or 2 matches no case and leaves dIdouX at 0.
                                Case 1, 3
                                    Select Case fDev
                                        ' With one band, Lh1 to Lh2, a ring below it moves up to
                                        ' Lh1 and a ring above it moves down to Lh2.
                                        Case 0
                                            '＋側
                                            If .Lh * 1000 < Lh1 Then
                                                eKind = 1
                                                .dIdouX = Lh1 - (.Lh * 1000)
                                                '－側下限
                                            ElseIf .Lh * 1000 > Lh2 Then
                                                eKind = 2			'移動超過
                                                .dIdouX = Lh2 - (.Lh * 1000)
                                            End If
                                        ' With two bands, Lh1 to Lh2 and Lh3 to Lh4, the open gap
                                        ' between Lh2 and Lh3 is also out of range.
                                        Case 1
                                            '＋側
                                            If .Lh * 1000 < Lh1 Then
                                                eKind = 1
                                                .dIdouX = Lh1 - (.Lh * 1000)
                                                '－側上限
                                            ElseIf .Lh * 1000 > Lh4 Then
                                                ' The test for going above Lh4 runs before the gap
                                                ' test, so an overshoot always moves to Lh4.
                                                eKind = 2
                                                .dIdouX = Lh4 - (.Lh * 1000)
                                                '－側下限
                                            ElseIf .Lh * 1000 > Lh2 And .Lh * 1000 < Lh3 Then
                                                ' Inside the gap the ring moves to the nearer edge.
                                                ' With Lh2 = 10, Lh3 = 20 and Lh * 1000 = 12, Work1
                                                ' = 8 and Work2 = -2, so dIdouX = -2. An exact tie
                                                ' such as 15 fails the strict < and takes Work2,
                                                ' moving down to Lh2. A value equal to Lh2 or Lh3
                                                ' meets neither strict test and gets no shift.
                                                eKind = 3
                                                Work1 = Lh3 - (.Lh * 1000)
                                                Work2 = Lh2 - (.Lh * 1000)
                                                If Abs(Work1) < Abs(Work2) Then
                                                    .dIdouX = Work1
                                                Else
                                                    .dIdouX = Work2
                                                End If
                                            End If
                                        ' With three bands, Lh1 to Lh2, Lh3 to Lh4 and Lh5 to Lh6,
                                        ' each of the two gaps uses the nearer-edge rule.
                                        Case 2
                                            '＋側
                                            If .Lh * 1000 < Lh1 Then
                                                eKind = 1
                                                .dIdouX = Lh1 - (.Lh * 1000)
                                                '－側上限
                                            ElseIf .Lh * 1000 > Lh6 Then
                                                ' In this layout the top limit is Lh6 and not Lh4,
                                                ' and it is tested before either gap.
                                                eKind = 2
                                                .dIdouX = Lh6 - (.Lh * 1000)
                                                '－側下限
                                            ElseIf .Lh * 1000 > Lh2 And .Lh * 1000 < Lh3 Then
                                                eKind = 3
                                                Work1 = Lh3 - (.Lh * 1000)
                                                Work2 = Lh2 - (.Lh * 1000)
                                                If Abs(Work1) < Abs(Work2) Then
                                                    .dIdouX = Work1
                                                Else
                                                    .dIdouX = Work2
                                                End If

                                                '－側下限3
                                            ElseIf .Lh * 1000 > Lh4 And .Lh * 1000 < Lh5 Then
                                                ' In the second gap, between Lh4 and Lh5, a tie
                                                ' again goes to the lower edge, Lh4.
                                                eKind = 4
                                                Work1 = Lh5 - (.Lh * 1000)
                                                Work2 = Lh4 - (.Lh * 1000)
                                                If Abs(Work1) < Abs(Work2) Then
                                                    .dIdouX = Work1
                                                Else
                                                    .dIdouX = Work2
                                                End If
                                            End If
                                    End Select
                            End Select
                        End If
                        'ｶﾞｽｹｯﾄすべり面があるもの,NG以外の不合格は考慮
                        If .fIdouJudge_S = 1 And (Right(.sDSizeNS, 1) = "N") Then
                            ' The second pass runs only for size codes ending in "N" and only
                            ' while fIdouJudge_S is still 1, which means sHantei was not "OK". It
                            ' needs an L, S or U failure to proceed at all.
                            If .J13_L_NG = "L_NG" Or .J14_S_NG = "S_NG" Or _
                            .J15_U_NG = "U_NG" Then
                                ' Together with that failure, at least one RT, LHK, P, PP or E
                                ' failure makes the verdict 3. Every other combination ends at 0.
                                If .J05_RT_NG = "RT_NG" Or .J08_LHK_NG = "LHK_NG" Or _
                                   .J09_P_NG = "P_NG" Or .J10_PP_NG = "PP_NG" Or _
                                       .J06_E_NG = "E_NG" Then
                                    '寸法該当で溶接未完、ドレン抜け孔径、手ダレ寸法不合格欠陥はOK　全体の修正で対応
                                    .fIdouJudge_S = 3           '寸法OK
                                Else
                                    .fIdouJudge_S = 0           '移動キー呼び寸法以外
                                End If
                            Else
                                .fIdouJudge_S = 0
                            End If

                            If .fIdouJudge_S <> 0 Then
                                ' The E bounds are first reset from the ring's own row, because
                                ' the first pass may have left another ring's values, or none at
                                ' all, in these shared variables.
                                E1 = mHari(i).mZone(nDsizeNs).dE1 * 1000
                                E2 = mHari(i).mZone(nDsizeNs).dE2 * 1000
                                sE1 = mHari(i).mZone(nDsizeNs).dsE1 * 1000
                                sE2 = mHari(i).mZone(nDsizeNs).dsE2 * 1000
                                ' For every N code, nDsizeNs + 1 is the S row of the same nominal
                                ' size, e.g. "200N" on row 9 reads row 10, "200S". The fallback
                                ' row 1 reads row 2.
                                With mHari(i).mZone(nDsizeNs + 1)
                                    ' When this zone has no tolerances, the verdict becomes 2
                                    ' (vertical only). The Lh bounds are not reloaded in
                                    ' that case, and the E bounds stay those of this ring's own zone.
                                    If .dLh1 = 0# And .dLh2 = 0# And .dE1 = 0# And .dE2 = 0# Then
                                        mHari(i).mRing(j).fIdouJudge_S = 2       'NGの裕度がないもの
                                    Else
                                        '許容値がないもの
                                        If .nNG = -1 Then
                                            ' An nNG of -1 also leaves only the vertical check,
                                            ' with the E bounds loaded just above.
                                            mHari(i).mRing(j).fIdouJudge_S = 2
                                        Else
                                            ' Only here are all the bounds and fDev switched to
                                            ' the S row, overwriting what the first pass loaded
                                            ' for this ring.
                                            nNG = .nNG
                                            fDev = .fDev
                                            Lh1 = .dLh1 * 1000		'＋側下限
                                            Lh2 = .dLh2 * 1000		'＋側上限
                                            Lh3 = .dLh3 * 1000		'－側上限
                                            Lh4 = .dLh4 * 1000		'－側下限
                                            Lh5 = .dLh5 * 1000		'－側下限2
                                            Lh6 = .dLh6 * 1000		'－側下限3
                                            E1 = .dE1 * 1000		'上側
                                            E2 = .dE2 * 1000		'上側
                                            sE1 = .dsE1 * 1000		'下側
                                            sE2 = .dsE2 * 1000		'下側
                                        End If
                                    End If
                                End With
                            End If


                            'ｲｼﾞ量判定(のりしろが考慮されている為に常にNS)
                            Select Case .fIdouJudge_S
                                ' The same vertical rule as the first pass applies, writing
                                ' dIdouY_S. For verdict 3 the bands come from the S row.
                                Case 2 To 3
                                    Select Case .fInsosei
                                        Case 1 To 2
                                            If .E * 1000 < sE1 Then
                                                .dIdouY_S = sE1 - (.E * 1000)
                                            ElseIf .E * 1000 > sE2 Then
                                                .dIdouY_S = sE2 - (.E * 1000)
                                            End If
                                        Case Else
                                            If .E * 1000 < E1 Then
                                                .dIdouY_S = E1 - (.E * 1000)
                                            ElseIf .E * 1000 > E2 Then
                                                .dIdouY_S = E2 - (.E * 1000)
                                            End If
                                    End Select
                            End Select
                            '
                            Select Case .fIdouJudge_S
                                ' By this point fIdouJudge_S is only 0, 2 or 3, so only verdict 3
                                ' reaches the horizontal check. Its Lh bounds and fDev therefore
                                ' always come from the S row loaded just above.
                                Case 1, 3
                                    ' The same three layouts as the first pass apply, with the
                                    ' shift written to dIdouX_S and left at 0 for any other fDev.
                                    Select Case fDev
                                        Case 0
                                            '＋側
                                            If .Lh * 1000 < Lh1 Then
                                                eKind = 1
                                                .dIdouX_S = Lh1 - (.Lh * 1000)
                                                '－側下限
                                            ElseIf .Lh * 1000 > Lh2 Then
                                                eKind = 2			'移動超過
                                                .dIdouX_S = Lh2 - (.Lh * 1000)
                                            End If
                                        Case 1
                                            '＋側
                                            If .Lh * 1000 < Lh1 Then
                                                eKind = 1
                                                .dIdouX_S = Lh1 - (.Lh * 1000)
                                                '－側上限
                                            ElseIf .Lh * 1000 > Lh4 Then
                                                eKind = 2
                                                .dIdouX_S = Lh4 - (.Lh * 1000)
                                                '－側下限
                                            ElseIf .Lh * 1000 > Lh2 And .Lh * 1000 < Lh3 Then
                                                ' The gap between Lh2 and Lh3 moves to the nearer
                                                ' edge, and a tie moves down to Lh2.
                                                eKind = 3
                                                Work1 = Lh3 - (.Lh * 1000)
                                                Work2 = Lh2 - (.Lh * 1000)
                                                If Abs(Work1) < Abs(Work2) Then
                                                    .dIdouX_S = Work1
                                                Else
                                                    .dIdouX_S = Work2
                                                End If
                                            End If
                                        Case 2
                                            '＋側
                                            If .Lh * 1000 < Lh1 Then
                                                eKind = 1
                                                .dIdouX_S = Lh1 - (.Lh * 1000)
                                                '－側上限
                                            ElseIf .Lh * 1000 > Lh6 Then
                                                ' Above Lh6 the ring moves down to Lh6, and this
                                                ' test runs before both gap tests.
                                                eKind = 2
                                                .dIdouX_S = Lh6 - (.Lh * 1000)
                                                '－側下限
                                            ElseIf .Lh * 1000 > Lh2 And .Lh * 1000 < Lh3 Then
                                                eKind = 3
                                                Work1 = Lh3 - (.Lh * 1000)
                                                Work2 = Lh2 - (.Lh * 1000)
                                                If Abs(Work1) < Abs(Work2) Then
                                                    .dIdouX_S = Work1
                                                Else
                                                    .dIdouX_S = Work2
                                                End If

                                                '－側下限3
                                            ElseIf .Lh * 1000 > Lh4 And .Lh * 1000 < Lh5 Then
                                                ' The second gap, between Lh4 and Lh5, uses the same
                                                ' nearer-edge rule, and a tie moves to Lh4.
                                                eKind = 4
                                                Work1 = Lh5 - (.Lh * 1000)
                                                Work2 = Lh4 - (.Lh * 1000)
                                                If Abs(Work1) < Abs(Work2) Then
                                                    .dIdouX_S = Work1
                                                Else
                                                    .dIdouX_S = Work2
                                                End If
                                            End If
                                    End Select
                            End Select

                        End If
                    End With
                Next j
            End With
        Next i

    End Sub
	
End Module
