<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgTekiyou
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblSoseiN1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkFA = New System.Windows.Forms.CheckBox()
        Me.chkFB = New System.Windows.Forms.CheckBox()
        Me.chkFC = New System.Windows.Forms.CheckBox()
        Me.chkFD = New System.Windows.Forms.CheckBox()
        Me.nudD1500 = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblSoseiN2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudD3 = New System.Windows.Forms.NumericUpDown()
        Me.nud2D = New System.Windows.Forms.NumericUpDown()
        Me.nudSoseiN = New System.Windows.Forms.NumericUpDown()
        Me.nudP075 = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudSoseiD = New System.Windows.Forms.NumericUpDown()
        Me.nudSoseiL = New System.Windows.Forms.NumericUpDown()
        Me.chkSoseiL = New System.Windows.Forms.CheckBox()
        Me.chkSoseiD = New System.Windows.Forms.CheckBox()
        Me.lblSoseiL = New System.Windows.Forms.Label()
        Me.lblSoseiD = New System.Windows.Forms.Label()
        Me.nudPP30 = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnDefault = New System.Windows.Forms.Button()
        Me.chkNoWeb = New System.Windows.Forms.CheckBox()
        Me.chkNoMp = New System.Windows.Forms.CheckBox()
        Me.nudWarimasiMp = New System.Windows.Forms.NumericUpDown()
        Me.lblMp1 = New System.Windows.Forms.Label()
        Me.lblMp2 = New System.Windows.Forms.Label()
        Me.chkP075 = New System.Windows.Forms.CheckBox()
        Me.cmbMaxd = New EGRing2.ComboBoxForm()
        Me.cmbMind = New EGRing2.ComboBoxForm()
        Me.chkG_7D18_D2 = New System.Windows.Forms.CheckBox()
        Me.chkB_7D18_D2 = New System.Windows.Forms.CheckBox()
        CType(Me.nudD1500, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudD3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud2D, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSoseiN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudP075, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSoseiD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSoseiL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPP30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWarimasiMp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.OK_Button.Location = New System.Drawing.Point(194, 374)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 22
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(267, 374)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 23
        Me.Cancel_Button.Text = "キャンセル"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(83, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 12)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "ウェブ幅厚比"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(70, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 12)
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "最大梁せい（D）"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(80, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 12)
        Me.Label3.TabIndex = 100
        Me.Label3.Text = "貫通孔径（d）"
        '
        'lblSoseiN1
        '
        Me.lblSoseiN1.AutoSize = True
        Me.lblSoseiN1.Location = New System.Drawing.Point(10, 184)
        Me.lblSoseiN1.Name = "lblSoseiN1"
        Me.lblSoseiN1.Size = New System.Drawing.Size(157, 12)
        Me.lblSoseiN1.TabIndex = 100
        Me.lblSoseiN1.Text = "塑性化領域への貫通孔設置数"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(56, 113)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 12)
        Me.Label6.TabIndex = 100
        Me.Label6.Text = "孔の最小ピッチ（P）"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(51, 210)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 12)
        Me.Label7.TabIndex = 100
        Me.Label7.Text = "塑性化領域の範囲"
        '
        'chkFA
        '
        Me.chkFA.AutoSize = True
        Me.chkFA.Location = New System.Drawing.Point(154, 12)
        Me.chkFA.Name = "chkFA"
        Me.chkFA.Size = New System.Drawing.Size(39, 16)
        Me.chkFA.TabIndex = 1
        Me.chkFA.Text = "FA"
        Me.chkFA.UseVisualStyleBackColor = True
        '
        'chkFB
        '
        Me.chkFB.AutoSize = True
        Me.chkFB.Location = New System.Drawing.Point(194, 12)
        Me.chkFB.Name = "chkFB"
        Me.chkFB.Size = New System.Drawing.Size(39, 16)
        Me.chkFB.TabIndex = 2
        Me.chkFB.Text = "FB"
        Me.chkFB.UseVisualStyleBackColor = True
        '
        'chkFC
        '
        Me.chkFC.AutoSize = True
        Me.chkFC.Location = New System.Drawing.Point(234, 12)
        Me.chkFC.Name = "chkFC"
        Me.chkFC.Size = New System.Drawing.Size(39, 16)
        Me.chkFC.TabIndex = 3
        Me.chkFC.Text = "FC"
        Me.chkFC.UseVisualStyleBackColor = True
        '
        'chkFD
        '
        Me.chkFD.AutoSize = True
        Me.chkFD.Location = New System.Drawing.Point(274, 12)
        Me.chkFD.Name = "chkFD"
        Me.chkFD.Size = New System.Drawing.Size(68, 16)
        Me.chkFD.TabIndex = 4
        Me.chkFD.Text = "FD ランク"
        Me.chkFD.UseVisualStyleBackColor = True
        '
        'nudD1500
        '
        Me.nudD1500.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudD1500.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudD1500.Location = New System.Drawing.Point(154, 35)
        Me.nudD1500.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.nudD1500.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudD1500.Name = "nudD1500"
        Me.nudD1500.Size = New System.Drawing.Size(70, 19)
        Me.nudD1500.TabIndex = 5
        Me.nudD1500.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudD1500.Value = New Decimal(New Integer() {1500, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(227, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 12)
        Me.Label8.TabIndex = 100
        Me.Label8.Text = "≦d≦"
        '
        'lblSoseiN2
        '
        Me.lblSoseiN2.AutoSize = True
        Me.lblSoseiN2.Location = New System.Drawing.Point(226, 184)
        Me.lblSoseiN2.Name = "lblSoseiN2"
        Me.lblSoseiN2.Size = New System.Drawing.Size(53, 12)
        Me.lblSoseiN2.TabIndex = 100
        Me.lblSoseiN2.Text = "箇所以内"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(152, 87)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(174, 12)
        Me.Label10.TabIndex = 100
        Me.Label10.Text = "かつ              D/              以下"
        '
        'nudD3
        '
        Me.nudD3.Location = New System.Drawing.Point(249, 85)
        Me.nudD3.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudD3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudD3.Name = "nudD3"
        Me.nudD3.Size = New System.Drawing.Size(47, 19)
        Me.nudD3.TabIndex = 9
        Me.nudD3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudD3.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nud2D
        '
        Me.nud2D.Location = New System.Drawing.Point(177, 85)
        Me.nud2D.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nud2D.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud2D.Name = "nud2D"
        Me.nud2D.Size = New System.Drawing.Size(47, 19)
        Me.nud2D.TabIndex = 8
        Me.nud2D.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud2D.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'nudSoseiN
        '
        Me.nudSoseiN.Location = New System.Drawing.Point(170, 182)
        Me.nudSoseiN.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudSoseiN.Name = "nudSoseiN"
        Me.nudSoseiN.Size = New System.Drawing.Size(54, 19)
        Me.nudSoseiN.TabIndex = 13
        Me.nudSoseiN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSoseiN.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'nudP075
        '
        Me.nudP075.DecimalPlaces = 2
        Me.nudP075.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.nudP075.Location = New System.Drawing.Point(154, 110)
        Me.nudP075.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudP075.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudP075.Name = "nudP075"
        Me.nudP075.Size = New System.Drawing.Size(70, 19)
        Me.nudP075.TabIndex = 10
        Me.nudP075.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudP075.Value = New Decimal(New Integer() {75, 0, 0, 131072})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(225, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 12)
        Me.Label11.TabIndex = 100
        Me.Label11.Text = "×(d1+d2) 以上"
        '
        'nudSoseiD
        '
        Me.nudSoseiD.DecimalPlaces = 2
        Me.nudSoseiD.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudSoseiD.Location = New System.Drawing.Point(170, 232)
        Me.nudSoseiD.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudSoseiD.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudSoseiD.Name = "nudSoseiD"
        Me.nudSoseiD.Size = New System.Drawing.Size(54, 19)
        Me.nudSoseiD.TabIndex = 17
        Me.nudSoseiD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSoseiD.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'nudSoseiL
        '
        Me.nudSoseiL.DecimalPlaces = 2
        Me.nudSoseiL.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudSoseiL.Location = New System.Drawing.Point(170, 207)
        Me.nudSoseiL.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSoseiL.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudSoseiL.Name = "nudSoseiL"
        Me.nudSoseiL.Size = New System.Drawing.Size(54, 19)
        Me.nudSoseiL.TabIndex = 15
        Me.nudSoseiL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSoseiL.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'chkSoseiL
        '
        Me.chkSoseiL.AutoSize = True
        Me.chkSoseiL.Checked = True
        Me.chkSoseiL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSoseiL.Location = New System.Drawing.Point(154, 209)
        Me.chkSoseiL.Name = "chkSoseiL"
        Me.chkSoseiL.Size = New System.Drawing.Size(15, 14)
        Me.chkSoseiL.TabIndex = 14
        Me.chkSoseiL.UseVisualStyleBackColor = True
        '
        'chkSoseiD
        '
        Me.chkSoseiD.AutoSize = True
        Me.chkSoseiD.Checked = True
        Me.chkSoseiD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSoseiD.Location = New System.Drawing.Point(154, 234)
        Me.chkSoseiD.Name = "chkSoseiD"
        Me.chkSoseiD.Size = New System.Drawing.Size(15, 14)
        Me.chkSoseiD.TabIndex = 16
        Me.chkSoseiD.UseVisualStyleBackColor = True
        '
        'lblSoseiL
        '
        Me.lblSoseiL.AutoSize = True
        Me.lblSoseiL.Location = New System.Drawing.Point(224, 209)
        Me.lblSoseiL.Name = "lblSoseiL"
        Me.lblSoseiL.Size = New System.Drawing.Size(29, 12)
        Me.lblSoseiL.TabIndex = 100
        Me.lblSoseiL.Text = "×L0"
        '
        'lblSoseiD
        '
        Me.lblSoseiD.AutoSize = True
        Me.lblSoseiD.Location = New System.Drawing.Point(224, 235)
        Me.lblSoseiD.Name = "lblSoseiD"
        Me.lblSoseiD.Size = New System.Drawing.Size(25, 12)
        Me.lblSoseiD.TabIndex = 100
        Me.lblSoseiD.Text = "×D"
        '
        'nudPP30
        '
        Me.nudPP30.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPP30.Location = New System.Drawing.Point(154, 157)
        Me.nudPP30.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.nudPP30.Name = "nudPP30"
        Me.nudPP30.Size = New System.Drawing.Size(70, 19)
        Me.nudPP30.TabIndex = 12
        Me.nudPP30.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudPP30.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(226, 159)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 12)
        Me.Label12.TabIndex = 100
        Me.Label12.Text = "mm以上"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(59, 160)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 12)
        Me.Label13.TabIndex = 100
        Me.Label13.Text = "リング間距離（PP）"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(226, 37)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(47, 12)
        Me.Label14.TabIndex = 82
        Me.Label14.Text = "mm以下"
        '
        'btnDefault
        '
        Me.btnDefault.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnDefault.Location = New System.Drawing.Point(12, 374)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(115, 23)
        Me.btnDefault.TabIndex = 21
        Me.btnDefault.Text = "デフォルトに戻す"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'chkNoWeb
        '
        Me.chkNoWeb.AutoSize = True
        Me.chkNoWeb.Checked = True
        Me.chkNoWeb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNoWeb.Location = New System.Drawing.Point(91, 348)
        Me.chkNoWeb.Name = "chkNoWeb"
        Me.chkNoWeb.Size = New System.Drawing.Size(237, 16)
        Me.chkNoWeb.TabIndex = 20
        Me.chkNoWeb.Text = "短期検討で曲げ設計時のウェブを考慮しない"
        Me.chkNoWeb.UseVisualStyleBackColor = True
        '
        'chkNoMp
        '
        Me.chkNoMp.AutoSize = True
        Me.chkNoMp.Checked = True
        Me.chkNoMp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNoMp.Location = New System.Drawing.Point(91, 326)
        Me.chkNoMp.Name = "chkNoMp"
        Me.chkNoMp.Size = New System.Drawing.Size(134, 16)
        Me.chkNoMp.TabIndex = 19
        Me.chkNoMp.Text = "終局応力を検討しない"
        Me.chkNoMp.UseVisualStyleBackColor = True
        '
        'nudWarimasiMp
        '
        Me.nudWarimasiMp.DecimalPlaces = 1
        Me.nudWarimasiMp.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudWarimasiMp.Location = New System.Drawing.Point(154, 301)
        Me.nudWarimasiMp.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudWarimasiMp.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudWarimasiMp.Name = "nudWarimasiMp"
        Me.nudWarimasiMp.Size = New System.Drawing.Size(71, 19)
        Me.nudWarimasiMp.TabIndex = 18
        Me.nudWarimasiMp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudWarimasiMp.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblMp1
        '
        Me.lblMp1.AutoSize = True
        Me.lblMp1.Location = New System.Drawing.Point(107, 304)
        Me.lblMp1.Name = "lblMp1"
        Me.lblMp1.Size = New System.Drawing.Size(44, 12)
        Me.lblMp1.TabIndex = 100
        Me.lblMp1.Text = "Mp割増"
        '
        'lblMp2
        '
        Me.lblMp2.AutoSize = True
        Me.lblMp2.Location = New System.Drawing.Point(226, 303)
        Me.lblMp2.Name = "lblMp2"
        Me.lblMp2.Size = New System.Drawing.Size(32, 12)
        Me.lblMp2.TabIndex = 100
        Me.lblMp2.Text = "×Mp"
        '
        'chkP075
        '
        Me.chkP075.AutoSize = True
        Me.chkP075.Location = New System.Drawing.Point(154, 135)
        Me.chkP075.Name = "chkP075"
        Me.chkP075.Size = New System.Drawing.Size(127, 16)
        Me.chkP075.TabIndex = 11
        Me.chkP075.Text = "かつDの小さい方以上"
        Me.chkP075.UseVisualStyleBackColor = True
        '
        'cmbMaxd
        '
        Me.cmbMaxd.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMaxd.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.cmbMaxd.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.cmbMaxd.BorderWidth = 1
        Me.cmbMaxd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMaxd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbMaxd.FormattingEnabled = True
        Me.cmbMaxd.Items.AddRange(New Object() {"750", "700", "650", "600", "550", "500", "450", "400", "350", "300", "250", "200", "175", "150", "125", "100"})
        Me.cmbMaxd.Location = New System.Drawing.Point(263, 59)
        Me.cmbMaxd.Name = "cmbMaxd"
        Me.cmbMaxd.Size = New System.Drawing.Size(70, 20)
        Me.cmbMaxd.TabIndex = 7
        '
        'cmbMind
        '
        Me.cmbMind.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMind.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.cmbMind.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.cmbMind.BorderWidth = 1
        Me.cmbMind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbMind.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMind.FormattingEnabled = True
        Me.cmbMind.Items.AddRange(New Object() {"100", "125", "150", "175", "200", "250", "300", "350", "400", "450", "500", "550", "600", "650", "700", "750"})
        Me.cmbMind.Location = New System.Drawing.Point(154, 59)
        Me.cmbMind.Name = "cmbMind"
        Me.cmbMind.Size = New System.Drawing.Size(70, 20)
        Me.cmbMind.TabIndex = 6
        '
        'chkG_7D18_D2
        '
        Me.chkG_7D18_D2.AutoSize = True
        Me.chkG_7D18_D2.Checked = True
        Me.chkG_7D18_D2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkG_7D18_D2.Location = New System.Drawing.Point(91, 257)
        Me.chkG_7D18_D2.Name = "chkG_7D18_D2"
        Me.chkG_7D18_D2.Size = New System.Drawing.Size(242, 16)
        Me.chkG_7D18_D2.TabIndex = 101
        Me.chkG_7D18_D2.Text = "塑性化領域外を [ e ≦ 7D/18-d/2 ] とする "
        Me.chkG_7D18_D2.UseVisualStyleBackColor = True
        '
        'chkB_7D18_D2
        '
        Me.chkB_7D18_D2.AutoSize = True
        Me.chkB_7D18_D2.Checked = True
        Me.chkB_7D18_D2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkB_7D18_D2.Location = New System.Drawing.Point(91, 279)
        Me.chkB_7D18_D2.Name = "chkB_7D18_D2"
        Me.chkB_7D18_D2.Size = New System.Drawing.Size(190, 16)
        Me.chkB_7D18_D2.TabIndex = 102
        Me.chkB_7D18_D2.Text = "小梁を [ e ≦ 7D/18-d/2 ] とする"
        Me.chkB_7D18_D2.UseVisualStyleBackColor = True
        '
        'dlgTekiyou
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(346, 403)
        Me.Controls.Add(Me.chkB_7D18_D2)
        Me.Controls.Add(Me.chkG_7D18_D2)
        Me.Controls.Add(Me.chkP075)
        Me.Controls.Add(Me.lblMp2)
        Me.Controls.Add(Me.nudWarimasiMp)
        Me.Controls.Add(Me.lblMp1)
        Me.Controls.Add(Me.chkNoMp)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.chkNoWeb)
        Me.Controls.Add(Me.btnDefault)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.nudPP30)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lblSoseiD)
        Me.Controls.Add(Me.lblSoseiL)
        Me.Controls.Add(Me.cmbMaxd)
        Me.Controls.Add(Me.cmbMind)
        Me.Controls.Add(Me.nudSoseiD)
        Me.Controls.Add(Me.nudSoseiL)
        Me.Controls.Add(Me.nudP075)
        Me.Controls.Add(Me.nudSoseiN)
        Me.Controls.Add(Me.nudD3)
        Me.Controls.Add(Me.nud2D)
        Me.Controls.Add(Me.lblSoseiN2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.nudD1500)
        Me.Controls.Add(Me.chkFD)
        Me.Controls.Add(Me.chkFC)
        Me.Controls.Add(Me.chkFB)
        Me.Controls.Add(Me.chkFA)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblSoseiN1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.chkSoseiL)
        Me.Controls.Add(Me.chkSoseiD)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgTekiyou"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "適用範囲"
        CType(Me.nudD1500, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudD3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud2D, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSoseiN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudP075, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSoseiD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSoseiL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPP30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWarimasiMp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblSoseiN1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkFA As System.Windows.Forms.CheckBox
    Friend WithEvents chkFB As System.Windows.Forms.CheckBox
    Friend WithEvents chkFC As System.Windows.Forms.CheckBox
    Friend WithEvents chkFD As System.Windows.Forms.CheckBox
    Friend WithEvents nudD1500 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblSoseiN2 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudD3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud2D As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSoseiN As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudP075 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudSoseiD As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSoseiL As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSoseiL As System.Windows.Forms.CheckBox
    Friend WithEvents chkSoseiD As System.Windows.Forms.CheckBox
    Friend WithEvents cmbMind As EGRing2.ComboBoxForm
    Friend WithEvents cmbMaxd As EGRing2.ComboBoxForm
    Friend WithEvents lblSoseiL As System.Windows.Forms.Label
    Friend WithEvents lblSoseiD As System.Windows.Forms.Label
    Friend WithEvents nudPP30 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents chkNoWeb As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoMp As System.Windows.Forms.CheckBox
    Friend WithEvents nudWarimasiMp As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMp1 As System.Windows.Forms.Label
    Friend WithEvents lblMp2 As System.Windows.Forms.Label
    Friend WithEvents chkP075 As System.Windows.Forms.CheckBox
    Friend WithEvents chkG_7D18_D2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkB_7D18_D2 As System.Windows.Forms.CheckBox
End Class
