' The beam list of frmMain, the beam dialog frmInpHari and its check (Do_Kentou, Check_Ring,
' Calc_Zone), the ring detail, the result list and the capacity sheet. Each job test starts the
' main window as the program does and drives it through its menus; the modal windows that open on
' the way are answered by a Modal, in the order they come.
Public Class BeamTests

    ' Answers modal windows: each step waits for a visible form it accepts, then runs its action
    ' through BeginInvoke, so an action may itself open (and wait on) the next window. After 60 s
    ' every window but frmMain is closed, so a test fails instead of hanging.
    Private Class Modal
        Implements IDisposable
        Private ReadOnly steps As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
        Private WithEvents t As New Timer With {.Interval = 50}
        Private ReadOnly started As Date = Now
        Public TimedOut As Boolean
        ' The first exception of an action (an Assert in it, say); its windows are closed.
        Public Failed As Exception
        ' The windows answered, disposed at the end: a closed dialog left to the finalizer can
        ' take the test run down when the domain unloads (Mono).
        Private ReadOnly answered As New List(Of Form)

        Public Sub New()
            t.Start()
        End Sub

        Public Sub Add(Of T As Form)(a As Action(Of T))
            steps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
                          Function(f) TypeOf f Is T, Sub(f) a(DirectCast(f, T))))
        End Sub

        ' A MessageBox/MsgBox (Mono's MessageBoxForm): its text goes to a, then its button.
        Public Sub AddMsg(a As Action(Of String), Optional button As String = "OK")
            steps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
                          Function(f) Msg_Text(f) IsNot Nothing,
                          Sub(f)
                              a(Msg_Text(f))
                              For Each c As Control In f.Controls
                                  If TypeOf c Is Button AndAlso c.Text = button Then DirectCast(c, Button).PerformClick() : Return
                              Next
                              f.Close()
                          End Sub))
        End Sub

        Private Shared Function Msg_Text(f As Form) As String
            Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If fi Is Nothing Then Return Nothing
            Return CStr(fi.GetValue(f))
        End Function

        Private Sub t_Tick(sender As Object, e As EventArgs) Handles t.Tick
            Dim open As New List(Of Form)
            For Each f As Form In Application.OpenForms : open.Add(f) : Next
            If (Now - started).TotalSeconds > 60 Then
                TimedOut = True
                For Each f In open
                    If Not TypeOf f Is frmMain Then f.Close()
                Next
                Return
            End If
            If steps.Count = 0 Then Return
            Dim s = steps.Peek()
            For Each f In open
                If f.Visible AndAlso s.Key.Invoke(f) Then
                    steps.Dequeue()
                    If Not answered.Contains(f) Then answered.Add(f)
                    f.BeginInvoke(New MethodInvoker(Sub()
                                                        Try
                                                            s.Value.Invoke(f)
                                                        Catch ex As Exception
                                                            If Failed Is Nothing Then Failed = ex
                                                            For Each o In open
                                                                If Not TypeOf o Is frmMain Then o.Close()
                                                            Next
                                                        End Try
                                                    End Sub))
                    Return
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            t.Stop()
            t.Dispose()
            For Each f In answered
                If Not f.IsDisposed Then f.Dispose()
            Next
            If Failed IsNot Nothing Then System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failed).Throw()
            Assert.False(TimedOut, "a modal window was never answered")
            Assert.Equal(0, steps.Count)
        End Sub
    End Class

    ' The program's start as far as a test can run it. frmMain_Load reads the runner's own
    ' arguments as a batch call and ends the process, so it is taken off the window and what it
    ' prepares is done here: TestEnv.Init, the new-beam defaults it puts into mINP.inH (the same
    ' values) and its 検討方法 list.
    Private Shared Function Start() As frmMain
        Init()
        mINP.inH = New inpH
        mINP.inH.dW2_Tairyoku = 100
        mINP.inH.dW3_Tawami = 300
        mINP.inH.sMHariSize = "H-400x200x8x13" : mINP.inH.sMFillet = "13"
        mINP.inH.sLHariSize = mINP.inH.sMHariSize : mINP.inH.sLFillet = mINP.inH.sMFillet
        mINP.inH.sRHariSize = mINP.inH.sMHariSize : mINP.inH.sRFillet = mINP.inH.sMFillet
        mINP.inH.iLS = 8400
        mMuhokyou.fSetMuhokyou = False
        mKAP.fLoadKAP = 0
        mKankyou.nOptionON = 0
        mINP.indexKentouType = 0
        nowHari = 0
        mDoc.fEdit = False
        Dim f As New frmMain
        RemoveHandler f.Load, DirectCast([Delegate].CreateDelegate(GetType(EventHandler), f, "frmMain_Load"), EventHandler)
        f.cmbKentou.Items.AddRange(New Object() {"孔位置による検討", "設置可否ゾーンによる確認"})
        f.cmbKentou.SelectedIndex = 0
        f.Show()
        Return f
    End Function

    Private Shared Sub Quit(f As frmMain)
        mDoc.fEdit = False
        f.Close()
        f.Dispose()
    End Sub

    ' A section as dlgSizeH offers it: tab 1 外法一定H or 2 JISサイズH, the series and the item;
    ' tab 0 ビルドH, the item "DxBxtwxtf" typed into its four boxes.
    Private Shared Sub Pick_Size(m As Modal, tab As Integer, series As String, item As String)
        m.Add(Of dlgSizeH)(Sub(s)
                               s.tabSizeType.SelectedIndex = tab
                               If tab = 0 Then
                                   Dim a = item.Split("x"c)
                                   s.nudBLD_D.Value = CDec(a(0))
                                   s.nudBLD_B.Value = CDec(a(1))
                                   s.nudBLD_tw.Value = CDec(a(2))
                                   s.nudBLD_tf.Value = CDec(a(3))
                                   s.OK_Button.PerformClick()
                                   Return
                               End If
                               Dim cmb As ComboBox = If(tab = 1, CType(s.cmbSotoSerise, ComboBox), s.cmbJISSerise)
                               Dim lst As ListBox = If(tab = 1, s.lstSotoSize, s.lstJISSize)
                               For i As Integer = 0 To cmb.Items.Count - 1
                                   If cmb.Items(i).ToString() = series Then cmb.SelectedIndex = i
                               Next
                               lst.SelectedItem = item
                               s.OK_Button.PerformClick()
                           End Sub)
    End Sub

    ' The rings as a user enters them: リング追加, then No., 孔径 and Lh' typed into the new row.
    Private Shared Sub Enter_Rings(d As frmInpHari, rings As String()())
        For Each r In rings
            d.btnAddRing.PerformClick()
            With d.dgvRing.Rows(d.dgvRing.RowCount - 1)
                .Cells(0).Value = r(0)
                .Cells(1).Value = r(1)
                .Cells(3).Value = r(2)
            End With
        Next
    End Sub

    ' 梁の追加 from the 編集 menu: sign, centre section through 選択 (dlgSizeH), Fw, two rings,
    ' 検討, OK. The scope dialog comes first for the first beam.
    Private Shared Sub Add_Beam(f As frmMain, sign As String, tab As Integer, series As String, item As String,
                                fw As String, rings As String()())
        Using m As New Modal
            If nHari = 0 Then m.Add(Of dlgTekiyou)(Sub(d) d.OK_Button.PerformClick())
            m.Add(Of frmInpHari)(Sub(d)
                                     d.txtFL.Text = "3"
                                     d.txtSign.Text = sign
                                     d.txtX.Text = "X1"
                                     d.txtY.Text = "Y1-Y2"
                                     Pick_Size(m, tab, series, item)
                                     d.btnSelM.PerformClick()
                                     d.cmbMFw.SelectedItem = fw
                                     Enter_Rings(d, rings)
                                     d.btnConsider.PerformClick()
                                     d.OK_Button.PerformClick()
                                 End Sub)
            f.tsmHariAdd.PerformClick()
        End Using
    End Sub

    Private Shared Sub Add_Two_Beams(f As frmMain)
        Add_Beam(f, "G1", 2, "H-400×200", "400x200x8x13|13", "325", {({"R1", "150", "1500"}), ({"R2", "200", "3000"})})
        Add_Beam(f, "G2", 1, "外法H-600×200", "600x200x12x19", "355", {({"R3", "150", "2000"}), ({"R4", "200", "4000"})})
    End Sub

    Private Shared Function Signs(f As frmMain) As String()
        Dim a As New List(Of String)
        For Each r As DataGridViewRow In f.dgvHari.Rows
            a.Add(CStr(r.Cells(2).Value))
        Next
        Return a.ToArray()
    End Function

    ' --- the job, through the menus ---

    <Fact>
    Public Sub Two_beams_entered_in_the_beam_dialog_get_the_verdicts_of_their_rings()
        Dim f = Start()
        Try
            Add_Two_Beams(f)

            Assert.Equal(2S, nHari)
            ' 400x200x8x13 (JIS, fillet 13), 8400 span, both ends fixed to columns (code 0). The
            ' 150 ring fits; the 200 ring's outer 350 + 2 x 13 exceeds the clear web 374 (RA_NG)
            ' and its edge at E 200 - 175 - 13 = 12 lies in the 13 flange (E_NG).
            With mHari(1)
                Assert.Equal("H-400x200x8x13", .inH.sMHariSize)
                Assert.Equal("13", .inH.sMFillet)
                Assert.Equal(325.0, .inH.MFw)
                Assert.Equal(0S, .inH.nSetugou)
                Assert.Equal("剛[柱]-剛[柱]", .inH.sSetugou)
                Assert.Equal(8.4, .iL0)
                Assert.Equal("W3", .inH.sYouin)
                Assert.Equal(87.82, .w)
                Assert.Equal(2S, .nRing)
                Assert.Equal({"R1", "150N", "OK"}, {.mRing(1).sRingNo, .mRing(1).sDSizeNSF, .mRing(1).sHantei})
                Assert.Equal({"R2", "200N", "RA_NG E_NG"}, {.mRing(2).sRingNo, .mRing(2).sDSizeNSF, .mRing(2).sHantei})
                Assert.Equal("NG", .sAllHantei)
            End With
            ' 外法 600x200x12x19 (fillet from tw: 12), Fw 355: both rings fit, W2 governs.
            With mHari(2)
                Assert.Equal("H-600x200x12x19", .inH.sMHariSize)
                Assert.Equal("12", .inH.sMFillet)
                Assert.Equal(355.0, .inH.MFw)
                Assert.Equal("W2", .inH.sYouin)
                Assert.Equal(219.4, .w)
                Assert.Equal({"OK", "OK"}, {.mRing(1).sHantei, .mRing(2).sHantei})
                Assert.Equal("OK", .sAllHantei)
            End With
            ' The list shows both beams; the ring grid those of the selected (last added) one.
            Assert.Equal({"G1", "G2"}, Signs(f))
            Assert.Equal("剛[柱]-剛[柱]", CStr(f.dgvHari.Rows(0).Cells(3).Value))
            Assert.Equal("87.82", CStr(f.dgvHari.Rows(0).Cells(7).Value))
            Assert.Equal(2, f.dgvHRing.RowCount)
            Assert.Equal("R3", CStr(f.dgvHRing.Rows(0).Cells(0).Value))
        Finally
            Quit(f)
        End Try
    End Sub

    <Fact>
    Public Sub A_built_up_section_typed_in_dlgSizeH_replaces_the_centre_section_and_is_checked()
        Dim f = Start()
        Try
            Add_Two_Beams(f)
            f.dgvHari.CurrentCell = f.dgvHari(0, 0)
            Dim label As String = Nothing
            Using m As New Modal
                m.Add(Of frmInpHari)(Sub(d)
                                         Pick_Size(m, 0, "", "450x200x9x14")
                                         d.btnSelM.PerformClick()
                                         label = d.lblMHHariSize.Text
                                         d.OK_Button.PerformClick()
                                     End Sub)
                f.tsbHariEdit.PerformClick()
            End Using
            ' The fillet of a built-up section is its web thickness.
            Assert.Equal("BH-450x200x9x14|9", label)
            With mHari(1)
                Assert.Equal("BH-450x200x9x14", .inH.sMHariSize)
                Assert.Equal("9", .inH.sMFillet)
                Assert.Equal(0.45, .D)
                ' The 200 ring (outer 350 + 2 x 9) now fits the clear web 422 and clears the flanges.
                Assert.Equal({"OK", "OK"}, {.mRing(1).sHantei, .mRing(2).sHantei})
            End With
            Assert.Equal("BH-450x200x9x14", CStr(f.dgvHari.Rows(0).Cells(5).Value))
        Finally
            Quit(f)
        End Try
    End Sub

    <Fact>
    Public Sub Copy_copy_to_end_move_and_delete_change_the_list()
        Dim f = Start()
        Try
            Add_Two_Beams(f)
            f.dgvHari.CurrentCell = f.dgvHari(2, 0)               ' click on G1
            Assert.Equal(1S, nowHari)

            f.tsbHariCopy.PerformClick()                          ' 複写: the copy follows its source
            Assert.Equal({"G1", "G1", "G2"}, Signs(f))
            Assert.Equal(2S, nowHari)
            Assert.NotSame(mHari(1).mRing, mHari(2).mRing)
            Assert.Equal("RA_NG E_NG", mHari(2).mRing(2).sHantei)

            f.tsmHariCopyM.PerformClick()                         ' 最後尾へ複写
            Assert.Equal({"G1", "G1", "G2", "G1"}, Signs(f))
            Assert.Equal(4S, nowHari)
            Assert.NotSame(mHari(2).mRing, mHari(4).mRing)

            mHari(4).inH.sSign = "G4"
            f.tsmMoveTop.PerformClick()
            Assert.Equal({"G4", "G1", "G1", "G2"}, Signs(f))
            f.tsbDown.PerformClick()
            Assert.Equal({"G1", "G4", "G1", "G2"}, Signs(f))
            f.tsmMoveLast.PerformClick()
            Assert.Equal({"G1", "G1", "G2", "G4"}, Signs(f))
            f.tsbUp.PerformClick()
            Assert.Equal({"G1", "G1", "G4", "G2"}, Signs(f))
            Assert.Equal(3S, nowHari)

            ' 削除 asks first: Cancel keeps the beam, OK removes it and selects the next one.
            Dim asked As New List(Of String)
            Using m As New Modal
                m.AddMsg(AddressOf asked.Add, "Cancel")
                f.tsbHariDelete.PerformClick()
            End Using
            Assert.Equal({"G1", "G1", "G4", "G2"}, Signs(f))
            Using m As New Modal
                m.AddMsg(AddressOf asked.Add)
                f.tsbHariDelete.PerformClick()
            End Using
            Assert.Equal({"[G4] を削除します。", "[G4] を削除します。"}, asked.ToArray())
            Assert.Equal({"G1", "G1", "G2"}, Signs(f))
            Assert.Equal(3S, nHari)
            Assert.Equal(3S, nowHari)
            Assert.Equal("G2", mHari(nowHari).inH.sSign)
        Finally
            Quit(f)
        End Try
    End Sub

    <Fact>
    Public Sub The_result_list_of_all_beams_holds_every_ring()
        Dim f = Start()
        Try
            Add_Two_Beams(f)
            Dim nos As New List(Of String)
            Dim verdicts As New List(Of String)
            Using m As New Modal
                m.Add(Of frmCheck)(Sub(c)
                                       Dim colNo As Integer = -1
                                       For Each col As DataGridViewColumn In c.dgvCheckEx.Columns
                                           If col.HeaderText = "リングNo." Then colNo = col.Index
                                       Next
                                       For Each r As DataGridViewRow In c.dgvCheckEx.Rows
                                           If CStr(r.Cells(colNo).Value) <> "" Then
                                               nos.Add(CStr(r.Cells(colNo).Value))
                                               verdicts.Add(CStr(r.Cells(colNo + 1).Value))
                                           End If
                                       Next
                                       c.Close()
                                   End Sub)
                f.tsmKekka.PerformClick()
            End Using
            Assert.Equal({"R1", "R2", "R3", "R4"}, nos.ToArray())
            Assert.Equal({"OK", "NG", "OK", "OK"}, verdicts.ToArray())
        Finally
            Quit(f)
        End Try
    End Sub

    <Fact>
    Public Sub Stresses_entered_for_a_ring_in_its_detail_replace_the_computed_ones()
        Dim f = Start()
        Try
            Add_Two_Beams(f)
            mKankyou.nOptionON = 1                               ' 裏オプション: the 個別応力 button
            f.dgvHari.CurrentCell = f.dgvHari(0, 0)
            Dim shown As String = Nothing
            Dim asked As New List(Of String)
            Using m As New Modal
                m.Add(Of frmInpHari)(Sub(d)
                                         m.Add(Of frmShowRing)(Sub(r)
                                                                   shown = r.clstRingNo.Text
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
            Assert.Equal("R1", shown)
            Assert.Equal({"応力には数値を入力してください。"}, asked.ToArray())
            With mHari(1).mRing(1)
                Assert.Equal(1S, .nInpStress)
                Assert.Equal(0.3, .inpMhl)
                Assert.Equal(0.1, .inpQhl)
                ' 300 kN·m exceeds the long-term capacity of either ring type of 150.
                Assert.Contains("L_NG", .sHantei)
            End With
            Assert.Equal("NG", mHari(1).sAllHantei)
        Finally
            mKankyou.nOptionON = 0
            Quit(f)
        End Try
    End Sub

    <Fact>
    Public Sub A_ring_strength_chosen_in_dlgOption_is_checked_with()
        Dim f = Start()
        Try
            Add_Two_Beams(f)
            mKankyou.nOptionON = 1
            f.dgvHari.CurrentCell = f.dgvHari(0, 0)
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
                                         d.OK_Button.PerformClick()
                                     End Sub)
                f.tsbHariEdit.PerformClick()
            End Using
            With mHari(1).mRing(1)
                Assert.Equal(3S, .n_OpN)
                Assert.Equal(385.0, .F_w)
                Assert.Equal("150N385", .sDSizeNSF)
                Assert.Equal("OK", .sHantei)
            End With
        Finally
            mKankyou.nOptionON = 0
            Quit(f)
        End Try
    End Sub

    <Fact>
    Public Sub The_capacity_sheet_shows_the_zone_the_zone_list_shows()
        Dim f = Start()
        Try
            Add_Two_Beams(f)
            f.dgvHari.CurrentCell = f.dgvHari(0, 0)
            f.cmbKentou.SelectedIndex = 1                         ' 設置可否ゾーンによる確認
            Dim zoneList = {CStr(f.dgvZone.Rows(0).Cells(0).Value), CStr(f.dgvZone.Rows(0).Cells(1).Value), CStr(f.dgvZone.Rows(0).Cells(2).Value)}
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
            Assert.Equal("100N", zoneList(0))
            Assert.Equal(zoneList(0), sheet("リングサイズ"))
            Assert.Equal(zoneList(1), sheet("Lh 範囲 [mm]"))
            Assert.Equal(zoneList(2), sheet("E 範囲 [mm]"))
            Assert.Equal("可", sheet("判定"))
            Assert.Equal("H-400x200x8x13", sheet("梁サイズ"))
        Finally
            f.cmbKentou.SelectedIndex = 0
            Quit(f)
        End Try
    End Sub

    ' --- the rules the check rests on ---

    ' A beam opened in frmInpHari (EDIT) shows its joint code in the combos, and Set_Syubetu reads
    ' the same code back from them.
    Private Shared Function Reopen(indexSyubetu As Short, nSetugou As Short) As String()
        nHari = 1
        nowHari = 1
        ReDim mHari(1)
        mHari(1).inH = mINP.inH
        mHari(1).inH.indexSyubetu = indexSyubetu
        mHari(1).inH.nSetugou = nSetugou
        ReDim mHari(1).mRing(0)
        ReDim mHari(1).mZone(32)
        iH = mHari(1)
        sInpHariMode = "EDIT"
        Using d As New frmInpHari
            d.Show()
            Return {CStr(iH.inH.nSetugou), d.cmbSyubetu.Text, d.cmbSetugou.Text, d.cmbLTan.Text, d.cmbRTan.Text, iH.inH.sSetugou}
        End Using
    End Function

    <Fact>
    Public Sub Every_joint_code_comes_back_from_the_combos_it_is_shown_with()
        Dim f = Start()
        Try
            Dim n As Short
            ' 大梁: codes 0-15, four joints with their ends [柱]/[梁].
            Dim joint0 = {"剛-剛", "剛-ピン", "ピン-剛", "ピン-ピン"}
            For n = 0 To 15
                Dim r = Reopen(0, n)
                Assert.Equal({CStr(n), "大梁", joint0(n \ 4)}, {r(0), r(1), r(2)})
                Assert.Equal(Get_sSetugou(n), r(5))
                ' The end texts of the combos are those of the joint text, left and right.
                Dim ends = Get_sSetugou(n).Split("-"c)
                Assert.EndsWith(r(3), ends(0))
                Assert.EndsWith(r(4), ends(1))
            Next
            ' 小梁 lists the joints in reverse; its pin ends are beams only (codes 5, 7, 9, 11 not offered).
            For Each n In New Short() {0, 1, 2, 3, 4, 6, 8, 10, 12, 13, 14, 15}
                Dim r = Reopen(1, n)
                Assert.Equal({CStr(n), "小梁", joint0(n \ 4)}, {r(0), r(1), r(2)})
            Next
            ' 片持ち: 16/17 supported on the left, 18/19 on the right.
            For n = 16 To 19
                Dim r = Reopen(2, n)
                Assert.Equal({CStr(n), "片持ち梁", If(n < 18, "片持ち（左支持）", "片持ち（右支持）")}, {r(0), r(1), r(2)})
                Assert.Equal(Get_sSetugou(n), r(5))
                Assert.Equal(If(n Mod 2 = 0, "[柱]", "[梁]"), If(n < 18, r(3), r(4)))
            Next
        Finally
            Quit(f)
        End Try
    End Sub

    <Fact>
    Public Sub The_joint_texts_agree_with_the_end_types_and_the_zone_classes_of_the_code()
        ' Get_SetuType: 0 剛[柱], 1 剛[梁], 2 ピン[梁], 3 ピン[柱], 4 free end.
        Dim endText = {"剛[柱]", "剛[梁]", "ピン[梁]", "ピン[柱]"}
        For n As Short = 0 To 15
            Dim l, r As Short
            Get_SetuType(n, l, r)
            Assert.Equal(endText(l) & "-" & endText(r), Get_sSetugou(n))
            Assert.Equal(0S, Get_indexSyubetu(n))
            ' fn_nMuSetugou_6 (大梁): 0 剛-剛, 1 a pin at one end, 2 ピン-ピン.
            Dim pins = If(l >= 2, 1, 0) + If(r >= 2, 1, 0)
            Assert.Equal(pins, fn_nMuSetugou_6(0, n))
        Next
        For n As Short = 16 To 19
            Dim l, r As Short
            Get_SetuType(n, l, r)
            Dim fixedEnd = If(l = 4, r, l)
            Assert.Equal("片持ち[" & If(l = 4, "右", "左") & "・" & If(fixedEnd = 0, "柱", "梁") & "]", Get_sSetugou(n))
            Assert.Equal(2S, Get_indexSyubetu(n))
            Assert.Equal(6, fn_nMuSetugou_6(2, n))
        Next
    End Sub

    ' Rings {d, Lh, E} (m) in a beam of the given size (Fw 325, span 8400, joint code 0 unless
    ' given), checked as Do_Kentou does: Check_LHK_P, Check_Ring for each ring, Check_PP. setup
    ' runs after the settings are loaded, as dlgTekiyou would change them.
    Private Shared Function Check(size As String, rings As Double()(), Optional setup As Action = Nothing) As String()
        Init()
        If setup IsNot Nothing Then setup()
        iH = New typeH
        iH.inH = New inpH
        iH.inH.MFw = 325 : iH.inH.MFf = 325
        iH.inH.sMHariSize = size
        Get_HariSize(0, size)
        iH.inH.sMFillet = CStr(Get_Fillet_Size(size))
        iH.inH.iLS = 8400
        iH.iL0 = Calc_iL0(iH.inH)
        iH.w = 30
        iH.nRing = CShort(rings.Length)
        ReDim iH.mRing(iH.nRing)
        ReDim iH.mZone(32)
        For i As Integer = 1 To iH.nRing
            With iH.mRing(i)
                .sRingNo = "R" & i
                .d = rings(i - 1)(0) : .Lh = rings(i - 1)(1) : .E = rings(i - 1)(2)
                .pLh = Round_2M(.Lh - If(i = 1, 0, rings(i - 2)(1)))
                .F_DefN = mD.F_DefF(Get_DNS(.d * 1000 & "N"))
                .F_DefS = mD.F_DefF(Get_DNS(.d * 1000 & "S"))
            End With
        Next
        Check_LHK_P()
        For i As Short = 1 To iH.nRing
            Check_Ring(i)
        Next
        Check_PP()
        Dim a As New List(Of String)
        For i As Integer = 1 To iH.nRing
            a.Add(iH.mRing(i).sHantei)
        Next
        Return a.ToArray()
    End Function

    Private Shared Function One(d As Double, Optional size As String = "H-600x200x11x17", Optional Lh As Double = 2, Optional E As Double = 0.3,
                                Optional setup As Action = Nothing) As String
        Return Check(size, {({d, Lh, E})}, setup)(0)
    End Function

    <Fact>
    Public Sub Hole_sizes_outside_the_ring_list_or_the_scope_fail()
        ' Listed sizes within the scope (100-750) and within 2/3 of the depth pass.
        Assert.Equal("OK", One(0.1))
        Assert.Equal("OK", One(0.3))
        ' 160 is no ring size: H_NG, and the beam dialog shows it as 適応外.
        Assert.Equal("H_NG", One(0.16))
        Assert.Equal(0S, Check_D_OK(0.16))
        Assert.Equal(1S, Check_D_OK(0.175))
        ' A ring size outside the scope set in dlgTekiyou (here 125 to 250): RA_NG.
        Dim scope As Action = Sub()
                                  mTeki.dd_100 = DD100(1)
                                  mTeki.dd_750 = DD750(10)
                              End Sub
        Assert.Equal("RA_NG", One(0.1, setup:=scope))
        Assert.Equal("OK", One(0.25, setup:=scope))
        Assert.Equal("RA_NG", One(0.3, setup:=scope))
        ' Above D x n2D/nD3 of dlgTekiyou: with 1/3, 250 > 600 / 3 while 200 passes.
        Dim third As Action = Sub()
                                  mTeki.n2D = 1
                                  mTeki.nD3 = 3
                              End Sub
        Assert.Equal("OK", One(0.2, setup:=third))
        Assert.Equal("RA_NG", One(0.25, setup:=third))
        ' Within 2/3 but the ring (outer 350) and the fillets (2 x 13) do not fit in 400 - 2 x 13.
        Assert.Equal("RA_NG E_NG", One(0.2, "H-400x200x8x13", E:=0.2))
    End Sub

    <Fact>
    Public Sub Each_rule_a_ring_breaks_gives_its_NG_reason()
        ' E: the ring's edge (outer 270 / 2 + fillet 13) must stay off the flange: 0.1 - 0.148 < tf.
        Assert.Equal("E_NG", One(0.15, "H-400x200x8x13", E:=0.1))
        ' LH: closer to the column face than 250 mm + d/2 (0.3 < 0.325).
        Assert.Equal("LH_NG", One(0.15, "H-400x200x8x13", Lh:=0.3, E:=0.2))
        ' DD: deeper than the scope's largest depth (1500).
        Assert.Equal("DD_NG", One(0.3, "BH-1600x400x16x28", E:=0.8))
        ' RT: the web (5) is thinner than any ring of the size is made for (6-25).
        Assert.Equal("RT_NG", One(0.15, "BH-400x200x5x12", E:=0.2))
        ' P: pitch 200 below 0.75 x (150 + 150); PP: the clear gap 200 - 270 below 30 as well.
        Assert.Equal({"P_NG", "P_NG PP_NG"}, Check("H-600x200x11x17", {({0.15, 2.0, 0.3}), ({0.15, 2.2, 0.3})}))
        Assert.Equal({"OK", "OK"}, Check("H-600x200x11x17", {({0.15, 2.0, 0.3}), ({0.15, 2.5, 0.3})}))
        ' LHK: three holes in the plastic zone at the left end (1.2 m: 2 x D, above 0.1 x L0)
        ' where the scope allows two.
        Assert.Equal({"LHK_NG", "LHK_NG", "LHK_NG"},
                     Check("H-600x200x11x17", {({0.1, 0.35, 0.3}), ({0.1, 0.6, 0.3}), ({0.1, 0.85, 0.3})}))
        Assert.Equal({"OK", "OK"}, Check("H-600x200x11x17", {({0.1, 0.35, 0.3}), ({0.1, 0.6, 0.3})}))
    End Sub

    <Fact>
    Public Sub Checking_a_beam_without_rings_gives_the_message_and_no_verdict()
        Dim f = Start()
        Try
            Add_Two_Beams(f)
            f.dgvHari.CurrentCell = f.dgvHari(0, 1)
            Dim asked As New List(Of String)
            Using m As New Modal
                m.Add(Of frmInpHari)(Sub(d)
                                         ' Both rings deleted (row selected, リング削除): the second
                                         ' deletion already finds none left; 検討 then says so again.
                                         For i As Integer = 1 To 2
                                             d.dgvRing.Rows(0).Selected = True
                                             d.btnDelRing.Enabled = True
                                             If i = 2 Then m.AddMsg(AddressOf asked.Add)
                                             d.btnDelRing.PerformClick()
                                         Next
                                         Assert.Equal(0, d.dgvRing.RowCount)
                                         m.AddMsg(AddressOf asked.Add)
                                         d.btnConsider.PerformClick()
                                         d.Cancel_Button.PerformClick()
                                     End Sub)
                f.tsbHariEdit.PerformClick()
            End Using
            Assert.Equal({"リングが入力されていません。", "リングが入力されていません。"}, asked.ToArray())
            ' Cancel leaves the beam as it was.
            Assert.Equal(2S, mHari(2).nRing)
        Finally
            Quit(f)
        End Try
    End Sub

End Class
