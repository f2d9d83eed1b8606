' The beam list of frmMain and the beam check: the beam dialog frmInpHari with dlgSizeH, its 検討,
' the ring detail, the result list and the capacity sheet, each reached through its menu or button.
Public Class BeamTests
    Inherits ProgramTests

    ' A section as dlgSizeH offers it: tab 1 外法一定H or 2 JISサイズH, the series and the item.
    Private Shared Sub Pick_Size(m As Modal, tab As Integer, series As String, item As String)
        m.Add(Of dlgSizeH)(Sub(s)
                               s.tabSizeType.SelectedIndex = tab
                               Dim cmb As ComboBox = If(tab = 1, s.cmbSotoSerise, s.cmbJISSerise)
                               For i As Integer = 0 To cmb.Items.Count - 1
                                   If cmb.Items(i).ToString() = series Then cmb.SelectedIndex = i
                               Next
                               If tab = 1 Then s.lstSotoSize.SelectedItem = item Else s.lstJISSize.SelectedItem = item
                               s.OK_Button.PerformClick()
                           End Sub)
    End Sub

    ' 梁の追加 from the 編集 menu: sign, centre section through 選択 (dlgSizeH) and Fw (unless no
    ' series: the new beam's own), the rings as a user enters them (リング追加, then No., 孔径 and
    ' Lh' typed into the new row), 検討, OK. The scope dialog comes first for the first beam.
    Private Shared Sub Add_Beam(f As frmMain, sign As String, tab As Integer, series As String, item As String,
                                fw As String, rings As String()())
        Using m As New Modal
            If nHari = 0 Then m.Add(Of dlgTekiyou)(Sub(d) d.OK_Button.PerformClick())
            m.Add(Of frmInpHari)(Sub(d)
                                     d.txtFL.Text = "3"
                                     d.txtSign.Text = sign
                                     If series IsNot Nothing Then
                                         Pick_Size(m, tab, series, item)
                                         d.btnSelM.PerformClick()
                                         d.cmbMFw.SelectedItem = fw
                                     End If
                                     For Each r In rings
                                         d.btnAddRing.PerformClick()
                                         With d.dgvRing.Rows(d.dgvRing.RowCount - 1)
                                             .Cells(0).Value = r(0)
                                             .Cells(1).Value = r(1)
                                             .Cells(3).Value = r(2)
                                         End With
                                     Next
                                     d.btnConsider.PerformClick()
                                     d.OK_Button.PerformClick()
                                 End Sub)
            f.tsmHariAdd.PerformClick()
        End Using
    End Sub

    Private Shared Sub Add_Two_Beams(f As frmMain)
        Add_Beam(f, "G1", 0, Nothing, Nothing, Nothing, {({"R1", "150", "1500"}), ({"R2", "200", "3000"})})
        Add_Beam(f, "G2", 1, "外法H-600×200", "600x200x12x19", "355", {({"R3", "150", "2000"}), ({"R4", "200", "4000"})})
    End Sub

    Private Shared Function Column(g As DataGridView, c As Integer) As String()
        Dim a As New List(Of String)
        For Each r As DataGridViewRow In g.Rows
            a.Add(CStr(r.Cells(c).Value))
        Next
        Return a.ToArray()
    End Function

    <Fact>
    Public Sub Beams_are_added_copied_moved_and_deleted_through_the_menus()
        Dim f = Start()
        Add_Two_Beams(f)
        f.dgvHari.CurrentCell = f.dgvHari(2, 0)               ' click on G1
        f.tsbHariCopy.PerformClick()                          ' 複写: the copy follows its source
        Assert.Equal({"G1", "G1", "G2"}, Column(f.dgvHari, 2))
        Assert.Equal(2S, nowHari)
        Assert.NotSame(mHari(1).mRing, mHari(2).mRing)
        f.tsmHariCopyM.PerformClick()                         ' 最後尾へ複写
        Assert.Equal({"G1", "G1", "G2", "G1"}, Column(f.dgvHari, 2))
        Assert.NotSame(mHari(2).mRing, mHari(4).mRing)

        mHari(4).inH.sSign = "G4"
        f.tsmMoveTop.PerformClick()
        Assert.Equal({"G4", "G1", "G1", "G2"}, Column(f.dgvHari, 2))
        f.tsbDown.PerformClick()
        Assert.Equal({"G1", "G4", "G1", "G2"}, Column(f.dgvHari, 2))
        f.tsmMoveLast.PerformClick()
        f.tsbUp.PerformClick()
        Assert.Equal({"G1", "G1", "G4", "G2"}, Column(f.dgvHari, 2))

        ' 削除 asks first: Cancel keeps the beam, OK removes it and selects the next one.
        Dim asked As New List(Of String)
        Using m As New Modal
            m.AddMsg(AddressOf asked.Add, "Cancel")
            f.tsbHariDelete.PerformClick()
        End Using
        Assert.Equal(4S, nHari)
        Using m As New Modal
            m.AddMsg(AddressOf asked.Add)
            f.tsbHariDelete.PerformClick()
        End Using
        Assert.Equal({"[G4] を削除します。", "[G4] を削除します。"}, asked.ToArray())
        Assert.Equal({"G1", "G1", "G2"}, Column(f.dgvHari, 2))
        Assert.Equal("G2", mHari(nowHari).inH.sSign)

        ' With no row selected, 複写 and 削除 on the toolbar change nothing; the row then selected
        ' is the one asked for.
        f.dgvHari.ClearSelection()
        f.tsbHariCopy.PerformClick()
        Assert.Equal({"G1", "G1", "G2"}, Column(f.dgvHari, 2))
        Using m As New Modal
            m.AddMsg(AddressOf asked.Add)
            f.tsbHariDelete.PerformClick()
            f.dgvHari.CurrentCell = f.dgvHari(2, 1)
            f.tsbHariDelete.PerformClick()
        End Using
        Assert.Equal({"G1", "G2"}, Column(f.dgvHari, 2))

        ' A cancelled 追加 leaves 削除 on the selected beam.
        mHari(1).inH.sSign = "G0"
        f.dgvHari.CurrentCell = f.dgvHari(2, 0)
        Using m As New Modal
            m.Add(Of frmInpHari)(Sub(d) d.Cancel_Button.PerformClick())
            f.tsmHariAdd.PerformClick()
        End Using
        Using m As New Modal
            m.AddMsg(AddressOf asked.Add)
            f.tsmHariDelete.PerformClick()
        End Using
        Assert.Equal("[G0] を削除します。", asked.Last())
        Assert.Equal({"G2"}, Column(f.dgvHari, 2))
    End Sub

    <Fact>
    Public Sub Beams_entered_in_the_beam_dialog_get_their_verdicts_in_the_list_the_results_and_the_capacity_sheet()
        Dim f = Start()
        Add_Two_Beams(f)
        ' A new beam as it opens: 400x200x8x13 (JIS, fillet 13), Fw 325, 8400 span, both ends fixed
        ' to columns (code 0). The 150 ring fits; the 200 ring's outer 350 + 2 x 13 exceeds the clear
        ' web 374 (RA_NG) and its edge at E 200 - 175 - 13 = 12 lies in the 13 flange (E_NG).
        With mHari(1)
            Assert.Equal({"H-400x200x8x13", "13", "剛[柱]-剛[柱]", "W2"}, {.inH.sMHariSize, .inH.sMFillet, .inH.sSetugou, .inH.sYouin})
            Assert.Equal(325.0, .inH.MFw)
            Assert.Equal(8.4, .iL0)
            Assert.Equal(42.31, .w)
            Assert.Equal(42.31, .inH.dW2, 2)
            Assert.Equal({"R1", "150N", "OK"}, {.mRing(1).sRingNo, .mRing(1).sDSizeNSF, .mRing(1).sHantei})
            Assert.Equal({"R2", "200N", "RA_NG E_NG"}, {.mRing(2).sRingNo, .mRing(2).sDSizeNSF, .mRing(2).sHantei})
            Assert.Equal("NG", .sAllHantei)
        End With
        ' 外法 600x200x12x19 (fillet from tw: 12), Fw 355: both rings fit, W2 governs.
        With mHari(2)
            Assert.Equal({"H-600x200x12x19", "12", "W2"}, {.inH.sMHariSize, .inH.sMFillet, .inH.sYouin})
            Assert.Equal(355.0, .inH.MFw)
            Assert.Equal(109.89, .w)
            Assert.Equal("OK", .sAllHantei)
        End With
        ' A 450 hole in a deep beam: ring 450N, judged by the rules.
        Add_Beam(f, "G3", 2, "H-900×300", "900x300x16x28|18", "325", {({"R5", "450", "3000"})})
        Assert.Equal({"R5", "450N", "OK"}, {mHari(3).mRing(1).sRingNo, mHari(3).mRing(1).sDSizeNSF, mHari(3).mRing(1).sHantei})
        ' The list shows the beams; the ring grid those of the selected (last added) one.
        Assert.Equal({"G1", "G2", "G3"}, Column(f.dgvHari, 2))
        Assert.Equal("42.31", CStr(f.dgvHari.Rows(0).Cells(7).Value))
        Assert.Equal({"R5"}, Column(f.dgvHRing, 0))

        ' 結果一覧: every ring with its verdict.
        Dim results As New List(Of String)
        Using m As New Modal
            m.Add(Of frmCheck)(Sub(c)
                                   For Each col As DataGridViewColumn In c.dgvCheckEx.Columns
                                       If col.HeaderText <> "リングNo." Then Continue For
                                       For Each r As DataGridViewRow In c.dgvCheckEx.Rows
                                           If CStr(r.Cells(col.Index).Value) <> "" Then results.Add(r.Cells(col.Index).Value & " " & r.Cells(col.Index + 1).Value)
                                       Next
                                   Next
                                   c.Close()
                               End Sub)
            f.tsmKekka.PerformClick()
        End Using
        Assert.Equal({"R1 OK", "R2 NG", "R3 OK", "R4 OK", "R5 OK"}, results.ToArray())

        ' 容量計算書 of G1 shows the first zone the zone list shows.
        f.dgvHari.CurrentCell = f.dgvHari(0, 0)
        f.cmbKentou.SelectedIndex = 1                         ' 設置可否ゾーンによる確認
        Dim zone = {CStr(f.dgvZone.Rows(0).Cells(0).Value), CStr(f.dgvZone.Rows(0).Cells(1).Value), CStr(f.dgvZone.Rows(0).Cells(2).Value)}
        Dim sheet As New Dictionary(Of String, String)
        Using m As New Modal
            m.Add(Of frmCalcSheet)(Sub(c)
                                       For Each r As DataGridViewRow In c.dgvSheet.Rows
                                           sheet(CStr(r.Cells(0).Value)) = CStr(r.Cells(1).Value)
                                       Next
                                       c.Close()
                                   End Sub)
            f.tsbCalc.PerformClick()
        End Using
        Assert.Equal("100N", zone(0))
        Assert.Equal(zone, {sheet("リングサイズ"), sheet("Lh 範囲 [mm]"), sheet("E 範囲 [mm]")})
        Assert.Equal({"可", "H-400x200x8x13"}, {sheet("判定"), sheet("梁サイズ")})
    End Sub

    ' With the hidden option on, the beam dialog offers a ring strength of its own (手動, dlgOption)
    ' and the ring detail (frmShowRing) stresses of its own (個別応力, dlgInpStress).
    <Fact>
    Public Sub With_the_hidden_option_a_rings_strength_and_stresses_entered_are_checked_with()
        Dim f = Start()
        Add_Two_Beams(f)
        mKankyou.nOptionON = 1
        f.dgvHari.CurrentCell = f.dgvHari(0, 0)
        Dim asked As New List(Of String)
        Using m As New Modal
            m.Add(Of frmInpHari)(Sub(d)
                                     m.Add(Of dlgOption)(Sub(o)
                                                             o.rbtRingN_F3.Checked = True     ' 385
                                                             o.OK_Button.PerformClick()
                                                         End Sub)
                                     ' The 手動 button cell of ring R1.
                                     GetType(frmInpHari).GetMethod("dgvRing_CellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                                         .Invoke(d, New Object() {d.dgvRing, New DataGridViewCellEventArgs(6, 0)})
                                     Assert.Equal("*", CStr(d.dgvRing.Rows(0).Cells(6).Value))
                                     m.Add(Of frmShowRing)(Sub(r)
                                                               Assert.Equal("R1", r.clstRingNo.Text)
                                                               m.Add(Of dlgInpStress)(Sub(s)
                                                                                          s.txtQhl.Text = "abc"
                                                                                          m.AddMsg(AddressOf asked.Add)
                                                                                          s.OK_Button.PerformClick()
                                                                                          s.txtMhl.Text = "300"
                                                                                          s.txtQhl.Text = "100"
                                                                                          s.OK_Button.PerformClick()
                                                                                      End Sub)
                                                               r.btnInpStress.PerformClick()
                                                               r.OK_Button.PerformClick()
                                                           End Sub)
                                     d.btnRingDetail.PerformClick()
                                     d.OK_Button.PerformClick()
                                 End Sub)
            f.tsbHariEdit.PerformClick()
        End Using
        Assert.Equal({"応力には数値を入力してください。"}, asked.ToArray())
        With mHari(1).mRing(1)
            Assert.Equal({3S, 1S}, {.n_OpN, .nInpStress})
            Assert.Equal({385.0, 0.3, 0.1}, {.F_OpN, .inpMhl, .inpQhl})
            ' 300 kN·m exceeds the long-term capacity of the ring.
            Assert.Contains("L_NG", .sHantei)
        End With
    End Sub

    ' A beam opened in frmInpHari shows its joint code in the combos, and reads the same code back.
    <Fact>
    Public Sub Every_joint_code_comes_back_from_the_combos_it_is_shown_with()
        Dim f = Start()
        Add_Beam(f, "G1", 2, "H-400×200", "400x200x8x13|13", "325", {({"R1", "150", "1500"})})
        Dim reopen = Function(syubetu As Short, n As Short) As String()
                         mHari(1).inH.indexSyubetu = syubetu
                         mHari(1).inH.nSetugou = n
                         mHari(1).inH.nchkW5 = 1
                         Dim r As String() = Nothing
                         Using m As New Modal
                             m.Add(Of frmInpHari)(Sub(d)
                                                      r = {d.cmbSyubetu.Text, d.cmbSetugou.Text, d.cmbLTan.Text, d.cmbRTan.Text}
                                                      d.OK_Button.PerformClick()
                                                  End Sub)
                             f.tsbHariEdit.PerformClick()
                         End Using
                         Assert.Equal(n, mHari(1).inH.nSetugou)
                         Assert.Equal(Get_sSetugou(n), mHari(1).inH.sSetugou)
                         Return r
                     End Function
        ' 大梁: codes 0-15, four joints with their ends [柱]/[梁] as the joint text names them.
        Dim joint = {"剛-剛", "剛-ピン", "ピン-剛", "ピン-ピン"}
        For n As Short = 0 To 15
            Dim r = reopen(0, n)
            Dim ends = Get_sSetugou(n).Split("-"c)
            Assert.Equal({"大梁", joint(n \ 4)}, {r(0), r(1)})
            Assert.EndsWith(r(2), ends(0))
            Assert.EndsWith(r(3), ends(1))
            ' W5 (checked at each opening, as KAP beams come in) stays with a fixed end; ピン-ピン drops it.
            Assert.Equal(If(n < 12, 1S, 0S), mHari(1).inH.nchkW5)
            If n >= 12 Then Assert.Equal({"W3", "17.56"}, {mHari(1).inH.sYouin, CStr(mHari(1).w)})
        Next
        ' 小梁: codes 0-15 as for 大梁.
        For n As Short = 0 To 15
            Assert.Equal({"小梁", joint(n \ 4)}, reopen(1, n).Take(2).ToArray())
        Next
        ' 小梁 ピン-剛 (8) and 剛-ピン (4) with the pin end put on a column in its combo: 9 and 5.
        For Each c As Short() In {New Short() {8, 9}, New Short() {4, 5}}
            mHari(1).inH.nSetugou = c(0)
            Using m As New Modal
                m.Add(Of frmInpHari)(Sub(d)
                                         If c(0) = 8 Then d.cmbLTan.SelectedIndex = 1 Else d.cmbRTan.SelectedIndex = 1
                                         d.OK_Button.PerformClick()
                                     End Sub)
                f.tsbHariEdit.PerformClick()
            End Using
            Assert.Equal(c(1), mHari(1).inH.nSetugou)
        Next
        ' 片持ち: 16/17 supported on the left, 18/19 on the right.
        For n As Short = 16 To 19
            Dim r = reopen(2, n)
            Assert.Equal({"片持ち梁", If(n < 18, "片持ち（左支持）", "片持ち（右支持）")}, {r(0), r(1)})
            Assert.Equal(If(n Mod 2 = 0, "[柱]", "[梁]"), If(n < 18, r(2), r(3)))
        Next
    End Sub

    ' A hybrid beam whose left end (BH-600x200x19x17, 1000 long) has a thicker web than its centre:
    ' the end, taken with its own web, is the stronger section for W3, the 350S zone and the ring.
    <Fact>
    Public Sub A_hybrid_beams_end_section_is_taken_with_its_own_web()
        Dim f = Start_With("R1,1,2F,G1,H-600x200x11x17,1,8000,800,150,300")
        Using m As New Modal
            m.Add(Of frmInpHari)(Sub(d)
                                     d.chkHybrid.Checked = True
                                     d.chkLTan.Checked = True
                                     m.Add(Of dlgSizeH)(Sub(s)
                                                            s.tabSizeType.SelectedIndex = 0
                                                            s.nudBLD_D.Value = 600
                                                            s.nudBLD_B.Value = 200
                                                            s.nudBLD_tw.Value = 19
                                                            s.nudBLD_tf.Value = 17
                                                            s.OK_Button.PerformClick()
                                                        End Sub)
                                     d.btnLSel.PerformClick()
                                     d.cmbLFw.SelectedItem = "325"
                                     d.cmbLFf.SelectedItem = "325"
                                     d.nudL5.Value = 1000
                                     d.OK_Button.PerformClick()
                                 End Sub)
            f.tsbHariEdit.PerformClick()
        End Using
        With mHari(1)
            Assert.Equal("BH-600x200x19x17", .inH.sLHariSize)
            Assert.Equal(488.17, .inH.dW3)
            Assert.Equal(0S, .mZone(16).nNG)
            Assert.Equal(0.7905, .mRing(1).OH_dMhy1)
        End With
    End Sub

    ' A cantilever supported on the right (2.7 m, W2 27.47 kN/m): a hole 1500 from the free end
    ' carries w·x²/2 = 30.9 kN·m, and the 100N zone reaches 2400.
    <Fact>
    Public Sub A_cantilever_supported_on_the_right_is_loaded_from_its_free_end()
        Dim f = Start_With("R1,1,2F,G1,H-300x150x6.5x9,6,3000,1500,100,150")
        Using m As New Modal
            m.Add(Of frmInpHari)(Sub(d)
                                     d.cmbSyubetu.SelectedIndex = 2            ' 片持ち梁
                                     d.cmbSetugou.SelectedIndex = 1            ' 片持ち（右支持）
                                     d.chkW1.Checked = False
                                     d.chkW3.Checked = False
                                     d.OK_Button.PerformClick()
                                 End Sub)
            f.tsbHariEdit.PerformClick()
        End Using
        With mHari(1)
            Assert.Equal({"18", "W2", "27.47"}, {CStr(.inH.nSetugou), .inH.sYouin, CStr(.w)})
            Assert.Equal(0.0309, .mRing(1).OH_dMhl)
            Assert.Equal(2.4, .mZone(1).dLh2)
        End With
    End Sub

End Class
