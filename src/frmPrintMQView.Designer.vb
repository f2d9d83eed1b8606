<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintMQView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintMQView))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbAutoZoom = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbP1MQ = New System.Windows.Forms.ToolStripButton()
        Me.tsbP2YMQ = New System.Windows.Forms.ToolStripButton()
        Me.tsbP2TMQ = New System.Windows.Forms.ToolStripButton()
        Me.tsbP4MQ = New System.Windows.Forms.ToolStripButton()
        Me.tsbP6MQ = New System.Windows.Forms.ToolStripButton()
        Me.tsbP9MQ = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCloseMQ = New System.Windows.Forms.ToolStripButton()
        Me.tsbDNMQ = New System.Windows.Forms.ToolStripButton()
        Me.tstPageMQ = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbUPMQ = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintMQ = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslPrinterName = New System.Windows.Forms.ToolStripLabel()
        Me.tslDefPrinter = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintSetMQ = New System.Windows.Forms.ToolStripButton()
        Me.ExPrintPreviewControlMQ = New EGRing2.ExPrintPreviewControl()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAutoZoom, Me.ToolStripSeparator4, Me.tsbP1MQ, Me.tsbP2YMQ, Me.tsbP2TMQ, Me.tsbP4MQ, Me.tsbP6MQ, Me.tsbP9MQ, Me.ToolStripSeparator2, Me.tsbCloseMQ, Me.tsbDNMQ, Me.tstPageMQ, Me.tsbUPMQ, Me.ToolStripSeparator1, Me.ToolStripSeparator3, Me.tsbPrintMQ, Me.ToolStripSeparator7, Me.tsbPrintSetMQ, Me.tslPrinterName, Me.tslDefPrinter, Me.ToolStripSeparator5})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1088, 25)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbAutoZoom
        '
        Me.tsbAutoZoom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAutoZoom.Image = CType(resources.GetObject("tsbAutoZoom.Image"), System.Drawing.Image)
        Me.tsbAutoZoom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAutoZoom.Name = "tsbAutoZoom"
        Me.tsbAutoZoom.Size = New System.Drawing.Size(23, 22)
        Me.tsbAutoZoom.Text = "全体表示"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tsbP1MQ
        '
        Me.tsbP1MQ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbP1MQ.Image = CType(resources.GetObject("tsbP1MQ.Image"), System.Drawing.Image)
        Me.tsbP1MQ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbP1MQ.Name = "tsbP1MQ"
        Me.tsbP1MQ.Size = New System.Drawing.Size(23, 22)
        Me.tsbP1MQ.Text = "ToolStripButton2"
        Me.tsbP1MQ.ToolTipText = "1ページ"
        '
        'tsbP2YMQ
        '
        Me.tsbP2YMQ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbP2YMQ.Image = CType(resources.GetObject("tsbP2YMQ.Image"), System.Drawing.Image)
        Me.tsbP2YMQ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbP2YMQ.Name = "tsbP2YMQ"
        Me.tsbP2YMQ.Size = New System.Drawing.Size(23, 22)
        Me.tsbP2YMQ.Text = "ToolStripButton3"
        Me.tsbP2YMQ.ToolTipText = "横2ページ"
        '
        'tsbP2TMQ
        '
        Me.tsbP2TMQ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbP2TMQ.Image = CType(resources.GetObject("tsbP2TMQ.Image"), System.Drawing.Image)
        Me.tsbP2TMQ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbP2TMQ.Name = "tsbP2TMQ"
        Me.tsbP2TMQ.Size = New System.Drawing.Size(23, 22)
        Me.tsbP2TMQ.Text = "ToolStripButton4"
        Me.tsbP2TMQ.ToolTipText = "縦2ページ"
        '
        'tsbP4MQ
        '
        Me.tsbP4MQ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbP4MQ.Image = CType(resources.GetObject("tsbP4MQ.Image"), System.Drawing.Image)
        Me.tsbP4MQ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbP4MQ.Name = "tsbP4MQ"
        Me.tsbP4MQ.Size = New System.Drawing.Size(23, 22)
        Me.tsbP4MQ.Text = "ToolStripButton2"
        Me.tsbP4MQ.ToolTipText = "4ページ"
        '
        'tsbP6MQ
        '
        Me.tsbP6MQ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbP6MQ.Image = CType(resources.GetObject("tsbP6MQ.Image"), System.Drawing.Image)
        Me.tsbP6MQ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbP6MQ.Name = "tsbP6MQ"
        Me.tsbP6MQ.Size = New System.Drawing.Size(23, 22)
        Me.tsbP6MQ.Text = "ToolStripButton3"
        Me.tsbP6MQ.ToolTipText = "6ページ"
        '
        'tsbP9MQ
        '
        Me.tsbP9MQ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbP9MQ.Image = CType(resources.GetObject("tsbP9MQ.Image"), System.Drawing.Image)
        Me.tsbP9MQ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbP9MQ.Name = "tsbP9MQ"
        Me.tsbP9MQ.Size = New System.Drawing.Size(23, 22)
        Me.tsbP9MQ.Text = "ToolStripButton1"
        Me.tsbP9MQ.ToolTipText = "9ページ"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbCloseMQ
        '
        Me.tsbCloseMQ.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbCloseMQ.AutoSize = False
        Me.tsbCloseMQ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbCloseMQ.Image = CType(resources.GetObject("tsbCloseMQ.Image"), System.Drawing.Image)
        Me.tsbCloseMQ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCloseMQ.Name = "tsbCloseMQ"
        Me.tsbCloseMQ.Size = New System.Drawing.Size(75, 22)
        Me.tsbCloseMQ.Text = "閉じる(&C)"
        Me.tsbCloseMQ.ToolTipText = "閉じる"
        '
        'tsbDNMQ
        '
        Me.tsbDNMQ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDNMQ.Enabled = False
        Me.tsbDNMQ.Image = CType(resources.GetObject("tsbDNMQ.Image"), System.Drawing.Image)
        Me.tsbDNMQ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDNMQ.Name = "tsbDNMQ"
        Me.tsbDNMQ.Size = New System.Drawing.Size(23, 22)
        Me.tsbDNMQ.Text = "ToolStripButton5"
        Me.tsbDNMQ.ToolTipText = "前ページ"
        '
        'tstPageMQ
        '
        Me.tstPageMQ.AutoSize = False
        Me.tstPageMQ.BackColor = System.Drawing.SystemColors.Window
        Me.tstPageMQ.Name = "tstPageMQ"
        Me.tstPageMQ.ReadOnly = True
        Me.tstPageMQ.Size = New System.Drawing.Size(75, 23)
        Me.tstPageMQ.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tsbUPMQ
        '
        Me.tsbUPMQ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUPMQ.Image = CType(resources.GetObject("tsbUPMQ.Image"), System.Drawing.Image)
        Me.tsbUPMQ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUPMQ.Name = "tsbUPMQ"
        Me.tsbUPMQ.Size = New System.Drawing.Size(23, 22)
        Me.tsbUPMQ.Text = "ToolStripButton6"
        Me.tsbUPMQ.ToolTipText = "次ページ"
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
        'tsbPrintMQ
        '
        Me.tsbPrintMQ.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbPrintMQ.AutoSize = False
        Me.tsbPrintMQ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbPrintMQ.Image = CType(resources.GetObject("tsbPrintMQ.Image"), System.Drawing.Image)
        Me.tsbPrintMQ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintMQ.Name = "tsbPrintMQ"
        Me.tsbPrintMQ.Size = New System.Drawing.Size(75, 22)
        Me.tsbPrintMQ.Text = "印刷(&P)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tslPrinterName
        '
        Me.tslPrinterName.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslPrinterName.BackColor = System.Drawing.SystemColors.Window
        Me.tslPrinterName.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tslPrinterName.Name = "tslPrinterName"
        Me.tslPrinterName.Size = New System.Drawing.Size(73, 22)
        Me.tslPrinterName.Text = "PrinterName"
        '
        'tslDefPrinter
        '
        Me.tslDefPrinter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslDefPrinter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tslDefPrinter.Name = "tslDefPrinter"
        Me.tslDefPrinter.Size = New System.Drawing.Size(74, 22)
        Me.tslDefPrinter.Text = "プリンター名："
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'tsbPrintSetMQ
        '
        Me.tsbPrintSetMQ.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbPrintSetMQ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbPrintSetMQ.Image = CType(resources.GetObject("tsbPrintSetMQ.Image"), System.Drawing.Image)
        Me.tsbPrintSetMQ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintSetMQ.Name = "tsbPrintSetMQ"
        Me.tsbPrintSetMQ.Size = New System.Drawing.Size(70, 22)
        Me.tsbPrintSetMQ.Text = "←選択(&S)..."
        '
        'ExPrintPreviewControlMQ
        '
        Me.ExPrintPreviewControlMQ.AutoZoom = False
        Me.ExPrintPreviewControlMQ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExPrintPreviewControlMQ.Location = New System.Drawing.Point(0, 25)
        Me.ExPrintPreviewControlMQ.Name = "ExPrintPreviewControlMQ"
        Me.ExPrintPreviewControlMQ.Size = New System.Drawing.Size(1088, 421)
        Me.ExPrintPreviewControlMQ.TabIndex = 10
        '
        'frmPrintMQView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1088, 446)
        Me.Controls.Add(Me.ExPrintPreviewControlMQ)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmPrintMQView"
        Me.Text = "リング検討結果印刷"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAutoZoom As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbP1MQ As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbP2YMQ As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbP2TMQ As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCloseMQ As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDNMQ As System.Windows.Forms.ToolStripButton
    Friend WithEvents tstPageMQ As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbUPMQ As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintMQ As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tslPrinterName As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tslDefPrinter As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExPrintPreviewControlMQ As EGRing2.ExPrintPreviewControl
    Friend WithEvents tsbP4MQ As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbP6MQ As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbP9MQ As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrintSetMQ As System.Windows.Forms.ToolStripButton
End Class
