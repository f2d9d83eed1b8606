' Backs a form that edits one record held in iH, copying control values into iH.inH, recalculating
' the check lengths W1 to W5 and choosing the governing length. Checkbox changes run
' Set_KajuuState, which enables the matching inputs and calls Get_Hari; Get_Hari calls Get_inH,
' runs Calc_W1234, refreshes the W labels and writes the smallest enabled length to nudW and iH.w.
' The shared flag fChange gates all three routines: while it is 0 they return at once, which lets
' handlers change checkboxes without re-entering the recalculation. Comp_H detects edits between
' two typeH values, Cancel restores the rings and zones of mHari(nowHari), and EI gives a modulus
' times a section second moment.
Option Strict Off
Option Explicit On
Partial Public Class frmInpHari
    Inherits System.Windows.Forms.Form

#Region "変更時のエラーチェック"
    ''' <summary>
    ''' Returns 1 at the first listed field that differs and 0 when every listed field matches.
    ''' Fields absent from the list, such as LFf, RFf, nchkHybrid, dJikuForce and the fillet
    ''' strings, are not compared, so an edit to only those returns 0.
    ''' </summary>
    Private Function Comp_H(ByVal iHa As typeH, ByVal iHb As typeH) As Short
        Comp_H = 0

        If iHa.B <> iHb.B Then Comp_H = 1 : Exit Function
        If iHa.D <> iHb.D Then Comp_H = 1 : Exit Function
        If iHa.h <> iHb.h Then Comp_H = 1 : Exit Function
        If iHa.tw <> iHb.tw Then Comp_H = 1 : Exit Function
        If iHa.tf <> iHb.tf Then Comp_H = 1 : Exit Function
        If iHa.inH.MFw <> iHb.inH.MFw Then Comp_H = 1 : Exit Function
        If iHa.inH.MFf <> iHb.inH.MFf Then Comp_H = 1 : Exit Function

        If iHa.iL0 <> iHb.iL0 Then Comp_H = 1 : Exit Function
        If iHa.w <> iHb.w Then Comp_H = 1 : Exit Function

        If iHa.LB <> iHb.LB Then Comp_H = 1 : Exit Function
        If iHa.LD <> iHb.LD Then Comp_H = 1 : Exit Function
        If iHa.Ltw <> iHb.Ltw Then Comp_H = 1 : Exit Function
        If iHa.Ltf <> iHb.Ltf Then Comp_H = 1 : Exit Function

        If iHa.RB <> iHb.RB Then Comp_H = 1 : Exit Function
        If iHa.RD <> iHb.RD Then Comp_H = 1 : Exit Function
        If iHa.Rtw <> iHb.Rtw Then Comp_H = 1 : Exit Function
        If iHa.Rtf <> iHb.Rtf Then Comp_H = 1 : Exit Function

        ' A differing ring count returns here, so the block below only runs when both counts
        ' match. It then compares rings 1 to nRing one by one; with nRing = 0 the loop does not
        ' run.
        If iHa.nRing <> iHb.nRing Then Comp_H = 1 : Exit Function
        If iHa.nRing = iHb.nRing Then
            For i As Short = 1 To iHa.nRing
                If iHa.mRing(i).sRingNo <> iHb.mRing(i).sRingNo Then Comp_H = 1 : Exit Function
                If iHa.mRing(i).Lh <> iHb.mRing(i).Lh Then Comp_H = 1 : Exit Function
                If iHa.mRing(i).E <> iHb.mRing(i).E Then Comp_H = 1 : Exit Function
                If iHa.mRing(i).d <> iHb.mRing(i).d Then Comp_H = 1 : Exit Function
            Next
        End If

        ' From here the comparison covers the input sub-record inH: labels, type index, joint
        ' number, sizes, check lengths and their flags, and the span lengths iLS and iL1 to iL8.
        If iHa.inH.sFL <> iHb.inH.sFL Then Comp_H = 1 : Exit Function
        If iHa.inH.sSign <> iHb.inH.sSign Then Comp_H = 1 : Exit Function
        If iHa.inH.stX <> iHb.inH.stX Then Comp_H = 1 : Exit Function
        If iHa.inH.stY <> iHb.inH.stY Then Comp_H = 1 : Exit Function
        If iHa.inH.indexSyubetu <> iHb.inH.indexSyubetu Then Comp_H = 1 : Exit Function
        If iHa.inH.nSetugou <> iHb.inH.nSetugou Then Comp_H = 1 : Exit Function

        If iHa.inH.sMHariSize <> iHb.inH.sMHariSize Then Comp_H = 1 : Exit Function
        If iHa.inH.MFw <> iHb.inH.MFw Then Comp_H = 1 : Exit Function
        If iHa.inH.MFf <> iHb.inH.MFf Then Comp_H = 1 : Exit Function

        If iHa.inH.nchkLTan <> iHb.inH.nchkLTan Then Comp_H = 1 : Exit Function
        If iHa.inH.sLHariSize <> iHb.inH.sLHariSize Then Comp_H = 1 : Exit Function
        If iHa.inH.LFw <> iHb.inH.LFw Then Comp_H = 1 : Exit Function

        If iHa.inH.nchkRTan <> iHb.inH.nchkRTan Then Comp_H = 1 : Exit Function
        If iHa.inH.sRHariSize <> iHb.inH.sRHariSize Then Comp_H = 1 : Exit Function
        If iHa.inH.RFw <> iHb.inH.RFw Then Comp_H = 1 : Exit Function

        If iHa.inH.dW1 <> iHb.inH.dW1 Then Comp_H = 1 : Exit Function
        If iHa.inH.nchkW1 <> iHb.inH.nchkW1 Then Comp_H = 1 : Exit Function
        If iHa.inH.dW1_Yukakajyuu <> iHb.inH.dW1_Yukakajyuu Then Comp_H = 1 : Exit Function
        If iHa.inH.dW1_Futanhaba <> iHb.inH.dW1_Futanhaba Then Comp_H = 1 : Exit Function

        If iHa.inH.dW2 <> iHb.inH.dW2 Then Comp_H = 1 : Exit Function
        If iHa.inH.nchkW2 <> iHb.inH.nchkW2 Then Comp_H = 1 : Exit Function
        If iHa.inH.dW2_Tairyoku <> iHb.inH.dW2_Tairyoku Then Comp_H = 1 : Exit Function

        If iHa.inH.dW3 <> iHb.inH.dW3 Then Comp_H = 1 : Exit Function
        If iHa.inH.nchkW3 <> iHb.inH.nchkW3 Then Comp_H = 1 : Exit Function
        If iHa.inH.dW3_Tawami <> iHb.inH.dW3_Tawami Then Comp_H = 1 : Exit Function

        If iHa.inH.dW4 <> iHb.inH.dW4 Then Comp_H = 1 : Exit Function
        If iHa.inH.nchkW4 <> iHb.inH.nchkW4 Then Comp_H = 1 : Exit Function
        If iHa.inH.dW4_LQL <> iHb.inH.dW4_LQL Then Comp_H = 1 : Exit Function
        If iHa.inH.dW4_RQL <> iHb.inH.dW4_RQL Then Comp_H = 1 : Exit Function

        If iHa.inH.dW5 <> iHb.inH.dW5 Then Comp_H = 1 : Exit Function
        If iHa.inH.nchkW5 <> iHb.inH.nchkW5 Then Comp_H = 1 : Exit Function

        If iHa.inH.dLHariHaba <> iHb.inH.dLHariHaba Then Comp_H = 1 : Exit Function
        If iHa.inH.dRHariHaba <> iHb.inH.dRHariHaba Then Comp_H = 1 : Exit Function

        If iHa.inH.iLS <> iHb.inH.iLS Then Comp_H = 1 : Exit Function

        If iHa.inH.iL1 <> iHb.inH.iL1 Then Comp_H = 1 : Exit Function
        If iHa.inH.iL2 <> iHb.inH.iL2 Then Comp_H = 1 : Exit Function
        If iHa.inH.iL3 <> iHb.inH.iL3 Then Comp_H = 1 : Exit Function
        If iHa.inH.iL4 <> iHb.inH.iL4 Then Comp_H = 1 : Exit Function
        If iHa.inH.iL5 <> iHb.inH.iL5 Then Comp_H = 1 : Exit Function
        If iHa.inH.iL6 <> iHb.inH.iL6 Then Comp_H = 1 : Exit Function
        If iHa.inH.iL7 <> iHb.inH.iL7 Then Comp_H = 1 : Exit Function
        If iHa.inH.iL8 <> iHb.inH.iL8 Then Comp_H = 1 : Exit Function

        If iHa.inH.nchkLNotSosei <> iHb.inH.nchkLNotSosei Then Comp_H = 1 : Exit Function
        If iHa.inH.nchkRNotSosei <> iHb.inH.nchkRNotSosei Then Comp_H = 1 : Exit Function

    End Function
#End Region

    ''' <summary>
    ''' Copies every input control into iH.inH and then recalculates the derived values. Steps that
    ''' depend on earlier ones come last: iL0 needs the span lengths, and Calc_SoseiL runs only
    ''' after all of inH is filled.
    ''' </summary>
    Private Sub Get_inH()
        'inHの更新（フラグ値の更新）
        If fChange = 0 Then Exit Sub

        Dim strHS() As String
        Dim sHS As String

        'サイズ
        sHS = lblMHHariSize.Text
        ' Each size label holds either "size" or "size|fillet". For example "H-600x200|6" splits
        ' into "H-600x200" and "6", and the part before the bar is passed to Get_HariSize.
        strHS = sHS.Split("|")
        iH.inH.sMHariSize = strHS(0)
        Call Get_HariSize(0, iH.inH.sMHariSize)

        ' UBound 0 means the label had no bar, so the fillet is computed from the web thickness,
        ' read after Get_HariSize has run. With two or more bars neither case matches and the
        ' stored fillet is left unchanged.
        Select Case UBound(strHS)
            Case 0
                '新規（フィレットの読み込みがない）
                iH.inH.sMFillet = Get_Fillet_t(iH.tw * 1000)
            Case 1
                iH.inH.sMFillet = strHS(1)
        End Select

        ' L
        sHS = lblLHHariSize.Text
        strHS = sHS.Split("|")
        iH.inH.sLHariSize = strHS(0)
        Call Get_HariSize(1, iH.inH.sLHariSize)

        Select Case UBound(strHS)
            Case 0
                '新規（フィレットの読み込みがない）
                iH.inH.sLFillet = Get_Fillet_t(iH.Ltw * 1000)
            Case 1
                iH.inH.sLFillet = strHS(1)
        End Select

        '右腹
        sHS = lblRHHariSize.Text
        strHS = sHS.Split("|")
        iH.inH.sRHariSize = strHS(0)
        Call Get_HariSize(2, iH.inH.sRHariSize)

        Select Case UBound(strHS)
            Case 0
                '新規（フィレットの読み込みがない）
                iH.inH.sRFillet = Get_Fillet_t(iH.Rtw * 1000)
            Case 1
                iH.inH.sRFillet = strHS(1)
        End Select

        ' 板厚フランジ
        iH.inH.MFw = Val(cmbMFw.Text)
        iH.inH.MFf = Val(cmbMFf.Text)
        iH.inH.nchkLTan = chkLTan.CheckState
        iH.inH.LFw = Val(cmbLFw.Text)
        iH.inH.LFf = Val(cmbLFf.Text)
        iH.inH.nchkRTan = chkRTan.CheckState
        iH.inH.RFw = Val(cmbRFw.Text)
        iH.inH.RFf = Val(cmbRFf.Text)

        iH.inH.nchkHybrid = chkHybrid.CheckState

        ' ハリ記号
        iH.inH.sFL = txtFL.Text
        iH.inH.stX = txtX.Text
        iH.inH.stY = txtY.Text
        iH.inH.sSign = txtSign.Text

        '軸力
        iH.inH.nchkJikuForce = chkJikuForce.CheckState
        ' The axial force value is stored even when its checkbox is cleared. The flag is kept
        ' separately in nchkJikuForce.
        iH.inH.dJikuForce = nudJikuForce.Value

        '解析範囲
        iH.inH.iLS = Round_2mm(nudSpanL.Value)

        iH.inH.iL1 = Round_2mm(nudL1.Value)
        iH.inH.iL2 = Round_2mm(nudL2.Value)
        iH.inH.iL3 = Round_2mm(nudL3.Value)
        iH.inH.iL4 = Round_2mm(nudL4.Value)
        iH.inH.iL5 = Round_2mm(nudL5.Value)
        iH.inH.iL6 = Round_2mm(nudL6.Value)
        iH.inH.iL7 = Round_2mm(nudL7.Value)
        iH.inH.iL8 = Round_2mm(nudL8.Value)

        iH.inH.nchkLNotSosei = chkLNotSosei.CheckState
        iH.inH.nchkRNotSosei = chkRNotSosei.CheckState

        ' iL0 comes from the span inputs in inH, so it must follow the iLS and iL1 to iL8
        ' assignments. The label shows it times 1000: an iL0 of 6.5 displays as "L0 = 6500".
        iH.iL0 = Round_2M(Calc_iL0(iH.inH))
        lblL0.Text = "L0 = " & CStr(iH.iL0 * 1000)

        '入力確定時にサブルーチンCalc_W1234(iSetugou)を実行する。
        Call Calc_W1234(iH.inH.nSetugou)

        ' サイズによらず入力すべき検査長さ[m]
        iH.inH.dW0 = nudW.Value

        '種別
        iH.inH.indexSyubetu = cmbSyubetu.SelectedIndex

        ' 構造検査長さ
        iH.inH.dW1 = Round_2mm(Val(lblW1.Text))
        ' Each check length is read back from its label text, which Get_Hari fills with one
        ' decimal, so these values are whatever was last displayed.
        iH.inH.nchkW1 = chkW1.CheckState
        ' These two spinner values are divided by 1000 before rounding, unlike the W2 and W3
        ' inputs, which are rounded as entered.
        iH.inH.dW1_Yukakajyuu = Round_1M(CDbl(nudW1_1.Value / 1000))
        iH.inH.dW1_Futanhaba = Round_1M(CDbl(nudW1_2.Value / 1000))
        iH.inH.dW2 = Round_2mm(Val(lblW2.Text))
        iH.inH.nchkW2 = chkW2.CheckState
        iH.inH.dW2_Tairyoku = Round_1mm(nudW2_1.Value)
        iH.inH.dW3 = Round_2mm(Val(lblW3.Text))
        iH.inH.nchkW3 = chkW3.CheckState
        iH.inH.dW3_Tawami = Round_1mm(nudW3_1.Value)
        iH.inH.dW4 = Round_2mm(Val(lblW4.Text))
        iH.inH.nchkW4 = chkW4.CheckState
        iH.inH.dW4_LQL = Round_2mm(CDbl(nudW4_1.Value))
        iH.inH.dW4_RQL = Round_2mm(CDbl(nudW4_2.Value))
        iH.inH.dW5 = Round_2mm(Val(lblW5.Text))
        iH.inH.nchkW5 = chkW5.CheckState

        ' Runs last because it takes the fully updated inH.
        Call Calc_SoseiL(iH.inH)
    End Sub

    ''' <summary>
    ''' Restores the ring count, each ring through Copy_mRing, and all zones of the current record
    ''' from orgnRing, orgRing and orgZone. Those copies must have been taken before editing. Other
    ''' fields of the record are not restored here.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel_Button.Click
        '元に戻す。
        mHari(nowHari).nRing = orgnRing
        For i As Short = 1 To orgnRing
            Call Copy_mRing(mHari(nowHari).mRing(i), orgRing(i))
        Next

        ' The zone array is restored over the fixed range 1 to 32, whatever the ring count is.
        For i As Short = 1 To 32
            mHari(nowHari).mZone(i) = orgZone(i)
        Next

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Recomputes and shows the check lengths on demand; it does nothing while fChange is 0.
    ''' </summary>
    Private Sub btnCheckW_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCheckW.Click
        Call Get_Hari()
    End Sub

    ''' <summary>
    ''' Enables each W group's labels and spinners when its checkbox is checked and disables them
    ''' otherwise. It then recalculates through Get_Hari.
    ''' </summary>
    Private Sub Set_KajuuState()
        Dim chkFlg As Short

        chkFlg = 0

        ' chkFlg is cleared before the gate, so an early exit leaves both the control states and
        ' lblW_1 untouched.
        If fChange = 0 Then Exit Sub

        If chkW1.CheckState = CheckState.Checked Then
            lblW1.Enabled = True
            lblW1_1.Enabled = True
            lblW1_2.Enabled = True
            nudW1_1.Enabled = True
            nudW1_2.Enabled = True
            chkFlg = 1
        Else
            lblW1.Enabled = False
            lblW1_1.Enabled = False
            lblW1_2.Enabled = False
            nudW1_1.Enabled = False
            nudW1_2.Enabled = False
        End If

        If chkW2.CheckState = CheckState.Checked Then
            lblW2.Enabled = True
            lblW2_1.Enabled = True
            nudW2_1.Enabled = True
            chkFlg = 1
        Else
            lblW2.Enabled = False
            lblW2_1.Enabled = False
            nudW2_1.Enabled = False
        End If

        If chkW3.CheckState = CheckState.Checked Then
            lblW3.Enabled = True
            lblW3_1.Enabled = True
            nudW3_1.Enabled = True
            chkFlg = 1
        Else
            lblW3.Enabled = False
            lblW3_1.Enabled = False
            nudW3_1.Enabled = False
        End If

        If chkW4.CheckState = CheckState.Checked Then
            lblW4.Enabled = True
            lblW4_1.Enabled = True
            nudW4_1.Enabled = True
            lblW4_2.Enabled = True
            nudW4_2.Enabled = True
            chkFlg = 1
        Else
            lblW4.Enabled = False
            lblW4_1.Enabled = False
            nudW4_1.Enabled = False
            lblW4_2.Enabled = False
            nudW4_2.Enabled = False
        End If

        If chkW5.CheckState = CheckState.Checked Then
            lblW5.Enabled = True
            lblW5_1.Enabled = True
            chkFlg = 1
        Else
            lblW5.Enabled = False
            lblW5_1.Enabled = False
        End If

        ' lblW_1 is shown only when no W checkbox is checked, which is the case where the length
        ' comes straight from nudW.
        If chkFlg = 1 Then
            lblW_1.Visible = False
        Else
            lblW_1.Visible = True
        End If

        ' Recalculates so the governing length follows the new checkbox state at once.
        Call Get_Hari()
    End Sub

    ''' <summary>
    ''' Picks the governing check length. It is the smallest of the checked W1 to W5, with W4
    ''' considered only for type index 0, and the chosen label is marked red.
    ''' </summary>
    Private Sub Get_Hari()
        '自動計算ボタンの結果を表示する。
        If fChange = 0 Then Exit Sub

        Dim i As Short = 0
        Dim w As Double

        ' Get_inH refreshes inH before Calc_W1234 runs, so the calculation sees the current form
        ' inputs.
        Call Get_inH()

        ' The thickness and type fields are read again after Get_inH, and sSetugou is derived from
        ' the joint number before Calc_W1234 runs.
        iH.inH.MFw = Val(cmbMFw.Text)
        iH.inH.LFw = Val(cmbLFw.Text)
        iH.inH.RFw = Val(cmbRFw.Text)
        iH.inH.MFf = Val(cmbMFf.Text)
        iH.inH.LFf = Val(cmbLFf.Text)
        iH.inH.RFf = Val(cmbRFf.Text)
        iH.inH.indexSyubetu = cmbSyubetu.SelectedIndex
        iH.inH.sSetugou = Get_sSetugou(iH.inH.nSetugou)

        Call Calc_W1234(iH.inH.nSetugou)

        ' Labels are shown with one decimal and reset to black, so only the label chosen below
        ' ends up red.
        lblW1.Text = Format(iH.inH.dW1, "0.0")
        lblW1.ForeColor = Color.Black

        lblW2.Text = Format(iH.inH.dW2, "0.0")
        lblW2.ForeColor = Color.Black

        lblW3.Text = Format(iH.inH.dW3, "0.0")
        lblW3.ForeColor = Color.Black

        lblW4.Text = Format(iH.inH.dW4, "0.0")
        lblW4.ForeColor = Color.Black

        lblW5.Text = Format(iH.inH.dW5, "0.0")
        lblW5.ForeColor = Color.Black

        ' The starting value is the typed length. It is kept only when nothing is checked, because
        ' the first checked length replaces it whatever its size.
        w = nudW.Value

        ' i records which length currently wins. Comparisons use a strict less-than, so on a tie
        ' the lower-numbered W keeps the choice. Example: W1 = 8.0 and W3 = 6.5 checked, W2
        ' unchecked, gives w = 6.5 and i = 3.
        If chkW1.CheckState = CheckState.Checked Then
            If i = 0 Then
                w = iH.inH.dW1
                i = 1
            End If
        End If
        If chkW2.CheckState = CheckState.Checked Then
            If i = 0 Then
                w = iH.inH.dW2
                i = 2
            Else
                If iH.inH.dW2 < w Then
                    w = iH.inH.dW2
                    i = 2
                End If
            End If
        End If
        If chkW3.CheckState = CheckState.Checked Then
            If i = 0 Then
                w = iH.inH.dW3
                i = 3
            Else
                If iH.inH.dW3 < w Then
                    w = iH.inH.dW3
                    i = 3
                End If
            End If
        End If

        '記号Eの場合のみＷ4検討
        If iH.inH.indexSyubetu = 0 Then
            ' For any type index other than 0, W4 is ignored here even when its checkbox is
            ' checked.
            If chkW4.CheckState = CheckState.Checked Then
                If i = 0 Then
                    w = iH.inH.dW4
                    i = 4
                Else
                    If iH.inH.dW4 < w Then
                        w = iH.inH.dW4
                        i = 4
                    End If
                End If
            End If
        End If

        If chkW5.CheckState = CheckState.Checked Then
            If i = 0 Then
                w = iH.inH.dW5
                i = 5
            Else
                If iH.inH.dW5 < w Then
                    w = iH.inH.dW5
                    i = 5
                End If
            End If
        End If

        ' NumericUpDown.Value raises ArgumentOutOfRangeException when w lies outside the control's
        ' Minimum to Maximum, so a computed length has to fit that range.
        nudW.Value = w
        iH.w = Round_2mm((w))

        ' sYouin records the source of the length: "直接入力" when no W was checked, otherwise the
        ' name of the winning W.
        Select Case i
            Case 0
                '直接入力の場合
                iH.inH.sYouin = "直接入力"
            Case 1
                lblW1.ForeColor = Color.Red
                iH.inH.sYouin = "W1"
            Case 2
                lblW2.ForeColor = Color.Red
                iH.inH.sYouin = "W2"
            Case 3
                lblW3.ForeColor = Color.Red
                iH.inH.sYouin = "W3"
            Case 4
                lblW4.ForeColor = Color.Red
                iH.inH.sYouin = "W4"
            Case 5
                lblW5.ForeColor = Color.Red
                iH.inH.sYouin = "W5"
        End Select

    End Sub

    ''' <summary>
    ''' For joint numbers 0 to 11, W1 and W4 cannot both be checked, so checking W1 clears W4. Other
    ''' joint numbers allow both.
    ''' </summary>
    Private Sub chkW1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkW1.CheckedChanged
        Select Case iH.inH.nSetugou
            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                If chkW1.CheckState = CheckState.Checked Then
                    ' fChange is set to 0 so that the chkW4 handler raised by the uncheck returns
                    ' from Set_KajuuState at once. It is then set to 1 whatever its earlier value
                    ' was, and the single recalculation happens below.
                    fChange = 0
                    chkW4.CheckState = CheckState.Unchecked
                    fChange = 1
                End If
        End Select

        Call Set_KajuuState()
    End Sub

    Private Sub chkW2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkW2.CheckedChanged
        Call Set_KajuuState()
    End Sub

    Private Sub chkW3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkW3.CheckedChanged
        Call Set_KajuuState()
    End Sub

    ''' <summary>
    ''' This mirrors chkW1: for joint numbers 0 to 11, checking W4 clears W1, with fChange held at 0
    ''' during the change.
    ''' </summary>
    Private Sub chkW4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkW4.CheckedChanged
        Select Case iH.inH.nSetugou
            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                If chkW4.CheckState = CheckState.Checked Then
                    fChange = 0
                    chkW1.CheckState = CheckState.Unchecked
                    fChange = 1
                End If
        End Select

        Call Set_KajuuState()
    End Sub


    ''' <summary>
    ''' Multiplies the constant E by the second moment of an H-shape of depth tH, width tB, web tw
    ''' and flange tf. Results are in whatever units the inputs use.
    ''' </summary>
    Private Function EI(ByVal tH As Double, ByVal tB As Double, ByVal tw As Double, ByVal tf As Double) As Double
        Dim E As Double
        Dim I As Double

        E = 205800.00000000003

        ' The full rectangle minus the two voids beside the web. Example: H = 100, B = 50, tw = 5,
        ' tf = 10 gives (50·100³ − 45·80³)/12 = (50,000,000 − 23,040,000)/12 ≈ 2,246,667.
        I = (tB * tH ^ 3 - (tB - tw) * (tH - 2 * tf) ^ 3) / 12

        EI = E * I
    End Function

End Class
