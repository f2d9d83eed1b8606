Partial Class frmShowRing
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picM_Q = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnInpStress = New System.Windows.Forms.Button()
        Me.lbl_EQKT = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lbl_EMKT = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lbl_SQKT = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lbl_SMKT = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lbl_LQKT = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lbl_LMKT = New System.Windows.Forms.Label()
        Me.lblSouHantei = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lbl_dQhp2 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblY_HR2 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblDecision04 = New System.Windows.Forms.Label()
        Me.lblY_HR3 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblY_HR1 = New System.Windows.Forms.Label()
        Me.lblStress = New System.Windows.Forms.Label()
        Me.lblP_HR1 = New System.Windows.Forms.Label()
        Me.lbl_dMhp2 = New System.Windows.Forms.Label()
        Me.lblP_HR3 = New System.Windows.Forms.Label()
        Me.lblDecision08 = New System.Windows.Forms.Label()
        Me.lblL_HR2 = New System.Windows.Forms.Label()
        Me.lblP_HH1a = New System.Windows.Forms.Label()
        Me.lblP_HR2 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblL_HR3 = New System.Windows.Forms.Label()
        Me.lblP_HH2a = New System.Windows.Forms.Label()
        Me.lblL_HR1 = New System.Windows.Forms.Label()
        Me.lblDecision15 = New System.Windows.Forms.Label()
        Me.lbl_Mhl = New System.Windows.Forms.Label()
        Me.lbl_dQhy2 = New System.Windows.Forms.Label()
        Me.lbl_Mhfl = New System.Windows.Forms.Label()
        Me.lblDecision11 = New System.Windows.Forms.Label()
        Me.lbl_Qhl = New System.Windows.Forms.Label()
        Me.lblY_HH2a = New System.Windows.Forms.Label()
        Me.lbl_Mhy = New System.Windows.Forms.Label()
        Me.lblDecision10 = New System.Windows.Forms.Label()
        Me.lbl_Mhfy = New System.Windows.Forms.Label()
        Me.lblY_HH1a = New System.Windows.Forms.Label()
        Me.lbl_Qhy = New System.Windows.Forms.Label()
        Me.lblDecision09 = New System.Windows.Forms.Label()
        Me.lbl_Mhp = New System.Windows.Forms.Label()
        Me.lbl_dMhy2 = New System.Windows.Forms.Label()
        Me.lbl_Mhfp = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lbl_Qhp = New System.Windows.Forms.Label()
        Me.lblL_HH2 = New System.Windows.Forms.Label()
        Me.lblDecision14 = New System.Windows.Forms.Label()
        Me.lblL_HH1 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblP_HH2b = New System.Windows.Forms.Label()
        Me.lblDecision13 = New System.Windows.Forms.Label()
        Me.lbl_dMhl = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lbl_dQhl = New System.Windows.Forms.Label()
        Me.lblDecision12 = New System.Windows.Forms.Label()
        Me.lblP_HH1b = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lbl_dMhy1 = New System.Windows.Forms.Label()
        Me.lbl_dQhy1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblY_HH2b = New System.Windows.Forms.Label()
        Me.lbl_dMhp1 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lbl_dQhp1 = New System.Windows.Forms.Label()
        Me.lblY_HH1b = New System.Windows.Forms.Label()
        Me.lblDecision07 = New System.Windows.Forms.Label()
        Me.lblDecision06 = New System.Windows.Forms.Label()
        Me.lblDecision05 = New System.Windows.Forms.Label()
        Me.lblDecision03 = New System.Windows.Forms.Label()
        Me.lblDecision02 = New System.Windows.Forms.Label()
        Me.lblDecision01 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblP = New System.Windows.Forms.Label()
        Me.lblY = New System.Windows.Forms.Label()
        Me.lblL = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblHariSyubetu = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lblHariLo = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblHariFW = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblHariSize = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblHariSign = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblRingNo = New System.Windows.Forms.Label()
        Me.BbtnClstRev = New System.Windows.Forms.Button()
        Me.BbtnClstAllOff = New System.Windows.Forms.Button()
        Me.BbtnClstAllOn = New System.Windows.Forms.Button()
        Me.btnClstNGOn = New System.Windows.Forms.Button()
        Me.btnRingPrint = New System.Windows.Forms.Button()
        Me.clstRingNo = New System.Windows.Forms.CheckedListBox()
        Me.lblRingFW = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lblRingd = New System.Windows.Forms.Label()
        Me.lblRingE = New System.Windows.Forms.Label()
        Me.lblRingLh = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblKatasiki = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblLh = New System.Windows.Forms.Label()
        Me.lblRSize = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnCapture = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        CType(Me.picM_Q, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'picM_Q
        '
        Me.picM_Q.BackColor = System.Drawing.Color.White
        Me.picM_Q.Location = New System.Drawing.Point(8, 18)
        Me.picM_Q.Name = "picM_Q"
        Me.picM_Q.Size = New System.Drawing.Size(291, 226)
        Me.picM_Q.TabIndex = 152
        Me.picM_Q.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnInpStress)
        Me.GroupBox3.Controls.Add(Me.lbl_EQKT)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.lbl_EMKT)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.lbl_SQKT)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.lbl_SMKT)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.lbl_LQKT)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.lbl_LMKT)
        Me.GroupBox3.Controls.Add(Me.lblSouHantei)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.picM_Q)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.lbl_dQhp2)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.lblY_HR2)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.lblDecision04)
        Me.GroupBox3.Controls.Add(Me.lblY_HR3)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.lblY_HR1)
        Me.GroupBox3.Controls.Add(Me.lblStress)
        Me.GroupBox3.Controls.Add(Me.lblP_HR1)
        Me.GroupBox3.Controls.Add(Me.lbl_dMhp2)
        Me.GroupBox3.Controls.Add(Me.lblP_HR3)
        Me.GroupBox3.Controls.Add(Me.lblDecision08)
        Me.GroupBox3.Controls.Add(Me.lblL_HR2)
        Me.GroupBox3.Controls.Add(Me.lblP_HH1a)
        Me.GroupBox3.Controls.Add(Me.lblP_HR2)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.lblL_HR3)
        Me.GroupBox3.Controls.Add(Me.lblP_HH2a)
        Me.GroupBox3.Controls.Add(Me.lblL_HR1)
        Me.GroupBox3.Controls.Add(Me.lblDecision15)
        Me.GroupBox3.Controls.Add(Me.lbl_Mhl)
        Me.GroupBox3.Controls.Add(Me.lbl_dQhy2)
        Me.GroupBox3.Controls.Add(Me.lbl_Mhfl)
        Me.GroupBox3.Controls.Add(Me.lblDecision11)
        Me.GroupBox3.Controls.Add(Me.lbl_Qhl)
        Me.GroupBox3.Controls.Add(Me.lblY_HH2a)
        Me.GroupBox3.Controls.Add(Me.lbl_Mhy)
        Me.GroupBox3.Controls.Add(Me.lblDecision10)
        Me.GroupBox3.Controls.Add(Me.lbl_Mhfy)
        Me.GroupBox3.Controls.Add(Me.lblY_HH1a)
        Me.GroupBox3.Controls.Add(Me.lbl_Qhy)
        Me.GroupBox3.Controls.Add(Me.lblDecision09)
        Me.GroupBox3.Controls.Add(Me.lbl_Mhp)
        Me.GroupBox3.Controls.Add(Me.lbl_dMhy2)
        Me.GroupBox3.Controls.Add(Me.lbl_Mhfp)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.lbl_Qhp)
        Me.GroupBox3.Controls.Add(Me.lblL_HH2)
        Me.GroupBox3.Controls.Add(Me.lblDecision14)
        Me.GroupBox3.Controls.Add(Me.lblL_HH1)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.lblP_HH2b)
        Me.GroupBox3.Controls.Add(Me.lblDecision13)
        Me.GroupBox3.Controls.Add(Me.lbl_dMhl)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.lbl_dQhl)
        Me.GroupBox3.Controls.Add(Me.lblDecision12)
        Me.GroupBox3.Controls.Add(Me.lblP_HH1b)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.lbl_dMhy1)
        Me.GroupBox3.Controls.Add(Me.lbl_dQhy1)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.lblY_HH2b)
        Me.GroupBox3.Controls.Add(Me.lbl_dMhp1)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.lbl_dQhp1)
        Me.GroupBox3.Controls.Add(Me.lblY_HH1b)
        Me.GroupBox3.Controls.Add(Me.lblDecision07)
        Me.GroupBox3.Controls.Add(Me.lblDecision06)
        Me.GroupBox3.Controls.Add(Me.lblDecision05)
        Me.GroupBox3.Controls.Add(Me.lblDecision03)
        Me.GroupBox3.Controls.Add(Me.lblDecision02)
        Me.GroupBox3.Controls.Add(Me.lblDecision01)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.lblP)
        Me.GroupBox3.Controls.Add(Me.lblY)
        Me.GroupBox3.Controls.Add(Me.lblL)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 174)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(638, 392)
        Me.GroupBox3.TabIndex = 151
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "判定"
        '
        'btnInpStress
        '
        Me.btnInpStress.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnInpStress.Location = New System.Drawing.Point(312, 225)
        Me.btnInpStress.Name = "btnInpStress"
        Me.btnInpStress.Size = New System.Drawing.Size(80, 22)
        Me.btnInpStress.TabIndex = 167
        Me.btnInpStress.Text = "個別応力"
        Me.btnInpStress.UseVisualStyleBackColor = True
        '
        'lbl_EQKT
        '
        Me.lbl_EQKT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_EQKT.ForeColor = System.Drawing.Color.Blue
        Me.lbl_EQKT.Location = New System.Drawing.Point(533, 363)
        Me.lbl_EQKT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_EQKT.Name = "lbl_EQKT"
        Me.lbl_EQKT.Size = New System.Drawing.Size(54, 20)
        Me.lbl_EQKT.TabIndex = 166
        Me.lbl_EQKT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Green
        Me.Label27.Location = New System.Drawing.Point(224, 289)
        Me.Label27.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(22, 20)
        Me.Label27.TabIndex = 160
        Me.Label27.Text = "○"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_EMKT
        '
        Me.lbl_EMKT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_EMKT.ForeColor = System.Drawing.Color.Blue
        Me.lbl_EMKT.Location = New System.Drawing.Point(480, 363)
        Me.lbl_EMKT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_EMKT.Name = "lbl_EMKT"
        Me.lbl_EMKT.Size = New System.Drawing.Size(54, 20)
        Me.lbl_EMKT.TabIndex = 165
        Me.lbl_EMKT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.ForeColor = System.Drawing.Color.Blue
        Me.Label25.Location = New System.Drawing.Point(224, 363)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(22, 20)
        Me.Label25.TabIndex = 158
        Me.Label25.Text = "■"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_SQKT
        '
        Me.lbl_SQKT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_SQKT.ForeColor = System.Drawing.Color.Red
        Me.lbl_SQKT.Location = New System.Drawing.Point(533, 326)
        Me.lbl_SQKT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_SQKT.Name = "lbl_SQKT"
        Me.lbl_SQKT.Size = New System.Drawing.Size(54, 20)
        Me.lbl_SQKT.TabIndex = 164
        Me.lbl_SQKT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.ForeColor = System.Drawing.Color.Blue
        Me.Label23.Location = New System.Drawing.Point(352, 363)
        Me.Label23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(22, 20)
        Me.Label23.TabIndex = 157
        Me.Label23.Text = "●"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_SMKT
        '
        Me.lbl_SMKT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_SMKT.ForeColor = System.Drawing.Color.Red
        Me.lbl_SMKT.Location = New System.Drawing.Point(480, 326)
        Me.lbl_SMKT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_SMKT.Name = "lbl_SMKT"
        Me.lbl_SMKT.Size = New System.Drawing.Size(54, 20)
        Me.lbl_SMKT.TabIndex = 163
        Me.lbl_SMKT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(352, 326)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(22, 20)
        Me.Label22.TabIndex = 156
        Me.Label22.Text = "●"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_LQKT
        '
        Me.lbl_LQKT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LQKT.ForeColor = System.Drawing.Color.Green
        Me.lbl_LQKT.Location = New System.Drawing.Point(533, 289)
        Me.lbl_LQKT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_LQKT.Name = "lbl_LQKT"
        Me.lbl_LQKT.Size = New System.Drawing.Size(54, 20)
        Me.lbl_LQKT.TabIndex = 162
        Me.lbl_LQKT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(224, 326)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(22, 20)
        Me.Label17.TabIndex = 155
        Me.Label17.Text = "■"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_LMKT
        '
        Me.lbl_LMKT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LMKT.ForeColor = System.Drawing.Color.Green
        Me.lbl_LMKT.Location = New System.Drawing.Point(480, 289)
        Me.lbl_LMKT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_LMKT.Name = "lbl_LMKT"
        Me.lbl_LMKT.Size = New System.Drawing.Size(54, 20)
        Me.lbl_LMKT.TabIndex = 161
        Me.lbl_LMKT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSouHantei
        '
        Me.lblSouHantei.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSouHantei.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSouHantei.Location = New System.Drawing.Point(586, 18)
        Me.lblSouHantei.Name = "lblSouHantei"
        Me.lblSouHantei.Size = New System.Drawing.Size(43, 20)
        Me.lblSouHantei.TabIndex = 154
        Me.lblSouHantei.Text = "OK"
        Me.lblSouHantei.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label37.ForeColor = System.Drawing.Color.Green
        Me.Label37.Location = New System.Drawing.Point(533, 272)
        Me.Label37.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(54, 18)
        Me.Label37.TabIndex = 160
        Me.Label37.Text = "Q検定"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(401, 21)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 15)
        Me.Label18.TabIndex = 153
        Me.Label18.Text = "総合判定"
        '
        'Label35
        '
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label35.ForeColor = System.Drawing.Color.Green
        Me.Label35.Location = New System.Drawing.Point(480, 272)
        Me.Label35.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(54, 18)
        Me.Label35.TabIndex = 159
        Me.Label35.Text = "M検定"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label34.ForeColor = System.Drawing.Color.Blue
        Me.Label34.Location = New System.Drawing.Point(533, 346)
        Me.Label34.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(54, 18)
        Me.Label34.TabIndex = 158
        Me.Label34.Text = "Q検定"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(408, 96)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 12)
        Me.Label15.TabIndex = 72
        Me.Label15.Text = "④孔径"
        '
        'Label30
        '
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.ForeColor = System.Drawing.Color.Blue
        Me.Label30.Location = New System.Drawing.Point(480, 346)
        Me.Label30.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(54, 18)
        Me.Label30.TabIndex = 157
        Me.Label30.Text = "M検定"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_dQhp2
        '
        Me.lbl_dQhp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_dQhp2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_dQhp2.Location = New System.Drawing.Point(426, 363)
        Me.lbl_dQhp2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_dQhp2.Name = "lbl_dQhp2"
        Me.lbl_dQhp2.Size = New System.Drawing.Size(54, 20)
        Me.lbl_dQhp2.TabIndex = 149
        Me.lbl_dQhp2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label29.ForeColor = System.Drawing.Color.Red
        Me.Label29.Location = New System.Drawing.Point(533, 309)
        Me.Label29.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(54, 18)
        Me.Label29.TabIndex = 156
        Me.Label29.Text = "Q検定"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(62, 252)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 20)
        Me.Label3.TabIndex = 104
        Me.Label3.Text = "リング耐力"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.ForeColor = System.Drawing.Color.Red
        Me.Label28.Location = New System.Drawing.Point(480, 309)
        Me.Label28.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(54, 18)
        Me.Label28.TabIndex = 155
        Me.Label28.Text = "M検定"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblY_HR2
        '
        Me.lblY_HR2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblY_HR2.ForeColor = System.Drawing.Color.Red
        Me.lblY_HR2.Location = New System.Drawing.Point(116, 309)
        Me.lblY_HR2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblY_HR2.Name = "lblY_HR2"
        Me.lblY_HR2.Size = New System.Drawing.Size(54, 18)
        Me.lblY_HR2.TabIndex = 115
        Me.lblY_HR2.Text = "Mhfy"
        Me.lblY_HR2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label26.Location = New System.Drawing.Point(480, 252)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(107, 20)
        Me.Label26.TabIndex = 154
        Me.Label26.Text = "検定比"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDecision04
        '
        Me.lblDecision04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDecision04.Location = New System.Drawing.Point(586, 94)
        Me.lblDecision04.Name = "lblDecision04"
        Me.lblDecision04.Size = New System.Drawing.Size(43, 14)
        Me.lblDecision04.TabIndex = 71
        Me.lblDecision04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblY_HR3
        '
        Me.lblY_HR3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblY_HR3.ForeColor = System.Drawing.Color.Red
        Me.lblY_HR3.Location = New System.Drawing.Point(170, 309)
        Me.lblY_HR3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblY_HR3.Name = "lblY_HR3"
        Me.lblY_HR3.Size = New System.Drawing.Size(54, 18)
        Me.lblY_HR3.TabIndex = 114
        Me.lblY_HR3.Text = "Qhy"
        Me.lblY_HR3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(408, 164)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(159, 12)
        Me.Label36.TabIndex = 70
        Me.Label36.Text = "⑧塑性化領域の貫通孔設置数"
        '
        'lblY_HR1
        '
        Me.lblY_HR1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblY_HR1.ForeColor = System.Drawing.Color.Red
        Me.lblY_HR1.Location = New System.Drawing.Point(62, 309)
        Me.lblY_HR1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblY_HR1.Name = "lblY_HR1"
        Me.lblY_HR1.Size = New System.Drawing.Size(54, 18)
        Me.lblY_HR1.TabIndex = 113
        Me.lblY_HR1.Text = "Mhy"
        Me.lblY_HR1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStress
        '
        Me.lblStress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStress.Location = New System.Drawing.Point(224, 252)
        Me.lblStress.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStress.Name = "lblStress"
        Me.lblStress.Size = New System.Drawing.Size(256, 20)
        Me.lblStress.TabIndex = 103
        Me.lblStress.Text = "孔位置応力"
        Me.lblStress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblP_HR1
        '
        Me.lblP_HR1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblP_HR1.ForeColor = System.Drawing.Color.Blue
        Me.lblP_HR1.Location = New System.Drawing.Point(62, 346)
        Me.lblP_HR1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblP_HR1.Name = "lblP_HR1"
        Me.lblP_HR1.Size = New System.Drawing.Size(54, 18)
        Me.lblP_HR1.TabIndex = 118
        Me.lblP_HR1.Text = "Mhp"
        Me.lblP_HR1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_dMhp2
        '
        Me.lbl_dMhp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_dMhp2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_dMhp2.Location = New System.Drawing.Point(373, 363)
        Me.lbl_dMhp2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_dMhp2.Name = "lbl_dMhp2"
        Me.lbl_dMhp2.Size = New System.Drawing.Size(54, 20)
        Me.lbl_dMhp2.TabIndex = 148
        Me.lbl_dMhp2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblP_HR3
        '
        Me.lblP_HR3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblP_HR3.ForeColor = System.Drawing.Color.Blue
        Me.lblP_HR3.Location = New System.Drawing.Point(170, 346)
        Me.lblP_HR3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblP_HR3.Name = "lblP_HR3"
        Me.lblP_HR3.Size = New System.Drawing.Size(54, 18)
        Me.lblP_HR3.TabIndex = 119
        Me.lblP_HR3.Text = "Qhp"
        Me.lblP_HR3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDecision08
        '
        Me.lblDecision08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDecision08.Location = New System.Drawing.Point(586, 162)
        Me.lblDecision08.Name = "lblDecision08"
        Me.lblDecision08.Size = New System.Drawing.Size(43, 14)
        Me.lblDecision08.TabIndex = 69
        Me.lblDecision08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL_HR2
        '
        Me.lblL_HR2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblL_HR2.ForeColor = System.Drawing.Color.Green
        Me.lblL_HR2.Location = New System.Drawing.Point(116, 272)
        Me.lblL_HR2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblL_HR2.Name = "lblL_HR2"
        Me.lblL_HR2.Size = New System.Drawing.Size(54, 18)
        Me.lblL_HR2.TabIndex = 110
        Me.lblL_HR2.Text = "Mhfl"
        Me.lblL_HR2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblP_HH1a
        '
        Me.lblP_HH1a.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblP_HH1a.ForeColor = System.Drawing.Color.Blue
        Me.lblP_HH1a.Location = New System.Drawing.Point(224, 346)
        Me.lblP_HH1a.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblP_HH1a.Name = "lblP_HH1a"
        Me.lblP_HH1a.Size = New System.Drawing.Size(75, 18)
        Me.lblP_HH1a.TabIndex = 116
        Me.lblP_HH1a.Text = "dMhp+  "
        Me.lblP_HH1a.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblP_HR2
        '
        Me.lblP_HR2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblP_HR2.ForeColor = System.Drawing.Color.Blue
        Me.lblP_HR2.Location = New System.Drawing.Point(116, 346)
        Me.lblP_HR2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblP_HR2.Name = "lblP_HR2"
        Me.lblP_HR2.Size = New System.Drawing.Size(54, 18)
        Me.lblP_HR2.TabIndex = 120
        Me.lblP_HR2.Text = "Mhfp"
        Me.lblP_HR2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(408, 232)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(77, 12)
        Me.Label24.TabIndex = 66
        Me.Label24.Text = "⑫軸力梁適用"
        '
        'lblL_HR3
        '
        Me.lblL_HR3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblL_HR3.ForeColor = System.Drawing.Color.Green
        Me.lblL_HR3.Location = New System.Drawing.Point(170, 272)
        Me.lblL_HR3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblL_HR3.Name = "lblL_HR3"
        Me.lblL_HR3.Size = New System.Drawing.Size(54, 18)
        Me.lblL_HR3.TabIndex = 109
        Me.lblL_HR3.Text = "Qhl"
        Me.lblL_HR3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblP_HH2a
        '
        Me.lblP_HH2a.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblP_HH2a.ForeColor = System.Drawing.Color.Blue
        Me.lblP_HH2a.Location = New System.Drawing.Point(298, 346)
        Me.lblP_HH2a.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblP_HH2a.Name = "lblP_HH2a"
        Me.lblP_HH2a.Size = New System.Drawing.Size(54, 18)
        Me.lblP_HH2a.TabIndex = 117
        Me.lblP_HH2a.Text = "dQhp+"
        Me.lblP_HH2a.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL_HR1
        '
        Me.lblL_HR1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblL_HR1.ForeColor = System.Drawing.Color.Green
        Me.lblL_HR1.Location = New System.Drawing.Point(62, 272)
        Me.lblL_HR1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblL_HR1.Name = "lblL_HR1"
        Me.lblL_HR1.Size = New System.Drawing.Size(54, 18)
        Me.lblL_HR1.TabIndex = 108
        Me.lblL_HR1.Text = "Mhl"
        Me.lblL_HR1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDecision15
        '
        Me.lblDecision15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDecision15.Location = New System.Drawing.Point(587, 346)
        Me.lblDecision15.Name = "lblDecision15"
        Me.lblDecision15.Size = New System.Drawing.Size(43, 37)
        Me.lblDecision15.TabIndex = 63
        Me.lblDecision15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Mhl
        '
        Me.lbl_Mhl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Mhl.ForeColor = System.Drawing.Color.Green
        Me.lbl_Mhl.Location = New System.Drawing.Point(62, 289)
        Me.lbl_Mhl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Mhl.Name = "lbl_Mhl"
        Me.lbl_Mhl.Size = New System.Drawing.Size(54, 20)
        Me.lbl_Mhl.TabIndex = 126
        Me.lbl_Mhl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_dQhy2
        '
        Me.lbl_dQhy2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_dQhy2.ForeColor = System.Drawing.Color.Red
        Me.lbl_dQhy2.Location = New System.Drawing.Point(426, 326)
        Me.lbl_dQhy2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_dQhy2.Name = "lbl_dQhy2"
        Me.lbl_dQhy2.Size = New System.Drawing.Size(54, 20)
        Me.lbl_dQhy2.TabIndex = 147
        Me.lbl_dQhy2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Mhfl
        '
        Me.lbl_Mhfl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Mhfl.ForeColor = System.Drawing.Color.Green
        Me.lbl_Mhfl.Location = New System.Drawing.Point(116, 289)
        Me.lbl_Mhfl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Mhfl.Name = "lbl_Mhfl"
        Me.lbl_Mhfl.Size = New System.Drawing.Size(54, 20)
        Me.lbl_Mhfl.TabIndex = 127
        Me.lbl_Mhfl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDecision11
        '
        Me.lblDecision11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDecision11.Location = New System.Drawing.Point(586, 213)
        Me.lblDecision11.Name = "lblDecision11"
        Me.lblDecision11.Size = New System.Drawing.Size(43, 14)
        Me.lblDecision11.TabIndex = 62
        Me.lblDecision11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Qhl
        '
        Me.lbl_Qhl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Qhl.ForeColor = System.Drawing.Color.Green
        Me.lbl_Qhl.Location = New System.Drawing.Point(170, 289)
        Me.lbl_Qhl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Qhl.Name = "lbl_Qhl"
        Me.lbl_Qhl.Size = New System.Drawing.Size(54, 20)
        Me.lbl_Qhl.TabIndex = 128
        Me.lbl_Qhl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblY_HH2a
        '
        Me.lblY_HH2a.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblY_HH2a.ForeColor = System.Drawing.Color.Red
        Me.lblY_HH2a.Location = New System.Drawing.Point(298, 309)
        Me.lblY_HH2a.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblY_HH2a.Name = "lblY_HH2a"
        Me.lblY_HH2a.Size = New System.Drawing.Size(54, 18)
        Me.lblY_HH2a.TabIndex = 112
        Me.lblY_HH2a.Text = "dQhy+"
        Me.lblY_HH2a.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Mhy
        '
        Me.lbl_Mhy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Mhy.ForeColor = System.Drawing.Color.Red
        Me.lbl_Mhy.Location = New System.Drawing.Point(62, 326)
        Me.lbl_Mhy.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Mhy.Name = "lbl_Mhy"
        Me.lbl_Mhy.Size = New System.Drawing.Size(54, 20)
        Me.lbl_Mhy.TabIndex = 131
        Me.lbl_Mhy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDecision10
        '
        Me.lblDecision10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDecision10.Location = New System.Drawing.Point(586, 196)
        Me.lblDecision10.Name = "lblDecision10"
        Me.lblDecision10.Size = New System.Drawing.Size(43, 14)
        Me.lblDecision10.TabIndex = 61
        Me.lblDecision10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Mhfy
        '
        Me.lbl_Mhfy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Mhfy.ForeColor = System.Drawing.Color.Red
        Me.lbl_Mhfy.Location = New System.Drawing.Point(116, 326)
        Me.lbl_Mhfy.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Mhfy.Name = "lbl_Mhfy"
        Me.lbl_Mhfy.Size = New System.Drawing.Size(54, 20)
        Me.lbl_Mhfy.TabIndex = 132
        Me.lbl_Mhfy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblY_HH1a
        '
        Me.lblY_HH1a.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblY_HH1a.ForeColor = System.Drawing.Color.Red
        Me.lblY_HH1a.Location = New System.Drawing.Point(224, 309)
        Me.lblY_HH1a.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblY_HH1a.Name = "lblY_HH1a"
        Me.lblY_HH1a.Size = New System.Drawing.Size(75, 18)
        Me.lblY_HH1a.TabIndex = 111
        Me.lblY_HH1a.Text = "dMhy+  "
        Me.lblY_HH1a.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Qhy
        '
        Me.lbl_Qhy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Qhy.ForeColor = System.Drawing.Color.Red
        Me.lbl_Qhy.Location = New System.Drawing.Point(170, 326)
        Me.lbl_Qhy.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Qhy.Name = "lbl_Qhy"
        Me.lbl_Qhy.Size = New System.Drawing.Size(54, 20)
        Me.lbl_Qhy.TabIndex = 133
        Me.lbl_Qhy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDecision09
        '
        Me.lblDecision09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDecision09.Location = New System.Drawing.Point(586, 179)
        Me.lblDecision09.Name = "lblDecision09"
        Me.lblDecision09.Size = New System.Drawing.Size(43, 14)
        Me.lblDecision09.TabIndex = 60
        Me.lblDecision09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Mhp
        '
        Me.lbl_Mhp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Mhp.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Mhp.Location = New System.Drawing.Point(62, 363)
        Me.lbl_Mhp.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Mhp.Name = "lbl_Mhp"
        Me.lbl_Mhp.Size = New System.Drawing.Size(54, 20)
        Me.lbl_Mhp.TabIndex = 136
        Me.lbl_Mhp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_dMhy2
        '
        Me.lbl_dMhy2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_dMhy2.ForeColor = System.Drawing.Color.Red
        Me.lbl_dMhy2.Location = New System.Drawing.Point(373, 326)
        Me.lbl_dMhy2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_dMhy2.Name = "lbl_dMhy2"
        Me.lbl_dMhy2.Size = New System.Drawing.Size(54, 20)
        Me.lbl_dMhy2.TabIndex = 146
        Me.lbl_dMhy2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Mhfp
        '
        Me.lbl_Mhfp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Mhfp.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Mhfp.Location = New System.Drawing.Point(116, 363)
        Me.lbl_Mhfp.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Mhfp.Name = "lbl_Mhfp"
        Me.lbl_Mhfp.Size = New System.Drawing.Size(54, 20)
        Me.lbl_Mhfp.TabIndex = 137
        Me.lbl_Mhfp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(408, 215)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(101, 12)
        Me.Label31.TabIndex = 59
        Me.Label31.Text = "⑪継手位置（*注1）"
        '
        'lbl_Qhp
        '
        Me.lbl_Qhp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Qhp.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Qhp.Location = New System.Drawing.Point(170, 363)
        Me.lbl_Qhp.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Qhp.Name = "lbl_Qhp"
        Me.lbl_Qhp.Size = New System.Drawing.Size(54, 20)
        Me.lbl_Qhp.TabIndex = 138
        Me.lbl_Qhp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL_HH2
        '
        Me.lblL_HH2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblL_HH2.ForeColor = System.Drawing.Color.Green
        Me.lblL_HH2.Location = New System.Drawing.Point(352, 272)
        Me.lblL_HH2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblL_HH2.Name = "lblL_HH2"
        Me.lblL_HH2.Size = New System.Drawing.Size(128, 18)
        Me.lblL_HH2.TabIndex = 107
        Me.lblL_HH2.Text = "dQhl"
        Me.lblL_HH2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDecision14
        '
        Me.lblDecision14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDecision14.Location = New System.Drawing.Point(587, 309)
        Me.lblDecision14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDecision14.Name = "lblDecision14"
        Me.lblDecision14.Size = New System.Drawing.Size(43, 37)
        Me.lblDecision14.TabIndex = 141
        Me.lblDecision14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL_HH1
        '
        Me.lblL_HH1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblL_HH1.ForeColor = System.Drawing.Color.Green
        Me.lblL_HH1.Location = New System.Drawing.Point(224, 272)
        Me.lblL_HH1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblL_HH1.Name = "lblL_HH1"
        Me.lblL_HH1.Size = New System.Drawing.Size(128, 18)
        Me.lblL_HH1.TabIndex = 106
        Me.lblL_HH1.Text = "dMhl"
        Me.lblL_HH1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(408, 197)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(74, 12)
        Me.Label32.TabIndex = 58
        Me.Label32.Text = "⑩縁空き間隔"
        '
        'lblP_HH2b
        '
        Me.lblP_HH2b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblP_HH2b.ForeColor = System.Drawing.Color.Blue
        Me.lblP_HH2b.Location = New System.Drawing.Point(426, 346)
        Me.lblP_HH2b.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblP_HH2b.Name = "lblP_HH2b"
        Me.lblP_HH2b.Size = New System.Drawing.Size(54, 18)
        Me.lblP_HH2b.TabIndex = 145
        Me.lblP_HH2b.Text = "dQhp-"
        Me.lblP_HH2b.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDecision13
        '
        Me.lblDecision13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDecision13.Location = New System.Drawing.Point(587, 272)
        Me.lblDecision13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDecision13.Name = "lblDecision13"
        Me.lblDecision13.Size = New System.Drawing.Size(43, 37)
        Me.lblDecision13.TabIndex = 140
        Me.lblDecision13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_dMhl
        '
        Me.lbl_dMhl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_dMhl.ForeColor = System.Drawing.Color.Green
        Me.lbl_dMhl.Location = New System.Drawing.Point(245, 289)
        Me.lbl_dMhl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_dMhl.Name = "lbl_dMhl"
        Me.lbl_dMhl.Size = New System.Drawing.Size(107, 20)
        Me.lbl_dMhl.TabIndex = 124
        Me.lbl_dMhl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(408, 180)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(147, 12)
        Me.Label33.TabIndex = 57
        Me.Label33.Text = "⑨貫通孔の最小中心間距離"
        '
        'lbl_dQhl
        '
        Me.lbl_dQhl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_dQhl.ForeColor = System.Drawing.Color.Green
        Me.lbl_dQhl.Location = New System.Drawing.Point(352, 289)
        Me.lbl_dQhl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_dQhl.Name = "lbl_dQhl"
        Me.lbl_dQhl.Size = New System.Drawing.Size(128, 20)
        Me.lbl_dQhl.TabIndex = 125
        Me.lbl_dQhl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDecision12
        '
        Me.lblDecision12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDecision12.Location = New System.Drawing.Point(586, 231)
        Me.lblDecision12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDecision12.Name = "lblDecision12"
        Me.lblDecision12.Size = New System.Drawing.Size(43, 14)
        Me.lblDecision12.TabIndex = 139
        Me.lblDecision12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblP_HH1b
        '
        Me.lblP_HH1b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblP_HH1b.ForeColor = System.Drawing.Color.Blue
        Me.lblP_HH1b.Location = New System.Drawing.Point(352, 346)
        Me.lblP_HH1b.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblP_HH1b.Name = "lblP_HH1b"
        Me.lblP_HH1b.Size = New System.Drawing.Size(75, 18)
        Me.lblP_HH1b.TabIndex = 144
        Me.lblP_HH1b.Text = "dMhp-  "
        Me.lblP_HH1b.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(408, 147)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(137, 12)
        Me.Label21.TabIndex = 56
        Me.Label21.Text = "⑦梁端～貫通孔中心距離"
        '
        'lbl_dMhy1
        '
        Me.lbl_dMhy1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_dMhy1.ForeColor = System.Drawing.Color.Red
        Me.lbl_dMhy1.Location = New System.Drawing.Point(245, 326)
        Me.lbl_dMhy1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_dMhy1.Name = "lbl_dMhy1"
        Me.lbl_dMhy1.Size = New System.Drawing.Size(54, 20)
        Me.lbl_dMhy1.TabIndex = 129
        Me.lbl_dMhy1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_dQhy1
        '
        Me.lbl_dQhy1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_dQhy1.ForeColor = System.Drawing.Color.Red
        Me.lbl_dQhy1.Location = New System.Drawing.Point(298, 326)
        Me.lbl_dQhy1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_dQhy1.Name = "lbl_dQhy1"
        Me.lbl_dQhy1.Size = New System.Drawing.Size(54, 20)
        Me.lbl_dQhy1.TabIndex = 130
        Me.lbl_dQhy1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(408, 130)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(140, 12)
        Me.Label20.TabIndex = 55
        Me.Label20.Text = "⑥貫通孔の偏芯（レベル）量"
        '
        'lblY_HH2b
        '
        Me.lblY_HH2b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblY_HH2b.ForeColor = System.Drawing.Color.Red
        Me.lblY_HH2b.Location = New System.Drawing.Point(426, 309)
        Me.lblY_HH2b.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblY_HH2b.Name = "lblY_HH2b"
        Me.lblY_HH2b.Size = New System.Drawing.Size(54, 18)
        Me.lblY_HH2b.TabIndex = 143
        Me.lblY_HH2b.Text = "dQhy-"
        Me.lblY_HH2b.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_dMhp1
        '
        Me.lbl_dMhp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_dMhp1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_dMhp1.Location = New System.Drawing.Point(245, 363)
        Me.lbl_dMhp1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_dMhp1.Name = "lbl_dMhp1"
        Me.lbl_dMhp1.Size = New System.Drawing.Size(54, 20)
        Me.lbl_dMhp1.TabIndex = 134
        Me.lbl_dMhp1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(408, 113)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(78, 12)
        Me.Label19.TabIndex = 54
        Me.Label19.Text = "⑤設計リング厚"
        '
        'lbl_dQhp1
        '
        Me.lbl_dQhp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_dQhp1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_dQhp1.Location = New System.Drawing.Point(298, 363)
        Me.lbl_dQhp1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_dQhp1.Name = "lbl_dQhp1"
        Me.lbl_dQhp1.Size = New System.Drawing.Size(54, 20)
        Me.lbl_dQhp1.TabIndex = 135
        Me.lbl_dQhp1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblY_HH1b
        '
        Me.lblY_HH1b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblY_HH1b.ForeColor = System.Drawing.Color.Red
        Me.lblY_HH1b.Location = New System.Drawing.Point(352, 309)
        Me.lblY_HH1b.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblY_HH1b.Name = "lblY_HH1b"
        Me.lblY_HH1b.Size = New System.Drawing.Size(75, 18)
        Me.lblY_HH1b.TabIndex = 142
        Me.lblY_HH1b.Text = "dMhy-  "
        Me.lblY_HH1b.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDecision07
        '
        Me.lblDecision07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDecision07.Location = New System.Drawing.Point(586, 145)
        Me.lblDecision07.Name = "lblDecision07"
        Me.lblDecision07.Size = New System.Drawing.Size(43, 14)
        Me.lblDecision07.TabIndex = 53
        Me.lblDecision07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDecision06
        '
        Me.lblDecision06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDecision06.Location = New System.Drawing.Point(586, 128)
        Me.lblDecision06.Name = "lblDecision06"
        Me.lblDecision06.Size = New System.Drawing.Size(43, 14)
        Me.lblDecision06.TabIndex = 52
        Me.lblDecision06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDecision05
        '
        Me.lblDecision05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDecision05.Location = New System.Drawing.Point(586, 111)
        Me.lblDecision05.Name = "lblDecision05"
        Me.lblDecision05.Size = New System.Drawing.Size(43, 14)
        Me.lblDecision05.TabIndex = 51
        Me.lblDecision05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDecision03
        '
        Me.lblDecision03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDecision03.Location = New System.Drawing.Point(586, 77)
        Me.lblDecision03.Name = "lblDecision03"
        Me.lblDecision03.Size = New System.Drawing.Size(43, 14)
        Me.lblDecision03.TabIndex = 5
        Me.lblDecision03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDecision02
        '
        Me.lblDecision02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDecision02.Location = New System.Drawing.Point(586, 60)
        Me.lblDecision02.Name = "lblDecision02"
        Me.lblDecision02.Size = New System.Drawing.Size(43, 14)
        Me.lblDecision02.TabIndex = 4
        Me.lblDecision02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDecision01
        '
        Me.lblDecision01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDecision01.Location = New System.Drawing.Point(586, 43)
        Me.lblDecision01.Name = "lblDecision01"
        Me.lblDecision01.Size = New System.Drawing.Size(43, 14)
        Me.lblDecision01.TabIndex = 3
        Me.lblDecision01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(408, 79)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "③貫通孔径"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(408, 62)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "②幅厚比"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(408, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 12)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "①最大梁せい"
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(8, 252)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 20)
        Me.Label1.TabIndex = 102
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(587, 252)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 20)
        Me.Label4.TabIndex = 105
        Me.Label4.Text = "判定"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblP
        '
        Me.lblP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblP.ForeColor = System.Drawing.Color.Blue
        Me.lblP.Location = New System.Drawing.Point(8, 346)
        Me.lblP.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblP.Name = "lblP"
        Me.lblP.Size = New System.Drawing.Size(54, 37)
        Me.lblP.TabIndex = 123
        Me.lblP.Text = "⑮終局"
        Me.lblP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblY
        '
        Me.lblY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblY.ForeColor = System.Drawing.Color.Red
        Me.lblY.Location = New System.Drawing.Point(8, 309)
        Me.lblY.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(54, 37)
        Me.lblY.TabIndex = 122
        Me.lblY.Text = "⑭短期"
        Me.lblY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL
        '
        Me.lblL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblL.ForeColor = System.Drawing.Color.Green
        Me.lblL.Location = New System.Drawing.Point(8, 272)
        Me.lblL.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblL.Name = "lblL"
        Me.lblL.Size = New System.Drawing.Size(54, 37)
        Me.lblL.TabIndex = 121
        Me.lblL.Text = "⑬長期"
        Me.lblL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblHariSyubetu)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.lblHariLo)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.lblHariFW)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.lblHariSize)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.lblHariSign)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 6)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Size = New System.Drawing.Size(207, 164)
        Me.GroupBox2.TabIndex = 150
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "梁条件"
        '
        'lblHariSyubetu
        '
        Me.lblHariSyubetu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHariSyubetu.Location = New System.Drawing.Point(61, 15)
        Me.lblHariSyubetu.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHariSyubetu.Name = "lblHariSyubetu"
        Me.lblHariSyubetu.Size = New System.Drawing.Size(124, 19)
        Me.lblHariSyubetu.TabIndex = 58
        Me.lblHariSyubetu.Text = "A1234"
        Me.lblHariSyubetu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(27, 18)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(29, 12)
        Me.Label41.TabIndex = 57
        Me.Label41.Text = "種別"
        '
        'lblHariLo
        '
        Me.lblHariLo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHariLo.Location = New System.Drawing.Point(61, 90)
        Me.lblHariLo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHariLo.Name = "lblHariLo"
        Me.lblHariLo.Size = New System.Drawing.Size(65, 19)
        Me.lblHariLo.TabIndex = 56
        Me.lblHariLo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(39, 93)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(119, 12)
        Me.Label12.TabIndex = 55
        Me.Label12.Text = "L0                   [mm]"
        '
        'lblHariFW
        '
        Me.lblHariFW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHariFW.Location = New System.Drawing.Point(61, 115)
        Me.lblHariFW.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHariFW.Name = "lblHariFW"
        Me.lblHariFW.Size = New System.Drawing.Size(65, 19)
        Me.lblHariFW.TabIndex = 54
        Me.lblHariFW.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(32, 118)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(134, 12)
        Me.Label13.TabIndex = 53
        Me.Label13.Text = "F値                   [N/㎟]"
        '
        'lblHariSize
        '
        Me.lblHariSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHariSize.Location = New System.Drawing.Point(61, 65)
        Me.lblHariSize.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHariSize.Name = "lblHariSize"
        Me.lblHariSize.Size = New System.Drawing.Size(124, 19)
        Me.lblHariSize.TabIndex = 52
        Me.lblHariSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(27, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 51
        Me.Label11.Text = "断面"
        '
        'lblHariSign
        '
        Me.lblHariSign.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHariSign.Location = New System.Drawing.Point(61, 40)
        Me.lblHariSign.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHariSign.Name = "lblHariSign"
        Me.lblHariSign.Size = New System.Drawing.Size(124, 19)
        Me.lblHariSign.TabIndex = 50
        Me.lblHariSign.Text = "A1234"
        Me.lblHariSign.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 12)
        Me.Label8.TabIndex = 49
        Me.Label8.Text = "梁符号"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblRingNo)
        Me.GroupBox1.Controls.Add(Me.BbtnClstRev)
        Me.GroupBox1.Controls.Add(Me.BbtnClstAllOff)
        Me.GroupBox1.Controls.Add(Me.BbtnClstAllOn)
        Me.GroupBox1.Controls.Add(Me.btnClstNGOn)
        Me.GroupBox1.Controls.Add(Me.btnRingPrint)
        Me.GroupBox1.Controls.Add(Me.clstRingNo)
        Me.GroupBox1.Controls.Add(Me.lblRingFW)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.lblRingd)
        Me.GroupBox1.Controls.Add(Me.lblRingE)
        Me.GroupBox1.Controls.Add(Me.lblRingLh)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lblKatasiki)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.lblLh)
        Me.GroupBox1.Controls.Add(Me.lblRSize)
        Me.GroupBox1.Location = New System.Drawing.Point(228, 6)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(420, 164)
        Me.GroupBox1.TabIndex = 101
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "リング条件"
        '
        'lblRingNo
        '
        Me.lblRingNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRingNo.Location = New System.Drawing.Point(79, 15)
        Me.lblRingNo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblRingNo.Name = "lblRingNo"
        Me.lblRingNo.Size = New System.Drawing.Size(130, 19)
        Me.lblRingNo.TabIndex = 159
        Me.lblRingNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BbtnClstRev
        '
        Me.BbtnClstRev.Location = New System.Drawing.Point(6, 104)
        Me.BbtnClstRev.Name = "BbtnClstRev"
        Me.BbtnClstRev.Size = New System.Drawing.Size(69, 20)
        Me.BbtnClstRev.TabIndex = 158
        Me.BbtnClstRev.Text = "反転"
        Me.BbtnClstRev.UseVisualStyleBackColor = True
        '
        'BbtnClstAllOff
        '
        Me.BbtnClstAllOff.Location = New System.Drawing.Point(6, 82)
        Me.BbtnClstAllOff.Name = "BbtnClstAllOff"
        Me.BbtnClstAllOff.Size = New System.Drawing.Size(69, 20)
        Me.BbtnClstAllOff.TabIndex = 157
        Me.BbtnClstAllOff.Text = "全て解除"
        Me.BbtnClstAllOff.UseVisualStyleBackColor = True
        '
        'BbtnClstAllOn
        '
        Me.BbtnClstAllOn.Location = New System.Drawing.Point(6, 60)
        Me.BbtnClstAllOn.Name = "BbtnClstAllOn"
        Me.BbtnClstAllOn.Size = New System.Drawing.Size(69, 20)
        Me.BbtnClstAllOn.TabIndex = 156
        Me.BbtnClstAllOn.Text = "全て選択"
        Me.BbtnClstAllOn.UseVisualStyleBackColor = True
        '
        'btnClstNGOn
        '
        Me.btnClstNGOn.Location = New System.Drawing.Point(6, 38)
        Me.btnClstNGOn.Name = "btnClstNGOn"
        Me.btnClstNGOn.Size = New System.Drawing.Size(69, 20)
        Me.btnClstNGOn.TabIndex = 155
        Me.btnClstNGOn.Text = "NGのみ"
        Me.btnClstNGOn.UseVisualStyleBackColor = True
        '
        'btnRingPrint
        '
        Me.btnRingPrint.Location = New System.Drawing.Point(6, 131)
        Me.btnRingPrint.Name = "btnRingPrint"
        Me.btnRingPrint.Size = New System.Drawing.Size(69, 24)
        Me.btnRingPrint.TabIndex = 154
        Me.btnRingPrint.Text = "印刷"
        Me.btnRingPrint.UseVisualStyleBackColor = True
        '
        'clstRingNo
        '
        Me.clstRingNo.FormattingEnabled = True
        Me.clstRingNo.Location = New System.Drawing.Point(80, 39)
        Me.clstRingNo.Name = "clstRingNo"
        Me.clstRingNo.Size = New System.Drawing.Size(129, 116)
        Me.clstRingNo.TabIndex = 76
        '
        'lblRingFW
        '
        Me.lblRingFW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRingFW.Location = New System.Drawing.Point(286, 115)
        Me.lblRingFW.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblRingFW.Name = "lblRingFW"
        Me.lblRingFW.Size = New System.Drawing.Size(65, 19)
        Me.lblRingFW.TabIndex = 75
        Me.lblRingFW.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(257, 118)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(134, 12)
        Me.Label39.TabIndex = 74
        Me.Label39.Text = "F値                   [N/㎟]"
        '
        'lblRingd
        '
        Me.lblRingd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRingd.Location = New System.Drawing.Point(286, 15)
        Me.lblRingd.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblRingd.Name = "lblRingd"
        Me.lblRingd.Size = New System.Drawing.Size(65, 19)
        Me.lblRingd.TabIndex = 58
        Me.lblRingd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRingE
        '
        Me.lblRingE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRingE.Location = New System.Drawing.Point(286, 90)
        Me.lblRingE.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblRingE.Name = "lblRingE"
        Me.lblRingE.Size = New System.Drawing.Size(65, 19)
        Me.lblRingE.TabIndex = 57
        Me.lblRingE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRingLh
        '
        Me.lblRingLh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRingLh.Location = New System.Drawing.Point(286, 65)
        Me.lblRingLh.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblRingLh.Name = "lblRingLh"
        Me.lblRingLh.Size = New System.Drawing.Size(65, 19)
        Me.lblRingLh.TabIndex = 56
        Me.lblRingLh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(220, 93)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(167, 12)
        Me.Label7.TabIndex = 51
        Me.Label7.Text = "孔レベル（E）                  [mm] "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(28, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 12)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "リングNo."
        '
        'lblKatasiki
        '
        Me.lblKatasiki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKatasiki.Location = New System.Drawing.Point(286, 40)
        Me.lblKatasiki.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblKatasiki.Name = "lblKatasiki"
        Me.lblKatasiki.Size = New System.Drawing.Size(65, 19)
        Me.lblKatasiki.TabIndex = 54
        Me.lblKatasiki.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(252, 43)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 53
        Me.Label14.Text = "型式"
        '
        'lblLh
        '
        Me.lblLh.AutoSize = True
        Me.lblLh.Location = New System.Drawing.Point(218, 68)
        Me.lblLh.Name = "lblLh"
        Me.lblLh.Size = New System.Drawing.Size(169, 12)
        Me.lblLh.TabIndex = 45
        Me.lblLh.Text = "孔位置（Lh'）                  [mm] "
        '
        'lblRSize
        '
        Me.lblRSize.AutoSize = True
        Me.lblRSize.Location = New System.Drawing.Point(228, 18)
        Me.lblRSize.Name = "lblRSize"
        Me.lblRSize.Size = New System.Drawing.Size(155, 12)
        Me.lblRSize.TabIndex = 42
        Me.lblRSize.Text = "貫通孔径                   [mm]"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 570)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(381, 24)
        Me.Label16.TabIndex = 152
        Me.Label16.Text = "*注1：継手位置の判定は、クリアランス5mm+SPL80mmを想定しています。　　　 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        総合判定の対象外です。"
        '
        'btnCapture
        '
        Me.btnCapture.Location = New System.Drawing.Point(388, 574)
        Me.btnCapture.Name = "btnCapture"
        Me.btnCapture.Size = New System.Drawing.Size(71, 20)
        Me.btnCapture.TabIndex = 153
        Me.btnCapture.Text = "キャプチャー"
        Me.btnCapture.UseVisualStyleBackColor = True
        Me.btnCapture.Visible = False
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(548, 570)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(100, 24)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "閉じる"
        '
        'frmShowRing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(658, 601)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCapture)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShowRing"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "リング検討結果"
        CType(Me.picM_Q, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
