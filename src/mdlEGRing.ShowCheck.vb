' Writes one beam's check results into the frmCheck check grid. It first writes an eight-row
' header block describing the member, its section, geometry and loads. It then writes one row per
' entry of outH.mRing with that ring's stresses, capacities and pass/fail verdicts. Everything is
' read from the module-level outH record after it is passed to Shape_H, and the flags in mKankyou,
' mMuhokyou and mTeki decide which stresses and columns are filled. Each call starts at the grid's
' last row and leaves one unfilled row below what it writes, so successive calls stack blocks
' under one another, and each block's last row is appended to mBL.mBline in call order.
Option Explicit On

Partial Module mdlEGRing

    ''' <summary>
    ''' Columns 0–1 hold the member's identity, 2–5 its section and geometry (left, middle and right
    ''' values in columns 3, 4 and 5), 6–7 its loads, and columns 8 onward one ring per row.
    ''' </summary>
    Public Sub Show_Check_outH(ByVal fFill As Short)
        Dim i As Short
        ' kdgv is the grid row being written: first the header block's top row, then, inside the
        ' ring loop, the current ring's row.
        Dim kdgv As Short
        ' bdgv ends up as the larger of the header block's last row and the last ring row.
        Dim bdgv As Short
        ' The bDelta_* values only ever hold 0 or 1; 1 means an entered stress differs from the
        ' computed one, and the displayed value then gets a ★ prefix.
        Dim bDelta_Mh As Single
        Dim bDelta_Qh As Single
        Dim bDelta_Mhp1 As Single
        Dim bDelta_Mhp2 As Single
        Dim bDelta_Qhp1 As Single
        Dim bDelta_Qhp2 As Single
        Dim bDelta_Mhy1 As Single
        Dim bDelta_Mhy2 As Single
        Dim bDelta_Qhy1 As Single
        Dim bDelta_Qhy2 As Single
        ' These strings are declared outside the ring loop, so each keeps its last value from one
        ' ring to the next unless it is reassigned.
        Dim IdouX As String = ""
        Dim IdouY As String = ""
        Dim IdouX_S As String = ""
        Dim IdouY_S As String = ""
        Dim IdouHole As String = ""
        Dim IdouDan As String = ""


        '-----
        Dim Mh As Double
        ' The Mh/Qh family holds the stresses actually displayed for the current ring: either the
        ' entered values or the computed OH_d* values.
        Dim Mhp1 As Double
        Dim Mhp2 As Double
        Dim Mhy1 As Double
        Dim Mhy2 As Double
        Dim Qh As Double
        Dim Qhp1 As Double
        Dim Qhp2 As Double
        Dim Qhy1 As Double
        Dim Qhy2 As Double
        ' outH is handed to Shape_H before any of its fields are read below.
        Call Shape_H(outH)
        With frmCheck.dgvCheckEx
            ' The dividers fall after columns 1, 5, 7, 9, 15, 23, 33 and 43, which closes each
            ' group written below: member data, section, loads, ring number and verdict, ring
            ' dimensions, then the J13, J14 and J15 stress groups. Column 7 gets the wider line.
            .Columns(1).DividerWidth = 1
            .Columns(5).DividerWidth = 1
            .Columns(7).DividerWidth = 2
            .Columns(9).DividerWidth = 1

            .Columns(15).DividerWidth = 1
            .Columns(23).DividerWidth = 1
            .Columns(33).DividerWidth = 1
            .Columns(43).DividerWidth = 1

            'ヌリカベ
            kdgv = .RowCount - 1
            ' The grid's last existing row becomes the block's first row, and eight rows are
            ' appended so rows kdgv..kdgv+7 exist with one more left empty below. For example,
            ' RowCount 11 gives kdgv 10 and RowCount 19, so the block uses rows 10–17 and row 18
            ' stays free for the next call.
            .RowCount = .RowCount + 8
            .Rows(kdgv).Cells(0).Value = "階"
            ' For each of the eight header rows, column 0 carries the label and column 1 the
            ' value.
            .Rows(kdgv).Cells(1).Value = outH.inH.sFL

            .Rows(kdgv + 1).Cells(0).Value = "通り1"
            .Rows(kdgv + 1).Cells(1).Value = outH.inH.stX

            .Rows(kdgv + 2).Cells(0).Value = "通り2"
            .Rows(kdgv + 2).Cells(1).Value = outH.inH.stY

            .Rows(kdgv + 3).Cells(0).Value = "梁符号"
            .Rows(kdgv + 3).Cells(1).Value = outH.inH.sSign

            .Rows(kdgv + 4).Cells(0).Value = "種別"
            ' Only indexSyubetu 0, 1 and 2 have a label; any other value leaves the cell
            ' unwritten.
            Select Case outH.inH.indexSyubetu
                Case 0
                    .Rows(kdgv + 4).Cells(1).Value = "大梁"
                Case 1
                    .Rows(kdgv + 4).Cells(1).Value = "小梁"
                Case 2
                    .Rows(kdgv + 4).Cells(1).Value = "片持ち梁"
            End Select

            .Rows(kdgv + 5).Cells(0).Value = "接合部"
            ' Joint codes 16–19 are mapped to fixed cantilever labels by subtracting 16, and every
            ' other code shows the text in sSetugou. For example, nSetugou 18 gives case 2, the
            ' right/column cantilever label.
            Select Case outH.inH.nSetugou - 16
                Case 0
                    .Rows(kdgv + 5).Cells(1).Value = "片持ち[左・柱]"
                Case 1
                    .Rows(kdgv + 5).Cells(1).Value = "片持ち[左・梁]"
                Case 2
                    .Rows(kdgv + 5).Cells(1).Value = "片持ち[右・柱]"
                Case 3
                    .Rows(kdgv + 5).Cells(1).Value = "片持ち[右・梁]"
                Case Else
                    .Rows(kdgv + 5).Cells(1).Value = outH.inH.sSetugou
            End Select

            .Rows(kdgv + 6).Cells(0).Value = "スパン長L"
            .Rows(kdgv + 6).Cells(1).Value = outH.inH.iLS

            .Rows(kdgv + 7).Cells(0).Value = "検討スパンL0"
            ' iL0 is multiplied by 1000 for display, while iLS is shown as stored.
            .Rows(kdgv + 7).Cells(1).Value = outH.iL0 * 1000

            '梁(F値,断面)
            .Rows(kdgv).Cells(2).Value = "梁断面"
            ' Column 4 holds the middle section; the left-end and right-end values go in columns 3
            ' and 5 below.
            .Rows(kdgv).Cells(4).Value = outH.inH.sMHariSize

            ' When nchkHybrid = 1, the web and flange strengths MFw and MFf go on separate rows.
            ' Otherwise only MFw is shown, and the second row gets a "-" label with an empty
            ' value.
            If outH.inH.nchkHybrid = 1 Then
                .Rows(kdgv + 1).Cells(2).Value = "F値(w)"
                .Rows(kdgv + 1).Cells(4).Value = outH.inH.MFw

                .Rows(kdgv + 2).Cells(2).Value = "F値(f)"
                .Rows(kdgv + 2).Cells(4).Value = outH.inH.MFf
            Else
                .Rows(kdgv + 1).Cells(2).Value = "F値"
                .Rows(kdgv + 1).Cells(4).Value = outH.inH.MFw

                .Rows(kdgv + 2).Cells(2).Value = "-"
                .Rows(kdgv + 2).Cells(4).Value = ""
            End If

            '梁左(F値,断面)
            Select Case outH.inH.nSetugou
                ' Joint codes 8–15, 18 and 19 have no left end, so the left column is dashed. The
                ' same code set blanks the left haunch, joint-position and plastic-zone cells
                ' further down.
                Case 8 To 15, 18, 19
                    .Rows(kdgv).Cells(3).Value = "-"
                    .Rows(kdgv + 1).Cells(3).Value = "-"
                    .Rows(kdgv + 2).Cells(3).Value = "-"
                Case Else
                    ' When the left end applies, nchkLTan = 1 shows its own size and web strength;
                    ' its flange strength appears only in hybrid mode.
                    If outH.inH.nchkLTan = 1 Then
                        .Rows(kdgv).Cells(3).Value = outH.inH.sLHariSize
                        .Rows(kdgv + 1).Cells(3).Value = outH.inH.LFw
                        If outH.inH.nchkHybrid = 1 Then
                            .Rows(kdgv + 2).Cells(3).Value = outH.inH.LFf
                        Else
                            .Rows(kdgv + 2).Cells(3).Value = "-"
                        End If
                    Else
                        .Rows(kdgv).Cells(3).Value = "-"
                        .Rows(kdgv + 1).Cells(3).Value = "-"
                        .Rows(kdgv + 2).Cells(3).Value = "-"
                    End If
            End Select

            '梁右(F値,断面)
            Select Case outH.inH.nSetugou
                ' Codes 4–7 and 12–17 drop the right end, and this set is reused for the right
                ' haunch, joint-position and plastic-zone cells. Since it overlaps the left-end
                ' set, codes 12–15 have neither end filled.
                Case 4 To 7, 12 To 17
                    .Rows(kdgv).Cells(5).Value = "-"
                    .Rows(kdgv + 1).Cells(5).Value = "-"
                    .Rows(kdgv + 2).Cells(5).Value = "-"
                Case Else
                    ' Mirrors the left-end logic, using nchkRTan, sRHariSize, RFw and RFf.
                    If outH.inH.nchkRTan = 1 Then
                        .Rows(kdgv).Cells(5).Value = outH.inH.sRHariSize
                        .Rows(kdgv + 1).Cells(5).Value = outH.inH.RFw
                        If outH.inH.nchkHybrid = 1 Then
                            .Rows(kdgv + 2).Cells(5).Value = outH.inH.RFf
                        Else
                            .Rows(kdgv + 2).Cells(5).Value = "-"
                        End If
                    Else
                        .Rows(kdgv).Cells(5).Value = "-"
                        .Rows(kdgv + 1).Cells(5).Value = "-"
                        .Rows(kdgv + 2).Cells(5).Value = "-"
                    End If
            End Select

            'L1(ハンチ)
            .Rows(kdgv + 3).Cells(2).Value = "柱(梁)サイズ"
            ' The column/beam size row uses narrower exclusions than the haunch rows. The left
            ' value is dashed only for 18 and 19 and the right only for 16 and 17, so codes 0–15
            ' show both iLL1 and iLL2.
            Select Case outH.inH.nSetugou
                Case 18, 19
                    .Rows(kdgv + 3).Cells(3).Value = "-"
                Case Else
                    .Rows(kdgv + 3).Cells(3).Value = outH.inH.iLL1
            End Select
            ' The middle column never has a value in this row or the following geometry rows.
            .Rows(kdgv + 3).Cells(4).Value = "-"
            Select Case outH.inH.nSetugou
                Case 16, 17
                    .Rows(kdgv + 3).Cells(5).Value = "-"
                Case Else
                    .Rows(kdgv + 3).Cells(5).Value = outH.inH.iLL2
            End Select

            ' The haunch, joint-position and plastic-zone rows all share the two end-exclusion
            ' sets used for the sections.
            .Rows(kdgv + 4).Cells(2).Value = "ハンチ長"
            Select Case outH.inH.nSetugou
                Case 8 To 15, 18, 19
                    .Rows(kdgv + 4).Cells(3).Value = "-"
                Case Else
                    .Rows(kdgv + 4).Cells(3).Value = outH.inH.iL3
            End Select
            .Rows(kdgv + 4).Cells(4).Value = "-"
            Select Case outH.inH.nSetugou
                Case 4 To 7, 12 To 17
                    .Rows(kdgv + 4).Cells(5).Value = "-"
                Case Else
                    .Rows(kdgv + 4).Cells(5).Value = outH.inH.iL4
            End Select

            '継手
            .Rows(kdgv + 5).Cells(2).Value = "継手位置"
            Select Case outH.inH.nSetugou
                Case 8 To 15, 18, 19
                    .Rows(kdgv + 5).Cells(3).Value = "-"
                Case Else
                    .Rows(kdgv + 5).Cells(3).Value = outH.inH.iL5
            End Select
            .Rows(kdgv + 5).Cells(4).Value = "-"
            Select Case outH.inH.nSetugou
                Case 4 To 7, 12 To 17
                    .Rows(kdgv + 5).Cells(5).Value = "-"
                Case Else
                    .Rows(kdgv + 5).Cells(5).Value = outH.inH.iL6
            End Select

            'DF出端末
            .Rows(kdgv + 6).Cells(2).Value = "DF出寸法"
            ' The DF rows use their own code sets. The left iL7 is dashed for 2, 3, 6–15 and
            ' 17–19, leaving 0, 1, 4, 5 and 16. The right iL8 is dashed for 1, 3–7, 10–17 and 19,
            ' leaving 0, 2, 8, 9 and 18.
            Select Case outH.inH.nSetugou
                Case 2, 3, 6 To 15, 17 To 19
                    .Rows(kdgv + 6).Cells(3).Value = "-"
                Case Else
                    .Rows(kdgv + 6).Cells(3).Value = outH.inH.iL7
            End Select
            .Rows(kdgv + 6).Cells(4).Value = "-"
            Select Case outH.inH.nSetugou
                Case 1, 3 To 7, 10 To 17, 19
                    .Rows(kdgv + 6).Cells(5).Value = "-"
                Case Else
                    .Rows(kdgv + 6).Cells(5).Value = outH.inH.iL8
            End Select
            '塑性化領域
            .Rows(kdgv + 7).Cells(2).Value = "塑性化領域"
            Select Case outH.inH.nSetugou
                Case 8 To 15, 18, 19
                    .Rows(kdgv + 7).Cells(3).Value = "-"
                Case Else
                    ' nchkLNotSosei = 1 shows the left plastic zone as not set; any other value
                    ' shows it as set.
                    If outH.inH.nchkLNotSosei = 1 Then
                        .Rows(kdgv + 7).Cells(3).Value = "設定しない"
                    Else
                        .Rows(kdgv + 7).Cells(3).Value = "設定する"
                    End If
            End Select
            .Rows(kdgv + 7).Cells(4).Value = "-"
            Select Case outH.inH.nSetugou
                Case 4 To 7, 12 To 17
                    .Rows(kdgv + 7).Cells(5).Value = "-"
                Case Else
                    If outH.inH.nchkRNotSosei = 1 Then
                        .Rows(kdgv + 7).Cells(5).Value = "設定しない"
                    Else
                        .Rows(kdgv + 7).Cells(5).Value = "設定する"
                    End If
            End Select

            '荷重w
            .Rows(kdgv).Cells(6).Value = "床荷重"
            ' The floor load and tributary width are scaled by 1000 and shown only when nchkW1 =
            ' 1. The strength, deflection and end-shear rows depend on nchkW2, nchkW3 and nchkW4
            ' in the same way, without scaling.
            If outH.inH.nchkW1 = 1 Then .Rows(kdgv).Cells(7).Value = outH.inH.dW1_Yukakajyuu * 1000 Else .Rows(kdgv).Cells(7).Value = "-"
            .Rows(kdgv + 1).Cells(6).Value = "負担幅"
            If outH.inH.nchkW1 = 1 Then .Rows(kdgv + 1).Cells(7).Value = outH.inH.dW1_Futanhaba * 1000 Else .Rows(kdgv + 1).Cells(7).Value = "-"
            .Rows(kdgv + 2).Cells(6).Value = "長期耐力"
            If outH.inH.nchkW2 = 1 Then .Rows(kdgv + 2).Cells(7).Value = outH.inH.dW2_Tairyoku Else .Rows(kdgv + 2).Cells(7).Value = "-"
            .Rows(kdgv + 3).Cells(6).Value = "たわみ"
            If outH.inH.nchkW3 = 1 Then .Rows(kdgv + 3).Cells(7).Value = outH.inH.dW3_Tawami Else .Rows(kdgv + 3).Cells(7).Value = "-"
            .Rows(kdgv + 4).Cells(6).Value = "左QL" 'wL
            ' End shears appear only for joint codes 0–11, and then only when nchkW4 = 1; codes
            ' 12–19 always show "-".
            Select Case outH.inH.nSetugou
                Case 0 To 11
                    If outH.inH.nchkW4 = 1 Then .Rows(kdgv + 4).Cells(7).Value = outH.inH.dW4_LQL Else .Rows(kdgv + 4).Cells(7).Value = "-"
                Case Else
                    .Rows(kdgv + 4).Cells(7).Value = "-"
            End Select
            .Rows(kdgv + 5).Cells(6).Value = "右QL" 'wL
            Select Case outH.inH.nSetugou
                Case 0 To 11
                    If outH.inH.nchkW4 = 1 Then .Rows(kdgv + 5).Cells(7).Value = outH.inH.dW4_RQL Else .Rows(kdgv + 5).Cells(7).Value = "-"
                Case Else
                    .Rows(kdgv + 5).Cells(7).Value = "-"
            End Select


            .Rows(kdgv + 6).Cells(6).Value = "w | 要因"
            ' w and the cause text share one cell, joined as "w | text".
            .Rows(kdgv + 6).Cells(7).Value = outH.w & " | " & outH.inH.sYouin
            .Rows(kdgv + 7).Cells(6).Value = "0.1応力|軸力"
            ' The 0.1-stress and axial-force pair appears only when the axial option is on and the
            ' force is strictly positive; a zero or negative force shows "-". Both operands of And
            ' are evaluated.
            If outH.inH.nchkJikuForce = 1 And outH.inH.dJikuForce > 0 Then
                .Rows(kdgv + 7).Cells(7).Value = Format(outH.inH.dTotalStress_01, "0.000") & " | " & Format(outH.inH.dJikuForce, "0.000")
            Else
                .Rows(kdgv + 7).Cells(7).Value = "-"
            End If
            ' Until the ring loop finishes, bdgv holds the header block's last row.
            bdgv = kdgv + 7

            ' Stepping back one row lets the increment at the top of each pass put ring 1 on the
            ' block's first row, and ring i on the first row plus i-1.
            kdgv = kdgv - 1 'ヌリカベ

            ' Rings are indexed from 1 in outH.mRing. With nRing 0 the loop is skipped and only
            ' the header block is written.
            For i = 1 To outH.nRing

                '全出力のとき
                If mKankyou.nOptionON = 1 Then

                    ' With the all-output option on and entered stresses for this ring, the
                    ' entered values are displayed and each is compared with its computed OH_d*
                    ' counterpart. For example, an entered Mh of 0.12 against a computed 0.118
                    ' sets bDelta_Mh to 1, and the cell reads ★120.0.
                    If outH.mRing(i).nInpStress = 1 Then
                        Mh = outH.mRing(i).inpMhl
                        Qh = outH.mRing(i).inpQhl
                        Mhy1 = outH.mRing(i).inpMhy1
                        Mhy2 = outH.mRing(i).inpMhy2
                        Qhy1 = outH.mRing(i).inpQhy1
                        Qhy2 = outH.mRing(i).inpQhy2
                        Mhp1 = outH.mRing(i).inpMhp1
                        Mhp2 = outH.mRing(i).inpMhp2
                        Qhp1 = outH.mRing(i).inpQhp1
                        Qhp2 = outH.mRing(i).inpQhp2

                        ' The comparison is exact Double inequality, so any difference at all,
                        ' even at the last digit, marks the value.
                        If Mh <> outH.mRing(i).OH_dMhl Then bDelta_Mh = 1 Else bDelta_Mh = 0
                        If Qh <> outH.mRing(i).OH_dQhl Then bDelta_Qh = 1 Else bDelta_Qh = 0
                        If Mhy1 <> outH.mRing(i).OH_dMhy1 Then bDelta_Mhy1 = 1 Else bDelta_Mhy1 = 0
                        If Mhy2 <> outH.mRing(i).OH_dMhy2 Then bDelta_Mhy2 = 1 Else bDelta_Mhy2 = 0
                        If Qhy1 <> outH.mRing(i).OH_dQhy1 Then bDelta_Qhy1 = 1 Else bDelta_Qhy1 = 0
                        If Qhy2 <> outH.mRing(i).OH_dQhy2 Then bDelta_Qhy2 = 1 Else bDelta_Qhy2 = 0

                        If Mhp1 <> outH.mRing(i).OH_dMhp1 Then bDelta_Mhp1 = 1 Else bDelta_Mhp1 = 0
                        If Mhp2 <> outH.mRing(i).OH_dMhp2 Then bDelta_Mhp2 = 1 Else bDelta_Mhp2 = 0
                        If Qhp1 <> outH.mRing(i).OH_dQhp1 Then bDelta_Qhp1 = 1 Else bDelta_Qhp1 = 0
                        If Qhp2 <> outH.mRing(i).OH_dQhp2 Then bDelta_Qhp2 = 1 Else bDelta_Qhp2 = 0


                    Else
                        ' Without entered stresses, the computed values are shown and every flag
                        ' is cleared, so no ★ appears for this ring.
                        Mh = outH.mRing(i).OH_dMhl
                        Qh = outH.mRing(i).OH_dQhl
                        Mhy1 = outH.mRing(i).OH_dMhy1
                        Mhy2 = outH.mRing(i).OH_dMhy2
                        Qhy1 = outH.mRing(i).OH_dQhy1
                        Qhy2 = outH.mRing(i).OH_dQhy2
                        Mhp1 = outH.mRing(i).OH_dMhp1
                        Mhp2 = outH.mRing(i).OH_dMhp2
                        Qhp1 = outH.mRing(i).OH_dQhp1
                        Qhp2 = outH.mRing(i).OH_dQhp2
                        bDelta_Mh = 0
                        bDelta_Qh = 0
                        bDelta_Mhy1 = 0
                        bDelta_Mhy2 = 0
                        bDelta_Qhy1 = 0
                        bDelta_Qhy2 = 0
                        bDelta_Mhp1 = 0
                        bDelta_Mhp2 = 0
                        bDelta_Qhp1 = 0
                        bDelta_Qhp2 = 0
                    End If
                Else
                    ' With the all-output option off, entered stresses are ignored even when
                    ' nInpStress is 1.
                    Mh = outH.mRing(i).OH_dMhl
                    Qh = outH.mRing(i).OH_dQhl
                    Mhy1 = outH.mRing(i).OH_dMhy1
                    Mhy2 = outH.mRing(i).OH_dMhy2
                    Qhy1 = outH.mRing(i).OH_dQhy1
                    Qhy2 = outH.mRing(i).OH_dQhy2
                    Mhp1 = outH.mRing(i).OH_dMhp1
                    Mhp2 = outH.mRing(i).OH_dMhp2
                    Qhp1 = outH.mRing(i).OH_dQhp1
                    Qhp2 = outH.mRing(i).OH_dQhp2
                    bDelta_Mh = 0
                    bDelta_Qh = 0
                    bDelta_Mhy1 = 0
                    bDelta_Mhy2 = 0
                    bDelta_Qhy1 = 0
                    bDelta_Qhy2 = 0
                    bDelta_Mhp1 = 0
                    bDelta_Mhp2 = 0
                    bDelta_Qhp1 = 0
                    bDelta_Qhp2 = 0
                End If


                ' The header block supplies eight rows, so each ring past the eighth adds one,
                ' which keeps a single spare row below the last ring. For example, a block
                ' starting at row 10 with 10 rings grows RowCount to 20 and then 21, puts rings 9
                ' and 10 on rows 18 and 19, and leaves row 20 spare.
                If i > 8 Then .RowCount = .RowCount + 1

                kdgv = kdgv + 1
                With .Rows(kdgv).Cells(8)
                    .Value = outH.mRing(i).sRingNo
                    ' The ring number cell is always shaded light blue.
                    .Style.BackColor = Color.FromArgb(192, 192, 255)
                End With
                ' Only the exact string "OK" counts as passing; every other verdict is displayed
                ' as "NG" on red.
                If outH.mRing(i).sHantei = "OK" Then
                    .Rows(kdgv).Cells(9).Value = outH.mRing(i).sHantei
                    .Rows(kdgv).Cells(9).Style.BackColor = Color.FromArgb(192, 255, 192)
                Else
                    .Rows(kdgv).Cells(9).Value = "NG"
                    .Rows(kdgv).Cells(9).Style.BackColor = Color.FromArgb(255, 192, 192)
                End If
                With outH.mRing(i)
                    ' When both flags are true, the last character of sDSizeNSF is replaced with
                    ' "Φ", so an 8-character value keeps its first 7 characters. An empty
                    ' sDSizeNSF would make Remove throw ArgumentOutOfRangeException.
                    If mMuhokyou.fSetMuhokyou And .fFusaiyou Then
                        IdouDan = .sDSizeNSF
                        IdouDan = IdouDan.Remove(IdouDan.Length - 1, 1)
                        IdouDan = IdouDan & "Φ"
                    Else
                        IdouDan = .sDSizeNSF
                    End If
                End With
                .Rows(kdgv).Cells(10).Value = IdouDan
                ' Lh and E are scaled by 1000 for display; F_w, dlHole and nsDan are written as
                ' stored.
                .Rows(kdgv).Cells(11).Value = outH.mRing(i).Lh * 1000
                .Rows(kdgv).Cells(12).Value = outH.mRing(i).E * 1000
                .Rows(kdgv).Cells(13).Value = outH.mRing(i).F_w
                .Rows(kdgv).Cells(14).Value = outH.mRing(i).dlHole
                .Rows(kdgv).Cells(15).Value = outH.mRing(i).nsDan
                ' A "-" J13 verdict dashes its three capacity cells. Otherwise OE_Mhl, OE_Mhfl and
                ' OE_Qhl are shown multiplied by 1000 with one decimal.
                If outH.mRing(i).J13_L_NG = "-" Then
                    .Rows(kdgv).Cells(16).Value = "-"
                    .Rows(kdgv).Cells(17).Value = "-"
                    .Rows(kdgv).Cells(18).Value = "-"
                Else
                    .Rows(kdgv).Cells(16).Value = Format(outH.mRing(i).OE_Mhl * 1000, "0.0")
                    .Rows(kdgv).Cells(17).Value = Format(outH.mRing(i).OE_Mhfl * 1000, "0.0")
                    .Rows(kdgv).Cells(18).Value = Format(outH.mRing(i).OE_Qhl * 1000, "0.0")
                End If

                ' Displayed stresses use the same ×1000, one-decimal format; the ★ appears only
                ' when the flag chosen above is 1.
                If bDelta_Mh = 1 Then
                    .Rows(kdgv).Cells(19).Value = "★" & Format(Mh * 1000, "0.0")
                Else
                    .Rows(kdgv).Cells(19).Value = Format(Mh * 1000, "0.0")
                End If

                If bDelta_Qh = 1 Then
                    .Rows(kdgv).Cells(20).Value = "★" & Format(Qh * 1000, "0.0")
                Else
                    .Rows(kdgv).Cells(20).Value = Format(Qh * 1000, "0.0")
                End If

                ' These values go through CStr, so they use the default number formatting rather
                ' than "0.0".
                .Rows(kdgv).Cells(21).Value = CStr(outH.mRing(i).dLMKT)
                .Rows(kdgv).Cells(22).Value = CStr(outH.mRing(i).dLQKT)

                .Rows(kdgv).Cells(23).Value = outH.mRing(i).J13_L_NG
                With .Rows(kdgv).Cells(23)
                    ' This coloring is shared by every verdict column: "OK" is green, "-" is
                    ' transparent and anything else is red, so new verdict strings would show red.
                    Select Case .Value
                        Case "OK"
                            .Style.BackColor = Color.FromArgb(192, 255, 192)
                        Case "-"
                            .Style.BackColor = Color.Transparent
                        Case Else
                            .Style.BackColor = Color.FromArgb(255, 192, 192)
                    End Select
                End With

                If outH.mRing(i).J14_S_NG = "-" Then
                    .Rows(kdgv).Cells(24).Value = "-"
                    .Rows(kdgv).Cells(25).Value = "-"
                    .Rows(kdgv).Cells(26).Value = "-"
                Else
                    .Rows(kdgv).Cells(24).Value = Format(outH.mRing(i).OE_Mhy * 1000, "0.0")
                    .Rows(kdgv).Cells(25).Value = Format(outH.mRing(i).OE_Mhfy * 1000, "0.0")
                    .Rows(kdgv).Cells(26).Value = Format(outH.mRing(i).OE_Qhy * 1000, "0.0")
                End If

                ' The y-stress columns 27–32 are filled only for indexSyubetu 0 with joint codes
                ' 0–11; all other members get dashes there.
                If outH.inH.indexSyubetu = 0 Then
                    Select Case outH.inH.nSetugou
                        Case 0 To 11
                            If bDelta_Mhy1 = 1 Then
                                .Rows(kdgv).Cells(27).Value = "★" & Format(Mhy1 * 1000, "0.0")
                            Else
                                .Rows(kdgv).Cells(27).Value = Format(Mhy1 * 1000, "0.0")
                            End If

                            If bDelta_Qhy1 = 1 Then
                                .Rows(kdgv).Cells(28).Value = "★" & Format(Qhy1 * 1000, "0.0")
                            Else
                                .Rows(kdgv).Cells(28).Value = Format(Qhy1 * 1000, "0.0")
                            End If

                            If bDelta_Mhy2 = 1 Then
                                .Rows(kdgv).Cells(29).Value = "★" & Format(Mhy2 * 1000, "0.0")
                            Else
                                .Rows(kdgv).Cells(29).Value = Format(Mhy2 * 1000, "0.0")
                            End If

                            If bDelta_Qhy2 = 1 Then
                                .Rows(kdgv).Cells(30).Value = "★" & Format(Qhy2 * 1000, "0.0")
                            Else
                                .Rows(kdgv).Cells(30).Value = Format(Qhy2 * 1000, "0.0")
                            End If

                            ' Columns 31 and 32 show the larger of dSMKT1/dSMKT2 and of
                            ' dSQKT1/dSQKT2 respectively.
                            If outH.mRing(i).dSMKT1 > outH.mRing(i).dSMKT2 Then .Rows(kdgv).Cells(31).Value = outH.mRing(i).dSMKT1 Else .Rows(kdgv).Cells(31).Value = outH.mRing(i).dSMKT2
                            If outH.mRing(i).dSQKT1 > outH.mRing(i).dSQKT2 Then .Rows(kdgv).Cells(32).Value = outH.mRing(i).dSQKT1 Else .Rows(kdgv).Cells(32).Value = outH.mRing(i).dSQKT2
                        Case Else
                            .Rows(kdgv).Cells(27).Value = "-"
                            .Rows(kdgv).Cells(28).Value = "-"
                            .Rows(kdgv).Cells(29).Value = "-"
                            .Rows(kdgv).Cells(30).Value = "-"
                            .Rows(kdgv).Cells(31).Value = "-"
                            .Rows(kdgv).Cells(32).Value = "-"
                    End Select
                Else
                    .Rows(kdgv).Cells(27).Value = "-"
                    .Rows(kdgv).Cells(28).Value = "-"
                    .Rows(kdgv).Cells(29).Value = "-"
                    .Rows(kdgv).Cells(30).Value = "-"
                    .Rows(kdgv).Cells(31).Value = "-"
                    .Rows(kdgv).Cells(32).Value = "-"
                End If

                .Rows(kdgv).Cells(33).Value = outH.mRing(i).J14_S_NG
                With .Rows(kdgv).Cells(33)
                    Select Case .Value
                        Case "OK"
                            .Style.BackColor = Color.FromArgb(192, 255, 192)
                        Case "-"
                            .Style.BackColor = Color.Transparent
                        Case Else
                            .Style.BackColor = Color.FromArgb(255, 192, 192)
                    End Select
                End With

                '上端算定
                If outH.mRing(i).J15_U_NG = "-" Then
                    ' J15 follows the same dash rule as J13 and J14, here for the p-suffixed
                    ' capacities.
                    .Rows(kdgv).Cells(34).Value = "-"
                    .Rows(kdgv).Cells(35).Value = "-"
                    .Rows(kdgv).Cells(36).Value = "-"
                Else
                    .Rows(kdgv).Cells(34).Value = Format(outH.mRing(i).OE_Mhp * 1000, "0.0")
                    .Rows(kdgv).Cells(35).Value = Format(outH.mRing(i).OE_Mhfp * 1000, "0.0")
                    .Rows(kdgv).Cells(36).Value = Format(outH.mRing(i).OE_Qhp * 1000, "0.0")
                End If


                ' The p-stress columns 37–42 add one condition to the y-stress rule:
                ' mTeki.nchkNoMp must also be 0.
                If outH.inH.indexSyubetu = 0 Then
                    If mTeki.nchkNoMp = 0 Then
                        Select Case outH.inH.nSetugou
                            Case 0 To 11
                                If bDelta_Mhp1 = 1 Then
                                    .Rows(kdgv).Cells(37).Value = "★" & Format(Mhp1 * 1000, "0.0")
                                Else
                                    .Rows(kdgv).Cells(37).Value = Format(Mhp1 * 1000, "0.0")
                                End If

                                If bDelta_Qhp1 = 1 Then
                                    .Rows(kdgv).Cells(38).Value = "★" & Format(Qhp1 * 1000, "0.0")
                                Else
                                    .Rows(kdgv).Cells(38).Value = Format(Qhp1 * 1000, "0.0")
                                End If

                                If bDelta_Mhp2 = 1 Then
                                    .Rows(kdgv).Cells(39).Value = "★" & Format(Mhp2 * 1000, "0.0")
                                Else
                                    .Rows(kdgv).Cells(39).Value = Format(Mhp2 * 1000, "0.0")
                                End If

                                If bDelta_Qhp2 = 1 Then
                                    .Rows(kdgv).Cells(40).Value = "★" & Format(Qhp2 * 1000, "0.0")
                                Else
                                    .Rows(kdgv).Cells(40).Value = Format(Qhp2 * 1000, "0.0")
                                End If


                                ' As with the y-stresses, each cell takes the larger value of its
                                ' pair.
                                If outH.mRing(i).dEMKT1 > outH.mRing(i).dEMKT2 Then .Rows(kdgv).Cells(41).Value = outH.mRing(i).dEMKT1 Else .Rows(kdgv).Cells(41).Value = outH.mRing(i).dEMKT2
                                If outH.mRing(i).dEQKT1 > outH.mRing(i).dEQKT2 Then .Rows(kdgv).Cells(42).Value = outH.mRing(i).dEQKT1 Else .Rows(kdgv).Cells(42).Value = outH.mRing(i).dEQKT2
                            Case Else
                                .Rows(kdgv).Cells(37).Value = "-"
                                .Rows(kdgv).Cells(38).Value = "-"
                                .Rows(kdgv).Cells(39).Value = "-"
                                .Rows(kdgv).Cells(40).Value = "-"
                                .Rows(kdgv).Cells(41).Value = "-"
                                .Rows(kdgv).Cells(42).Value = "-"
                        End Select
                    Else
                        .Rows(kdgv).Cells(37).Value = "-"
                        .Rows(kdgv).Cells(38).Value = "-"
                        .Rows(kdgv).Cells(39).Value = "-"
                        .Rows(kdgv).Cells(40).Value = "-"
                        .Rows(kdgv).Cells(41).Value = "-"
                        .Rows(kdgv).Cells(42).Value = "-"
                    End If
                Else
                    .Rows(kdgv).Cells(37).Value = "-"
                    .Rows(kdgv).Cells(38).Value = "-"
                    .Rows(kdgv).Cells(39).Value = "-"
                    .Rows(kdgv).Cells(40).Value = "-"
                    .Rows(kdgv).Cells(41).Value = "-"
                    .Rows(kdgv).Cells(42).Value = "-"
                End If

                .Rows(kdgv).Cells(43).Value = outH.mRing(i).J15_U_NG
                With .Rows(kdgv).Cells(43)
                    Select Case .Value
                        Case "OK"
                            .Style.BackColor = Color.FromArgb(192, 255, 192)
                        Case "-"
                            .Style.BackColor = Color.Transparent
                        Case Else
                            .Style.BackColor = Color.FromArgb(255, 192, 192)
                    End Select
                End With

                'check
                With .Rows(kdgv).Cells(44)
                    ' Columns 44–56 hold the remaining verdicts J01–J12 and J16 in that order,
                    ' with the shared coloring. J13–J15 were already placed with their stress
                    ' groups.
                    .Value = outH.mRing(i).J01_DD_NG
                    Select Case .Value
                        Case "OK"
                            .Style.BackColor = Color.FromArgb(192, 255, 192)
                        Case "-"
                            .Style.BackColor = Color.Transparent
                        Case Else
                            .Style.BackColor = Color.FromArgb(255, 192, 192)
                    End Select
                End With

                'check
                With .Rows(kdgv).Cells(45)
                    .Value = outH.mRing(i).J02_HFT_NG
                    Select Case .Value
                        Case "OK"
                            .Style.BackColor = Color.FromArgb(192, 255, 192)
                        Case "-"
                            .Style.BackColor = Color.Transparent
                        Case Else
                            .Style.BackColor = Color.FromArgb(255, 192, 192)
                    End Select
                End With

                'check
                With .Rows(kdgv).Cells(46)
                    .Value = outH.mRing(i).J03_RA_NG
                    Select Case .Value
                        Case "OK"
                            .Style.BackColor = Color.FromArgb(192, 255, 192)
                        Case "-"
                            .Style.BackColor = Color.Transparent
                        Case Else
                            .Style.BackColor = Color.FromArgb(255, 192, 192)
                    End Select
                End With

                'check
                With .Rows(kdgv).Cells(47)
                    .Value = outH.mRing(i).J04_H_NG
                    Select Case .Value
                        Case "OK"
                            .Style.BackColor = Color.FromArgb(192, 255, 192)
                        Case "-"
                            .Style.BackColor = Color.Transparent
                        Case Else
                            .Style.BackColor = Color.FromArgb(255, 192, 192)
                    End Select
                End With

                'check
                With .Rows(kdgv).Cells(48)
                    .Value = outH.mRing(i).J05_RT_NG
                    Select Case .Value
                        Case "OK"
                            .Style.BackColor = Color.FromArgb(192, 255, 192)
                        Case "-"
                            .Style.BackColor = Color.Transparent
                        Case Else
                            .Style.BackColor = Color.FromArgb(255, 192, 192)
                    End Select
                End With

                'check
                With .Rows(kdgv).Cells(49)
                    .Value = outH.mRing(i).J06_E_NG
                    Select Case .Value
                        Case "OK"
                            .Style.BackColor = Color.FromArgb(192, 255, 192)
                        Case "-"
                            .Style.BackColor = Color.Transparent
                        Case Else
                            .Style.BackColor = Color.FromArgb(255, 192, 192)
                    End Select
                End With

                'check
                With .Rows(kdgv).Cells(50)
                    .Value = outH.mRing(i).J07_LH_NG
                    Select Case .Value
                        Case "OK"
                            .Style.BackColor = Color.FromArgb(192, 255, 192)
                        Case "-"
                            .Style.BackColor = Color.Transparent
                        Case Else
                            .Style.BackColor = Color.FromArgb(255, 192, 192)
                    End Select
                End With

                'check
                With .Rows(kdgv).Cells(51)
                    .Value = outH.mRing(i).J08_LHK_NG
                    Select Case .Value
                        Case "OK"
                            .Style.BackColor = Color.FromArgb(192, 255, 192)
                        Case "-"
                            .Style.BackColor = Color.Transparent
                        Case Else
                            .Style.BackColor = Color.FromArgb(255, 192, 192)
                    End Select
                End With

                'check
                With .Rows(kdgv).Cells(52)
                    .Value = outH.mRing(i).J09_P_NG
                    Select Case .Value
                        Case "OK"
                            .Style.BackColor = Color.FromArgb(192, 255, 192)
                        Case "-"
                            .Style.BackColor = Color.Transparent
                        Case Else
                            .Style.BackColor = Color.FromArgb(255, 192, 192)
                    End Select
                End With

                'check
                With .Rows(kdgv).Cells(53)
                    .Value = outH.mRing(i).J10_PP_NG
                    Select Case .Value
                        Case "OK"
                            .Style.BackColor = Color.FromArgb(192, 255, 192)
                        Case "-"
                            .Style.BackColor = Color.Transparent
                        Case Else
                            .Style.BackColor = Color.FromArgb(255, 192, 192)
                    End Select
                    .Value = outH.mRing(i).J10_PP_NG
                End With

                'check
                With .Rows(kdgv).Cells(54)
                    .Value = outH.mRing(i).J11_JJ_NG
                    Select Case .Value
                        Case "OK"
                            .Style.BackColor = Color.FromArgb(192, 255, 192)
                        Case "-"
                            .Style.BackColor = Color.Transparent
                        Case Else
                            .Style.BackColor = Color.FromArgb(255, 192, 192)
                    End Select
                End With

                'check
                With .Rows(kdgv).Cells(55)
                    .Value = outH.mRing(i).J12_N_NG
                    Select Case .Value
                        Case "OK"
                            .Style.BackColor = Color.FromArgb(192, 255, 192)
                        Case "-"
                            .Style.BackColor = Color.Transparent
                        Case Else
                            .Style.BackColor = Color.FromArgb(255, 192, 192)
                    End Select
                End With

                'check
                With .Rows(kdgv).Cells(56)
                    .Value = outH.mRing(i).J16_NA_NG
                    Select Case .Value
                        Case "OK"
                            .Style.BackColor = Color.FromArgb(192, 255, 192)
                        Case "-"
                            .Style.BackColor = Color.Transparent
                        Case Else
                            .Style.BackColor = Color.FromArgb(255, 192, 192)
                    End Select
                End With

                ' fIdouJudge selects which offsets show: 0 shows none, 1 only X, 2 only Y and 3
                ' both. A selected offset of exactly 0 still shows "-". There is no Case Else, so
                ' any other value keeps the strings set for the previous ring.
                Select Case outH.mRing(i).fIdouJudge
                    Case 0
                        IdouX = "-"
                        IdouY = "-"
                    Case 1
                        If outH.mRing(i).dIdouX <> 0 Then IdouX = outH.mRing(i).dIdouX Else IdouX = "-"
                        IdouY = "-"
                    Case 2
                        IdouX = "-"
                        If outH.mRing(i).dIdouY <> 0 Then IdouY = outH.mRing(i).dIdouY Else IdouY = "-"
                    Case 3
                        If outH.mRing(i).dIdouX <> 0 Then IdouX = outH.mRing(i).dIdouX Else IdouX = "-"
                        If outH.mRing(i).dIdouY <> 0 Then IdouY = outH.mRing(i).dIdouY Else IdouY = "-"
                End Select


                ' The _S offsets follow the same rule, driven by fIdouJudge_S and the dIdou*_S
                ' values.
                Select Case outH.mRing(i).fIdouJudge_S
                    Case 0
                        IdouX_S = "-"
                        IdouY_S = "-"
                    Case 1
                        If outH.mRing(i).dIdouX_S <> 0 Then IdouX_S = outH.mRing(i).dIdouX_S Else IdouX_S = "-"
                        IdouY_S = "-"
                    Case 2
                        IdouX_S = "-"
                        If outH.mRing(i).dIdouY_S <> 0 Then IdouY_S = outH.mRing(i).dIdouY_S Else IdouY_S = "-"
                    Case 3
                        If outH.mRing(i).dIdouX_S <> 0 Then IdouX_S = outH.mRing(i).dIdouX_S Else IdouX_S = "-"
                        If outH.mRing(i).dIdouY_S <> 0 Then IdouY_S = outH.mRing(i).dIdouY_S Else IdouY_S = "-"
                End Select

                ' IdouDan is reused here and now holds nsDan rather than the bar-size text written
                ' to column 10. Columns 61 and 62 therefore repeat columns 14 and 15 as strings.
                IdouHole = outH.mRing(i).dlHole
                IdouDan = outH.mRing(i).nsDan
                .Rows(kdgv).Cells(57).Value = IdouX
                .Rows(kdgv).Cells(58).Value = IdouY
                .Rows(kdgv).Cells(59).Value = IdouX_S
                .Rows(kdgv).Cells(60).Value = IdouY_S
                .Rows(kdgv).Cells(61).Value = IdouHole
                .Rows(kdgv).Cells(62).Value = IdouDan
            Next i

            ' If the rings ran past the header block, bdgv moves to the last ring row. For
            ' example, a block at row 10 with 10 rings ends at row 19 instead of 17.
            If bdgv < kdgv Then bdgv = kdgv

            ' The counter is incremented before the array is resized to it, so the new entry lands
            ' at index nBLine, and Preserve keeps the earlier entries.
            mBL.nBLine = mBL.nBLine + 1
            ReDim Preserve mBL.mBline(mBL.nBLine)
            mBL.mBline(mBL.nBLine) = bdgv

        End With


    End Sub
End Module
