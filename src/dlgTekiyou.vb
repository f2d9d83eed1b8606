''' <summary>
''' Edits the application settings held in mdlEGRing.mTeki through a modal dialog. On load, every
''' stored value is copied into its control. A final Check_Inp pass then colours each value that
''' differs from its default. When OK is pressed, Set_Teki first detects whether anything changed
''' and then writes every control back into mTeki. The fChange flag switches off colouring while
''' values are assigned in bulk, so Load and Set_Default must clear it before assigning and set it
''' again afterwards. The Enter key is turned into focus movement between controls.
''' </summary>
Public Class dlgTekiyou

    ''' <summary>
    ''' Gate for Check_Inp: 0 while Load or Set_Default assigns controls, 1 otherwise, so the
    ''' ValueChanged events raised by those bulk assignments do no colouring until one final call.
    ''' </summary>
    Private fChange As Short

    <System.Security.Permissions.UIPermission(System.Security.Permissions.SecurityAction.Demand, Window:=System.Security.Permissions.UIPermissionWindow.AllWindows)> _
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean

        ' Masking with KeyCode strips the modifier bits, so Shift+Enter still matches here while
        ' Ctrl+Enter and Alt+Enter fall through to the base handling.
        If ((keyData And Keys.KeyCode) = Keys.Return) AndAlso ((keyData And (Keys.Control Or Keys.Alt)) = 0) Then
            ProcessTabKey((keyData And Keys.Shift) <> Keys.Shift)
            Return True
        End If

        Return MyBase.ProcessDialogKey(keyData)

    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Set_Teki has already written the controls into mTeki before this test, so a Cancel
        ' result here still leaves the new values stored; OK is returned only when a change was
        ' detected.
        If Set_Teki() = 1 Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' Like the other ValueChanged handlers below, this one only recolours the controls, and
    ''' Check_Inp does nothing until Load has finished.
    ''' </summary>
    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud2D.ValueChanged

        '寸法入力のエラーチェック
        Call Check_Inp()

    End Sub
    ''' <summary>
    ''' Returns 1 when nHari &gt; 0 and at least one control differs from mTeki, also setting
    ''' mDoc.fEdit; otherwise the Short result keeps its default of 0. For example, with nHari = 2
    ''' and only nudD3 moved from 3 to 4, the chain reaches the nD3 branch and returns 1. With nHari
    ''' = 0 it returns 0, yet mTeki is still overwritten below.
    ''' </summary>
    Private Function Set_Teki() As Short
        '適用サイズの設定の変更チェックと変更の処理
        '23-10-16 コードを整理　梁せいの最大を大きくする場合の余長も変更
        'G-7D/18-2.2d+B-7D/18-d/2

        If mdlEGRing.nHari > 0 Then
            ' Every branch does the same two things, so the chain stops at the first difference
            ' found and the order of the tests does not change the result.
            If mdlEGRing.mTeki.nchkFA <> Me.chkFA.CheckState Then 'FA
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.nchkFB <> Me.chkFB.CheckState Then 'FB
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.nchkFC <> Me.chkFC.CheckState Then 'FC
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.nchkFD <> Me.chkFD.CheckState Then 'FD
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.dD_1500 <> Me.nudD1500.Value Then 'D1500
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.nindexd100 <> Me.cmbMind.SelectedIndex Then 'D min
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.nindexd750 <> Me.cmbMaxd.SelectedIndex Then 'D Max
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.dd_100 <> mdlEGRing.DD100(mdlEGRing.mTeki.nindexd100) Then 'D min
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.dd_750 <> mdlEGRing.DD750(mdlEGRing.mTeki.nindexd750) Then 'D Max
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.n2D <> Me.nud2D.Value Then '2D
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.nD3 <> Me.nudD3.Value Then 'D3
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.nSoseiN <> Me.nudSoseiN.Value Then '貫通本数
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.dP_075 <> mdlEGRing.Round_3mm(Me.nudP075.Value) Then 'P075
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.dPP_30 <> mdlEGRing.Round_2mm(Me.nudPP30.Value) Then 'PP30
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.dSoseiL_01 <> mdlEGRing.Round_3mm(Me.nudSoseiL.Value) Then '有効塑性化長さ　≧Ｌo＝1.0(2.0)ＤＢ）
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.dSoseiD_2 <> mdlEGRing.Round_3mm(Me.nudSoseiD.Value) Then '有効塑性化高さ　≧２・Ｄ
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.nchkSoseiL <> Me.chkSoseiL.CheckState Then
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.nchkSoseiD <> Me.chkSoseiD.CheckState Then
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.nchkG_7D18_D2 <> Me.chkG_7D18_D2.CheckState Then 'G 7D/18-d/2
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.dWarimasiMp <> mdlEGRing.Round_2mm(Me.nudWarimasiMp.Value) Then 'Mnk/Mp
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.nchkP075 <> Me.chkP075.CheckState Then
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.nchkNoWeb <> Me.chkNoWeb.CheckState Then 'ウェブを考慮しない
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.nchkNoMp <> Me.chkNoMp.CheckState Then
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            ElseIf mdlEGRing.mTeki.nchkB_7D18_D2 <> Me.chkB_7D18_D2.CheckState Then 'B 7D/18-d/2
                mdlEGRing.mDoc.fEdit = True
                Set_Teki = 1
            End If

        Else
            '鋼材がない場合変更チェックを行っていない
        End If


        '梁がなくても設定を変更する
        mdlEGRing.mTeki.nchkFA = Me.chkFA.CheckState
        mdlEGRing.mTeki.nchkFB = Me.chkFB.CheckState
        mdlEGRing.mTeki.nchkFC = Me.chkFC.CheckState
        mdlEGRing.mTeki.nchkFD = Me.chkFD.CheckState

        mdlEGRing.mTeki.dD_1500 = Me.nudD1500.Value
        mdlEGRing.mTeki.nindexd100 = Me.cmbMind.SelectedIndex
        mdlEGRing.mTeki.nindexd750 = Me.cmbMaxd.SelectedIndex

        ' The lookups use the indexes just stored from the combo boxes, so dd_100 and dd_750
        ' always follow the current selections.
        mdlEGRing.mTeki.dd_100 = mdlEGRing.DD100(mdlEGRing.mTeki.nindexd100)
        mdlEGRing.mTeki.dd_750 = mdlEGRing.DD750(mdlEGRing.mTeki.nindexd750)
        mdlEGRing.mTeki.n2D = Me.nud2D.Value
        mdlEGRing.mTeki.nD3 = Me.nudD3.Value
        mdlEGRing.mTeki.nSoseiN = Me.nudSoseiN.Value
        mdlEGRing.mTeki.dP_075 = mdlEGRing.Round_3mm(Me.nudP075.Value)
        mdlEGRing.mTeki.dPP_30 = mdlEGRing.Round_2mm(Me.nudPP30.Value)

        mdlEGRing.mTeki.dSoseiL_01 = mdlEGRing.Round_3mm(Me.nudSoseiL.Value)
        mdlEGRing.mTeki.dSoseiD_2 = mdlEGRing.Round_3mm(Me.nudSoseiD.Value)

        mdlEGRing.mTeki.nchkSoseiL = Me.chkSoseiL.CheckState
        mdlEGRing.mTeki.nchkSoseiD = Me.chkSoseiD.CheckState

        mdlEGRing.mTeki.nchkG_7D18_D2 = Me.chkG_7D18_D2.CheckState
        mdlEGRing.mTeki.nchkB_7D18_D2 = Me.chkB_7D18_D2.CheckState

        'Mnk/Mp
        mdlEGRing.mTeki.dWarimasiMp = mdlEGRing.Round_2mm(Me.nudWarimasiMp.Value)

        mdlEGRing.mTeki.nchkP075 = Me.chkP075.CheckState
        mdlEGRing.mTeki.nchkNoWeb = Me.chkNoWeb.CheckState

        '終局応力を検討しない
        mdlEGRing.mTeki.nchkNoMp = Me.chkNoMp.CheckState

    End Function

    Private Sub dlgTekiyou_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub dlgTekiyou_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub dlgTekiyou_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub

    ''' <summary>
    ''' Copies mTeki into the controls with fChange at 0. Assigning values raises the ValueChanged
    ''' and SelectedIndexChanged handlers, which return early until fChange becomes 1.
    ''' </summary>
    Private Sub dlgTekiyou_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '使用寸法規定のロード


        fChange = 0

        '常に手前に
        Me.TopMost = True
        Set_NudAlign(Me)


        '全てのコントロールにキーダウンイベントを追加

        Dim cCtrl As Control
        ' Me.Controls enumerates only the form's direct children, so controls placed inside a
        ' container do not get Ctl_KeyPress.
        For Each cCtrl In Me.Controls
            AddHandler cCtrl.KeyPress, AddressOf Ctl_KeyPress
        Next

        ' The CheckedChanged handlers below do not look at fChange, so a check state that changes
        ' here also enables or disables the linked controls straight away.
        Me.chkFA.CheckState = mdlEGRing.mTeki.nchkFA
        Me.chkFB.CheckState = mdlEGRing.mTeki.nchkFB
        Me.chkFC.CheckState = mdlEGRing.mTeki.nchkFC
        Me.chkFD.CheckState = mdlEGRing.mTeki.nchkFD

        Me.nudD1500.Value = mdlEGRing.mTeki.dD_1500
        Me.cmbMind.SelectedIndex = mdlEGRing.mTeki.nindexd100
        Me.cmbMaxd.SelectedIndex = mdlEGRing.mTeki.nindexd750
        Me.nud2D.Value = mdlEGRing.mTeki.n2D
        Me.nudD3.Value = mdlEGRing.mTeki.nD3
        Me.nudSoseiN.Value = mdlEGRing.mTeki.nSoseiN
        Me.nudP075.Value = mdlEGRing.mTeki.dP_075
        Me.nudPP30.Value = mdlEGRing.mTeki.dPP_30

        Me.nudSoseiL.Value = mdlEGRing.mTeki.dSoseiL_01
        Me.nudSoseiD.Value = mdlEGRing.mTeki.dSoseiD_2

        Me.chkSoseiL.CheckState = mdlEGRing.mTeki.nchkSoseiL
        Me.chkSoseiD.CheckState = mdlEGRing.mTeki.nchkSoseiD

        Me.chkG_7D18_D2.CheckState = mdlEGRing.mTeki.nchkG_7D18_D2
        Me.chkB_7D18_D2.CheckState = mdlEGRing.mTeki.nchkB_7D18_D2

        'Mnk/Mp
        Me.nudWarimasiMp.Value = mdlEGRing.mTeki.dWarimasiMp

        Me.chkP075.CheckState = mdlEGRing.mTeki.nchkP075
        Me.chkNoMp.CheckState = mdlEGRing.mTeki.nchkNoMp
        Me.chkNoWeb.CheckState = mdlEGRing.mTeki.nchkNoWeb


        ' Colouring is turned back on and run once for the fully loaded state.
        fChange = 1

        Call Check_Inp()


    End Sub


    ''' <summary>
    ''' Compares each value against a fixed default and colours it black when equal or OrangeRed
    ''' otherwise; the defaults are the ones Set_Default assigns. Check boxes are not coloured.
    ''' </summary>
    Private Sub Check_Inp()

        '長さの入力のチェック

        If fChange = 0 Then Exit Sub

        ' For example, nudD1500 at 1500 shows black, and 1600 shows OrangeRed.
        If Me.nudD1500.Value = CDec(1500.0) Then
            Me.nudD1500.ForeColor = Color.Black
        Else
            Me.nudD1500.ForeColor = Color.OrangeRed
        End If
        ' The combo boxes are checked by their displayed Text rather than by index, so "100" and
        ' "750" are the default entries.
        If Me.cmbMind.Text = "100" Then
            Me.cmbMind.ForeColor = Color.Black
        Else
            Me.cmbMind.ForeColor = Color.OrangeRed
        End If
        If Me.cmbMaxd.Text = "750" Then
            Me.cmbMaxd.ForeColor = Color.Black
        Else
            Me.cmbMaxd.ForeColor = Color.OrangeRed
        End If
        If Me.nud2D.Value = CDec(2.0) Then
            Me.nud2D.ForeColor = Color.Black
        Else
            Me.nud2D.ForeColor = Color.OrangeRed
        End If
        If Me.nudD3.Value = CDec(3.0) Then
            Me.nudD3.ForeColor = Color.Black
        Else
            Me.nudD3.ForeColor = Color.OrangeRed
        End If
        If Me.nudSoseiN.Value = CDec(2.0) Then
            Me.nudSoseiN.ForeColor = Color.Black
        Else
            Me.nudSoseiN.ForeColor = Color.OrangeRed
        End If
        If Me.nudP075.Value = 0.75 Then
            Me.nudP075.ForeColor = Color.Black
        Else
            Me.nudP075.ForeColor = Color.OrangeRed
        End If
        If Me.nudPP30.Value = CDec(30.0) Then
            Me.nudPP30.ForeColor = Color.Black
        Else
            Me.nudPP30.ForeColor = Color.OrangeRed
        End If

        If Me.nudSoseiL.Value = 0.1 Then
            Me.nudSoseiL.ForeColor = Color.Black
        Else
            Me.nudSoseiL.ForeColor = Color.OrangeRed
        End If

        If Me.nudSoseiD.Value = CDec(2.0) Then
            Me.nudSoseiD.ForeColor = Color.Black
        Else
            Me.nudSoseiD.ForeColor = Color.OrangeRed
        End If

        If Me.nudWarimasiMp.Value = CDec(1.0) Then
            Me.nudWarimasiMp.ForeColor = Color.Black
        Else
            Me.nudWarimasiMp.ForeColor = Color.OrangeRed
        End If

    End Sub


    ''' <summary>
    ''' Restores the default values in the controls only; mTeki is not touched until OK runs
    ''' Set_Teki, so Cancel after this discards the defaults.
    ''' </summary>
    Private Sub Set_Default()

        fChange = 0

        Me.chkFA.CheckState = CheckState.Checked
        Me.chkFB.CheckState = CheckState.Checked
        Me.chkFC.CheckState = CheckState.Checked
        Me.chkFD.CheckState = CheckState.Checked

        Me.nudD1500.Value = CDec(1500.0)
        ' Assigning Text selects the entry with matching text, which is what Check_Inp compares
        ' against.
        Me.cmbMind.Text = 100
        Me.cmbMaxd.Text = 750

        Me.nud2D.Value = CDec(2)
        Me.nudD3.Value = CDec(3)
        Me.nudP075.Value = CDec(0.75)
        Me.chkP075.Checked = False
        Me.nudPP30.Value = CDec(30)

        Me.nudSoseiN.Value = CDec(2)       '貫通本数の指定
        Me.nudSoseiL.Value = CDec(0.1)
        Me.nudSoseiD.Value = CDec(2)

        Me.chkSoseiL.CheckState = CheckState.Checked
        Me.chkSoseiD.CheckState = CheckState.Checked

        Me.chkG_7D18_D2.Checked = True
        Me.chkB_7D18_D2.Checked = True

        Me.nudWarimasiMp.Value = CDec(1)

        Me.chkNoMp.CheckState = CheckState.Unchecked
        Me.chkNoWeb.CheckState = CheckState.Unchecked

        fChange = 1


        Call Check_Inp()


    End Sub

    ''' <summary>
    ''' Keeps at least one of chkSoseiL and chkSoseiD checked; unchecking one disables its label and
    ''' value box.
    ''' </summary>
    Private Sub chkSoseiL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSoseiL.CheckedChanged
        If Me.chkSoseiL.CheckState = CheckState.Unchecked Then
            Me.lblSoseiL.Enabled = False
            Me.nudSoseiL.Enabled = False
            ' If both would end up unchecked, the other box is re-checked. Its own CheckedChanged
            ' handler then runs and re-enables its controls.
            If Me.chkSoseiD.CheckState = CheckState.Unchecked Then
                Me.chkSoseiD.CheckState = CheckState.Checked
            End If
        Else
            Me.lblSoseiL.Enabled = True
            Me.nudSoseiL.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Mirror of chkSoseiL_CheckedChanged with the two boxes swapped.
    ''' </summary>
    Private Sub chkSoseiD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSoseiD.CheckedChanged
        If Me.chkSoseiD.CheckState = CheckState.Unchecked Then
            Me.lblSoseiD.Enabled = False
            Me.nudSoseiD.Enabled = False
            If Me.chkSoseiL.CheckState = CheckState.Unchecked Then
                Me.chkSoseiL.CheckState = CheckState.Checked
            End If
        Else
            Me.lblSoseiD.Enabled = True
            Me.nudSoseiD.Enabled = True
        End If
    End Sub


    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub nudD1500_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudD1500.ValueChanged
        Call Check_Inp()
    End Sub

    Private Sub cmbMind_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMind.SelectedIndexChanged
        Call Check_Inp()
    End Sub

    Private Sub cmbMaxd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMaxd.SelectedIndexChanged
        Call Check_Inp()
    End Sub

    Private Sub nudD3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudD3.ValueChanged
        Call Check_Inp()
    End Sub

    Private Sub nudSoseiN_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSoseiN.ValueChanged
        Call Check_Inp()
    End Sub

    Private Sub nudP075_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudP075.ValueChanged
        Call Check_Inp()
    End Sub

    Private Sub nudSoseiL_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSoseiL.ValueChanged
        Call Check_Inp()
    End Sub

    Private Sub nudSoseiD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSoseiD.ValueChanged
        Call Check_Inp()
    End Sub

    Private Sub nudPP30_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPP30.ValueChanged
        Call Check_Inp()
    End Sub

    Private Sub btnDefault_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        Call Set_Default()
    End Sub

    ''' <summary>
    ''' Disabling only greys out nudSoseiN and nudWarimasiMp; Set_Teki still reads and stores their
    ''' values either way.
    ''' </summary>
    Private Sub chkNoMp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoMp.CheckedChanged
        '終局応力を検討しないのチェックボックス
        'ONの場合貫通孔の設置数、塑性化領域の完全保障を使用不可

        If Me.chkNoMp.CheckState = CheckState.Unchecked Then
            Me.nudSoseiN.Enabled = True
            Me.lblSoseiN1.Enabled = True
            Me.lblSoseiN2.Enabled = True
            Me.nudWarimasiMp.Enabled = True
            Me.lblMp1.Enabled = True
            Me.lblMp2.Enabled = True

        Else
            Me.nudSoseiN.Enabled = False
            Me.lblSoseiN1.Enabled = False
            Me.lblSoseiN2.Enabled = False
            Me.nudWarimasiMp.Enabled = False
            Me.lblMp1.Enabled = False
            Me.lblMp2.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Attached at load to each top-level control. A carriage return (Chr(13)) is replaced by a
    ''' synthesized Tab, and Handled stops the character from reaching the control.
    ''' </summary>
    Private Sub Ctl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        If e.KeyChar = Chr(13) Then
            'Enterキーが押された時、Tabキーを押したことにする
            SendKeys.SendWait("{Tab}")
            '文字が入力されないようにする
            e.Handled = True
        End If
    End Sub

    Private Sub btnDefault_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnDefault.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnDefault_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Enter on the OK button runs the same path as a mouse click: Set_Teki, then DialogResult,
    ''' then Close.
    ''' </summary>
    Private Sub OK_Button_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles OK_Button.KeyDown
        If e.KeyCode = Keys.Enter Then
            OK_Button_Click(sender, e)
        End If
    End Sub
    Private Sub Cancel_Button_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Cancel_Button.KeyDown
        If e.KeyCode = Keys.Enter Then
            Cancel_Button_Click(sender, e)
        End If
    End Sub

    Private Sub chkP075_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkP075.CheckedChanged

    End Sub

    Private Sub chkP075_Click(sender As Object, e As EventArgs) Handles chkP075.Click

    End Sub

    Private Sub chkP075_KeyDown(sender As Object, e As KeyEventArgs) Handles chkP075.KeyDown

    End Sub

    ''' <summary>
    ''' Recolours so that a multiplier other than 1 shows in OrangeRed.
    ''' </summary>
    Private Sub nudWarimasiMp_ValueChanged(sender As Object, e As EventArgs) Handles nudWarimasiMp.ValueChanged
        Call Check_Inp()

    End Sub

    Private Sub chkG_7D18_D2_CheckedChanged(sender As Object, e As EventArgs) Handles chkG_7D18_D2.CheckedChanged

    End Sub
End Class
