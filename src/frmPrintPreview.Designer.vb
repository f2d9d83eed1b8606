<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintPreview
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrev = New System.Windows.Forms.ToolStripButton()
        Me.tslPage = New System.Windows.Forms.ToolStripLabel()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAutoZoom = New System.Windows.Forms.ToolStripButton()
        Me.tslZoom = New System.Windows.Forms.ToolStripLabel()
        Me.tscmbZoom = New System.Windows.Forms.ToolStripComboBox()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ExPrintPreviewControl = New EGRing2.ExPrintPreviewControl()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPrint, Me.ToolStripSeparator1, Me.tsbPrev, Me.tslPage, Me.tsbNext, Me.ToolStripSeparator2, Me.tsbAutoZoom, Me.tslZoom, Me.tscmbZoom, Me.tsbClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(800, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbPrint
        '
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(50, 22)
        Me.tsbPrint.Text = "印刷(&P)"
        Me.tsbPrint.ToolTipText = "印刷"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbPrev
        '
        Me.tsbPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbPrev.Enabled = False
        Me.tsbPrev.Name = "tsbPrev"
        Me.tsbPrev.Size = New System.Drawing.Size(60, 22)
        Me.tsbPrev.Text = "◀ 前ページ"
        Me.tsbPrev.ToolTipText = "前ページ"
        '
        'tslPage
        '
        Me.tslPage.AutoSize = False
        Me.tslPage.Name = "tslPage"
        Me.tslPage.Size = New System.Drawing.Size(70, 22)
        '
        'tsbNext
        '
        Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbNext.Enabled = False
        Me.tsbNext.Name = "tsbNext"
        Me.tsbNext.Size = New System.Drawing.Size(60, 22)
        Me.tsbNext.Text = "次ページ ▶"
        Me.tsbNext.ToolTipText = "次ページ"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbAutoZoom
        '
        Me.tsbAutoZoom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbAutoZoom.Name = "tsbAutoZoom"
        Me.tsbAutoZoom.Size = New System.Drawing.Size(60, 22)
        Me.tsbAutoZoom.Text = "全体表示"
        Me.tsbAutoZoom.ToolTipText = "ページ全体を表示"
        '
        'tslZoom
        '
        Me.tslZoom.Name = "tslZoom"
        Me.tslZoom.Size = New System.Drawing.Size(31, 22)
        Me.tslZoom.Text = "倍率"
        '
        'tscmbZoom
        '
        Me.tscmbZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscmbZoom.Items.AddRange(New Object() {"50%", "75%", "100%", "150%", "200%"})
        Me.tscmbZoom.Name = "tscmbZoom"
        Me.tscmbZoom.Size = New System.Drawing.Size(75, 25)
        '
        'tsbClose
        '
        Me.tsbClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(75, 22)
        Me.tsbClose.Text = "閉じる(&C)"
        Me.tsbClose.ToolTipText = "閉じる"
        '
        'ExPrintPreviewControl
        '
        Me.ExPrintPreviewControl.AutoZoom = False
        Me.ExPrintPreviewControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExPrintPreviewControl.Location = New System.Drawing.Point(0, 25)
        Me.ExPrintPreviewControl.Name = "ExPrintPreviewControl"
        Me.ExPrintPreviewControl.Size = New System.Drawing.Size(800, 575)
        Me.ExPrintPreviewControl.TabIndex = 1
        '
        'frmPrintPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.ExPrintPreviewControl)
        Me.Controls.Add(Me.ToolStrip1)
        Me.MinimizeBox = False
        Me.Name = "frmPrintPreview"
        Me.ShowInTaskbar = False
        Me.Text = "印刷プレビュー"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbAutoZoom As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslZoom As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscmbZoom As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExPrintPreviewControl As EGRing2.ExPrintPreviewControl

End Class
