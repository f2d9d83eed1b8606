' Assigns each beam's openings to an end or middle zone for vertical-load reinforcement, decides
' each opening's reinforcement type, and prepares the beam and edge data that these zone checks
' use. Calc_Muhokyou2 takes a range of beams from mHari, splits each clear span into zone bands
' according to its connection category, classifies every ring against those bands, and then calls
' cal_Ring and cal_PNG. Calc_iH loads the beam sizes for iH, sorts its rings by position and works
' out the spacing between them, then calls Calc_SoseiL. Calc_SoseiL takes the larger of a
' span-based and a depth-based edge length for each end that needs one. Check_DNG compares an
' opening diameter against a depth-banded limit.
Option Strict Off
Option Explicit On

Partial Module mdlEGRing

#Region "鉛直方向荷重のための多段補強のためのサブルーチン"

#Region "鉛直方向荷重の多段補強サブルーチン"
    ''' <summary>
    ''' Processes the beams with indices n1 through n2, inclusive. For each beam it writes the zone
    ''' offsets (muOffX1/muOffX2), the zone boundaries D1–D5, and for each ring its zone, its
    ''' per-zone types and its final type. The category comes from nSetugou_6; some categories then
    ''' branch further on nSetugou. A beam whose codes match no Case still reaches cal_PNG, but its
    ''' offsets and rings are left as they were.
    ''' </summary>
    Public Sub Calc_Muhokyou2(ByVal n1 As Integer, ByVal n2 As Integer)
        Dim s As Short, i As Short
        Dim D As Double, LD As Double, RD As Double, Ls As Double, E As Double
        Dim tD As Double, tLs As Double
        Dim A1_1 As Double, A2_1 As Double, A3_1 As Double, A4_1 As Double, A5_1 As Double
        Dim B1 As Double, B2 As Double, B3 As Double, B4 As Double
        Dim Hokyou_type As String

        ' Beams are handled one at a time and do not depend on each other. However, the B and A
        ' locals are not reset between iterations.
        For s = n1 To n2

            ' This code string is passed to fn_nHokyouType together with the zone name to get a
            ' type number. Type 3 is then narrowed further by opening size below.
            Hokyou_type = mHari(s).inH.sHokyouType_AK    '0　～ 75% L　　'１　～ 50% L　　'２　～ 25% L　　'３　～ 最適　　

            If (Hokyou_type = "C") Then tLs = mHari(s).inH.iLS
            ' The support centre-to-centre span is used as given, in the same length unit as the
            ' zone offsets and the scaled ring positions.
            tLs = mHari(s).inH.iLS    '支点心間
            ' The beam depth value is multiplied by 1000 so it matches the scaled ring diameter D.
            ' The thresholds tD/3 and tD/2 below are based on it.
            tD = mHari(s).D * 1000    '補強設計モーメント（kNm → kN*m)
            LD = mHari(s).LD * 1000    ' 補強設計モーメントの左側 (kNm → kN･m)
            RD = mHari(s).RD * 1000    ' 補強設計モーメントの右側 (kNm → kN･m)
            ' Categories 0 and 3 have an edge offset at both ends, so they get symmetric end
            ' zones. Categories 1/4 and 6 have an offset at one end only. Categories 2/5 have no
            ' offset at all.
            Select Case mHari(s).inH.nSetugou_6
                Case 0, 3

                    ' Each offset is half the connecting member width iL1 or iL2. When fHanch is
                    ' 1, the horizontal haunch length iL3 or iL4 is added. Any other fHanch value
                    ' leaves the offsets from the earlier run.
                    Select Case mHari(s).inH.fHanch
                        Case 0   '水平ハンチなし
                            mHari(s).inH.muOffX1 = mHari(s).inH.iL1 / 2
                            mHari(s).inH.muOffX2 = mHari(s).inH.iL2 / 2
                        Case 1   '水平ハンチあり
                            mHari(s).inH.muOffX1 = (mHari(s).inH.iL1 / 2) + mHari(s).inH.iL3
                            mHari(s).inH.muOffX2 = (mHari(s).inH.iL2 / 2) + mHari(s).inH.iL4
                    End Select

                    ' B1 is the clear length between the two offsets, and all zone widths are cut
                    ' from it. Example: tLs=6000, iL1=iL2=400, no haunch gives offsets 200 and
                    ' 200, so B1=5600.
                    B1 = tLs - (mHari(s).inH.muOffX1 + mHari(s).inH.muOffX2)
                    ' B4 is the outer end band, B1 times nR3, rounded to two decimals. Example:
                    ' nR3=0.1 gives 560.
                    B4 = Math.Round(B1 * mHari(s).inH.nR3 * 100) / 100
                    ' B3 is the next band. It is found by rounding the combined fraction nR3+nR2
                    ' and then subtracting B4, so that B4+B3 equals the rounded combined width.
                    ' Example: nR2=0.15 gives round(5600*0.25)=1400, so B3=840.
                    B3 = Math.Round(B1 * (mHari(s).inH.nR3 + mHari(s).inH.nR2) * 100) / 100 - B4

                    ' B2 is the middle part left after taking B4+B3 from each end. Example:
                    ' 5600-2*1400=2800. If nR2+nR3 is above 0.5, B2 turns negative.
                    B2 = B1 - (B4 + B3) * 2

                    ' A1–A5 are absolute positions measured from the left support centre. Example:
                    ' A1=760, A2=1600, A3=4400, A4=5240, A5=5800, where A5 is the right clear
                    ' edge.
                    A1_1 = mHari(s).inH.muOffX1 + B4
                    A2_1 = mHari(s).inH.muOffX1 + B4 + B3
                    A3_1 = mHari(s).inH.muOffX1 + B4 + B3 + B2
                    A4_1 = mHari(s).inH.muOffX1 + B4 + B3 + B2 + B3
                    A5_1 = mHari(s).inH.muOffX1 + B1
                    ' Rings are indexed from 1 to nRing. If nRing is 0, the loop does nothing.
                    For i = 1 To mHari(s).nRing
                        With mHari(s).mRing(i)
                            ' The ring diameter, position and E value are scaled by 1000 to match
                            ' tLs and the offsets. Ls is the ring centre, so Ls±D/2 are its edges.
                            D = .d * 1000
                            Ls = .Lh * 1000
                            E = .E * 1000
                            ' The left-end tests run first, so a ring that reaches into both ends
                            ' is put in the left-end zone. Example: Ls=1200, D=300 gives a left
                            ' edge of 1050, which is above 760 but not above 1600, so the zone is
                            ' Ⅱ. The right-end tests use the ring's right edge against A4 and A3.
                            If (Ls - D / 2 <= A1_1) Then
                                .sMuhoZone = "Ⅲ"
                                .nMuho_Type3 = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                            ElseIf (Ls - D / 2 <= A2_1) Then
                                .sMuhoZone = "Ⅱ"
                                .nMuho_Type2 = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                            ElseIf (Ls + D / 2 >= A4_1) Then
                                .sMuhoZone = "Ⅲ"
                                .nMuho_Type3 = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                            ElseIf (Ls + D / 2 >= A3_1) Then
                                .sMuhoZone = "Ⅱ"
                                .nMuho_Type2 = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                            Else
                                .sMuhoZone = "Ⅰ"
                                .nMuho_Type1 = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                            End If
                            ' Only the type field for the ring's own zone is set on this pass, but
                            ' all three fields are checked. A type of 3 becomes 0 when D is at
                            ' most a third of tD, becomes 1 when D is at most half of tD, and
                            ' otherwise stays 3.
                            If (.nMuho_Type1 = 3) Then
                                If (D <= tD / 3) Then .nMuho_Type1 = 0 Else If (D <= tD / 2) Then .nMuho_Type1 = 1
                            End If
                            If (.nMuho_Type2 = 3) Then
                                If (D <= tD / 3) Then .nMuho_Type2 = 0 Else If (D <= tD / 2) Then .nMuho_Type2 = 1
                            End If
                            If (.nMuho_Type3 = 3) Then
                                If (D <= tD / 3) Then .nMuho_Type3 = 0 Else If (D <= tD / 2) Then .nMuho_Type3 = 1
                            End If
                            ' The final type is worked out again from the zone and narrowed by the
                            ' same D against tD rule. This keeps nMuhoType in step with the
                            ' per-zone field that was just set.
                            .nMuhoType = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                            If (.nMuhoType = 3) Then
                                If (D <= tD / 3) Then .nMuhoType = 0 Else If (D <= tD / 2) Then .nMuhoType = 1
                            End If

                            ' Only rings whose final type is 0 get the detailed cal_Ring
                            ' calculation, which receives tD, D and E in the scaled units.
                            If (mHari(s).mRing(i).nMuhoType = 0) Then Call cal_Ring(mHari(s).mRing(i), tD, D, E)
                        End With
                    Next
                    ' The zone boundaries are saved on the beam input so later steps can reuse
                    ' them.
                    mHari(s).inH.D1 = A1_1
                    mHari(s).inH.D2 = A2_1
                    mHari(s).inH.D3 = A3_1
                    mHari(s).inH.D4 = A4_1
                    mHari(s).inH.D5 = A5_1
                ' Categories 1 and 4 have a connection at one end only. nSetugou then decides
                ' which end has the offset.
                Case 1, 4
                    Select Case mHari(s).inH.nSetugou
                        ' Codes 8–11 have no left offset. Only the right end has an offset, so the
                        ' end zones are at the right.
                        Case 8, 9, 10, 11
                            Select Case mHari(s).inH.fHanch
                                Case 0   '水平ハンチなし
                                    mHari(s).inH.muOffX1 = 0
                                    mHari(s).inH.muOffX2 = mHari(s).inH.iL2 / 2
                                Case 1   '水平ハンチあり
                                    mHari(s).inH.muOffX1 = 0
                                    mHari(s).inH.muOffX2 = (mHari(s).inH.iL2 / 2) + mHari(s).inH.iL4
                            End Select

                            ' Here B1 is the clear length from the left support centre to the
                            ' right offset.
                            B1 = tLs - (mHari(s).inH.muOffX1 + mHari(s).inH.muOffX2)
                            B4 = Math.Round(B1 * mHari(s).inH.nR3 * 100) / 100
                            B3 = Math.Round(B1 * (mHari(s).inH.nR3 + mHari(s).inH.nR2) * 100) / 100 - B4

                            ' There is only one end, so B2 is the single long part left after one
                            ' B4+B3 band is taken out.
                            B2 = B1 - (B4 + B3)

                            ' Measured from the left, zone Ⅰ runs up to A1, zone Ⅱ runs up to A2,
                            ' and zone Ⅲ covers the last B4 next to the right offset.
                            A1_1 = mHari(s).inH.muOffX1 + B2
                            A2_1 = mHari(s).inH.muOffX1 + B2 + B3
                            ' B1 is reused to hold the absolute right clear edge, which is then
                            ' saved as D3.
                            B1 = mHari(s).inH.muOffX1 + B1
                            For i = 1 To mHari(s).nRing
                                With mHari(s).mRing(i)
                                    D = .d * 1000
                                    Ls = .Lh * 1000
                                    E = .E * 1000
                                    ' Only the ring's left edge is tested, so a ring that starts
                                    ' before A1 stays in zone Ⅰ even if it reaches past A1.
                                    If (Ls - D / 2 <= A1_1) Then
                                        .sMuhoZone = "Ⅰ"
                                        .nMuho_Type1 = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                                    ElseIf (Ls - D / 2 <= A2_1) Then
                                        .sMuhoZone = "Ⅱ"
                                        .nMuho_Type2 = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                                    Else
                                        .sMuhoZone = "Ⅲ"
                                        .nMuho_Type3 = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                                    End If
                                    If (.nMuho_Type1 = 3) Then
                                        If (D <= tD / 3) Then .nMuho_Type1 = 0 Else If (D <= tD / 2) Then .nMuho_Type1 = 1
                                    End If
                                    If (.nMuho_Type2 = 3) Then
                                        If (D <= tD / 3) Then .nMuho_Type2 = 0 Else If (D <= tD / 2) Then .nMuho_Type2 = 1
                                    End If
                                    If (.nMuho_Type3 = 3) Then
                                        If (D <= tD / 3) Then .nMuho_Type3 = 0 Else If (D <= tD / 2) Then .nMuho_Type3 = 1
                                    End If
                                    .nMuhoType = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                                    If (.nMuhoType = 3) Then
                                        If (D <= tD / 3) Then .nMuhoType = 0 Else If (D <= tD / 2) Then .nMuhoType = 1
                                    End If
                                    If (mHari(s).mRing(i).nMuhoType = 0) Then Call cal_Ring(mHari(s).mRing(i), tD, D, E)
                                End With
                            Next
                            ' Only D1–D3 are written for one-ended beams, and D4 and D5 keep their
                            ' previous values.
                            mHari(s).inH.D1 = A1_1
                            mHari(s).inH.D2 = A2_1
                            mHari(s).inH.D3 = B1
                        ' Codes 4–7 mirror codes 8–11. The offset is at the left, so zone Ⅲ is the
                        ' B4 band next to it and zone Ⅰ runs to the right support.
                        Case 4, 5, 6, 7
                            Select Case mHari(s).inH.fHanch
                                Case 0   '水平ハンチなし
                                    mHari(s).inH.muOffX1 = mHari(s).inH.iL1 / 2
                                    mHari(s).inH.muOffX2 = 0
                                Case 1   '水平ハンチあり
                                    mHari(s).inH.muOffX1 = (mHari(s).inH.iL1 / 2) + mHari(s).inH.iL3
                                    mHari(s).inH.muOffX2 = 0
                            End Select

                            B1 = tLs - (mHari(s).inH.muOffX1 + mHari(s).inH.muOffX2)
                            B4 = Math.Round(B1 * mHari(s).inH.nR3 * 100) / 100
                            B3 = Math.Round(B1 * (mHari(s).inH.nR3 + mHari(s).inH.nR2) * 100) / 100 - B4

                            B2 = B1 - (B4 + B3)

                            ' A1 and A2 mark the ends of the B4 band and the B4+B3 band, measured
                            ' from the left offset.
                            A1_1 = mHari(s).inH.muOffX1 + B4
                            A2_1 = mHari(s).inH.muOffX1 + B4 + B3
                            B1 = mHari(s).inH.muOffX1 + B1
                            For i = 1 To mHari(s).nRing
                                With mHari(s).mRing(i)
                                    D = .d * 1000
                                    Ls = .Lh * 1000
                                    E = .E * 1000
                                    ' A ring whose left edge is inside the first B4 counts as Ⅲ,
                                    ' one inside the next B3 counts as Ⅱ, and any ring further
                                    ' right counts as Ⅰ.
                                    If (Ls - D / 2 <= A1_1) Then
                                        .sMuhoZone = "Ⅲ"
                                        .nMuho_Type3 = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                                    ElseIf (Ls - D / 2 <= A2_1) Then
                                        .sMuhoZone = "Ⅱ"
                                        .nMuho_Type2 = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                                    Else
                                        .sMuhoZone = "Ⅰ"
                                        .nMuho_Type1 = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                                    End If
                                    If (.nMuho_Type1 = 3) Then
                                        If (D <= tD / 3) Then .nMuho_Type1 = 0 Else If (D <= tD / 2) Then .nMuho_Type1 = 1
                                    End If
                                    If (.nMuho_Type2 = 3) Then
                                        If (D <= tD / 3) Then .nMuho_Type2 = 0 Else If (D <= tD / 2) Then .nMuho_Type2 = 1
                                    End If
                                    If (.nMuho_Type3 = 3) Then
                                        If (D <= tD / 3) Then .nMuho_Type3 = 0 Else If (D <= tD / 2) Then .nMuho_Type3 = 1
                                    End If
                                    .nMuhoType = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                                    If (.nMuhoType = 3) Then
                                        If (D <= tD / 3) Then .nMuhoType = 0 Else If (D <= tD / 2) Then .nMuhoType = 1
                                    End If
                                    If (mHari(s).mRing(i).nMuhoType = 0) Then Call cal_Ring(mHari(s).mRing(i), tD, D, E)
                                End With
                            Next
                            mHari(s).inH.D1 = A1_1
                            mHari(s).inH.D2 = A2_1
                            mHari(s).inH.D3 = B1

                    End Select
                ' Categories 2 and 5 have no edge offset, so both offsets are zero whatever the
                ' haunch flag is. There are only two zones, with zone Ⅱ at both ends.
                Case 2, 5

                    Select Case mHari(s).inH.fHanch
                        Case 0   '水平ハンチなし
                            mHari(s).inH.muOffX1 = 0
                            mHari(s).inH.muOffX2 = 0
                        Case 1   '水平ハンチあり
                            mHari(s).inH.muOffX1 = 0
                            mHari(s).inH.muOffX2 = 0
                    End Select

                    B1 = tLs - (mHari(s).inH.muOffX1 + mHari(s).inH.muOffX2)
                    ' Only nR2 is used here. Each end band is B1 times nR2, rounded to two
                    ' decimals, and the middle part is what is left.
                    B3 = Math.Round(B1 * mHari(s).inH.nR2 * 100) / 100
                    B2 = B1 - (B3 * 2)


                    ' A1 is the end of the left band and A2 is the start of the right band.
                    ' Example: B1=6000, nR2=0.2 gives A1=1200 and A2=4800.
                    A1_1 = mHari(s).inH.muOffX1 + B3
                    A2_1 = mHari(s).inH.muOffX1 + B3 + B2
                    B1 = mHari(s).inH.muOffX1 + B1
                    For i = 1 To mHari(s).nRing
                        With mHari(s).mRing(i)
                            D = .d * 1000
                            Ls = .Lh * 1000
                            E = .E * 1000
                            ' A ring counts as Ⅱ if its left edge is inside the left band or its
                            ' right edge reaches into the right band. Otherwise it is Ⅰ.
                            If (Ls - D / 2 <= A1_1) Then
                                .sMuhoZone = "Ⅱ"
                                .nMuho_Type2 = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                            ElseIf (Ls + D / 2 >= A2_1) Then
                                .sMuhoZone = "Ⅱ"
                                .nMuho_Type2 = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                            Else
                                .sMuhoZone = "Ⅰ"
                                .nMuho_Type1 = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                            End If
                            If (.nMuho_Type1 = 3) Then
                                If (D <= tD / 3) Then .nMuho_Type1 = 0 Else If (D <= tD / 2) Then .nMuho_Type1 = 1
                            End If
                            If (.nMuho_Type2 = 3) Then
                                If (D <= tD / 3) Then .nMuho_Type2 = 0 Else If (D <= tD / 2) Then .nMuho_Type2 = 1
                            End If
                            If (.nMuho_Type3 = 3) Then
                                If (D <= tD / 3) Then .nMuho_Type3 = 0 Else If (D <= tD / 2) Then .nMuho_Type3 = 1
                            End If
                            .nMuhoType = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                            If (.nMuhoType = 3) Then
                                If (D <= tD / 3) Then .nMuhoType = 0 Else If (D <= tD / 2) Then .nMuhoType = 1
                            End If

                            If (mHari(s).mRing(i).nMuhoType = 0) Then Call cal_Ring(mHari(s).mRing(i), tD, D, E)
                        End With
                    Next
                    mHari(s).inH.D1 = A1_1
                    mHari(s).inH.D2 = A2_1
                    mHari(s).inH.D3 = B1
                    mHari(s).inH.D4 = A4_1
                    mHari(s).inH.D5 = A5_1
                ' Category 6 has two zones and a connection at one end. nSetugou chooses which
                ' end.
                Case 6
                    Select Case mHari(s).inH.nSetugou
                        ' Codes 16 and 17 have the offset at the left, and zone Ⅱ is the B3 band
                        ' next to it.
                        Case 16, 17
                            Select Case mHari(s).inH.fHanch
                                Case 0   '水平ハンチなし
                                    mHari(s).inH.muOffX1 = mHari(s).inH.iL1 / 2
                                    mHari(s).inH.muOffX2 = 0
                                Case 1   '水平ハンチあり
                                    mHari(s).inH.muOffX1 = (mHari(s).inH.iL1 / 2) + mHari(s).inH.iL3
                                    mHari(s).inH.muOffX2 = 0
                            End Select

                            B1 = tLs - (mHari(s).inH.muOffX1 + mHari(s).inH.muOffX2)
                            ' B3 is the end band, B1 times nR2 rounded to two decimals, and B2 is
                            ' the rest up to the right support.
                            B3 = Math.Round(B1 * mHari(s).inH.nR2 * 100) / 100
                            B2 = B1 - B3

                            A1_1 = mHari(s).inH.muOffX1 + B3
                            B1 = mHari(s).inH.muOffX1 + B1
                            For i = 1 To mHari(s).nRing
                                With mHari(s).mRing(i)
                                    D = .d * 1000
                                    Ls = .Lh * 1000
                                    E = .E * 1000
                                    ' A ring whose left edge is inside the B3 band is Ⅱ. All other
                                    ' rings are Ⅰ.
                                    If (Ls - D / 2 <= A1_1) Then
                                        .sMuhoZone = "Ⅱ"
                                        .nMuho_Type2 = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                                    Else
                                        .sMuhoZone = "Ⅰ"
                                        .nMuho_Type1 = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                                    End If

                                    If (.nMuho_Type1 = 3) Then
                                        If (D <= tD / 3) Then .nMuho_Type1 = 0 Else If (D <= tD / 2) Then .nMuho_Type1 = 1
                                    End If
                                    If (.nMuho_Type2 = 3) Then
                                        If (D <= tD / 3) Then .nMuho_Type2 = 0 Else If (D <= tD / 2) Then .nMuho_Type2 = 1
                                    End If
                                    If (.nMuho_Type3 = 3) Then
                                        If (D <= tD / 3) Then .nMuho_Type3 = 0 Else If (D <= tD / 2) Then .nMuho_Type3 = 1
                                    End If
                                    .nMuhoType = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                                    If (.nMuhoType = 3) Then
                                        If (D <= tD / 3) Then .nMuhoType = 0 Else If (D <= tD / 2) Then .nMuhoType = 1
                                    End If
                                    If (mHari(s).mRing(i).nMuhoType = 0) Then Call cal_Ring(mHari(s).mRing(i), tD, D, E)
                                End With
                            Next
                            mHari(s).inH.D1 = A1_1
                            mHari(s).inH.D2 = B1

                        ' Codes 18 and 19 mirror codes 16 and 17. The offset is at the right, so
                        ' zone Ⅰ covers the first B2 from the left support and zone Ⅱ is the last
                        ' B3.
                        Case 18, 19
                            Select Case mHari(s).inH.fHanch
                                Case 0   '水平ハンチなし
                                    mHari(s).inH.muOffX1 = 0
                                    mHari(s).inH.muOffX2 = mHari(s).inH.iL2 / 2
                                Case 1   '水平ハンチあり
                                    mHari(s).inH.muOffX1 = 0
                                    mHari(s).inH.muOffX2 = (mHari(s).inH.iL2 / 2) + mHari(s).inH.iL4
                            End Select

                            B1 = tLs - (mHari(s).inH.muOffX1 + mHari(s).inH.muOffX2)
                            B3 = Math.Round(B1 * mHari(s).inH.nR2 * 100) / 100
                            B2 = B1 - B3

                            A1_1 = mHari(s).inH.muOffX1 + B2
                            B1 = mHari(s).inH.muOffX1 + B1
                            For i = 1 To mHari(s).nRing
                                With mHari(s).mRing(i)
                                    D = .d * 1000
                                    Ls = .Lh * 1000
                                    E = .E * 1000
                                    ' Only the left edge is tested. A ring that starts at or
                                    ' before A1 is Ⅰ even if it reaches into the end band.
                                    If (Ls - D / 2 <= A1_1) Then
                                        .sMuhoZone = "Ⅰ"
                                        .nMuho_Type1 = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                                    Else
                                        .sMuhoZone = "Ⅱ"
                                        .nMuho_Type2 = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                                    End If

                                    If (.nMuho_Type1 = 3) Then
                                        If (D <= tD / 3) Then .nMuho_Type1 = 0 Else If (D <= tD / 2) Then .nMuho_Type1 = 1
                                    End If
                                    If (.nMuho_Type2 = 3) Then
                                        If (D <= tD / 3) Then .nMuho_Type2 = 0 Else If (D <= tD / 2) Then .nMuho_Type2 = 1
                                    End If
                                    If (.nMuho_Type3 = 3) Then
                                        If (D <= tD / 3) Then .nMuho_Type3 = 0 Else If (D <= tD / 2) Then .nMuho_Type3 = 1
                                    End If
                                    .nMuhoType = fn_nHokyouType(.sMuhoZone, Hokyou_type)
                                    If (.nMuhoType = 3) Then
                                        If (D <= tD / 3) Then .nMuhoType = 0 Else If (D <= tD / 2) Then .nMuhoType = 1
                                    End If
                                    If (mHari(s).mRing(i).nMuhoType = 0) Then Call cal_Ring(mHari(s).mRing(i), tD, D, E)
                                End With
                            Next
                            mHari(s).inH.D1 = A1_1
                            mHari(s).inH.D2 = B1
                    End Select
            End Select
            ' This runs after all of the beam's rings are classified, so it sees the final zone,
            ' types and boundaries for that beam.
            Call cal_PNG(mHari(s))
        Next
    End Sub
    ''' <summary>
    ''' Returns "D_NA" when diameter tD is above the limit chosen for depth tH, and otherwise
    ''' returns "". The limit comes from one of six index settings in mMuhokyou, picked by the depth
    ''' band.
    ''' </summary>
    Private Function Check_DNG(ByVal tH As Double, ByVal tD As Double) As String
        Dim i As Short
        ' The bands are upper-inclusive. Example: tH=300 uses nIndex_D2, and tH=301 uses
        ' nIndex_D3. Any depth above 450 uses nIndex_D6.
        If (tH <= 250) Then
            i = mMuhokyou.nIndex_D1
        ElseIf (tH <= 300) Then
            i = mMuhokyou.nIndex_D2
        ElseIf (tH <= 350) Then
            i = mMuhokyou.nIndex_D3
        ElseIf (tH <= 400) Then
            i = mMuhokyou.nIndex_D4
        ElseIf (tH <= 450) Then
            i = mMuhokyou.nIndex_D5
        Else
            i = mMuhokyou.nIndex_D6
        End If

        ' An index outside 0–12 matches no Case, so the result stays "".
        Check_DNG = ""
        ' Index 0 always rejects. Indexes 1–9 are fixed diameter caps. Indexes 10–12 are fractions
        ' of the depth. Each test is strict, so a diameter equal to the cap passes.
        Select Case i
            Case 0 : Check_DNG = "D_NA"
            Case 1 : If (tD > 100) Then Check_DNG = "D_NA"
            Case 2 : If (tD > 125) Then Check_DNG = "D_NA"
            Case 3 : If (tD > 150) Then Check_DNG = "D_NA"
            Case 4 : If (tD > 175) Then Check_DNG = "D_NA"
            Case 5 : If (tD > 200) Then Check_DNG = "D_NA"
            Case 6 : If (tD > 250) Then Check_DNG = "D_NA"
            Case 7 : If (tD > 300) Then Check_DNG = "D_NA"
            Case 8 : If (tD > 350) Then Check_DNG = "D_NA"
            Case 9 : If (tD > 400) Then Check_DNG = "D_NA"
            ' Example: tH=320 uses nIndex_D3. If that is 10, the cap is 160, so tD=200 gives
            ' "D_NA" and tD=160 gives "".
            Case 10 : If (tD > tH / 2) Then Check_DNG = "D_NA"
            Case 11 : If (tD > tH / 3) Then Check_DNG = "D_NA"
            Case 12 : If (tD > tH * 2 / 3) Then Check_DNG = "D_NA"
        End Select
    End Function

#End Region

#End Region

    ''' <summary>
    ''' Prepares the current beam iH: it loads its member sizes and connection data, reorders its
    ''' rings by position along the beam, records the spacing between rings, and then works out the
    ''' edge lengths.
    ''' </summary>
    Public Sub Calc_iH()
        Dim i As Short
        Dim j As Short
        Dim tH2 As typeH
        Dim sData As String
        Dim sList() As String
        ' Index 0 loads the middle section size. Indexes 1 and 2 load the left and right sizes,
        ' and each falls back to the middle size when its own entry is blank.
        Call Get_HariSize(0, iH.inH.sMHariSize)
        '左’右の寸法が、入力されていない場合には、

        If (iH.inH.sLHariSize = "") Then
            Call Get_HariSize(1, iH.inH.sMHariSize)
        Else
            Call Get_HariSize(1, iH.inH.sLHariSize)
        End If
        If (iH.inH.sRHariSize = "") Then
            Call Get_HariSize(2, iH.inH.sMHariSize)
        Else
            Call Get_HariSize(2, iH.inH.sRHariSize)
        End If

        ' The connection code is turned into its display string before Calc_W1234 uses the same
        ' code.
        iH.inH.sSetugou = Get_sSetugou(iH.inH.nSetugou)
        Call Calc_W1234(iH.inH.nSetugou)

        ' The frmMain list box serves as a sort buffer, so this routine needs that form. The rings
        ' are read back in the list's item order.
        With My.Forms.frmMain.lstSort
            .Items.Clear()
            For i = 1 To iH.nRing
                ' Each key is the scaled position padded to six digits, then an underscore, then
                ' the original ring index padded to three digits. A string sort then matches a
                ' numeric sort only while Lh*1000 is under 1,000,000 and not negative. Rings at
                ' equal positions are ordered by index.
                .Items.Add(Format(iH.mRing(i).Lh * 1000, "000000") & "_" & Format(i, "000"))
            Next
        End With

        ' The rings are copied to a temporary array first, so the reorder below reads the original
        ' order while it overwrites iH.mRing.
        ReDim Preserve tH2.mRing(iH.nRing)
        For i = 1 To iH.nRing
            Call Copy_mRing(tH2.mRing(i), iH.mRing(i))
        Next

        ' With no rings there is nothing to reorder, and mRing(1) would not be accessed.
        If (iH.nRing > 0) Then
            For i = 1 To iH.nRing
                ' List items are zero-based and rings are one-based, hence i - 1. The part after
                ' the underscore is the ring's original index in tH2.
                sData = CStr(My.Forms.frmMain.lstSort.Items(i - 1))
                sList = sData.Split("_"c)
                j = CShort(Val(sList(1)))
                Call Copy_mRing(iH.mRing(i), tH2.mRing(j))
            Next
            ' The first ring's pLh is its distance from the start, and each later ring's pLh is
            ' its gap from the ring before it. Example: positions 1.2 and 2.0 give 1.2 and 0.8
            ' after Round_2M. Every pLh_OK flag is cleared.
            iH.mRing(1).pLh = Round_2M(iH.mRing(1).Lh)
            iH.mRing(1).pLh_OK = 0
            For i = 2 To iH.nRing
                iH.mRing(i).pLh = Round_2M(iH.mRing(i).Lh - iH.mRing(i - 1).Lh)
                iH.mRing(i).pLh_OK = 0
            Next
        End If

        ' The edge lengths are worked out last, after the sizes and connection code above are in
        ' place.
        Call Calc_SoseiL(iH.inH)


    End Sub

    ''' <summary>
    ''' Sets the left and right edge lengths on tinH. Each is the larger of the span term iL0 times
    ''' dSoseiL_01 and the depth term D times dSoseiD_2, where either term counts as zero when its
    ''' mTeki check flag is not 1. The spans and depths always come from iH.
    ''' </summary>
    Public Sub Calc_SoseiL(ByRef tinH As inpH)

        Dim kL As Double
        Dim kD As Double

        ’ 初期化
        tinH.Lsosei = 0
        ' Both lengths start at zero, so an end that is excluded by its code or its opt-out flag
        ' ends up as 0.
        tinH.Rsosei = 0

        ’　周長 左


        Select Case iH.inH.nSetugou
            ' The left end is read from iH.inH.nSetugou, while the right end below is read from
            ' tinH.nSetugou. The two are the same when Calc_iH passes iH.inH. These codes are the
            ' same ones that get a left offset in Calc_Muhokyou2.
            Case 0, 1, 2, 3, 4, 5, 6, 7, 16, 17

                ' A nonzero nchkLNotSosei skips the left end, so Lsosei stays 0.
                If (tinH.nchkLNotSosei = 0) Then
                    If (mTeki.nchkSoseiL = 1) Then
                        kL = iH.iL0 * mTeki.dSoseiL_01
                    Else
                        kL = 0
                    End If

                    If (mTeki.nchkSoseiD = 1) Then
                        kD = iH.D * mTeki.dSoseiD_2
                    Else
                        kD = 0
                    End If

                    ' Example: iL0=6000 and dSoseiL_01=0.1 give kL=600, and D=700 and dSoseiD_2=2
                    ' give kD=1400, so Lsosei=1400. If both flags are off, the result is 0.
                    If (kL > kD) Then
                        tinH.Lsosei = kL
                    Else
                        tinH.Lsosei = kD
                    End If

                End If
        End Select

        '周長　右
        Select Case tinH.nSetugou
            ' These right-end codes are the ones that get a right offset in Calc_Muhokyou2. Codes
            ' 4–7, 16 and 17 leave Rsosei at 0.
            Case 0, 1, 2, 3, 8, 9, 10, 11, 18, 19

                ' A nonzero nchkRNotSosei skips the right end. kL and kD are worked out again
                ' here, so the right end does not rely on values left over from the left-end
                ' branch.
                If (tinH.nchkRNotSosei = 0) Then

                    If (mTeki.nchkSoseiL = 1) Then
                        kL = iH.iL0 * mTeki.dSoseiL_01
                    Else
                        kL = 0
                    End If

                    If (mTeki.nchkSoseiD = 1) Then
                        kD = iH.D * mTeki.dSoseiD_2
                    Else
                        kD = 0
                    End If

                    ' When kL and kD are equal, kD is taken, which gives the same value.
                    If (kL > kD) Then
                        tinH.Rsosei = kL
                    Else
                        tinH.Rsosei = kD
                    End If
                End If
        End Select

    End Sub
End Module
