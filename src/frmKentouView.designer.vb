<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKentouView
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKentouView))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbAutoZoom = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbP1K = New System.Windows.Forms.ToolStripButton()
        Me.tsbP2YK = New System.Windows.Forms.ToolStripButton()
        Me.tsbP2TK = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCloseK = New System.Windows.Forms.ToolStripButton()
        Me.tsbDNK = New System.Windows.Forms.ToolStripButton()
        Me.tstPageK = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbUPK = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintK = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tscmbPaperName = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tscmbPrinterName = New System.Windows.Forms.ToolStripComboBox()
        Me.tslDefPrinter = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ExPrintPreviewControlK = New EGRing2.ExPrintPreviewControl()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAutoZoom, Me.ToolStripSeparator4, Me.tsbP1K, Me.tsbP2YK, Me.tsbP2TK, Me.ToolStripSeparator2, Me.tsbCloseK, Me.tsbDNK, Me.tstPageK, Me.tsbUPK, Me.ToolStripSeparator1, Me.ToolStripSeparator3, Me.tsbPrintK, Me.ToolStripSeparator5, Me.tscmbPaperName, Me.ToolStripLabel2, Me.tscmbPrinterName, Me.tslDefPrinter, Me.ToolStripSeparator7})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1032, 25)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbAutoZoom
        '
        Me.tsbAutoZoom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAutoZoom.Image = CType(resources.GetObject("tsbAutoZoom.Image"), System.Drawing.Image)
        Me.tsbAutoZoom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAutoZoom.Name = "tsbAutoZoom"
        Me.tsbAutoZoom.Size = New System.Drawing.Size(23, 22)
        Me.tsbAutoZoom.Text = "ToolStripButton1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tsbP1K
        '
        Me.tsbP1K.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbP1K.Image = CType(resources.GetObject("tsbP1K.Image"), System.Drawing.Image)
        Me.tsbP1K.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbP1K.Name = "tsbP1K"
        Me.tsbP1K.Size = New System.Drawing.Size(23, 22)
        Me.tsbP1K.Text = "ToolStripButton2"
        Me.tsbP1K.ToolTipText = "1ページ"
        '
        'tsbP2YK
        '
        Me.tsbP2YK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbP2YK.Image = CType(resources.GetObject("tsbP2YK.Image"), System.Drawing.Image)
        Me.tsbP2YK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbP2YK.Name = "tsbP2YK"
        Me.tsbP2YK.Size = New System.Drawing.Size(23, 22)
        Me.tsbP2YK.Text = "ToolStripButton3"
        Me.tsbP2YK.ToolTipText = "横2ページ"
        '
        'tsbP2TK
        '
        Me.tsbP2TK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbP2TK.Image = CType(resources.GetObject("tsbP2TK.Image"), System.Drawing.Image)
        Me.tsbP2TK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbP2TK.Name = "tsbP2TK"
        Me.tsbP2TK.Size = New System.Drawing.Size(23, 22)
        Me.tsbP2TK.Text = "ToolStripButton4"
        Me.tsbP2TK.ToolTipText = "縦2ページ"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbCloseK
        '
        Me.tsbCloseK.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbCloseK.AutoSize = False
        Me.tsbCloseK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbCloseK.Image = CType(resources.GetObject("tsbCloseK.Image"), System.Drawing.Image)
        Me.tsbCloseK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCloseK.Name = "tsbCloseK"
        Me.tsbCloseK.Size = New System.Drawing.Size(75, 22)
        Me.tsbCloseK.Text = "閉じる(&C)"
        Me.tsbCloseK.ToolTipText = "閉じる"
        '
        'tsbDNK
        '
        Me.tsbDNK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDNK.Enabled = False
        Me.tsbDNK.Image = CType(resources.GetObject("tsbDNK.Image"), System.Drawing.Image)
        Me.tsbDNK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDNK.Name = "tsbDNK"
        Me.tsbDNK.Size = New System.Drawing.Size(23, 22)
        Me.tsbDNK.Text = "ToolStripButton5"
        Me.tsbDNK.ToolTipText = "前ページ"
        '
        'tstPageK
        '
        Me.tstPageK.AutoSize = False
        Me.tstPageK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstPageK.Name = "tstPageK"
        Me.tstPageK.ReadOnly = True
        Me.tstPageK.Size = New System.Drawing.Size(40, 23)
        Me.tstPageK.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tsbUPK
        '
        Me.tsbUPK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUPK.Image = CType(resources.GetObject("tsbUPK.Image"), System.Drawing.Image)
        Me.tsbUPK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUPK.Name = "tsbUPK"
        Me.tsbUPK.Size = New System.Drawing.Size(23, 22)
        Me.tsbUPK.Text = "ToolStripButton6"
        Me.tsbUPK.ToolTipText = "次ページ"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbPrintK
        '
        Me.tsbPrintK.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbPrintK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbPrintK.Image = CType(resources.GetObject("tsbPrintK.Image"), System.Drawing.Image)
        Me.tsbPrintK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintK.Name = "tsbPrintK"
        Me.tsbPrintK.Size = New System.Drawing.Size(50, 22)
        Me.tsbPrintK.Text = "印刷(&P)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tscmbPaperName
        '
        Me.tscmbPaperName.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tscmbPaperName.Enabled = False
        Me.tscmbPaperName.Name = "tscmbPaperName"
        Me.tscmbPaperName.Size = New System.Drawing.Size(121, 25)
        Me.tscmbPaperName.Visible = False
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(31, 22)
        Me.ToolStripLabel2.Text = "用紙"
        Me.ToolStripLabel2.Visible = False
        '
        'tscmbPrinterName
        '
        Me.tscmbPrinterName.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tscmbPrinterName.Name = "tscmbPrinterName"
        Me.tscmbPrinterName.Size = New System.Drawing.Size(240, 25)
        Me.tscmbPrinterName.Visible = False
        '
        'tslDefPrinter
        '
        Me.tslDefPrinter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslDefPrinter.Name = "tslDefPrinter"
        Me.tslDefPrinter.Size = New System.Drawing.Size(50, 22)
        Me.tslDefPrinter.Text = "プリンター"
        Me.tslDefPrinter.Visible = False
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSeparator7.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(130, 228)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(86, 41)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ExPrintPreviewControlK
        '
        Me.ExPrintPreviewControlK.AutoZoom = False
        Me.ExPrintPreviewControlK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExPrintPreviewControlK.Location = New System.Drawing.Point(0, 25)
        Me.ExPrintPreviewControlK.Name = "ExPrintPreviewControlK"
        Me.ExPrintPreviewControlK.Size = New System.Drawing.Size(1032, 515)
        Me.ExPrintPreviewControlK.TabIndex = 9
        '
        'frmKentouView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1032, 540)
        Me.Controls.Add(Me.ExPrintPreviewControlK)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.MinimizeBox = False
        Me.Name = "frmKentouView"
        Me.Text = "検討情報"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbP1K As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbP2YK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbP2TK As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCloseK As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ExPrintPreviewControlK As EGRing2.ExPrintPreviewControl
    Friend WithEvents tsbAutoZoom As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDNK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tstPageK As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbUPK As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintK As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tslDefPrinter As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscmbPrinterName As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscmbPaperName As System.Windows.Forms.ToolStripComboBox
End Class
