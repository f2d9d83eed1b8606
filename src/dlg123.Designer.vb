<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg123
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg123))
        Me.pic123 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCheckClose = New System.Windows.Forms.Button()
        CType(Me.pic123, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pic123
        '
        Me.pic123.Image = CType(resources.GetObject("pic123.Image"), System.Drawing.Image)
        Me.pic123.Location = New System.Drawing.Point(0, -2)
        Me.pic123.Name = "pic123"
        Me.pic123.Size = New System.Drawing.Size(500, 481)
        Me.pic123.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic123.TabIndex = 1
        Me.pic123.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCheckClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 479)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(501, 27)
        Me.Panel1.TabIndex = 3
        '
        'btnCheckClose
        '
        Me.btnCheckClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCheckClose.Location = New System.Drawing.Point(398, 1)
        Me.btnCheckClose.Name = "btnCheckClose"
        Me.btnCheckClose.Size = New System.Drawing.Size(100, 24)
        Me.btnCheckClose.TabIndex = 2
        Me.btnCheckClose.Text = "閉じる"
        Me.btnCheckClose.UseVisualStyleBackColor = True
        '
        'dlg123
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(501, 506)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pic123)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlg123"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "接合条件によるⅠ,Ⅱ,Ⅲ の説明"
        CType(Me.pic123, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pic123 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCheckClose As System.Windows.Forms.Button
End Class
