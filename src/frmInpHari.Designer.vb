<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInpHari
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents nudW As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblW As System.Windows.Forms.Label
    Friend WithEvents nudW4_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblW4_1 As System.Windows.Forms.Label
    Friend WithEvents lblW4_2 As System.Windows.Forms.Label
    Friend WithEvents nudW4_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnCheckW As System.Windows.Forms.Button
    Friend WithEvents lblW3 As System.Windows.Forms.Label
    Friend WithEvents lblW2 As System.Windows.Forms.Label
    Friend WithEvents lblW1 As System.Windows.Forms.Label
    Friend WithEvents txtSign As System.Windows.Forms.TextBox
    Friend WithEvents txtY As System.Windows.Forms.TextBox
    Friend WithEvents txtX As System.Windows.Forms.TextBox
    Friend WithEvents txtFL As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblL0 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents gbxHSize As System.Windows.Forms.GroupBox
    Friend WithEvents lblMHF1 As System.Windows.Forms.Label
    Friend WithEvents lblMHHariSize As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblW3_1 As System.Windows.Forms.Label
    Friend WithEvents lblW2_1 As System.Windows.Forms.Label
    Friend WithEvents lblW4 As System.Windows.Forms.Label
    Friend WithEvents nudW1_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblW1_1 As System.Windows.Forms.Label
    Friend WithEvents lblW1_2 As System.Windows.Forms.Label
    Friend WithEvents nudW1_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkW4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkW3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkW2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkW1 As System.Windows.Forms.CheckBox
    Friend WithEvents nudW3_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudW2_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblW_1 As System.Windows.Forms.Label
    Friend WithEvents btnConsider As System.Windows.Forms.Button
    Friend WithEvents picHariSyubetu As System.Windows.Forms.PictureBox
    Friend WithEvents cmbSyubetu As EGRing2.ComboBoxForm
    Friend WithEvents cmbSetugou As EGRing2.ComboBoxForm
    Friend WithEvents cmbMFf As EGRing2.ComboBoxForm
    Friend WithEvents chkSoutai As System.Windows.Forms.CheckBox
    Friend WithEvents lstSort As System.Windows.Forms.ListBox
    Friend WithEvents btnAddRing As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents btnDelRing As System.Windows.Forms.Button
    Friend WithEvents cmbRFf As EGRing2.ComboBoxForm
    Friend WithEvents lblRHHariSize As System.Windows.Forms.Label
    Friend WithEvents cmbLFf As EGRing2.ComboBoxForm
    Friend WithEvents lblLHHariSize As System.Windows.Forms.Label
    Friend WithEvents btnRSel As System.Windows.Forms.Button
    Friend WithEvents btnLSel As System.Windows.Forms.Button
    Friend WithEvents lblMM As System.Windows.Forms.Label
    Friend WithEvents btnSelM As System.Windows.Forms.Button
    Friend WithEvents btnREqu As System.Windows.Forms.Button
    Friend WithEvents btnLEqu As System.Windows.Forms.Button
    Friend WithEvents lblRM As System.Windows.Forms.Label
    Friend WithEvents lblLM As System.Windows.Forms.Label
    Friend WithEvents lblRHF1 As System.Windows.Forms.Label
    Friend WithEvents lblLHF1 As System.Windows.Forms.Label
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents btnRingDetail As System.Windows.Forms.Button
    Friend WithEvents lblL2 As System.Windows.Forms.Label
    Friend WithEvents lblL4 As System.Windows.Forms.Label
    Friend WithEvents lblL6 As System.Windows.Forms.Label
    Friend WithEvents lblL8 As System.Windows.Forms.Label
    Friend WithEvents lblL As System.Windows.Forms.Label
    Friend WithEvents lblL7 As System.Windows.Forms.Label
    Friend WithEvents lblL5 As System.Windows.Forms.Label
    Friend WithEvents lblL3 As System.Windows.Forms.Label
    Friend WithEvents lblL1 As System.Windows.Forms.Label
    Friend WithEvents nudSpanL As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudL2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudL4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudL6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudL8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudL1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudL3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudL5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudL7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents img_GC_GC As System.Windows.Forms.PictureBox
    Friend WithEvents img_GC_PB As System.Windows.Forms.PictureBox
    Friend WithEvents img_GC_F As System.Windows.Forms.PictureBox
    Friend WithEvents img_PB_GC As System.Windows.Forms.PictureBox
    Friend WithEvents img_F_GC As System.Windows.Forms.PictureBox
    Friend WithEvents img_PB_PB As System.Windows.Forms.PictureBox
    Friend WithEvents img_PB_PC As System.Windows.Forms.PictureBox
    Friend WithEvents img_PC_PC As System.Windows.Forms.PictureBox
    Friend WithEvents chkLNotSosei As System.Windows.Forms.CheckBox
    Friend WithEvents chkRNotSosei As System.Windows.Forms.CheckBox
    Friend WithEvents chkRTan As System.Windows.Forms.CheckBox
    Friend WithEvents chkLTan As System.Windows.Forms.CheckBox
    Friend WithEvents btnL3 As System.Windows.Forms.Button
    Friend WithEvents btnL5 As System.Windows.Forms.Button
    Friend WithEvents btnL7 As System.Windows.Forms.Button
    Friend WithEvents btnL8 As System.Windows.Forms.Button
    Friend WithEvents btnL6 As System.Windows.Forms.Button
    Friend WithEvents btnL4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnR As System.Windows.Forms.Button
    Friend WithEvents btnL As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents img_GC_GB As System.Windows.Forms.PictureBox
    Friend WithEvents img_GB_GC As System.Windows.Forms.PictureBox
    Friend WithEvents img_GB_GB As System.Windows.Forms.PictureBox
    Friend WithEvents img_GB_PB As System.Windows.Forms.PictureBox
    Friend WithEvents img_PB_GB As System.Windows.Forms.PictureBox
    Friend WithEvents img_GB_F As System.Windows.Forms.PictureBox
    Friend WithEvents img_F_GB As System.Windows.Forms.PictureBox
    Friend WithEvents cmbRTan As EGRing2.ComboBoxForm
    Friend WithEvents cmbLTan As EGRing2.ComboBoxForm
    Friend WithEvents lblTan As System.Windows.Forms.Label
    Friend WithEvents img_GC_PC As System.Windows.Forms.PictureBox
    Friend WithEvents img_GB_PC As System.Windows.Forms.PictureBox
    Friend WithEvents img_PC_GC As System.Windows.Forms.PictureBox
    Friend WithEvents img_PC_GB As System.Windows.Forms.PictureBox
    Friend WithEvents btnREquL As System.Windows.Forms.Button
    Friend WithEvents btnLEquR As System.Windows.Forms.Button
    Friend WithEvents btnLREqu As System.Windows.Forms.Button
    Friend WithEvents picL2 As System.Windows.Forms.PictureBox
    Friend WithEvents picL1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblW5 As System.Windows.Forms.Label
    Friend WithEvents chkW5 As System.Windows.Forms.CheckBox
    Friend WithEvents lblW5_1 As System.Windows.Forms.Label
    Friend WithEvents cmbLFw As EGRing2.ComboBoxForm
    Friend WithEvents lblLHF2 As System.Windows.Forms.Label
    Friend WithEvents cmbRFw As EGRing2.ComboBoxForm
    Friend WithEvents cmbMFw As EGRing2.ComboBoxForm
    Friend WithEvents lblRHF2 As System.Windows.Forms.Label
    Friend WithEvents lblMHF2 As System.Windows.Forms.Label
    Friend WithEvents chkHybrid As System.Windows.Forms.CheckBox
    Friend WithEvents lblRHF3 As System.Windows.Forms.Label
    Friend WithEvents lblMHF3 As System.Windows.Forms.Label
    Friend WithEvents lblLHF3 As System.Windows.Forms.Label
    Friend WithEvents img_PC_PB As System.Windows.Forms.PictureBox
    Friend WithEvents btnClipboard As System.Windows.Forms.Button
    Friend WithEvents btnKentouView As System.Windows.Forms.Button
    Friend WithEvents dgvRing As System.Windows.Forms.DataGridView
    Friend WithEvents btnInpStressRelease As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblJikuryoku As System.Windows.Forms.Label
    Friend WithEvents nudJikuForce As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkJikuForce As System.Windows.Forms.CheckBox
    Friend WithEvents lblMuType As System.Windows.Forms.Label
    Friend WithEvents gbxMuhokyou As System.Windows.Forms.GroupBox
    Friend WithEvents lblMuHanch As System.Windows.Forms.Label
    Friend WithEvents lblMuZone3 As System.Windows.Forms.Label
    Friend WithEvents lblMuZone2 As System.Windows.Forms.Label
    Friend WithEvents lblMuZone1 As System.Windows.Forms.Label
    Friend WithEvents btnMuPrint As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn

    Public fChange As Short
    Private fTab As Short
    Private nowRing As Short
    Private tfEdit As Boolean
    Private fCellValueChanged As Integer
End Class
