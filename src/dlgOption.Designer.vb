<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgOption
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtRingS_F4 = New System.Windows.Forms.RadioButton()
        Me.rbtRingS_F3 = New System.Windows.Forms.RadioButton()
        Me.rbtRingS_F2 = New System.Windows.Forms.RadioButton()
        Me.rbtRingS_F1 = New System.Windows.Forms.RadioButton()
        Me.rbtRingS_F0 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbtRingN_F4 = New System.Windows.Forms.RadioButton()
        Me.rbtRingN_F3 = New System.Windows.Forms.RadioButton()
        Me.rbtRingN_F2 = New System.Windows.Forms.RadioButton()
        Me.rbtRingN_F1 = New System.Windows.Forms.RadioButton()
        Me.rbtRingN_F0 = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(75, 149)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtRingS_F4)
        Me.GroupBox1.Controls.Add(Me.rbtRingS_F3)
        Me.GroupBox1.Controls.Add(Me.rbtRingS_F2)
        Me.GroupBox1.Controls.Add(Me.rbtRingS_F1)
        Me.GroupBox1.Controls.Add(Me.rbtRingS_F0)
        Me.GroupBox1.Location = New System.Drawing.Point(120, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(102, 130)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "SタイプF値"
        '
        'rbtRingS_F4
        '
        Me.rbtRingS_F4.AutoSize = True
        Me.rbtRingS_F4.Location = New System.Drawing.Point(14, 105)
        Me.rbtRingS_F4.Name = "rbtRingS_F4"
        Me.rbtRingS_F4.Size = New System.Drawing.Size(41, 16)
        Me.rbtRingS_F4.TabIndex = 4
        Me.rbtRingS_F4.TabStop = True
        Me.rbtRingS_F4.Text = "440"
        Me.rbtRingS_F4.UseVisualStyleBackColor = True
        '
        'rbtRingS_F3
        '
        Me.rbtRingS_F3.AutoSize = True
        Me.rbtRingS_F3.Location = New System.Drawing.Point(14, 84)
        Me.rbtRingS_F3.Name = "rbtRingS_F3"
        Me.rbtRingS_F3.Size = New System.Drawing.Size(41, 16)
        Me.rbtRingS_F3.TabIndex = 3
        Me.rbtRingS_F3.TabStop = True
        Me.rbtRingS_F3.Text = "385"
        Me.rbtRingS_F3.UseVisualStyleBackColor = True
        '
        'rbtRingS_F2
        '
        Me.rbtRingS_F2.AutoSize = True
        Me.rbtRingS_F2.Location = New System.Drawing.Point(14, 62)
        Me.rbtRingS_F2.Name = "rbtRingS_F2"
        Me.rbtRingS_F2.Size = New System.Drawing.Size(41, 16)
        Me.rbtRingS_F2.TabIndex = 2
        Me.rbtRingS_F2.TabStop = True
        Me.rbtRingS_F2.Text = "355"
        Me.rbtRingS_F2.UseVisualStyleBackColor = True
        '
        'rbtRingS_F1
        '
        Me.rbtRingS_F1.AutoSize = True
        Me.rbtRingS_F1.Location = New System.Drawing.Point(14, 40)
        Me.rbtRingS_F1.Name = "rbtRingS_F1"
        Me.rbtRingS_F1.Size = New System.Drawing.Size(41, 16)
        Me.rbtRingS_F1.TabIndex = 1
        Me.rbtRingS_F1.TabStop = True
        Me.rbtRingS_F1.Text = "325"
        Me.rbtRingS_F1.UseVisualStyleBackColor = True
        '
        'rbtRingS_F0
        '
        Me.rbtRingS_F0.AutoSize = True
        Me.rbtRingS_F0.Checked = True
        Me.rbtRingS_F0.Location = New System.Drawing.Point(14, 18)
        Me.rbtRingS_F0.Name = "rbtRingS_F0"
        Me.rbtRingS_F0.Size = New System.Drawing.Size(86, 16)
        Me.rbtRingS_F0.TabIndex = 0
        Me.rbtRingS_F0.TabStop = True
        Me.rbtRingS_F0.Text = "295(ﾃﾞﾌｫﾙﾄ)"
        Me.rbtRingS_F0.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtRingN_F4)
        Me.GroupBox2.Controls.Add(Me.rbtRingN_F3)
        Me.GroupBox2.Controls.Add(Me.rbtRingN_F2)
        Me.GroupBox2.Controls.Add(Me.rbtRingN_F1)
        Me.GroupBox2.Controls.Add(Me.rbtRingN_F0)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(102, 130)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "NタイプF値"
        '
        'rbtRingN_F4
        '
        Me.rbtRingN_F4.AutoSize = True
        Me.rbtRingN_F4.Location = New System.Drawing.Point(14, 105)
        Me.rbtRingN_F4.Name = "rbtRingN_F4"
        Me.rbtRingN_F4.Size = New System.Drawing.Size(41, 16)
        Me.rbtRingN_F4.TabIndex = 4
        Me.rbtRingN_F4.TabStop = True
        Me.rbtRingN_F4.Text = "440"
        Me.rbtRingN_F4.UseVisualStyleBackColor = True
        '
        'rbtRingN_F3
        '
        Me.rbtRingN_F3.AutoSize = True
        Me.rbtRingN_F3.Location = New System.Drawing.Point(14, 84)
        Me.rbtRingN_F3.Name = "rbtRingN_F3"
        Me.rbtRingN_F3.Size = New System.Drawing.Size(41, 16)
        Me.rbtRingN_F3.TabIndex = 3
        Me.rbtRingN_F3.TabStop = True
        Me.rbtRingN_F3.Text = "385"
        Me.rbtRingN_F3.UseVisualStyleBackColor = True
        '
        'rbtRingN_F2
        '
        Me.rbtRingN_F2.AutoSize = True
        Me.rbtRingN_F2.Location = New System.Drawing.Point(14, 62)
        Me.rbtRingN_F2.Name = "rbtRingN_F2"
        Me.rbtRingN_F2.Size = New System.Drawing.Size(41, 16)
        Me.rbtRingN_F2.TabIndex = 2
        Me.rbtRingN_F2.TabStop = True
        Me.rbtRingN_F2.Text = "355"
        Me.rbtRingN_F2.UseVisualStyleBackColor = True
        '
        'rbtRingN_F1
        '
        Me.rbtRingN_F1.AutoSize = True
        Me.rbtRingN_F1.Location = New System.Drawing.Point(14, 40)
        Me.rbtRingN_F1.Name = "rbtRingN_F1"
        Me.rbtRingN_F1.Size = New System.Drawing.Size(41, 16)
        Me.rbtRingN_F1.TabIndex = 1
        Me.rbtRingN_F1.TabStop = True
        Me.rbtRingN_F1.Text = "325"
        Me.rbtRingN_F1.UseVisualStyleBackColor = True
        '
        'rbtRingN_F0
        '
        Me.rbtRingN_F0.AutoSize = True
        Me.rbtRingN_F0.Checked = True
        Me.rbtRingN_F0.Location = New System.Drawing.Point(14, 18)
        Me.rbtRingN_F0.Name = "rbtRingN_F0"
        Me.rbtRingN_F0.Size = New System.Drawing.Size(86, 16)
        Me.rbtRingN_F0.TabIndex = 0
        Me.rbtRingN_F0.TabStop = True
        Me.rbtRingN_F0.Text = "295(ﾃﾞﾌｫﾙﾄ)"
        Me.rbtRingN_F0.UseVisualStyleBackColor = True
        '
        'dlgOption
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(233, 187)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgOption"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "リングF値手動設定"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtRingS_F0 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtRingS_F4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtRingS_F3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtRingS_F2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtRingS_F1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtRingN_F4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtRingN_F3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtRingN_F2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtRingN_F1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtRingN_F0 As System.Windows.Forms.RadioButton

End Class
