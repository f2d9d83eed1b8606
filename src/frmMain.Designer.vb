<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmWriteCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRingCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmHariAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmHariEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmHariCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmHariCopyM = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmHariDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmMoveTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMovePrev = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMoveNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMoveLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmView = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCalc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmKekka = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmKAP = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmKAPImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEGExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveKAP = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmKAPRImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEGRExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmKAPRelease = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTekiyou = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmKankyou = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmMuhokyou = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDeMuhokyou = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmLogout = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTorisetu = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmKiyaku = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveAs = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCSVImport = New System.Windows.Forms.ToolStripButton()
        Me.tsbCSVExport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbTekiyou = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbHariAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbHariEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbHariCopy = New System.Windows.Forms.ToolStripButton()
        Me.tsbHariDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbUp = New System.Windows.Forms.ToolStripButton()
        Me.tsbDown = New System.Windows.Forms.ToolStripButton()
        Me.tss4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCalc = New System.Windows.Forms.ToolStripButton()
        Me.tsbKekka = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslPW = New System.Windows.Forms.ToolStripLabel()
        Me.tsbRegion = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.stlInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.tslHariN = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tslDiffH = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tslUraOption = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtProject = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbKentou = New EGRing2.ComboBoxForm()
        Me.lstSort = New System.Windows.Forms.ListBox()
        Me.pic123 = New System.Windows.Forms.PictureBox()
        Me.pic_E = New System.Windows.Forms.PictureBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.dgvHari = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsCopyM = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsMoveTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsMovePrev = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsMoveNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsMoveLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvHRing = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvZone = New System.Windows.Forms.DataGridView()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.pic123, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_E, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.dgvHari, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.dgvHRing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvZone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmEdit, Me.tsmView, Me.tsmKAP, Me.tsmOption, Me.tsmHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1000, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNew, Me.tsmOpen, Me.tsmSave, Me.tsmSaveAs, Me.ToolStripMenuItem2, Me.tsmPrint, Me.ToolStripSeparator4, Me.tsmWriteCSV, Me.tsmRingCSV, Me.ToolStripMenuItem3, Me.tsmExit})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(80, 20)
        Me.tsmFile.Text = "ファイル(&F)"
        '
        'tsmNew
        '
        Me.tsmNew.Name = "tsmNew"
        Me.tsmNew.Size = New System.Drawing.Size(240, 22)
        Me.tsmNew.Text = "新規作成(&N)"
        '
        'tsmOpen
        '
        Me.tsmOpen.Name = "tsmOpen"
        Me.tsmOpen.Size = New System.Drawing.Size(240, 22)
        Me.tsmOpen.Text = "開く(&O)..."
        '
        'tsmSave
        '
        Me.tsmSave.Name = "tsmSave"
        Me.tsmSave.Size = New System.Drawing.Size(240, 22)
        Me.tsmSave.Text = "上書き保存(&S)"
        '
        'tsmSaveAs
        '
        Me.tsmSaveAs.Name = "tsmSaveAs"
        Me.tsmSaveAs.Size = New System.Drawing.Size(240, 22)
        Me.tsmSaveAs.Text = "名前を付けて保存(&A)..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(237, 6)
        '
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.Size = New System.Drawing.Size(240, 22)
        Me.tsmPrint.Text = "印刷(&P)..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(237, 6)
        '
        'tsmWriteCSV
        '
        Me.tsmWriteCSV.Name = "tsmWriteCSV"
        Me.tsmWriteCSV.Size = New System.Drawing.Size(240, 22)
        Me.tsmWriteCSV.Text = "リング補強CSV書き出し(&W)..."
        '
        'tsmRingCSV
        '
        Me.tsmRingCSV.Name = "tsmRingCSV"
        Me.tsmRingCSV.Size = New System.Drawing.Size(240, 22)
        Me.tsmRingCSV.Text = "リング補強CSV判定付加(&R)..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(237, 6)
        '
        'tsmExit
        '
        Me.tsmExit.Name = "tsmExit"
        Me.tsmExit.Size = New System.Drawing.Size(240, 22)
        Me.tsmExit.Text = "終了(&X)"
        '
        'tsmEdit
        '
        Me.tsmEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmHariAdd, Me.tsmHariEdit, Me.tsmHariCopy, Me.tsmHariCopyM, Me.tsmHariDelete, Me.ToolStripMenuItem4, Me.tsmMoveTop, Me.tsmMovePrev, Me.tsmMoveNext, Me.tsmMoveLast})
        Me.tsmEdit.Name = "tsmEdit"
        Me.tsmEdit.Size = New System.Drawing.Size(80, 20)
        Me.tsmEdit.Text = "編集(&E)"
        '
        'tsmHariAdd
        '
        Me.tsmHariAdd.Name = "tsmHariAdd"
        Me.tsmHariAdd.Size = New System.Drawing.Size(240, 22)
        Me.tsmHariAdd.Text = "梁の追加(&A)..."
        '
        'tsmHariEdit
        '
        Me.tsmHariEdit.Name = "tsmHariEdit"
        Me.tsmHariEdit.Size = New System.Drawing.Size(240, 22)
        Me.tsmHariEdit.Text = "梁の編集(&E)..."
        '
        'tsmHariCopy
        '
        Me.tsmHariCopy.Name = "tsmHariCopy"
        Me.tsmHariCopy.Size = New System.Drawing.Size(240, 22)
        Me.tsmHariCopy.Text = "梁の複写(&C)"
        '
        'tsmHariCopyM
        '
        Me.tsmHariCopyM.Name = "tsmHariCopyM"
        Me.tsmHariCopyM.Size = New System.Drawing.Size(240, 22)
        Me.tsmHariCopyM.Text = "最後尾へ複写(&M)"
        '
        'tsmHariDelete
        '
        Me.tsmHariDelete.Name = "tsmHariDelete"
        Me.tsmHariDelete.Size = New System.Drawing.Size(240, 22)
        Me.tsmHariDelete.Text = "梁の削除(&D)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(237, 6)
        '
        'tsmMoveTop
        '
        Me.tsmMoveTop.Name = "tsmMoveTop"
        Me.tsmMoveTop.Size = New System.Drawing.Size(240, 22)
        Me.tsmMoveTop.Text = "先頭へ移動(&T)"
        '
        'tsmMovePrev
        '
        Me.tsmMovePrev.Name = "tsmMovePrev"
        Me.tsmMovePrev.Size = New System.Drawing.Size(240, 22)
        Me.tsmMovePrev.Text = "1つ上へ移動(&U)"
        '
        'tsmMoveNext
        '
        Me.tsmMoveNext.Name = "tsmMoveNext"
        Me.tsmMoveNext.Size = New System.Drawing.Size(240, 22)
        Me.tsmMoveNext.Text = "1つ下へ移動(&N)"
        '
        'tsmMoveLast
        '
        Me.tsmMoveLast.Name = "tsmMoveLast"
        Me.tsmMoveLast.Size = New System.Drawing.Size(240, 22)
        Me.tsmMoveLast.Text = "最後へ移動(&L)"
        '
        'tsmView
        '
        Me.tsmView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCalc, Me.ToolStripSeparator5, Me.tsmKekka})
        Me.tsmView.Name = "tsmView"
        Me.tsmView.Size = New System.Drawing.Size(80, 20)
        Me.tsmView.Text = "計算(&V)"
        '
        'tsmCalc
        '
        Me.tsmCalc.Name = "tsmCalc"
        Me.tsmCalc.Size = New System.Drawing.Size(240, 22)
        Me.tsmCalc.Text = "耐力計算シート(&C)..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(237, 6)
        '
        'tsmKekka
        '
        Me.tsmKekka.Name = "tsmKekka"
        Me.tsmKekka.Size = New System.Drawing.Size(240, 22)
        Me.tsmKekka.Text = "検討結果一覧(&R)..."
        '
        'tsmKAP
        '
        Me.tsmKAP.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmKAPImport, Me.tsmEGExport, Me.tsmSaveKAP, Me.ToolStripSeparator7, Me.tsmKAPRImport, Me.tsmEGRExport, Me.ToolStripSeparator9, Me.tsmKAPRelease})
        Me.tsmKAP.Name = "tsmKAP"
        Me.tsmKAP.Size = New System.Drawing.Size(80, 20)
        Me.tsmKAP.Text = "KAP連携(&K)"
        '
        'tsmKAPImport
        '
        Me.tsmKAPImport.Name = "tsmKAPImport"
        Me.tsmKAPImport.Size = New System.Drawing.Size(240, 22)
        Me.tsmKAPImport.Text = "KAP.csv読み込み(&I)..."
        '
        'tsmEGExport
        '
        Me.tsmEGExport.Name = "tsmEGExport"
        Me.tsmEGExport.Size = New System.Drawing.Size(240, 22)
        Me.tsmEGExport.Text = "EG.csv書き出し(&E)..."
        '
        'tsmSaveKAP
        '
        Me.tsmSaveKAP.Name = "tsmSaveKAP"
        Me.tsmSaveKAP.Size = New System.Drawing.Size(240, 22)
        Me.tsmSaveKAP.Text = "KAP.csv別名で保存(&S)..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(237, 6)
        '
        'tsmKAPRImport
        '
        Me.tsmKAPRImport.Name = "tsmKAPRImport"
        Me.tsmKAPRImport.Size = New System.Drawing.Size(240, 22)
        Me.tsmKAPRImport.Text = "KAPRange.csv読み込み(&R)..."
        '
        'tsmEGRExport
        '
        Me.tsmEGRExport.Name = "tsmEGRExport"
        Me.tsmEGRExport.Size = New System.Drawing.Size(240, 22)
        Me.tsmEGRExport.Text = "EGRange.csv書き出し(&G)..."
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(237, 6)
        '
        'tsmKAPRelease
        '
        Me.tsmKAPRelease.Name = "tsmKAPRelease"
        Me.tsmKAPRelease.Size = New System.Drawing.Size(240, 22)
        Me.tsmKAPRelease.Text = "KAP連携解除(&U)"
        '
        'tsmOption
        '
        Me.tsmOption.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmTekiyou, Me.tsmKankyou, Me.ToolStripMenuItem6, Me.tsmMuhokyou, Me.tsmDeMuhokyou, Me.tsmSep1, Me.tsmLogout})
        Me.tsmOption.Name = "tsmOption"
        Me.tsmOption.Size = New System.Drawing.Size(80, 20)
        Me.tsmOption.Text = "設定(&S)"
        '
        'tsmTekiyou
        '
        Me.tsmTekiyou.Name = "tsmTekiyou"
        Me.tsmTekiyou.Size = New System.Drawing.Size(240, 22)
        Me.tsmTekiyou.Text = "適用範囲(&T)..."
        '
        'tsmKankyou
        '
        Me.tsmKankyou.Name = "tsmKankyou"
        Me.tsmKankyou.Size = New System.Drawing.Size(240, 22)
        Me.tsmKankyou.Text = "環境設定(&E)..."
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(237, 6)
        '
        'tsmMuhokyou
        '
        Me.tsmMuhokyou.Name = "tsmMuhokyou"
        Me.tsmMuhokyou.Size = New System.Drawing.Size(240, 22)
        Me.tsmMuhokyou.Text = "区分設定(&C)"
        '
        'tsmDeMuhokyou
        '
        Me.tsmDeMuhokyou.Name = "tsmDeMuhokyou"
        Me.tsmDeMuhokyou.Size = New System.Drawing.Size(240, 22)
        Me.tsmDeMuhokyou.Text = "区分設定解除(&D)"
        Me.tsmDeMuhokyou.Visible = False
        '
        'tsmSep1
        '
        Me.tsmSep1.Name = "tsmSep1"
        Me.tsmSep1.Size = New System.Drawing.Size(237, 6)
        Me.tsmSep1.Visible = False
        '
        'tsmLogout
        '
        Me.tsmLogout.Name = "tsmLogout"
        Me.tsmLogout.Size = New System.Drawing.Size(240, 22)
        Me.tsmLogout.Text = "ログアウト(&L)"
        Me.tsmLogout.Visible = False
        '
        'tsmHelp
        '
        Me.tsmHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmTorisetu, Me.tsmKiyaku, Me.ToolStripSeparator8, Me.tsmAbout})
        Me.tsmHelp.Name = "tsmHelp"
        Me.tsmHelp.Size = New System.Drawing.Size(80, 20)
        Me.tsmHelp.Text = "ヘルプ(&H)"
        '
        'tsmTorisetu
        '
        Me.tsmTorisetu.Name = "tsmTorisetu"
        Me.tsmTorisetu.Size = New System.Drawing.Size(240, 22)
        Me.tsmTorisetu.Text = "取扱説明書(&M)"
        '
        'tsmKiyaku
        '
        Me.tsmKiyaku.Name = "tsmKiyaku"
        Me.tsmKiyaku.Size = New System.Drawing.Size(240, 22)
        Me.tsmKiyaku.Text = "利用規約(&K)..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(237, 6)
        '
        'tsmAbout
        '
        Me.tsmAbout.Name = "tsmAbout"
        Me.tsmAbout.Size = New System.Drawing.Size(240, 22)
        Me.tsmAbout.Text = "バージョン情報(&A)..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOpen, Me.tsbSave, Me.tsbSaveAs, Me.ToolStripSeparator1, Me.tsbCSVImport, Me.tsbCSVExport, Me.ToolStripSeparator2, Me.tsbPrint, Me.ToolStripSeparator3, Me.tsbTekiyou, Me.ToolStripButton10, Me.tsbHariAdd, Me.tsbHariEdit, Me.tsbHariCopy, Me.tsbHariDelete, Me.tsbUp, Me.tsbDown, Me.tss4, Me.tsbCalc, Me.tsbKekka, Me.ToolStripSeparator6, Me.tslPW, Me.tsbRegion})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1000, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbOpen
        '
        Me.tsbOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbOpen.Name = "tsbOpen"
        Me.tsbOpen.Size = New System.Drawing.Size(35, 22)
        Me.tsbOpen.Text = "開く"
        Me.tsbOpen.ToolTipText = "開く"
        '
        'tsbSave
        '
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(35, 22)
        Me.tsbSave.Text = "保存"
        Me.tsbSave.ToolTipText = "上書き保存"
        '
        'tsbSaveAs
        '
        Me.tsbSaveAs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSaveAs.Name = "tsbSaveAs"
        Me.tsbSaveAs.Size = New System.Drawing.Size(59, 22)
        Me.tsbSaveAs.Text = "別名保存"
        Me.tsbSaveAs.ToolTipText = "名前を付けて保存"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbCSVImport
        '
        Me.tsbCSVImport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbCSVImport.Name = "tsbCSVImport"
        Me.tsbCSVImport.Size = New System.Drawing.Size(71, 22)
        Me.tsbCSVImport.Text = "KAP読込"
        Me.tsbCSVImport.ToolTipText = "KAP.csv読み込み"
        '
        'tsbCSVExport
        '
        Me.tsbCSVExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbCSVExport.Name = "tsbCSVExport"
        Me.tsbCSVExport.Size = New System.Drawing.Size(59, 22)
        Me.tsbCSVExport.Text = "EG書出"
        Me.tsbCSVExport.ToolTipText = "EG.csv書き出し"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbPrint
        '
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(35, 22)
        Me.tsbPrint.Text = "印刷"
        Me.tsbPrint.ToolTipText = "印刷"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbTekiyou
        '
        Me.tsbTekiyou.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbTekiyou.Name = "tsbTekiyou"
        Me.tsbTekiyou.Size = New System.Drawing.Size(59, 22)
        Me.tsbTekiyou.Text = "適用範囲"
        Me.tsbTekiyou.ToolTipText = "適用範囲"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(6, 25)
        '
        'tsbHariAdd
        '
        Me.tsbHariAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbHariAdd.Name = "tsbHariAdd"
        Me.tsbHariAdd.Size = New System.Drawing.Size(35, 22)
        Me.tsbHariAdd.Text = "追加"
        Me.tsbHariAdd.ToolTipText = "梁の追加"
        '
        'tsbHariEdit
        '
        Me.tsbHariEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbHariEdit.Name = "tsbHariEdit"
        Me.tsbHariEdit.Size = New System.Drawing.Size(35, 22)
        Me.tsbHariEdit.Text = "編集"
        Me.tsbHariEdit.ToolTipText = "梁の編集"
        '
        'tsbHariCopy
        '
        Me.tsbHariCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbHariCopy.Name = "tsbHariCopy"
        Me.tsbHariCopy.Size = New System.Drawing.Size(35, 22)
        Me.tsbHariCopy.Text = "複写"
        Me.tsbHariCopy.ToolTipText = "梁の複写"
        '
        'tsbHariDelete
        '
        Me.tsbHariDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbHariDelete.Name = "tsbHariDelete"
        Me.tsbHariDelete.Size = New System.Drawing.Size(35, 22)
        Me.tsbHariDelete.Text = "削除"
        Me.tsbHariDelete.ToolTipText = "梁の削除"
        '
        'tsbUp
        '
        Me.tsbUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbUp.Name = "tsbUp"
        Me.tsbUp.Size = New System.Drawing.Size(35, 22)
        Me.tsbUp.Text = "上へ"
        Me.tsbUp.ToolTipText = "1つ上へ移動"
        '
        'tsbDown
        '
        Me.tsbDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDown.Name = "tsbDown"
        Me.tsbDown.Size = New System.Drawing.Size(35, 22)
        Me.tsbDown.Text = "下へ"
        Me.tsbDown.ToolTipText = "1つ下へ移動"
        '
        'tss4
        '
        Me.tss4.Name = "tss4"
        Me.tss4.Size = New System.Drawing.Size(6, 25)
        '
        'tsbCalc
        '
        Me.tsbCalc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbCalc.Name = "tsbCalc"
        Me.tsbCalc.Size = New System.Drawing.Size(59, 22)
        Me.tsbCalc.Text = "耐力計算"
        Me.tsbCalc.ToolTipText = "耐力計算シート"
        '
        'tsbKekka
        '
        Me.tsbKekka.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbKekka.Name = "tsbKekka"
        Me.tsbKekka.Size = New System.Drawing.Size(59, 22)
        Me.tsbKekka.Text = "検討結果"
        Me.tsbKekka.ToolTipText = "検討結果一覧"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'tslPW
        '
        Me.tslPW.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslPW.Margin = New System.Windows.Forms.Padding(0, 1, 108, 2)
        Me.tslPW.Name = "tslPW"
        Me.tslPW.Size = New System.Drawing.Size(23, 22)
        Me.tslPW.Text = "PW"
        '
        'tsbRegion
        '
        Me.tsbRegion.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbRegion.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbRegion.Name = "tsbRegion"
        Me.tsbRegion.Size = New System.Drawing.Size(59, 22)
        Me.tsbRegion.Text = "領域設定"
        Me.tsbRegion.ToolTipText = "補強領域設定"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stlInfo, Me.ProgressBar1, Me.tslHariN, Me.tslDiffH, Me.tslUraOption})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 678)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1000, 22)
        Me.StatusStrip.TabIndex = 5
        Me.StatusStrip.Text = "StatusStrip"
        '
        'stlInfo
        '
        Me.stlInfo.Name = "stlInfo"
        Me.stlInfo.Size = New System.Drawing.Size(0, 17)
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(200, 16)
        Me.ProgressBar1.Visible = False
        '
        'tslHariN
        '
        Me.tslHariN.Name = "tslHariN"
        Me.tslHariN.Size = New System.Drawing.Size(0, 17)
        '
        'tslDiffH
        '
        Me.tslDiffH.Name = "tslDiffH"
        Me.tslDiffH.Size = New System.Drawing.Size(985, 17)
        Me.tslDiffH.Spring = True
        Me.tslDiffH.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tslUraOption
        '
        Me.tslUraOption.ForeColor = System.Drawing.Color.Red
        Me.tslUraOption.Name = "tslUraOption"
        Me.tslUraOption.Size = New System.Drawing.Size(0, 17)
        Me.tslUraOption.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtProject)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cmbKentou)
        Me.Panel1.Controls.Add(Me.lstSort)
        Me.Panel1.Controls.Add(Me.pic123)
        Me.Panel1.Controls.Add(Me.pic_E)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1000, 32)
        Me.Panel1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "物件名"
        '
        'txtProject
        '
        Me.txtProject.Location = New System.Drawing.Point(55, 6)
        Me.txtProject.Name = "txtProject"
        Me.txtProject.Size = New System.Drawing.Size(360, 19)
        Me.txtProject.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(430, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "日付"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(465, 6)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(150, 19)
        Me.DateTimePicker1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(630, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "検討方法"
        '
        'cmbKentou
        '
        Me.cmbKentou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKentou.FormattingEnabled = True
        Me.cmbKentou.Location = New System.Drawing.Point(688, 6)
        Me.cmbKentou.Name = "cmbKentou"
        Me.cmbKentou.Size = New System.Drawing.Size(190, 20)
        Me.cmbKentou.TabIndex = 5
        '
        'lstSort
        '
        Me.lstSort.FormattingEnabled = True
        Me.lstSort.ItemHeight = 12
        Me.lstSort.Location = New System.Drawing.Point(880, 4)
        Me.lstSort.Name = "lstSort"
        Me.lstSort.Size = New System.Drawing.Size(30, 16)
        Me.lstSort.Sorted = True
        Me.lstSort.TabIndex = 6
        Me.lstSort.TabStop = False
        Me.lstSort.Visible = False
        '
        'pic123
        '
        Me.pic123.Image = CType(resources.GetObject("pic123.Image"), System.Drawing.Image)
        Me.pic123.Location = New System.Drawing.Point(915, 4)
        Me.pic123.Name = "pic123"
        Me.pic123.Size = New System.Drawing.Size(400, 180)
        Me.pic123.TabIndex = 7
        Me.pic123.TabStop = False
        Me.pic123.Visible = False
        '
        'pic_E
        '
        Me.pic_E.Image = CType(resources.GetObject("pic_E.Image"), System.Drawing.Image)
        Me.pic_E.Location = New System.Drawing.Point(955, 4)
        Me.pic_E.Name = "pic_E"
        Me.pic_E.Size = New System.Drawing.Size(185, 80)
        Me.pic_E.TabIndex = 7
        Me.pic_E.TabStop = False
        Me.pic_E.Visible = False
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword.Location = New System.Drawing.Point(908, 29)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(84, 19)
        Me.txtPassword.TabIndex = 6
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 81)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.dgvHari)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.dgvZone)
        Me.SplitContainer2.Panel2.Controls.Add(Me.dgvHRing)
        Me.SplitContainer2.Size = New System.Drawing.Size(1000, 597)
        Me.SplitContainer2.SplitterDistance = 640
        Me.SplitContainer2.TabIndex = 3
        '
        'dgvHari
        '
        Me.dgvHari.AllowUserToAddRows = False
        Me.dgvHari.AllowUserToDeleteRows = False
        Me.dgvHari.AllowUserToResizeRows = False
        Me.dgvHari.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHari.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvHari.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn29, Me.Column2, Me.DataGridViewTextBoxColumn33, Me.DataGridViewTextBoxColumn31, Me.DataGridViewTextBoxColumn32, Me.DataGridViewTextBoxColumn34, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8})
        Me.dgvHari.ContextMenuStrip = Me.ContextMenuStrip1
        Me.dgvHari.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvHari.Location = New System.Drawing.Point(0, 0)
        Me.dgvHari.MultiSelect = False
        Me.dgvHari.Name = "dgvHari"
        Me.dgvHari.ReadOnly = True
        Me.dgvHari.RowHeadersWidth = 24
        Me.dgvHari.RowTemplate.Height = 21
        Me.dgvHari.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHari.Size = New System.Drawing.Size(640, 597)
        Me.dgvHari.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "階"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 50
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.HeaderText = "通り"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        Me.DataGridViewTextBoxColumn30.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn30.Width = 80
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.HeaderText = "梁符号"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        Me.DataGridViewTextBoxColumn29.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn29.Width = 70
        '
        'Column2
        '
        Me.Column2.HeaderText = "接合部"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 80
        '
        'DataGridViewTextBoxColumn33
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn33.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn33.HeaderText = "L0[mm]"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        Me.DataGridViewTextBoxColumn33.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn33.Width = 60
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.HeaderText = "梁サイズ"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn31.Width = 150
        '
        'DataGridViewTextBoxColumn32
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn32.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn32.HeaderText = "Fw"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        Me.DataGridViewTextBoxColumn32.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn32.Width = 45
        '
        'DataGridViewTextBoxColumn34
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn34.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn34.HeaderText = "W[mm]"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        Me.DataGridViewTextBoxColumn34.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn34.Width = 55
        '
        'Column4
        '
        Me.Column4.HeaderText = "補強タイプ"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Visible = False
        Me.Column4.Width = 45
        '
        'Column5
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column5.HeaderText = "Ⅰ"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Visible = False
        Me.Column5.Width = 40
        '
        'Column6
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column6.HeaderText = "Ⅱ"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Visible = False
        Me.Column6.Width = 40
        '
        'Column7
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column7.HeaderText = "Ⅲ"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Visible = False
        Me.Column7.Width = 40
        '
        'Column8
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.NullValue = False
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column8.HeaderText = "ハンチ考慮"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Visible = False
        Me.Column8.Width = 45
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsAdd, Me.cmsEdit, Me.cmsCopy, Me.cmsCopyM, Me.cmsDelete, Me.ToolStripMenuItem5, Me.cmsMoveTop, Me.cmsMovePrev, Me.cmsMoveNext, Me.cmsMoveLast})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(181, 208)
        '
        'cmsAdd
        '
        Me.cmsAdd.Name = "cmsAdd"
        Me.cmsAdd.Size = New System.Drawing.Size(240, 22)
        Me.cmsAdd.Text = "追加(&A)..."
        '
        'cmsEdit
        '
        Me.cmsEdit.Name = "cmsEdit"
        Me.cmsEdit.Size = New System.Drawing.Size(240, 22)
        Me.cmsEdit.Text = "編集(&E)..."
        '
        'cmsCopy
        '
        Me.cmsCopy.Name = "cmsCopy"
        Me.cmsCopy.Size = New System.Drawing.Size(240, 22)
        Me.cmsCopy.Text = "複写(&C)"
        '
        'cmsCopyM
        '
        Me.cmsCopyM.Name = "cmsCopyM"
        Me.cmsCopyM.Size = New System.Drawing.Size(240, 22)
        Me.cmsCopyM.Text = "最後尾へ複写(&M)"
        '
        'cmsDelete
        '
        Me.cmsDelete.Name = "cmsDelete"
        Me.cmsDelete.Size = New System.Drawing.Size(240, 22)
        Me.cmsDelete.Text = "削除(&D)"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(237, 6)
        '
        'cmsMoveTop
        '
        Me.cmsMoveTop.Name = "cmsMoveTop"
        Me.cmsMoveTop.Size = New System.Drawing.Size(240, 22)
        Me.cmsMoveTop.Text = "先頭へ移動(&T)"
        '
        'cmsMovePrev
        '
        Me.cmsMovePrev.Name = "cmsMovePrev"
        Me.cmsMovePrev.Size = New System.Drawing.Size(240, 22)
        Me.cmsMovePrev.Text = "1つ上へ移動(&U)"
        '
        'cmsMoveNext
        '
        Me.cmsMoveNext.Name = "cmsMoveNext"
        Me.cmsMoveNext.Size = New System.Drawing.Size(240, 22)
        Me.cmsMoveNext.Text = "1つ下へ移動(&N)"
        '
        'cmsMoveLast
        '
        Me.cmsMoveLast.Name = "cmsMoveLast"
        Me.cmsMoveLast.Size = New System.Drawing.Size(240, 22)
        Me.cmsMoveLast.Text = "最後へ移動(&L)"
        '
        'dgvHRing
        '
        Me.dgvHRing.AllowUserToAddRows = False
        Me.dgvHRing.AllowUserToDeleteRows = False
        Me.dgvHRing.AllowUserToResizeRows = False
        Me.dgvHRing.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHRing.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvHRing.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25})
        Me.dgvHRing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvHRing.Location = New System.Drawing.Point(0, 0)
        Me.dgvHRing.Name = "dgvHRing"
        Me.dgvHRing.ReadOnly = True
        Me.dgvHRing.RowHeadersVisible = False
        Me.dgvHRing.RowTemplate.Height = 21
        Me.dgvHRing.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHRing.Size = New System.Drawing.Size(356, 597)
        Me.dgvHRing.TabIndex = 1
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "リングNo."
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn20.Width = 60
        '
        'DataGridViewTextBoxColumn21
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn21.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn21.HeaderText = "孔径[mm]"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn21.Width = 65
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "型式"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn22.Width = 100
        '
        'DataGridViewTextBoxColumn23
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn23.HeaderText = "Lh'[mm]"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn23.Width = 60
        '
        'DataGridViewTextBoxColumn24
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn24.HeaderText = "E[mm]"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        Me.DataGridViewTextBoxColumn24.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn24.Width = 55
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.HeaderText = "判定"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        Me.DataGridViewTextBoxColumn25.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn25.Width = 45
        '
        'dgvZone
        '
        Me.dgvZone.AllowUserToAddRows = False
        Me.dgvZone.AllowUserToDeleteRows = False
        Me.dgvZone.AllowUserToResizeRows = False
        Me.dgvZone.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvZone.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvZone.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn2})
        Me.dgvZone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvZone.Location = New System.Drawing.Point(0, 0)
        Me.dgvZone.Name = "dgvZone"
        Me.dgvZone.ReadOnly = True
        Me.dgvZone.RowHeadersVisible = False
        Me.dgvZone.RowTemplate.Height = 21
        Me.dgvZone.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvZone.Size = New System.Drawing.Size(356, 597)
        Me.dgvZone.TabIndex = 2
        Me.dgvZone.Visible = False
        '
        'Column3
        '
        Me.Column3.HeaderText = "型式"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 100
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Lh'の範囲[mm]"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 200
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Eの範囲[mm]"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 100
        '
        'DataGridViewTextBoxColumn1, DataGridViewTextBoxColumn4 - DataGridViewTextBoxColumn19
        'どのグリッドにも置かない列（コードが値を入れない）
        '
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.SplitContainer2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStrip)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EGリング検討ソフト Ver.2"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pic123, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_E, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.dgvHari, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.dgvHRing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvZone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmHariAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmHariCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmHariDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmMoveTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMovePrev As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmKekka As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmTorisetu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmKiyaku As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtProject As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents stlInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tslHariN As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveAs As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCSVImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCSVExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbTekiyou As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbHariAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tss4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmHariEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmTekiyou As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmbKentou As ComboBoxForm
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbHariEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbHariCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbHariDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents tsbKekka As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvHRing As System.Windows.Forms.DataGridView
    Friend WithEvents dgvHari As System.Windows.Forms.DataGridView
    Friend WithEvents lstSort As System.Windows.Forms.ListBox
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents tsmMoveNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMoveLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsMoveTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsMovePrev As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsMoveNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsMoveLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmHariCopyM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsCopyM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmKAP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmKAPImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEGExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmKAPRImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEGRExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmKAPRelease As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents dgvZone As System.Windows.Forms.DataGridView
    Friend WithEvents tsmKankyou As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsbRegion As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslPW As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents tslDiffH As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tslUraOption As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsmCalc As ToolStripMenuItem
    Friend WithEvents tsbCalc As ToolStripButton
    Friend WithEvents tsmSaveKAP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMuhokyou As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDeMuhokyou As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tsmSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmLogout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmWriteCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents tsmRingCSV As ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As DataGridViewTextBoxColumn
    Friend WithEvents pic_E As PictureBox
    Friend WithEvents pic123 As PictureBox
End Class
