Partial Class frmInpHari
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInpHari))
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblW5 = New System.Windows.Forms.Label()
        Me.chkW5 = New System.Windows.Forms.CheckBox()
        Me.lblW5_1 = New System.Windows.Forms.Label()
        Me.lblW_1 = New System.Windows.Forms.Label()
        Me.nudW3_1 = New System.Windows.Forms.NumericUpDown()
        Me.nudW2_1 = New System.Windows.Forms.NumericUpDown()
        Me.lblW3_1 = New System.Windows.Forms.Label()
        Me.lblW2_1 = New System.Windows.Forms.Label()
        Me.lblW4 = New System.Windows.Forms.Label()
        Me.nudW1_1 = New System.Windows.Forms.NumericUpDown()
        Me.lblW1_1 = New System.Windows.Forms.Label()
        Me.nudW1_2 = New System.Windows.Forms.NumericUpDown()
        Me.chkW4 = New System.Windows.Forms.CheckBox()
        Me.chkW3 = New System.Windows.Forms.CheckBox()
        Me.chkW2 = New System.Windows.Forms.CheckBox()
        Me.chkW1 = New System.Windows.Forms.CheckBox()
        Me.nudW = New System.Windows.Forms.NumericUpDown()
        Me.lblW = New System.Windows.Forms.Label()
        Me.nudW4_1 = New System.Windows.Forms.NumericUpDown()
        Me.lblW4_1 = New System.Windows.Forms.Label()
        Me.nudW4_2 = New System.Windows.Forms.NumericUpDown()
        Me.btnCheckW = New System.Windows.Forms.Button()
        Me.lblW3 = New System.Windows.Forms.Label()
        Me.lblW2 = New System.Windows.Forms.Label()
        Me.lblW1 = New System.Windows.Forms.Label()
        Me.lblW1_2 = New System.Windows.Forms.Label()
        Me.lblW4_2 = New System.Windows.Forms.Label()
        Me.txtSign = New System.Windows.Forms.TextBox()
        Me.txtY = New System.Windows.Forms.TextBox()
        Me.txtX = New System.Windows.Forms.TextBox()
        Me.txtFL = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblL0 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbRTan = New EGRing2.ComboBoxForm()
        Me.cmbLTan = New EGRing2.ComboBoxForm()
        Me.lblTan = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbSyubetu = New EGRing2.ComboBoxForm()
        Me.cmbSetugou = New EGRing2.ComboBoxForm()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblRHF2 = New System.Windows.Forms.Label()
        Me.lblMHF2 = New System.Windows.Forms.Label()
        Me.lblLHF2 = New System.Windows.Forms.Label()
        Me.gbxHSize = New System.Windows.Forms.GroupBox()
        Me.lblRHF3 = New System.Windows.Forms.Label()
        Me.lblMHF3 = New System.Windows.Forms.Label()
        Me.lblLHF3 = New System.Windows.Forms.Label()
        Me.cmbRFw = New EGRing2.ComboBoxForm()
        Me.chkHybrid = New System.Windows.Forms.CheckBox()
        Me.lblRHHariSize = New System.Windows.Forms.Label()
        Me.lblMHHariSize = New System.Windows.Forms.Label()
        Me.cmbMFw = New EGRing2.ComboBoxForm()
        Me.btnLREqu = New System.Windows.Forms.Button()
        Me.btnREquL = New System.Windows.Forms.Button()
        Me.btnLEquR = New System.Windows.Forms.Button()
        Me.cmbRFf = New EGRing2.ComboBoxForm()
        Me.cmbLFf = New EGRing2.ComboBoxForm()
        Me.chkRTan = New System.Windows.Forms.CheckBox()
        Me.chkLTan = New System.Windows.Forms.CheckBox()
        Me.lblRHF1 = New System.Windows.Forms.Label()
        Me.cmbLFw = New EGRing2.ComboBoxForm()
        Me.lblMT = New System.Windows.Forms.Label()
        Me.btnSelM = New System.Windows.Forms.Button()
        Me.lblLHHariSize = New System.Windows.Forms.Label()
        Me.cmbMFf = New EGRing2.ComboBoxForm()
        Me.btnREqu = New System.Windows.Forms.Button()
        Me.lblMHF1 = New System.Windows.Forms.Label()
        Me.btnRSel = New System.Windows.Forms.Button()
        Me.btnLEqu = New System.Windows.Forms.Button()
        Me.btnLSel = New System.Windows.Forms.Button()
        Me.lblRM = New System.Windows.Forms.Label()
        Me.lblMM = New System.Windows.Forms.Label()
        Me.lblLHF1 = New System.Windows.Forms.Label()
        Me.lblLM = New System.Windows.Forms.Label()
        Me.picHariSyubetu = New System.Windows.Forms.PictureBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.btnConsider = New System.Windows.Forms.Button()
        Me.chkSoutai = New System.Windows.Forms.CheckBox()
        Me.lstSort = New System.Windows.Forms.ListBox()
        Me.btnAddRing = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btnDelRing = New System.Windows.Forms.Button()
        Me.btnRingDetail = New System.Windows.Forms.Button()
        Me.lblL2 = New System.Windows.Forms.Label()
        Me.lblL4 = New System.Windows.Forms.Label()
        Me.lblL6 = New System.Windows.Forms.Label()
        Me.lblL8 = New System.Windows.Forms.Label()
        Me.lblL = New System.Windows.Forms.Label()
        Me.lblL7 = New System.Windows.Forms.Label()
        Me.lblL5 = New System.Windows.Forms.Label()
        Me.lblL3 = New System.Windows.Forms.Label()
        Me.lblL1 = New System.Windows.Forms.Label()
        Me.nudSpanL = New System.Windows.Forms.NumericUpDown()
        Me.nudL2 = New System.Windows.Forms.NumericUpDown()
        Me.nudL4 = New System.Windows.Forms.NumericUpDown()
        Me.nudL6 = New System.Windows.Forms.NumericUpDown()
        Me.nudL8 = New System.Windows.Forms.NumericUpDown()
        Me.nudL1 = New System.Windows.Forms.NumericUpDown()
        Me.nudL3 = New System.Windows.Forms.NumericUpDown()
        Me.nudL5 = New System.Windows.Forms.NumericUpDown()
        Me.nudL7 = New System.Windows.Forms.NumericUpDown()
        Me.img_GC_GC = New System.Windows.Forms.PictureBox()
        Me.img_GC_PB = New System.Windows.Forms.PictureBox()
        Me.img_GC_F = New System.Windows.Forms.PictureBox()
        Me.img_PB_GC = New System.Windows.Forms.PictureBox()
        Me.img_F_GC = New System.Windows.Forms.PictureBox()
        Me.img_PB_PB = New System.Windows.Forms.PictureBox()
        Me.img_PB_PC = New System.Windows.Forms.PictureBox()
        Me.img_PC_PC = New System.Windows.Forms.PictureBox()
        Me.chkLNotSosei = New System.Windows.Forms.CheckBox()
        Me.chkRNotSosei = New System.Windows.Forms.CheckBox()
        Me.btnL3 = New System.Windows.Forms.Button()
        Me.btnL5 = New System.Windows.Forms.Button()
        Me.btnL7 = New System.Windows.Forms.Button()
        Me.btnL8 = New System.Windows.Forms.Button()
        Me.btnL6 = New System.Windows.Forms.Button()
        Me.btnL4 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.picL2 = New System.Windows.Forms.PictureBox()
        Me.picL1 = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnR = New System.Windows.Forms.Button()
        Me.btnL = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.img_GC_GB = New System.Windows.Forms.PictureBox()
        Me.img_GB_GC = New System.Windows.Forms.PictureBox()
        Me.img_GB_GB = New System.Windows.Forms.PictureBox()
        Me.img_GB_PB = New System.Windows.Forms.PictureBox()
        Me.img_PB_GB = New System.Windows.Forms.PictureBox()
        Me.img_GB_F = New System.Windows.Forms.PictureBox()
        Me.img_F_GB = New System.Windows.Forms.PictureBox()
        Me.img_GC_PC = New System.Windows.Forms.PictureBox()
        Me.img_GB_PC = New System.Windows.Forms.PictureBox()
        Me.img_PC_GC = New System.Windows.Forms.PictureBox()
        Me.img_PC_GB = New System.Windows.Forms.PictureBox()
        Me.img_PC_PB = New System.Windows.Forms.PictureBox()
        Me.btnClipboard = New System.Windows.Forms.Button()
        Me.btnKentouView = New System.Windows.Forms.Button()
        Me.dgvRing = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnInpStressRelease = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lblJikuryoku = New System.Windows.Forms.Label()
        Me.nudJikuForce = New System.Windows.Forms.NumericUpDown()
        Me.chkJikuForce = New System.Windows.Forms.CheckBox()
        Me.lblMuType = New System.Windows.Forms.Label()
        Me.gbxMuhokyou = New System.Windows.Forms.GroupBox()
        Me.btnMuPrint = New System.Windows.Forms.Button()
        Me.lblMuHanch = New System.Windows.Forms.Label()
        Me.lblMuZone3 = New System.Windows.Forms.Label()
        Me.lblMuZone2 = New System.Windows.Forms.Label()
        Me.lblMuZone1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudW3_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudW2_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudW1_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudW1_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudW4_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudW4_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.gbxHSize.SuspendLayout()
        CType(Me.picHariSyubetu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudSpanL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudL2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudL4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudL6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudL8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudL3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudL5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudL7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GC_GC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GC_PB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GC_F, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_PB_GC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_F_GC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_PB_PB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_PB_PC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_PC_PC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.picL2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GC_GB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GB_GC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GB_GB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GB_PB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_PB_GB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GB_F, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_F_GB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GC_PC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GB_PC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_PC_GC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_PC_GB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_PC_PB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nudJikuForce, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxMuhokyou.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblW5)
        Me.GroupBox3.Controls.Add(Me.chkW5)
        Me.GroupBox3.Controls.Add(Me.lblW5_1)
        Me.GroupBox3.Controls.Add(Me.lblW_1)
        Me.GroupBox3.Controls.Add(Me.nudW3_1)
        Me.GroupBox3.Controls.Add(Me.nudW2_1)
        Me.GroupBox3.Controls.Add(Me.lblW3_1)
        Me.GroupBox3.Controls.Add(Me.lblW2_1)
        Me.GroupBox3.Controls.Add(Me.lblW4)
        Me.GroupBox3.Controls.Add(Me.nudW1_1)
        Me.GroupBox3.Controls.Add(Me.lblW1_1)
        Me.GroupBox3.Controls.Add(Me.nudW1_2)
        Me.GroupBox3.Controls.Add(Me.chkW4)
        Me.GroupBox3.Controls.Add(Me.chkW3)
        Me.GroupBox3.Controls.Add(Me.chkW2)
        Me.GroupBox3.Controls.Add(Me.chkW1)
        Me.GroupBox3.Controls.Add(Me.nudW)
        Me.GroupBox3.Controls.Add(Me.lblW)
        Me.GroupBox3.Controls.Add(Me.nudW4_1)
        Me.GroupBox3.Controls.Add(Me.lblW4_1)
        Me.GroupBox3.Controls.Add(Me.nudW4_2)
        Me.GroupBox3.Controls.Add(Me.btnCheckW)
        Me.GroupBox3.Controls.Add(Me.lblW3)
        Me.GroupBox3.Controls.Add(Me.lblW2)
        Me.GroupBox3.Controls.Add(Me.lblW1)
        Me.GroupBox3.Controls.Add(Me.lblW1_2)
        Me.GroupBox3.Controls.Add(Me.lblW4_2)
        Me.GroupBox3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(190, 138)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(418, 158)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "荷重条件"
        '
        'lblW5
        '
        Me.lblW5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblW5.Enabled = False
        Me.lblW5.Location = New System.Drawing.Point(49, 130)
        Me.lblW5.Name = "lblW5"
        Me.lblW5.Size = New System.Drawing.Size(50, 18)
        Me.lblW5.TabIndex = 25
        Me.lblW5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkW5
        '
        Me.chkW5.Location = New System.Drawing.Point(10, 130)
        Me.chkW5.Name = "chkW5"
        Me.chkW5.Size = New System.Drawing.Size(39, 16)
        Me.chkW5.TabIndex = 24
        Me.chkW5.Text = "W5"
        Me.chkW5.UseVisualStyleBackColor = True
        '
        'lblW5_1
        '
        Me.lblW5_1.AutoSize = True
        Me.lblW5_1.Enabled = False
        Me.lblW5_1.Location = New System.Drawing.Point(103, 133)
        Me.lblW5_1.Name = "lblW5_1"
        Me.lblW5_1.Size = New System.Drawing.Size(311, 12)
        Me.lblW5_1.TabIndex = 26
        Me.lblW5_1.Text = "・・・終局時に塑性化領域を超えて塑性化しない最大のw[kN/m]"
        '
        'lblW_1
        '
        Me.lblW_1.AutoSize = True
        Me.lblW_1.Location = New System.Drawing.Point(155, 21)
        Me.lblW_1.Name = "lblW_1"
        Me.lblW_1.Size = New System.Drawing.Size(65, 12)
        Me.lblW_1.TabIndex = 2
        Me.lblW_1.Text = "←直接入力"
        '
        'nudW3_1
        '
        Me.nudW3_1.Enabled = False
        Me.nudW3_1.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudW3_1.Location = New System.Drawing.Point(233, 85)
        Me.nudW3_1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudW3_1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudW3_1.Name = "nudW3_1"
        Me.nudW3_1.Size = New System.Drawing.Size(50, 19)
        Me.nudW3_1.TabIndex = 17
        Me.nudW3_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudW3_1.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'nudW2_1
        '
        Me.nudW2_1.Enabled = False
        Me.nudW2_1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudW2_1.Location = New System.Drawing.Point(233, 63)
        Me.nudW2_1.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudW2_1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudW2_1.Name = "nudW2_1"
        Me.nudW2_1.Size = New System.Drawing.Size(50, 19)
        Me.nudW2_1.TabIndex = 13
        Me.nudW2_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudW2_1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblW3_1
        '
        Me.lblW3_1.AutoSize = True
        Me.lblW3_1.Enabled = False
        Me.lblW3_1.Location = New System.Drawing.Point(103, 89)
        Me.lblW3_1.Name = "lblW3_1"
        Me.lblW3_1.Size = New System.Drawing.Size(308, 12)
        Me.lblW3_1.TabIndex = 16
        Me.lblW3_1.Text = "・・・梁の長期たわみが  1/                 以下となる等分布荷重"
        '
        'lblW2_1
        '
        Me.lblW2_1.AutoSize = True
        Me.lblW2_1.Enabled = False
        Me.lblW2_1.Location = New System.Drawing.Point(103, 67)
        Me.lblW2_1.Name = "lblW2_1"
        Me.lblW2_1.Size = New System.Drawing.Size(308, 12)
        Me.lblW2_1.TabIndex = 12
        Me.lblW2_1.Text = "・・・無孔梁の長期耐力の               % 以下となる等分布荷重"
        '
        'lblW4
        '
        Me.lblW4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblW4.Enabled = False
        Me.lblW4.Location = New System.Drawing.Point(49, 108)
        Me.lblW4.Name = "lblW4"
        Me.lblW4.Size = New System.Drawing.Size(50, 18)
        Me.lblW4.TabIndex = 19
        Me.lblW4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudW1_1
        '
        Me.nudW1_1.Enabled = False
        Me.nudW1_1.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudW1_1.Location = New System.Drawing.Point(167, 41)
        Me.nudW1_1.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudW1_1.Name = "nudW1_1"
        Me.nudW1_1.Size = New System.Drawing.Size(58, 19)
        Me.nudW1_1.TabIndex = 7
        Me.nudW1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudW1_1.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'lblW1_1
        '
        Me.lblW1_1.AutoSize = True
        Me.lblW1_1.Enabled = False
        Me.lblW1_1.Location = New System.Drawing.Point(103, 45)
        Me.lblW1_1.Name = "lblW1_1"
        Me.lblW1_1.Size = New System.Drawing.Size(161, 12)
        Me.lblW1_1.TabIndex = 6
        Me.lblW1_1.Text = "・・・床荷重                 [N/㎡]"
        '
        'nudW1_2
        '
        Me.nudW1_2.Enabled = False
        Me.nudW1_2.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudW1_2.Location = New System.Drawing.Point(321, 41)
        Me.nudW1_2.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.nudW1_2.Name = "nudW1_2"
        Me.nudW1_2.Size = New System.Drawing.Size(58, 19)
        Me.nudW1_2.TabIndex = 9
        Me.nudW1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudW1_2.Value = New Decimal(New Integer() {3000, 0, 0, 0})
        '
        'chkW4
        '
        Me.chkW4.Location = New System.Drawing.Point(10, 108)
        Me.chkW4.Name = "chkW4"
        Me.chkW4.Size = New System.Drawing.Size(39, 16)
        Me.chkW4.TabIndex = 18
        Me.chkW4.Text = "W4"
        Me.chkW4.UseVisualStyleBackColor = True
        '
        'chkW3
        '
        Me.chkW3.AutoSize = True
        Me.chkW3.Location = New System.Drawing.Point(10, 86)
        Me.chkW3.Name = "chkW3"
        Me.chkW3.Size = New System.Drawing.Size(39, 16)
        Me.chkW3.TabIndex = 14
        Me.chkW3.Text = "W3"
        Me.chkW3.UseVisualStyleBackColor = True
        '
        'chkW2
        '
        Me.chkW2.AutoSize = True
        Me.chkW2.Location = New System.Drawing.Point(10, 64)
        Me.chkW2.Name = "chkW2"
        Me.chkW2.Size = New System.Drawing.Size(39, 16)
        Me.chkW2.TabIndex = 10
        Me.chkW2.Text = "W2"
        Me.chkW2.UseVisualStyleBackColor = True
        '
        'chkW1
        '
        Me.chkW1.AutoSize = True
        Me.chkW1.Location = New System.Drawing.Point(10, 42)
        Me.chkW1.Name = "chkW1"
        Me.chkW1.Size = New System.Drawing.Size(39, 16)
        Me.chkW1.TabIndex = 4
        Me.chkW1.Text = "W1"
        Me.chkW1.UseVisualStyleBackColor = True
        '
        'nudW
        '
        Me.nudW.DecimalPlaces = 1
        Me.nudW.Location = New System.Drawing.Point(49, 18)
        Me.nudW.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudW.Name = "nudW"
        Me.nudW.Size = New System.Drawing.Size(50, 19)
        Me.nudW.TabIndex = 1
        Me.nudW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudW.Value = New Decimal(New Integer() {604, 0, 0, 65536})
        '
        'lblW
        '
        Me.lblW.AutoSize = True
        Me.lblW.Location = New System.Drawing.Point(32, 21)
        Me.lblW.Name = "lblW"
        Me.lblW.Size = New System.Drawing.Size(114, 12)
        Me.lblW.TabIndex = 0
        Me.lblW.Text = "w                [kN/m]"
        '
        'nudW4_1
        '
        Me.nudW4_1.DecimalPlaces = 1
        Me.nudW4_1.Enabled = False
        Me.nudW4_1.Location = New System.Drawing.Point(167, 107)
        Me.nudW4_1.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudW4_1.Minimum = New Decimal(New Integer() {2000, 0, 0, -2147483648})
        Me.nudW4_1.Name = "nudW4_1"
        Me.nudW4_1.Size = New System.Drawing.Size(58, 19)
        Me.nudW4_1.TabIndex = 21
        Me.nudW4_1.Value = New Decimal(New Integer() {266, 0, 0, 0})
        '
        'lblW4_1
        '
        Me.lblW4_1.AutoSize = True
        Me.lblW4_1.Enabled = False
        Me.lblW4_1.Location = New System.Drawing.Point(103, 111)
        Me.lblW4_1.Name = "lblW4_1"
        Me.lblW4_1.Size = New System.Drawing.Size(151, 12)
        Me.lblW4_1.TabIndex = 20
        Me.lblW4_1.Text = "・・・左端QL                 [kN]"
        '
        'nudW4_2
        '
        Me.nudW4_2.DecimalPlaces = 1
        Me.nudW4_2.Enabled = False
        Me.nudW4_2.Location = New System.Drawing.Point(320, 107)
        Me.nudW4_2.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudW4_2.Minimum = New Decimal(New Integer() {2000, 0, 0, -2147483648})
        Me.nudW4_2.Name = "nudW4_2"
        Me.nudW4_2.Size = New System.Drawing.Size(58, 19)
        Me.nudW4_2.TabIndex = 23
        Me.nudW4_2.Value = New Decimal(New Integer() {241, 0, 0, 0})
        '
        'btnCheckW
        '
        Me.btnCheckW.Location = New System.Drawing.Point(328, 18)
        Me.btnCheckW.Name = "btnCheckW"
        Me.btnCheckW.Size = New System.Drawing.Size(86, 20)
        Me.btnCheckW.TabIndex = 3
        Me.btnCheckW.Text = "w確認"
        Me.btnCheckW.UseVisualStyleBackColor = True
        Me.btnCheckW.Visible = False
        '
        'lblW3
        '
        Me.lblW3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblW3.Enabled = False
        Me.lblW3.Location = New System.Drawing.Point(49, 86)
        Me.lblW3.Name = "lblW3"
        Me.lblW3.Size = New System.Drawing.Size(50, 18)
        Me.lblW3.TabIndex = 15
        Me.lblW3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblW2
        '
        Me.lblW2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblW2.Enabled = False
        Me.lblW2.Location = New System.Drawing.Point(49, 64)
        Me.lblW2.Name = "lblW2"
        Me.lblW2.Size = New System.Drawing.Size(50, 18)
        Me.lblW2.TabIndex = 11
        Me.lblW2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblW1
        '
        Me.lblW1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblW1.Enabled = False
        Me.lblW1.Location = New System.Drawing.Point(49, 42)
        Me.lblW1.Name = "lblW1"
        Me.lblW1.Size = New System.Drawing.Size(50, 18)
        Me.lblW1.TabIndex = 5
        Me.lblW1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblW1_2
        '
        Me.lblW1_2.AutoSize = True
        Me.lblW1_2.Enabled = False
        Me.lblW1_2.Location = New System.Drawing.Point(279, 45)
        Me.lblW1_2.Name = "lblW1_2"
        Me.lblW1_2.Size = New System.Drawing.Size(135, 12)
        Me.lblW1_2.TabIndex = 8
        Me.lblW1_2.Text = "負担幅                 [mm]"
        '
        'lblW4_2
        '
        Me.lblW4_2.AutoSize = True
        Me.lblW4_2.Enabled = False
        Me.lblW4_2.Location = New System.Drawing.Point(274, 111)
        Me.lblW4_2.Name = "lblW4_2"
        Me.lblW4_2.Size = New System.Drawing.Size(133, 12)
        Me.lblW4_2.TabIndex = 22
        Me.lblW4_2.Text = "右端QL                 [kN]"
        '
        'txtSign
        '
        Me.txtSign.Location = New System.Drawing.Point(50, 43)
        Me.txtSign.Name = "txtSign"
        Me.txtSign.Size = New System.Drawing.Size(110, 19)
        Me.txtSign.TabIndex = 3
        Me.txtSign.Text = "5G12-X2Y2"
        '
        'txtY
        '
        Me.txtY.Location = New System.Drawing.Point(50, 93)
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(110, 19)
        Me.txtY.TabIndex = 7
        Me.txtY.Text = "Y2-Y3"
        '
        'txtX
        '
        Me.txtX.Location = New System.Drawing.Point(50, 68)
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(110, 19)
        Me.txtX.TabIndex = 5
        Me.txtX.Text = "X2"
        '
        'txtFL
        '
        Me.txtFL.Location = New System.Drawing.Point(50, 18)
        Me.txtFL.Name = "txtFL"
        Me.txtFL.Size = New System.Drawing.Size(110, 19)
        Me.txtFL.TabIndex = 1
        Me.txtFL.Text = "5"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "梁符号"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 12)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "通り2"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 12)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "通り1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(31, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "階"
        '
        'lblL0
        '
        Me.lblL0.BackColor = System.Drawing.Color.White
        Me.lblL0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblL0.Location = New System.Drawing.Point(311, 132)
        Me.lblL0.Name = "lblL0"
        Me.lblL0.Size = New System.Drawing.Size(90, 18)
        Me.lblL0.TabIndex = 30
        Me.lblL0.Text = "L0="
        Me.lblL0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbRTan)
        Me.GroupBox1.Controls.Add(Me.cmbLTan)
        Me.GroupBox1.Controls.Add(Me.lblTan)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cmbSyubetu)
        Me.GroupBox1.Controls.Add(Me.cmbSetugou)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 138)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(170, 104)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "種別と支持条件"
        '
        'cmbRTan
        '
        Me.cmbRTan.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRTan.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmbRTan.BorderStyle = System.Windows.Forms.ButtonBorderStyle.[Solid]
        Me.cmbRTan.BorderWidth = 1
        Me.cmbRTan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRTan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbRTan.FormattingEnabled = True
        Me.cmbRTan.Location = New System.Drawing.Point(109, 70)
        Me.cmbRTan.Name = "cmbRTan"
        Me.cmbRTan.Size = New System.Drawing.Size(52, 20)
        Me.cmbRTan.TabIndex = 6
        '
        'cmbLTan
        '
        Me.cmbLTan.BackColor = System.Drawing.SystemColors.Window
        Me.cmbLTan.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmbLTan.BorderStyle = System.Windows.Forms.ButtonBorderStyle.[Solid]
        Me.cmbLTan.BorderWidth = 1
        Me.cmbLTan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLTan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbLTan.FormattingEnabled = True
        Me.cmbLTan.Location = New System.Drawing.Point(51, 70)
        Me.cmbLTan.Name = "cmbLTan"
        Me.cmbLTan.Size = New System.Drawing.Size(52, 20)
        Me.cmbLTan.TabIndex = 5
        '
        'lblTan
        '
        Me.lblTan.Location = New System.Drawing.Point(7, 74)
        Me.lblTan.Name = "lblTan"
        Me.lblTan.Size = New System.Drawing.Size(41, 12)
        Me.lblTan.TabIndex = 4
        Me.lblTan.Text = "元端部"
        Me.lblTan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "種別"
        '
        'cmbSyubetu
        '
        Me.cmbSyubetu.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSyubetu.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmbSyubetu.BorderStyle = System.Windows.Forms.ButtonBorderStyle.[Solid]
        Me.cmbSyubetu.BorderWidth = 1
        Me.cmbSyubetu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSyubetu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbSyubetu.FormattingEnabled = True
        Me.cmbSyubetu.Location = New System.Drawing.Point(51, 18)
        Me.cmbSyubetu.Name = "cmbSyubetu"
        Me.cmbSyubetu.Size = New System.Drawing.Size(110, 20)
        Me.cmbSyubetu.TabIndex = 1
        '
        'cmbSetugou
        '
        Me.cmbSetugou.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSetugou.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmbSetugou.BorderStyle = System.Windows.Forms.ButtonBorderStyle.[Solid]
        Me.cmbSetugou.BorderWidth = 1
        Me.cmbSetugou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSetugou.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbSetugou.FormattingEnabled = True
        Me.cmbSetugou.Location = New System.Drawing.Point(51, 44)
        Me.cmbSetugou.Name = "cmbSetugou"
        Me.cmbSetugou.Size = New System.Drawing.Size(110, 20)
        Me.cmbSetugou.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "接合部"
        '
        'lblRHF2
        '
        Me.lblRHF2.AutoSize = True
        Me.lblRHF2.Location = New System.Drawing.Point(366, 92)
        Me.lblRHF2.Name = "lblRHF2"
        Me.lblRHF2.Size = New System.Drawing.Size(40, 12)
        Me.lblRHF2.TabIndex = 28
        Me.lblRHF2.Text = "フランジ"
        Me.lblRHF2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMHF2
        '
        Me.lblMHF2.AutoSize = True
        Me.lblMHF2.Location = New System.Drawing.Point(198, 92)
        Me.lblMHF2.Name = "lblMHF2"
        Me.lblMHF2.Size = New System.Drawing.Size(40, 12)
        Me.lblMHF2.TabIndex = 27
        Me.lblMHF2.Text = "フランジ"
        Me.lblMHF2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLHF2
        '
        Me.lblLHF2.AutoSize = True
        Me.lblLHF2.Location = New System.Drawing.Point(28, 92)
        Me.lblLHF2.Name = "lblLHF2"
        Me.lblLHF2.Size = New System.Drawing.Size(40, 12)
        Me.lblLHF2.TabIndex = 26
        Me.lblLHF2.Text = "フランジ"
        Me.lblLHF2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbxHSize
        '
        Me.gbxHSize.Controls.Add(Me.lblRHF3)
        Me.gbxHSize.Controls.Add(Me.lblMHF3)
        Me.gbxHSize.Controls.Add(Me.lblLHF3)
        Me.gbxHSize.Controls.Add(Me.lblRHF2)
        Me.gbxHSize.Controls.Add(Me.cmbRFw)
        Me.gbxHSize.Controls.Add(Me.chkHybrid)
        Me.gbxHSize.Controls.Add(Me.lblRHHariSize)
        Me.gbxHSize.Controls.Add(Me.lblMHF2)
        Me.gbxHSize.Controls.Add(Me.lblMHHariSize)
        Me.gbxHSize.Controls.Add(Me.cmbMFw)
        Me.gbxHSize.Controls.Add(Me.btnLREqu)
        Me.gbxHSize.Controls.Add(Me.lblLHF2)
        Me.gbxHSize.Controls.Add(Me.btnREquL)
        Me.gbxHSize.Controls.Add(Me.btnLEquR)
        Me.gbxHSize.Controls.Add(Me.cmbRFf)
        Me.gbxHSize.Controls.Add(Me.cmbLFf)
        Me.gbxHSize.Controls.Add(Me.chkRTan)
        Me.gbxHSize.Controls.Add(Me.chkLTan)
        Me.gbxHSize.Controls.Add(Me.lblRHF1)
        Me.gbxHSize.Controls.Add(Me.cmbLFw)
        Me.gbxHSize.Controls.Add(Me.lblMT)
        Me.gbxHSize.Controls.Add(Me.btnSelM)
        Me.gbxHSize.Controls.Add(Me.lblLHHariSize)
        Me.gbxHSize.Controls.Add(Me.cmbMFf)
        Me.gbxHSize.Controls.Add(Me.btnREqu)
        Me.gbxHSize.Controls.Add(Me.lblMHF1)
        Me.gbxHSize.Controls.Add(Me.btnRSel)
        Me.gbxHSize.Controls.Add(Me.btnLEqu)
        Me.gbxHSize.Controls.Add(Me.btnLSel)
        Me.gbxHSize.Controls.Add(Me.lblRM)
        Me.gbxHSize.Controls.Add(Me.lblMM)
        Me.gbxHSize.Controls.Add(Me.lblLHF1)
        Me.gbxHSize.Controls.Add(Me.lblLM)
        Me.gbxHSize.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbxHSize.Location = New System.Drawing.Point(190, 8)
        Me.gbxHSize.Name = "gbxHSize"
        Me.gbxHSize.Size = New System.Drawing.Size(524, 124)
        Me.gbxHSize.TabIndex = 2
        Me.gbxHSize.TabStop = False
        Me.gbxHSize.Text = "梁設定"
        '
        'lblRHF3
        '
        Me.lblRHF3.AutoSize = True
        Me.lblRHF3.Location = New System.Drawing.Point(467, 70)
        Me.lblRHF3.Name = "lblRHF3"
        Me.lblRHF3.Size = New System.Drawing.Size(39, 12)
        Me.lblRHF3.TabIndex = 33
        Me.lblRHF3.Text = "[N/㎟]"
        Me.lblRHF3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMHF3
        '
        Me.lblMHF3.AutoSize = True
        Me.lblMHF3.Location = New System.Drawing.Point(298, 70)
        Me.lblMHF3.Name = "lblMHF3"
        Me.lblMHF3.Size = New System.Drawing.Size(39, 12)
        Me.lblMHF3.TabIndex = 32
        Me.lblMHF3.Text = "[N/㎟]"
        Me.lblMHF3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLHF3
        '
        Me.lblLHF3.AutoSize = True
        Me.lblLHF3.Location = New System.Drawing.Point(129, 70)
        Me.lblLHF3.Name = "lblLHF3"
        Me.lblLHF3.Size = New System.Drawing.Size(39, 12)
        Me.lblLHF3.TabIndex = 31
        Me.lblLHF3.Text = "[N/㎟]"
        Me.lblLHF3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbRFw
        '
        Me.cmbRFw.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRFw.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmbRFw.BorderStyle = System.Windows.Forms.ButtonBorderStyle.[Solid]
        Me.cmbRFw.BorderWidth = 1
        Me.cmbRFw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRFw.Enabled = False
        Me.cmbRFw.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbRFw.FormattingEnabled = True
        Me.cmbRFw.Location = New System.Drawing.Point(408, 65)
        Me.cmbRFw.Name = "cmbRFw"
        Me.cmbRFw.Size = New System.Drawing.Size(58, 20)
        Me.cmbRFw.TabIndex = 30
        '
        'chkHybrid
        '
        Me.chkHybrid.AutoSize = True
        Me.chkHybrid.Location = New System.Drawing.Point(183, -1)
        Me.chkHybrid.Name = "chkHybrid"
        Me.chkHybrid.Size = New System.Drawing.Size(75, 16)
        Me.chkHybrid.TabIndex = 23
        Me.chkHybrid.Text = "ハイブリッド"
        Me.chkHybrid.UseVisualStyleBackColor = True
        '
        'lblRHHariSize
        '
        Me.lblRHHariSize.BackColor = System.Drawing.SystemColors.Window
        Me.lblRHHariSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRHHariSize.Enabled = False
        Me.lblRHHariSize.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRHHariSize.Location = New System.Drawing.Point(385, 42)
        Me.lblRHHariSize.Name = "lblRHHariSize"
        Me.lblRHHariSize.Size = New System.Drawing.Size(128, 20)
        Me.lblRHHariSize.TabIndex = 20
        Me.lblRHHariSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMHHariSize
        '
        Me.lblMHHariSize.BackColor = System.Drawing.Color.White
        Me.lblMHHariSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMHHariSize.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMHHariSize.Location = New System.Drawing.Point(216, 42)
        Me.lblMHHariSize.Name = "lblMHHariSize"
        Me.lblMHHariSize.Size = New System.Drawing.Size(128, 20)
        Me.lblMHHariSize.TabIndex = 4
        Me.lblMHHariSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbMFw
        '
        Me.cmbMFw.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMFw.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmbMFw.BorderStyle = System.Windows.Forms.ButtonBorderStyle.[Solid]
        Me.cmbMFw.BorderWidth = 1
        Me.cmbMFw.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbMFw.FormattingEnabled = True
        Me.cmbMFw.Location = New System.Drawing.Point(239, 65)
        Me.cmbMFw.Name = "cmbMFw"
        Me.cmbMFw.Size = New System.Drawing.Size(58, 20)
        Me.cmbMFw.TabIndex = 29
        '
        'btnLREqu
        '
        Me.btnLREqu.AutoSize = True
        Me.btnLREqu.Location = New System.Drawing.Point(268, 18)
        Me.btnLREqu.Name = "btnLREqu"
        Me.btnLREqu.Size = New System.Drawing.Size(67, 22)
        Me.btnLREqu.TabIndex = 3
        Me.btnLREqu.Text = "=左右="
        Me.btnLREqu.UseVisualStyleBackColor = True
        '
        'btnREquL
        '
        Me.btnREquL.AutoSize = True
        Me.btnREquL.Enabled = False
        Me.btnREquL.Location = New System.Drawing.Point(471, 18)
        Me.btnREquL.Name = "btnREquL"
        Me.btnREquL.Size = New System.Drawing.Size(33, 22)
        Me.btnREquL.TabIndex = 19
        Me.btnREquL.Text = "=左"
        Me.btnREquL.UseVisualStyleBackColor = True
        '
        'btnLEquR
        '
        Me.btnLEquR.AutoSize = True
        Me.btnLEquR.Enabled = False
        Me.btnLEquR.Location = New System.Drawing.Point(133, 18)
        Me.btnLEquR.Name = "btnLEquR"
        Me.btnLEquR.Size = New System.Drawing.Size(33, 22)
        Me.btnLEquR.TabIndex = 11
        Me.btnLEquR.Text = "=右"
        Me.btnLEquR.UseVisualStyleBackColor = True
        '
        'cmbRFf
        '
        Me.cmbRFf.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRFf.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmbRFf.BorderStyle = System.Windows.Forms.ButtonBorderStyle.[Solid]
        Me.cmbRFf.BorderWidth = 1
        Me.cmbRFf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRFf.Enabled = False
        Me.cmbRFf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbRFf.FormattingEnabled = True
        Me.cmbRFf.Location = New System.Drawing.Point(408, 88)
        Me.cmbRFf.Name = "cmbRFf"
        Me.cmbRFf.Size = New System.Drawing.Size(58, 20)
        Me.cmbRFf.TabIndex = 22
        '
        'cmbLFf
        '
        Me.cmbLFf.BackColor = System.Drawing.SystemColors.Window
        Me.cmbLFf.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmbLFf.BorderStyle = System.Windows.Forms.ButtonBorderStyle.[Solid]
        Me.cmbLFf.BorderWidth = 1
        Me.cmbLFf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLFf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbLFf.FormattingEnabled = True
        Me.cmbLFf.Location = New System.Drawing.Point(70, 88)
        Me.cmbLFf.Name = "cmbLFf"
        Me.cmbLFf.Size = New System.Drawing.Size(58, 20)
        Me.cmbLFf.TabIndex = 14
        '
        'chkRTan
        '
        Me.chkRTan.AutoSize = True
        Me.chkRTan.Location = New System.Drawing.Point(355, 22)
        Me.chkRTan.Name = "chkRTan"
        Me.chkRTan.Size = New System.Drawing.Size(72, 16)
        Me.chkRTan.TabIndex = 16
        Me.chkRTan.Text = "右端断面"
        Me.chkRTan.UseVisualStyleBackColor = True
        '
        'chkLTan
        '
        Me.chkLTan.AutoSize = True
        Me.chkLTan.Location = New System.Drawing.Point(15, 22)
        Me.chkLTan.Name = "chkLTan"
        Me.chkLTan.Size = New System.Drawing.Size(72, 16)
        Me.chkLTan.TabIndex = 8
        Me.chkLTan.Text = "左端断面"
        Me.chkLTan.UseVisualStyleBackColor = True
        '
        'lblRHF1
        '
        Me.lblRHF1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRHF1.Location = New System.Drawing.Point(352, 70)
        Me.lblRHF1.Name = "lblRHF1"
        Me.lblRHF1.Size = New System.Drawing.Size(55, 12)
        Me.lblRHF1.TabIndex = 21
        Me.lblRHF1.Text = "F値 ウエブ"
        Me.lblRHF1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLFw
        '
        Me.cmbLFw.BackColor = System.Drawing.SystemColors.Window
        Me.cmbLFw.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmbLFw.BorderStyle = System.Windows.Forms.ButtonBorderStyle.[Solid]
        Me.cmbLFw.BorderWidth = 1
        Me.cmbLFw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLFw.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbLFw.FormattingEnabled = True
        Me.cmbLFw.Location = New System.Drawing.Point(70, 65)
        Me.cmbLFw.Name = "cmbLFw"
        Me.cmbLFw.Size = New System.Drawing.Size(58, 20)
        Me.cmbLFw.TabIndex = 24
        '
        'lblMT
        '
        Me.lblMT.AutoSize = True
        Me.lblMT.Location = New System.Drawing.Point(181, 23)
        Me.lblMT.Name = "lblMT"
        Me.lblMT.Size = New System.Drawing.Size(53, 12)
        Me.lblMT.TabIndex = 1
        Me.lblMT.Text = "中央断面"
        '
        'btnSelM
        '
        Me.btnSelM.AutoSize = True
        Me.btnSelM.Location = New System.Drawing.Point(179, 41)
        Me.btnSelM.Name = "btnSelM"
        Me.btnSelM.Size = New System.Drawing.Size(39, 22)
        Me.btnSelM.TabIndex = 2
        Me.btnSelM.Text = "選択"
        Me.btnSelM.UseVisualStyleBackColor = True
        '
        'lblLHHariSize
        '
        Me.lblLHHariSize.BackColor = System.Drawing.SystemColors.Window
        Me.lblLHHariSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLHHariSize.Enabled = False
        Me.lblLHHariSize.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLHHariSize.Location = New System.Drawing.Point(47, 42)
        Me.lblLHHariSize.Name = "lblLHHariSize"
        Me.lblLHHariSize.Size = New System.Drawing.Size(128, 20)
        Me.lblLHHariSize.TabIndex = 12
        Me.lblLHHariSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbMFf
        '
        Me.cmbMFf.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMFf.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmbMFf.BorderStyle = System.Windows.Forms.ButtonBorderStyle.[Solid]
        Me.cmbMFf.BorderWidth = 1
        Me.cmbMFf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMFf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbMFf.FormattingEnabled = True
        Me.cmbMFf.Location = New System.Drawing.Point(240, 88)
        Me.cmbMFf.Name = "cmbMFf"
        Me.cmbMFf.Size = New System.Drawing.Size(58, 20)
        Me.cmbMFf.TabIndex = 6
        '
        'btnREqu
        '
        Me.btnREqu.AutoSize = True
        Me.btnREqu.Enabled = False
        Me.btnREqu.Location = New System.Drawing.Point(437, 18)
        Me.btnREqu.Name = "btnREqu"
        Me.btnREqu.Size = New System.Drawing.Size(33, 22)
        Me.btnREqu.TabIndex = 18
        Me.btnREqu.Text = "=中"
        Me.btnREqu.UseVisualStyleBackColor = True
        '
        'lblMHF1
        '
        Me.lblMHF1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMHF1.Location = New System.Drawing.Point(183, 70)
        Me.lblMHF1.Name = "lblMHF1"
        Me.lblMHF1.Size = New System.Drawing.Size(55, 12)
        Me.lblMHF1.TabIndex = 5
        Me.lblMHF1.Text = "F値 ウエブ"
        Me.lblMHF1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRSel
        '
        Me.btnRSel.AutoSize = True
        Me.btnRSel.Enabled = False
        Me.btnRSel.Location = New System.Drawing.Point(348, 41)
        Me.btnRSel.Name = "btnRSel"
        Me.btnRSel.Size = New System.Drawing.Size(39, 22)
        Me.btnRSel.TabIndex = 17
        Me.btnRSel.Text = "選択"
        Me.btnRSel.UseVisualStyleBackColor = True
        '
        'btnLEqu
        '
        Me.btnLEqu.AutoSize = True
        Me.btnLEqu.Enabled = False
        Me.btnLEqu.Location = New System.Drawing.Point(99, 18)
        Me.btnLEqu.Name = "btnLEqu"
        Me.btnLEqu.Size = New System.Drawing.Size(33, 22)
        Me.btnLEqu.TabIndex = 10
        Me.btnLEqu.Text = "=中"
        Me.btnLEqu.UseVisualStyleBackColor = True
        '
        'btnLSel
        '
        Me.btnLSel.AutoSize = True
        Me.btnLSel.Enabled = False
        Me.btnLSel.Location = New System.Drawing.Point(10, 41)
        Me.btnLSel.Name = "btnLSel"
        Me.btnLSel.Size = New System.Drawing.Size(39, 22)
        Me.btnLSel.TabIndex = 9
        Me.btnLSel.Text = "選択"
        Me.btnLSel.UseVisualStyleBackColor = True
        '
        'lblRM
        '
        Me.lblRM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRM.Location = New System.Drawing.Point(346, 16)
        Me.lblRM.Name = "lblRM"
        Me.lblRM.Size = New System.Drawing.Size(170, 97)
        Me.lblRM.TabIndex = 15
        '
        'lblMM
        '
        Me.lblMM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMM.Location = New System.Drawing.Point(177, 16)
        Me.lblMM.Name = "lblMM"
        Me.lblMM.Size = New System.Drawing.Size(170, 97)
        Me.lblMM.TabIndex = 0
        '
        'lblLHF1
        '
        Me.lblLHF1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLHF1.Location = New System.Drawing.Point(14, 70)
        Me.lblLHF1.Name = "lblLHF1"
        Me.lblLHF1.Size = New System.Drawing.Size(55, 12)
        Me.lblLHF1.TabIndex = 13
        Me.lblLHF1.Text = "F値 ウエブ"
        Me.lblLHF1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLM
        '
        Me.lblLM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLM.Location = New System.Drawing.Point(8, 16)
        Me.lblLM.Name = "lblLM"
        Me.lblLM.Size = New System.Drawing.Size(170, 97)
        Me.lblLM.TabIndex = 7
        '
        'picHariSyubetu
        '
        Me.picHariSyubetu.BackColor = System.Drawing.Color.White
        Me.picHariSyubetu.ErrorImage = Nothing
        Me.picHariSyubetu.Image = CType(resources.GetObject("picHariSyubetu.Image"), System.Drawing.Image)
        Me.picHariSyubetu.Location = New System.Drawing.Point(183, 35)
        Me.picHariSyubetu.Name = "picHariSyubetu"
        Me.picHariSyubetu.Size = New System.Drawing.Size(340, 150)
        Me.picHariSyubetu.TabIndex = 73
        Me.picHariSyubetu.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtFL)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.txtSign)
        Me.GroupBox4.Controls.Add(Me.txtX)
        Me.GroupBox4.Controls.Add(Me.txtY)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(170, 124)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "梁の識別"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Location = New System.Drawing.Point(505, 215)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(100, 24)
        Me.OK_Button.TabIndex = 12
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(611, 215)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(100, 24)
        Me.Cancel_Button.TabIndex = 13
        Me.Cancel_Button.Text = "キャンセル"
        '
        'btnConsider
        '
        Me.btnConsider.Location = New System.Drawing.Point(506, 502)
        Me.btnConsider.Name = "btnConsider"
        Me.btnConsider.Size = New System.Drawing.Size(100, 24)
        Me.btnConsider.TabIndex = 8
        Me.btnConsider.Text = "検討"
        Me.btnConsider.UseVisualStyleBackColor = False
        '
        'chkSoutai
        '
        Me.chkSoutai.AutoSize = True
        Me.chkSoutai.Checked = True
        Me.chkSoutai.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSoutai.Location = New System.Drawing.Point(224, 508)
        Me.chkSoutai.Name = "chkSoutai"
        Me.chkSoutai.Size = New System.Drawing.Size(130, 16)
        Me.chkSoutai.TabIndex = 7
        Me.chkSoutai.Text = "Lh'は相対距離で入力"
        Me.chkSoutai.UseVisualStyleBackColor = True
        '
        'lstSort
        '
        Me.lstSort.FormattingEnabled = True
        Me.lstSort.ItemHeight = 12
        Me.lstSort.Location = New System.Drawing.Point(79, 69)
        Me.lstSort.Name = "lstSort"
        Me.lstSort.Size = New System.Drawing.Size(203, 52)
        Me.lstSort.Sorted = True
        Me.lstSort.TabIndex = 14
        Me.lstSort.Visible = False
        '
        'btnAddRing
        '
        Me.btnAddRing.BackColor = System.Drawing.SystemColors.Control
        Me.btnAddRing.Image = CType(resources.GetObject("btnAddRing.Image"), System.Drawing.Image)
        Me.btnAddRing.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddRing.Location = New System.Drawing.Point(12, 502)
        Me.btnAddRing.Name = "btnAddRing"
        Me.btnAddRing.Size = New System.Drawing.Size(100, 24)
        Me.btnAddRing.TabIndex = 5
        Me.btnAddRing.Text = "リング追加"
        Me.btnAddRing.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(6, 215)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(125, 24)
        Me.Button5.TabIndex = 11
        Me.Button5.Text = "この梁の検討結果"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'btnDelRing
        '
        Me.btnDelRing.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelRing.Enabled = False
        Me.btnDelRing.Image = CType(resources.GetObject("btnDelRing.Image"), System.Drawing.Image)
        Me.btnDelRing.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelRing.Location = New System.Drawing.Point(118, 502)
        Me.btnDelRing.Name = "btnDelRing"
        Me.btnDelRing.Size = New System.Drawing.Size(100, 24)
        Me.btnDelRing.TabIndex = 6
        Me.btnDelRing.Text = "リング削除"
        Me.btnDelRing.UseVisualStyleBackColor = False
        '
        'btnRingDetail
        '
        Me.btnRingDetail.Enabled = False
        Me.btnRingDetail.Location = New System.Drawing.Point(612, 502)
        Me.btnRingDetail.Name = "btnRingDetail"
        Me.btnRingDetail.Size = New System.Drawing.Size(100, 24)
        Me.btnRingDetail.TabIndex = 9
        Me.btnRingDetail.Text = "リング検討結果"
        Me.btnRingDetail.UseVisualStyleBackColor = False
        '
        'lblL2
        '
        Me.lblL2.Location = New System.Drawing.Point(544, 46)
        Me.lblL2.Name = "lblL2"
        Me.lblL2.Size = New System.Drawing.Size(68, 12)
        Me.lblL2.TabIndex = 15
        Me.lblL2.Text = "柱サイズ L2："
        Me.lblL2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblL4
        '
        Me.lblL4.AutoSize = True
        Me.lblL4.Location = New System.Drawing.Point(545, 71)
        Me.lblL4.Name = "lblL4"
        Me.lblL4.Size = New System.Drawing.Size(67, 12)
        Me.lblL4.TabIndex = 17
        Me.lblL4.Text = "ハンチ長 L4："
        Me.lblL4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblL6
        '
        Me.lblL6.AutoSize = True
        Me.lblL6.Location = New System.Drawing.Point(538, 96)
        Me.lblL6.Name = "lblL6"
        Me.lblL6.Size = New System.Drawing.Size(75, 12)
        Me.lblL6.TabIndex = 20
        Me.lblL6.Text = "継手位置 L6："
        Me.lblL6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblL8
        '
        Me.lblL8.AutoSize = True
        Me.lblL8.Location = New System.Drawing.Point(534, 121)
        Me.lblL8.Name = "lblL8"
        Me.lblL8.Size = New System.Drawing.Size(78, 12)
        Me.lblL8.TabIndex = 23
        Me.lblL8.Text = "DF出寸法 L8："
        Me.lblL8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblL
        '
        Me.lblL.AutoSize = True
        Me.lblL.BackColor = System.Drawing.Color.White
        Me.lblL.Location = New System.Drawing.Point(246, 157)
        Me.lblL.Name = "lblL"
        Me.lblL.Size = New System.Drawing.Size(61, 12)
        Me.lblL.TabIndex = 31
        Me.lblL.Text = "スパン長 L="
        Me.lblL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblL7
        '
        Me.lblL7.AutoSize = True
        Me.lblL7.Location = New System.Drawing.Point(12, 121)
        Me.lblL7.Name = "lblL7"
        Me.lblL7.Size = New System.Drawing.Size(78, 12)
        Me.lblL7.TabIndex = 9
        Me.lblL7.Text = "DF出寸法 L7："
        Me.lblL7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblL5
        '
        Me.lblL5.AutoSize = True
        Me.lblL5.Location = New System.Drawing.Point(15, 96)
        Me.lblL5.Name = "lblL5"
        Me.lblL5.Size = New System.Drawing.Size(75, 12)
        Me.lblL5.TabIndex = 6
        Me.lblL5.Text = "継手位置 L5："
        Me.lblL5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblL3
        '
        Me.lblL3.AutoSize = True
        Me.lblL3.Location = New System.Drawing.Point(23, 71)
        Me.lblL3.Name = "lblL3"
        Me.lblL3.Size = New System.Drawing.Size(67, 12)
        Me.lblL3.TabIndex = 3
        Me.lblL3.Text = "ハンチ長 L3："
        Me.lblL3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblL1
        '
        Me.lblL1.Location = New System.Drawing.Point(22, 46)
        Me.lblL1.Name = "lblL1"
        Me.lblL1.Size = New System.Drawing.Size(68, 12)
        Me.lblL1.TabIndex = 1
        Me.lblL1.Text = "柱サイズ L1："
        Me.lblL1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudSpanL
        '
        Me.nudSpanL.DecimalPlaces = 1
        Me.nudSpanL.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudSpanL.Location = New System.Drawing.Point(311, 153)
        Me.nudSpanL.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.nudSpanL.Name = "nudSpanL"
        Me.nudSpanL.Size = New System.Drawing.Size(90, 19)
        Me.nudSpanL.TabIndex = 32
        Me.nudSpanL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSpanL.Value = New Decimal(New Integer() {8400, 0, 0, 0})
        '
        'nudL2
        '
        Me.nudL2.DecimalPlaces = 1
        Me.nudL2.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudL2.Location = New System.Drawing.Point(613, 42)
        Me.nudL2.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nudL2.Name = "nudL2"
        Me.nudL2.Size = New System.Drawing.Size(71, 19)
        Me.nudL2.TabIndex = 16
        Me.nudL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudL2.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'nudL4
        '
        Me.nudL4.DecimalPlaces = 1
        Me.nudL4.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudL4.Location = New System.Drawing.Point(613, 67)
        Me.nudL4.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudL4.Name = "nudL4"
        Me.nudL4.Size = New System.Drawing.Size(60, 19)
        Me.nudL4.TabIndex = 18
        Me.nudL4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudL4.Value = New Decimal(New Integer() {8400, 0, 0, 0})
        '
        'nudL6
        '
        Me.nudL6.DecimalPlaces = 1
        Me.nudL6.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudL6.Location = New System.Drawing.Point(613, 92)
        Me.nudL6.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nudL6.Name = "nudL6"
        Me.nudL6.Size = New System.Drawing.Size(60, 19)
        Me.nudL6.TabIndex = 21
        Me.nudL6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudL6.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'nudL8
        '
        Me.nudL8.DecimalPlaces = 1
        Me.nudL8.Location = New System.Drawing.Point(613, 117)
        Me.nudL8.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudL8.Name = "nudL8"
        Me.nudL8.Size = New System.Drawing.Size(60, 19)
        Me.nudL8.TabIndex = 24
        Me.nudL8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudL8.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'nudL1
        '
        Me.nudL1.DecimalPlaces = 1
        Me.nudL1.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudL1.Location = New System.Drawing.Point(90, 42)
        Me.nudL1.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nudL1.Name = "nudL1"
        Me.nudL1.Size = New System.Drawing.Size(72, 19)
        Me.nudL1.TabIndex = 2
        Me.nudL1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudL1.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'nudL3
        '
        Me.nudL3.DecimalPlaces = 1
        Me.nudL3.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudL3.Location = New System.Drawing.Point(90, 67)
        Me.nudL3.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudL3.Name = "nudL3"
        Me.nudL3.Size = New System.Drawing.Size(60, 19)
        Me.nudL3.TabIndex = 4
        Me.nudL3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudL3.Value = New Decimal(New Integer() {8400, 0, 0, 0})
        '
        'nudL5
        '
        Me.nudL5.DecimalPlaces = 1
        Me.nudL5.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudL5.Location = New System.Drawing.Point(90, 92)
        Me.nudL5.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nudL5.Name = "nudL5"
        Me.nudL5.Size = New System.Drawing.Size(60, 19)
        Me.nudL5.TabIndex = 7
        Me.nudL5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudL5.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'nudL7
        '
        Me.nudL7.DecimalPlaces = 1
        Me.nudL7.Location = New System.Drawing.Point(90, 117)
        Me.nudL7.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudL7.Name = "nudL7"
        Me.nudL7.Size = New System.Drawing.Size(60, 19)
        Me.nudL7.TabIndex = 10
        Me.nudL7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudL7.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'img_GC_GC
        '
        Me.img_GC_GC.BackColor = System.Drawing.Color.White
        Me.img_GC_GC.ErrorImage = Nothing
        Me.img_GC_GC.Image = CType(resources.GetObject("img_GC_GC.Image"), System.Drawing.Image)
        Me.img_GC_GC.Location = New System.Drawing.Point(727, 27)
        Me.img_GC_GC.Name = "img_GC_GC"
        Me.img_GC_GC.Size = New System.Drawing.Size(200, 100)
        Me.img_GC_GC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_GC_GC.TabIndex = 158
        Me.img_GC_GC.TabStop = False
        Me.img_GC_GC.Visible = False
        '
        'img_GC_PB
        '
        Me.img_GC_PB.BackColor = System.Drawing.Color.White
        Me.img_GC_PB.ErrorImage = Nothing
        Me.img_GC_PB.Image = CType(resources.GetObject("img_GC_PB.Image"), System.Drawing.Image)
        Me.img_GC_PB.Location = New System.Drawing.Point(727, 451)
        Me.img_GC_PB.Name = "img_GC_PB"
        Me.img_GC_PB.Size = New System.Drawing.Size(200, 100)
        Me.img_GC_PB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_GC_PB.TabIndex = 159
        Me.img_GC_PB.TabStop = False
        Me.img_GC_PB.Visible = False
        '
        'img_GC_F
        '
        Me.img_GC_F.BackColor = System.Drawing.Color.White
        Me.img_GC_F.ErrorImage = Nothing
        Me.img_GC_F.Image = CType(resources.GetObject("img_GC_F.Image"), System.Drawing.Image)
        Me.img_GC_F.Location = New System.Drawing.Point(1039, 27)
        Me.img_GC_F.Name = "img_GC_F"
        Me.img_GC_F.Size = New System.Drawing.Size(200, 100)
        Me.img_GC_F.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_GC_F.TabIndex = 161
        Me.img_GC_F.TabStop = False
        Me.img_GC_F.Visible = False
        '
        'img_PB_GC
        '
        Me.img_PB_GC.BackColor = System.Drawing.Color.White
        Me.img_PB_GC.ErrorImage = Nothing
        Me.img_PB_GC.Image = CType(resources.GetObject("img_PB_GC.Image"), System.Drawing.Image)
        Me.img_PB_GC.Location = New System.Drawing.Point(883, 27)
        Me.img_PB_GC.Name = "img_PB_GC"
        Me.img_PB_GC.Size = New System.Drawing.Size(200, 100)
        Me.img_PB_GC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_PB_GC.TabIndex = 162
        Me.img_PB_GC.TabStop = False
        Me.img_PB_GC.Visible = False
        '
        'img_F_GC
        '
        Me.img_F_GC.BackColor = System.Drawing.Color.White
        Me.img_F_GC.ErrorImage = Nothing
        Me.img_F_GC.Image = CType(resources.GetObject("img_F_GC.Image"), System.Drawing.Image)
        Me.img_F_GC.Location = New System.Drawing.Point(1039, 239)
        Me.img_F_GC.Name = "img_F_GC"
        Me.img_F_GC.Size = New System.Drawing.Size(200, 100)
        Me.img_F_GC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_F_GC.TabIndex = 164
        Me.img_F_GC.TabStop = False
        Me.img_F_GC.Visible = False
        '
        'img_PB_PB
        '
        Me.img_PB_PB.BackColor = System.Drawing.Color.White
        Me.img_PB_PB.ErrorImage = Nothing
        Me.img_PB_PB.Image = CType(resources.GetObject("img_PB_PB.Image"), System.Drawing.Image)
        Me.img_PB_PB.Location = New System.Drawing.Point(883, 451)
        Me.img_PB_PB.Name = "img_PB_PB"
        Me.img_PB_PB.Size = New System.Drawing.Size(200, 100)
        Me.img_PB_PB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_PB_PB.TabIndex = 165
        Me.img_PB_PB.TabStop = False
        Me.img_PB_PB.Visible = False
        '
        'img_PB_PC
        '
        Me.img_PB_PC.BackColor = System.Drawing.Color.White
        Me.img_PB_PC.ErrorImage = Nothing
        Me.img_PB_PC.Image = CType(resources.GetObject("img_PB_PC.Image"), System.Drawing.Image)
        Me.img_PB_PC.Location = New System.Drawing.Point(883, 557)
        Me.img_PB_PC.Name = "img_PB_PC"
        Me.img_PB_PC.Size = New System.Drawing.Size(200, 100)
        Me.img_PB_PC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_PB_PC.TabIndex = 166
        Me.img_PB_PC.TabStop = False
        Me.img_PB_PC.Visible = False
        '
        'img_PC_PC
        '
        Me.img_PC_PC.BackColor = System.Drawing.Color.White
        Me.img_PC_PC.ErrorImage = Nothing
        Me.img_PC_PC.Image = CType(resources.GetObject("img_PC_PC.Image"), System.Drawing.Image)
        Me.img_PC_PC.Location = New System.Drawing.Point(1039, 667)
        Me.img_PC_PC.Name = "img_PC_PC"
        Me.img_PC_PC.Size = New System.Drawing.Size(200, 100)
        Me.img_PC_PC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_PC_PC.TabIndex = 168
        Me.img_PC_PC.TabStop = False
        Me.img_PC_PC.Visible = False
        '
        'chkLNotSosei
        '
        Me.chkLNotSosei.AutoSize = True
        Me.chkLNotSosei.Location = New System.Drawing.Point(18, 142)
        Me.chkLNotSosei.Name = "chkLNotSosei"
        Me.chkLNotSosei.Size = New System.Drawing.Size(146, 16)
        Me.chkLNotSosei.TabIndex = 12
        Me.chkLNotSosei.Text = "塑性化領域を設定しない"
        Me.chkLNotSosei.UseVisualStyleBackColor = True
        '
        'chkRNotSosei
        '
        Me.chkRNotSosei.AutoSize = True
        Me.chkRNotSosei.Location = New System.Drawing.Point(539, 142)
        Me.chkRNotSosei.Name = "chkRNotSosei"
        Me.chkRNotSosei.Size = New System.Drawing.Size(146, 16)
        Me.chkRNotSosei.TabIndex = 26
        Me.chkRNotSosei.Text = "塑性化領域を設定しない"
        Me.chkRNotSosei.UseVisualStyleBackColor = True
        '
        'btnL3
        '
        Me.btnL3.Location = New System.Drawing.Point(148, 66)
        Me.btnL3.Name = "btnL3"
        Me.btnL3.Size = New System.Drawing.Size(13, 21)
        Me.btnL3.TabIndex = 5
        Me.btnL3.Text = "0"
        Me.btnL3.UseVisualStyleBackColor = True
        '
        'btnL5
        '
        Me.btnL5.Location = New System.Drawing.Point(148, 91)
        Me.btnL5.Name = "btnL5"
        Me.btnL5.Size = New System.Drawing.Size(13, 21)
        Me.btnL5.TabIndex = 8
        Me.btnL5.Text = "0"
        Me.btnL5.UseVisualStyleBackColor = True
        '
        'btnL7
        '
        Me.btnL7.Location = New System.Drawing.Point(148, 116)
        Me.btnL7.Name = "btnL7"
        Me.btnL7.Size = New System.Drawing.Size(13, 21)
        Me.btnL7.TabIndex = 11
        Me.btnL7.Text = "0"
        Me.btnL7.UseVisualStyleBackColor = True
        '
        'btnL8
        '
        Me.btnL8.Location = New System.Drawing.Point(671, 116)
        Me.btnL8.Name = "btnL8"
        Me.btnL8.Size = New System.Drawing.Size(13, 21)
        Me.btnL8.TabIndex = 25
        Me.btnL8.Text = "0"
        Me.btnL8.UseVisualStyleBackColor = True
        '
        'btnL6
        '
        Me.btnL6.Location = New System.Drawing.Point(671, 91)
        Me.btnL6.Name = "btnL6"
        Me.btnL6.Size = New System.Drawing.Size(13, 21)
        Me.btnL6.TabIndex = 22
        Me.btnL6.Text = "0"
        Me.btnL6.UseVisualStyleBackColor = True
        '
        'btnL4
        '
        Me.btnL4.Location = New System.Drawing.Point(671, 66)
        Me.btnL4.Name = "btnL4"
        Me.btnL4.Size = New System.Drawing.Size(13, 21)
        Me.btnL4.TabIndex = 19
        Me.btnL4.Text = "0"
        Me.btnL4.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.picL2)
        Me.GroupBox2.Controls.Add(Me.picL1)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.btnR)
        Me.GroupBox2.Controls.Add(Me.btnL)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.btnL8)
        Me.GroupBox2.Controls.Add(Me.lblL0)
        Me.GroupBox2.Controls.Add(Me.btnL6)
        Me.GroupBox2.Controls.Add(Me.lblL2)
        Me.GroupBox2.Controls.Add(Me.btnL4)
        Me.GroupBox2.Controls.Add(Me.lblL4)
        Me.GroupBox2.Controls.Add(Me.lblL6)
        Me.GroupBox2.Controls.Add(Me.btnL7)
        Me.GroupBox2.Controls.Add(Me.lblL8)
        Me.GroupBox2.Controls.Add(Me.btnL5)
        Me.GroupBox2.Controls.Add(Me.lblL)
        Me.GroupBox2.Controls.Add(Me.btnL3)
        Me.GroupBox2.Controls.Add(Me.lblL1)
        Me.GroupBox2.Controls.Add(Me.lblL3)
        Me.GroupBox2.Controls.Add(Me.lblL5)
        Me.GroupBox2.Controls.Add(Me.chkRNotSosei)
        Me.GroupBox2.Controls.Add(Me.lblL7)
        Me.GroupBox2.Controls.Add(Me.chkLNotSosei)
        Me.GroupBox2.Controls.Add(Me.nudSpanL)
        Me.GroupBox2.Controls.Add(Me.nudL2)
        Me.GroupBox2.Controls.Add(Me.nudL4)
        Me.GroupBox2.Controls.Add(Me.nudL6)
        Me.GroupBox2.Controls.Add(Me.nudL8)
        Me.GroupBox2.Controls.Add(Me.nudL1)
        Me.GroupBox2.Controls.Add(Me.nudL3)
        Me.GroupBox2.Controls.Add(Me.nudL5)
        Me.GroupBox2.Controls.Add(Me.nudL7)
        Me.GroupBox2.Controls.Add(Me.picHariSyubetu)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 302)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(705, 194)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "梁構成寸法"
        '
        'picL2
        '
        Me.picL2.Image = CType(resources.GetObject("picL2.Image"), System.Drawing.Image)
        Me.picL2.Location = New System.Drawing.Point(480, 117)
        Me.picL2.Name = "picL2"
        Me.picL2.Size = New System.Drawing.Size(29, 22)
        Me.picL2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picL2.TabIndex = 75
        Me.picL2.TabStop = False
        '
        'picL1
        '
        Me.picL1.Image = CType(resources.GetObject("picL1.Image"), System.Drawing.Image)
        Me.picL1.Location = New System.Drawing.Point(194, 117)
        Me.picL1.Name = "picL1"
        Me.picL1.Size = New System.Drawing.Size(29, 22)
        Me.picL1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picL1.TabIndex = 74
        Me.picL1.TabStop = False
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Location = New System.Drawing.Point(183, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(340, 19)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "寸法凡例"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Location = New System.Drawing.Point(534, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(160, 19)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "右端側"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(12, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 19)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "左端側"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnR
        '
        Me.btnR.Location = New System.Drawing.Point(533, 164)
        Me.btnR.Name = "btnR"
        Me.btnR.Size = New System.Drawing.Size(160, 21)
        Me.btnR.TabIndex = 27
        Me.btnR.Text = "左端と同じ設定にする"
        Me.btnR.UseVisualStyleBackColor = True
        '
        'btnL
        '
        Me.btnL.Location = New System.Drawing.Point(12, 164)
        Me.btnL.Name = "btnL"
        Me.btnL.Size = New System.Drawing.Size(160, 21)
        Me.btnL.TabIndex = 13
        Me.btnL.Text = "右端と同じ設定にする"
        Me.btnL.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(328, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 12)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "検討スパン"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'img_GC_GB
        '
        Me.img_GC_GB.BackColor = System.Drawing.Color.White
        Me.img_GC_GB.ErrorImage = Nothing
        Me.img_GC_GB.Image = CType(resources.GetObject("img_GC_GB.Image"), System.Drawing.Image)
        Me.img_GC_GB.Location = New System.Drawing.Point(727, 133)
        Me.img_GC_GB.Name = "img_GC_GB"
        Me.img_GC_GB.Size = New System.Drawing.Size(200, 100)
        Me.img_GC_GB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_GC_GB.TabIndex = 181
        Me.img_GC_GB.TabStop = False
        Me.img_GC_GB.Visible = False
        '
        'img_GB_GC
        '
        Me.img_GB_GC.BackColor = System.Drawing.Color.White
        Me.img_GB_GC.ErrorImage = Nothing
        Me.img_GB_GC.Image = CType(resources.GetObject("img_GB_GC.Image"), System.Drawing.Image)
        Me.img_GB_GC.Location = New System.Drawing.Point(727, 239)
        Me.img_GB_GC.Name = "img_GB_GC"
        Me.img_GB_GC.Size = New System.Drawing.Size(200, 100)
        Me.img_GB_GC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_GB_GC.TabIndex = 182
        Me.img_GB_GC.TabStop = False
        Me.img_GB_GC.Visible = False
        '
        'img_GB_GB
        '
        Me.img_GB_GB.BackColor = System.Drawing.Color.White
        Me.img_GB_GB.ErrorImage = Nothing
        Me.img_GB_GB.Image = CType(resources.GetObject("img_GB_GB.Image"), System.Drawing.Image)
        Me.img_GB_GB.Location = New System.Drawing.Point(727, 345)
        Me.img_GB_GB.Name = "img_GB_GB"
        Me.img_GB_GB.Size = New System.Drawing.Size(200, 100)
        Me.img_GB_GB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_GB_GB.TabIndex = 183
        Me.img_GB_GB.TabStop = False
        Me.img_GB_GB.Visible = False
        '
        'img_GB_PB
        '
        Me.img_GB_PB.BackColor = System.Drawing.Color.White
        Me.img_GB_PB.ErrorImage = Nothing
        Me.img_GB_PB.Image = CType(resources.GetObject("img_GB_PB.Image"), System.Drawing.Image)
        Me.img_GB_PB.Location = New System.Drawing.Point(727, 666)
        Me.img_GB_PB.Name = "img_GB_PB"
        Me.img_GB_PB.Size = New System.Drawing.Size(200, 100)
        Me.img_GB_PB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_GB_PB.TabIndex = 184
        Me.img_GB_PB.TabStop = False
        Me.img_GB_PB.Visible = False
        '
        'img_PB_GB
        '
        Me.img_PB_GB.BackColor = System.Drawing.Color.White
        Me.img_PB_GB.ErrorImage = Nothing
        Me.img_PB_GB.Image = CType(resources.GetObject("img_PB_GB.Image"), System.Drawing.Image)
        Me.img_PB_GB.Location = New System.Drawing.Point(883, 239)
        Me.img_PB_GB.Name = "img_PB_GB"
        Me.img_PB_GB.Size = New System.Drawing.Size(200, 100)
        Me.img_PB_GB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_PB_GB.TabIndex = 186
        Me.img_PB_GB.TabStop = False
        Me.img_PB_GB.Visible = False
        '
        'img_GB_F
        '
        Me.img_GB_F.BackColor = System.Drawing.Color.White
        Me.img_GB_F.ErrorImage = Nothing
        Me.img_GB_F.Image = CType(resources.GetObject("img_GB_F.Image"), System.Drawing.Image)
        Me.img_GB_F.Location = New System.Drawing.Point(1039, 133)
        Me.img_GB_F.Name = "img_GB_F"
        Me.img_GB_F.Size = New System.Drawing.Size(200, 100)
        Me.img_GB_F.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_GB_F.TabIndex = 187
        Me.img_GB_F.TabStop = False
        Me.img_GB_F.Visible = False
        '
        'img_F_GB
        '
        Me.img_F_GB.BackColor = System.Drawing.Color.White
        Me.img_F_GB.ErrorImage = Nothing
        Me.img_F_GB.Image = CType(resources.GetObject("img_F_GB.Image"), System.Drawing.Image)
        Me.img_F_GB.Location = New System.Drawing.Point(1039, 345)
        Me.img_F_GB.Name = "img_F_GB"
        Me.img_F_GB.Size = New System.Drawing.Size(200, 100)
        Me.img_F_GB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_F_GB.TabIndex = 188
        Me.img_F_GB.TabStop = False
        Me.img_F_GB.Visible = False
        '
        'img_GC_PC
        '
        Me.img_GC_PC.BackColor = System.Drawing.Color.White
        Me.img_GC_PC.ErrorImage = Nothing
        Me.img_GC_PC.Image = CType(resources.GetObject("img_GC_PC.Image"), System.Drawing.Image)
        Me.img_GC_PC.Location = New System.Drawing.Point(727, 557)
        Me.img_GC_PC.Name = "img_GC_PC"
        Me.img_GC_PC.Size = New System.Drawing.Size(200, 100)
        Me.img_GC_PC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_GC_PC.TabIndex = 189
        Me.img_GC_PC.TabStop = False
        Me.img_GC_PC.Visible = False
        '
        'img_GB_PC
        '
        Me.img_GB_PC.BackColor = System.Drawing.Color.White
        Me.img_GB_PC.ErrorImage = Nothing
        Me.img_GB_PC.Image = CType(resources.GetObject("img_GB_PC.Image"), System.Drawing.Image)
        Me.img_GB_PC.Location = New System.Drawing.Point(727, 717)
        Me.img_GB_PC.Name = "img_GB_PC"
        Me.img_GB_PC.Size = New System.Drawing.Size(200, 100)
        Me.img_GB_PC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_GB_PC.TabIndex = 190
        Me.img_GB_PC.TabStop = False
        Me.img_GB_PC.Visible = False
        '
        'img_PC_GC
        '
        Me.img_PC_GC.BackColor = System.Drawing.Color.White
        Me.img_PC_GC.ErrorImage = Nothing
        Me.img_PC_GC.Image = CType(resources.GetObject("img_PC_GC.Image"), System.Drawing.Image)
        Me.img_PC_GC.Location = New System.Drawing.Point(883, 133)
        Me.img_PC_GC.Name = "img_PC_GC"
        Me.img_PC_GC.Size = New System.Drawing.Size(200, 100)
        Me.img_PC_GC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_PC_GC.TabIndex = 191
        Me.img_PC_GC.TabStop = False
        Me.img_PC_GC.Visible = False
        '
        'img_PC_GB
        '
        Me.img_PC_GB.BackColor = System.Drawing.Color.White
        Me.img_PC_GB.ErrorImage = Nothing
        Me.img_PC_GB.Image = CType(resources.GetObject("img_PC_GB.Image"), System.Drawing.Image)
        Me.img_PC_GB.Location = New System.Drawing.Point(883, 345)
        Me.img_PC_GB.Name = "img_PC_GB"
        Me.img_PC_GB.Size = New System.Drawing.Size(200, 100)
        Me.img_PC_GB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_PC_GB.TabIndex = 192
        Me.img_PC_GB.TabStop = False
        Me.img_PC_GB.Visible = False
        '
        'img_PC_PB
        '
        Me.img_PC_PB.BackColor = System.Drawing.Color.White
        Me.img_PC_PB.ErrorImage = Nothing
        Me.img_PC_PB.Image = CType(resources.GetObject("img_PC_PB.Image"), System.Drawing.Image)
        Me.img_PC_PB.Location = New System.Drawing.Point(883, 666)
        Me.img_PC_PB.Name = "img_PC_PB"
        Me.img_PC_PB.Size = New System.Drawing.Size(200, 100)
        Me.img_PC_PB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_PC_PB.TabIndex = 167
        Me.img_PC_PB.TabStop = False
        Me.img_PC_PB.Visible = False
        '
        'btnClipboard
        '
        Me.btnClipboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClipboard.Location = New System.Drawing.Point(131, 218)
        Me.btnClipboard.Name = "btnClipboard"
        Me.btnClipboard.Size = New System.Drawing.Size(123, 21)
        Me.btnClipboard.TabIndex = 193
        Me.btnClipboard.Text = "クリップボードにコピー"
        Me.btnClipboard.UseVisualStyleBackColor = True
        Me.btnClipboard.Visible = False
        '
        'btnKentouView
        '
        Me.btnKentouView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnKentouView.Enabled = False
        Me.btnKentouView.Location = New System.Drawing.Point(289, 219)
        Me.btnKentouView.Name = "btnKentouView"
        Me.btnKentouView.Size = New System.Drawing.Size(84, 20)
        Me.btnKentouView.TabIndex = 194
        Me.btnKentouView.Text = "検討情報"
        Me.btnKentouView.UseVisualStyleBackColor = True
        Me.btnKentouView.Visible = False
        '
        'dgvRing
        '
        Me.dgvRing.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRing.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvRing.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRing.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewComboBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.Column1, Me.DataGridViewTextBoxColumn3, Me.Column6, Me.Column5, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.Column18, Me.Column19, Me.Column2, Me.Column3, Me.Column4, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column16, Me.Column17})
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle33.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRing.DefaultCellStyle = DataGridViewCellStyle33
        Me.dgvRing.Location = New System.Drawing.Point(3, 3)
        Me.dgvRing.Name = "dgvRing"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle34.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRing.RowHeadersDefaultCellStyle = DataGridViewCellStyle34
        Me.dgvRing.RowHeadersWidth = 25
        Me.dgvRing.RowTemplate.Height = 21
        Me.dgvRing.Size = New System.Drawing.Size(718, 208)
        Me.dgvRing.TabIndex = 10
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "リングNo."
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewComboBoxColumn1
        '
        DataGridViewCellStyle28.Format = "N0"
        DataGridViewCellStyle28.NullValue = Nothing
        Me.DataGridViewComboBoxColumn1.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewComboBoxColumn1.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.DataGridViewComboBoxColumn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewComboBoxColumn1.HeaderText = "孔径[mm]"
        Me.DataGridViewComboBoxColumn1.Items.AddRange(New Object() {"100", "125", "150", "175", "200", "250", "300", "350", "400", "450", "500", "550", "600", "650", "700", "750", "適応外"})
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewComboBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle29.NullValue = Nothing
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewTextBoxColumn2.HeaderText = "Lp[mm]"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 60
        '
        'Column1
        '
        Me.Column1.HeaderText = "Lh'[mm]"
        Me.Column1.Name = "Column1"
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 60
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle30.NullValue = Nothing
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridViewTextBoxColumn3.HeaderText = "E[mm]"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 60
        '
        'Column6
        '
        Me.Column6.HeaderText = "F値"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 60
        '
        'Column5
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Control
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle35
        Me.Column5.HeaderText = "手動"
        Me.Column5.Name = "Column5"
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.Text = "..."
        Me.Column5.Width = 45
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle31
        Me.DataGridViewTextBoxColumn4.HeaderText = "型式"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 75
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle32
        Me.DataGridViewTextBoxColumn5.HeaderText = "EG判定"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 150
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "S指定"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn6.Width = 45
        '
        'Column18
        '
        Me.Column18.HeaderText = "EG不採用"
        Me.Column18.Name = "Column18"
        Me.Column18.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column18.Width = 45
        '
        'Column19
        '
        Me.Column19.HeaderText = "nHokyouType"
        Me.Column19.Name = "Column19"
        Me.Column19.Visible = False
        '
        'Column2
        '
        Me.Column2.HeaderText = "区分領域"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Visible = False
        Me.Column2.Width = 60
        '
        'Column3
        '
        Me.Column3.HeaderText = "補強方法"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Visible = False
        Me.Column3.Width = 60
        '
        'Column4
        '
        Me.Column4.HeaderText = "区分設定適応外"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Visible = False
        '
        'Column7
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle36
        Me.Column7.HeaderText = "応力"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 45
        '
        'Column8
        '
        Me.Column8.HeaderText = "dMhl"
        Me.Column8.Name = "Column8"
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Visible = False
        Me.Column8.Width = 60
        '
        'Column9
        '
        Me.Column9.HeaderText = "dQhl"
        Me.Column9.Name = "Column9"
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Visible = False
        Me.Column9.Width = 60
        '
        'Column10
        '
        Me.Column10.HeaderText = "dMhy+"
        Me.Column10.Name = "Column10"
        Me.Column10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.Visible = False
        Me.Column10.Width = 60
        '
        'Column11
        '
        Me.Column11.HeaderText = "dQhy+"
        Me.Column11.Name = "Column11"
        Me.Column11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.Visible = False
        Me.Column11.Width = 60
        '
        'Column12
        '
        Me.Column12.HeaderText = "dMhy-"
        Me.Column12.Name = "Column12"
        Me.Column12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.Visible = False
        Me.Column12.Width = 60
        '
        'Column13
        '
        Me.Column13.HeaderText = "dQhy-"
        Me.Column13.Name = "Column13"
        Me.Column13.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column13.Visible = False
        Me.Column13.Width = 60
        '
        'Column14
        '
        Me.Column14.HeaderText = "dMhp+"
        Me.Column14.Name = "Column14"
        Me.Column14.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column14.Visible = False
        Me.Column14.Width = 60
        '
        'Column15
        '
        Me.Column15.HeaderText = "dQhp+"
        Me.Column15.Name = "Column15"
        Me.Column15.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column15.Visible = False
        Me.Column15.Width = 60
        '
        'Column16
        '
        Me.Column16.HeaderText = "dMhp-"
        Me.Column16.Name = "Column16"
        Me.Column16.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column16.Visible = False
        Me.Column16.Width = 60
        '
        'Column17
        '
        Me.Column17.HeaderText = "dQhp-"
        Me.Column17.Name = "Column17"
        Me.Column17.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column17.Visible = False
        Me.Column17.Width = 60
        '
        'btnInpStressRelease
        '
        Me.btnInpStressRelease.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnInpStressRelease.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnInpStressRelease.Location = New System.Drawing.Point(394, 215)
        Me.btnInpStressRelease.Name = "btnInpStressRelease"
        Me.btnInpStressRelease.Size = New System.Drawing.Size(100, 24)
        Me.btnInpStressRelease.TabIndex = 195
        Me.btnInpStressRelease.Text = "個別応力解除"
        Me.btnInpStressRelease.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblJikuryoku)
        Me.GroupBox5.Controls.Add(Me.nudJikuForce)
        Me.GroupBox5.Controls.Add(Me.chkJikuForce)
        Me.GroupBox5.Location = New System.Drawing.Point(9, 248)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(170, 48)
        Me.GroupBox5.TabIndex = 196
        Me.GroupBox5.TabStop = False
        '
        'lblJikuryoku
        '
        Me.lblJikuryoku.AutoSize = True
        Me.lblJikuryoku.Location = New System.Drawing.Point(129, 22)
        Me.lblJikuryoku.Name = "lblJikuryoku"
        Me.lblJikuryoku.Size = New System.Drawing.Size(21, 12)
        Me.lblJikuryoku.TabIndex = 2
        Me.lblJikuryoku.Text = "[N]"
        '
        'nudJikuForce
        '
        Me.nudJikuForce.DecimalPlaces = 2
        Me.nudJikuForce.Enabled = False
        Me.nudJikuForce.Location = New System.Drawing.Point(51, 18)
        Me.nudJikuForce.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudJikuForce.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.nudJikuForce.Name = "nudJikuForce"
        Me.nudJikuForce.Size = New System.Drawing.Size(72, 19)
        Me.nudJikuForce.TabIndex = 1
        Me.nudJikuForce.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkJikuForce
        '
        Me.chkJikuForce.AutoSize = True
        Me.chkJikuForce.Location = New System.Drawing.Point(8, 0)
        Me.chkJikuForce.Name = "chkJikuForce"
        Me.chkJikuForce.Size = New System.Drawing.Size(84, 16)
        Me.chkJikuForce.TabIndex = 0
        Me.chkJikuForce.Text = "軸力適用梁"
        Me.chkJikuForce.UseVisualStyleBackColor = True
        '
        'lblMuType
        '
        Me.lblMuType.AutoSize = True
        Me.lblMuType.Location = New System.Drawing.Point(9, 22)
        Me.lblMuType.Name = "lblMuType"
        Me.lblMuType.Size = New System.Drawing.Size(69, 12)
        Me.lblMuType.TabIndex = 27
        Me.lblMuType.Text = "補強タイプ：A"
        '
        'gbxMuhokyou
        '
        Me.gbxMuhokyou.Controls.Add(Me.btnMuPrint)
        Me.gbxMuhokyou.Controls.Add(Me.lblMuHanch)
        Me.gbxMuhokyou.Controls.Add(Me.lblMuZone3)
        Me.gbxMuhokyou.Controls.Add(Me.lblMuZone2)
        Me.gbxMuhokyou.Controls.Add(Me.lblMuZone1)
        Me.gbxMuhokyou.Controls.Add(Me.lblMuType)
        Me.gbxMuhokyou.Enabled = False
        Me.gbxMuhokyou.Location = New System.Drawing.Point(616, 138)
        Me.gbxMuhokyou.Name = "gbxMuhokyou"
        Me.gbxMuhokyou.Size = New System.Drawing.Size(98, 158)
        Me.gbxMuhokyou.TabIndex = 197
        Me.gbxMuhokyou.TabStop = False
        Me.gbxMuhokyou.Text = "区分設定"
        '
        'btnMuPrint
        '
        Me.btnMuPrint.Location = New System.Drawing.Point(6, 127)
        Me.btnMuPrint.Name = "btnMuPrint"
        Me.btnMuPrint.Size = New System.Drawing.Size(84, 20)
        Me.btnMuPrint.TabIndex = 195
        Me.btnMuPrint.Text = "印刷"
        Me.btnMuPrint.UseVisualStyleBackColor = True
        Me.btnMuPrint.Visible = False
        '
        'lblMuHanch
        '
        Me.lblMuHanch.AutoSize = True
        Me.lblMuHanch.Location = New System.Drawing.Point(6, 107)
        Me.lblMuHanch.Name = "lblMuHanch"
        Me.lblMuHanch.Size = New System.Drawing.Size(86, 12)
        Me.lblMuHanch.TabIndex = 31
        Me.lblMuHanch.Text = "ﾊﾝﾁ考慮：しない"
        '
        'lblMuZone3
        '
        Me.lblMuZone3.AutoSize = True
        Me.lblMuZone3.Location = New System.Drawing.Point(9, 85)
        Me.lblMuZone3.Name = "lblMuZone3"
        Me.lblMuZone3.Size = New System.Drawing.Size(67, 12)
        Me.lblMuZone3.TabIndex = 30
        Me.lblMuZone3.Text = "領域Ⅲ：0.15"
        '
        'lblMuZone2
        '
        Me.lblMuZone2.AutoSize = True
        Me.lblMuZone2.Location = New System.Drawing.Point(9, 64)
        Me.lblMuZone2.Name = "lblMuZone2"
        Me.lblMuZone2.Size = New System.Drawing.Size(67, 12)
        Me.lblMuZone2.TabIndex = 29
        Me.lblMuZone2.Text = "領域Ⅱ：0.15"
        '
        'lblMuZone1
        '
        Me.lblMuZone1.AutoSize = True
        Me.lblMuZone1.Location = New System.Drawing.Point(8, 43)
        Me.lblMuZone1.Name = "lblMuZone1"
        Me.lblMuZone1.Size = New System.Drawing.Size(67, 12)
        Me.lblMuZone1.TabIndex = 28
        Me.lblMuZone1.Text = "領域Ⅰ：0.15"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.gbxMuhokyou)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox5)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.btnConsider)
        Me.Panel1.Controls.Add(Me.gbxHSize)
        Me.Panel1.Controls.Add(Me.chkSoutai)
        Me.Panel1.Controls.Add(Me.btnAddRing)
        Me.Panel1.Controls.Add(Me.btnDelRing)
        Me.Panel1.Controls.Add(Me.btnRingDetail)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(724, 528)
        Me.Panel1.TabIndex = 198
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvRing)
        Me.Panel2.Controls.Add(Me.btnInpStressRelease)
        Me.Panel2.Controls.Add(Me.Button5)
        Me.Panel2.Controls.Add(Me.lstSort)
        Me.Panel2.Controls.Add(Me.btnKentouView)
        Me.Panel2.Controls.Add(Me.OK_Button)
        Me.Panel2.Controls.Add(Me.Cancel_Button)
        Me.Panel2.Controls.Add(Me.btnClipboard)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 528)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(724, 245)
        Me.Panel2.TabIndex = 199
        '
        'frmInpHari
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(724, 773)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.img_PC_PB)
        Me.Controls.Add(Me.img_PB_PC)
        Me.Controls.Add(Me.img_PB_PB)
        Me.Controls.Add(Me.img_GC_PB)
        Me.Controls.Add(Me.img_F_GB)
        Me.Controls.Add(Me.img_PC_GB)
        Me.Controls.Add(Me.img_PC_GC)
        Me.Controls.Add(Me.img_GC_PC)
        Me.Controls.Add(Me.img_GB_F)
        Me.Controls.Add(Me.img_PB_GB)
        Me.Controls.Add(Me.img_GB_PB)
        Me.Controls.Add(Me.img_GB_GB)
        Me.Controls.Add(Me.img_GB_GC)
        Me.Controls.Add(Me.img_GC_GB)
        Me.Controls.Add(Me.img_F_GC)
        Me.Controls.Add(Me.img_PB_GC)
        Me.Controls.Add(Me.img_GC_F)
        Me.Controls.Add(Me.img_GC_GC)
        Me.Controls.Add(Me.img_PC_PC)
        Me.Controls.Add(Me.img_GB_PC)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(920, 1000)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(740, 740)
        Me.Name = "frmInpHari"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "梁の編集"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudW3_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudW2_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudW1_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudW1_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudW4_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudW4_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbxHSize.ResumeLayout(False)
        Me.gbxHSize.PerformLayout()
        CType(Me.picHariSyubetu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudSpanL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudL2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudL4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudL6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudL8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudL3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudL5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudL7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GC_GC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GC_PB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GC_F, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_PB_GC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_F_GC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_PB_PB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_PB_PC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_PC_PC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.picL2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GC_GB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GB_GC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GB_GB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GB_PB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_PB_GB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GB_F, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_F_GB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GC_PC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GB_PC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_PC_GC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_PC_GB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_PC_PB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nudJikuForce, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxMuhokyou.ResumeLayout(False)
        Me.gbxMuhokyou.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
