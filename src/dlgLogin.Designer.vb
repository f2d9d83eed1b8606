<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlgLogin
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.UsernameTextBox = New System.Windows.Forms.TextBox()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.UsernameLabel = New System.Windows.Forms.Label()
        Me.txtPass_1 = New System.Windows.Forms.TextBox()
        Me.txtPass_2 = New System.Windows.Forms.TextBox()
        Me.txtPass_3 = New System.Windows.Forms.TextBox()
        Me.txtPass_0 = New System.Windows.Forms.TextBox()
        Me.chkShowPass = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(182, 105)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(78, 26)
        Me.OK_Button.TabIndex = 7
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(267, 105)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(78, 26)
        Me.Cancel_Button.TabIndex = 8
        Me.Cancel_Button.Text = "キャンセル"
        '
        'UsernameTextBox
        '
        Me.UsernameTextBox.Location = New System.Drawing.Point(106, 18)
        Me.UsernameTextBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.UsernameTextBox.MaxLength = 6
        Me.UsernameTextBox.Name = "UsernameTextBox"
        Me.UsernameTextBox.Size = New System.Drawing.Size(163, 23)
        Me.UsernameTextBox.TabIndex = 1
        Me.UsernameTextBox.Text = "user01"
        '
        'PasswordLabel
        '
        Me.PasswordLabel.AutoSize = True
        Me.PasswordLabel.Location = New System.Drawing.Point(21, 52)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(66, 15)
        Me.PasswordLabel.TabIndex = 2
        Me.PasswordLabel.Text = "パスワード(&P)"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UsernameLabel
        '
        Me.UsernameLabel.AutoSize = True
        Me.UsernameLabel.Location = New System.Drawing.Point(14, 21)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(71, 15)
        Me.UsernameLabel.TabIndex = 0
        Me.UsernameLabel.Text = "ユーザー名(&U)"
        Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPass_1
        '
        Me.txtPass_1.Location = New System.Drawing.Point(168, 49)
        Me.txtPass_1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPass_1.MaxLength = 4
        Me.txtPass_1.Name = "txtPass_1"
        Me.txtPass_1.Size = New System.Drawing.Size(56, 23)
        Me.txtPass_1.TabIndex = 4
        Me.txtPass_1.UseSystemPasswordChar = True
        '
        'txtPass_2
        '
        Me.txtPass_2.Location = New System.Drawing.Point(230, 49)
        Me.txtPass_2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPass_2.MaxLength = 4
        Me.txtPass_2.Name = "txtPass_2"
        Me.txtPass_2.Size = New System.Drawing.Size(56, 23)
        Me.txtPass_2.TabIndex = 5
        Me.txtPass_2.UseSystemPasswordChar = True
        '
        'txtPass_3
        '
        Me.txtPass_3.Location = New System.Drawing.Point(292, 49)
        Me.txtPass_3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPass_3.MaxLength = 4
        Me.txtPass_3.Name = "txtPass_3"
        Me.txtPass_3.Size = New System.Drawing.Size(56, 23)
        Me.txtPass_3.TabIndex = 6
        Me.txtPass_3.UseSystemPasswordChar = True
        '
        'txtPass_0
        '
        Me.txtPass_0.Location = New System.Drawing.Point(106, 49)
        Me.txtPass_0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPass_0.MaxLength = 4
        Me.txtPass_0.Name = "txtPass_0"
        Me.txtPass_0.Size = New System.Drawing.Size(56, 23)
        Me.txtPass_0.TabIndex = 3
        Me.txtPass_0.UseSystemPasswordChar = True
        '
        'chkShowPass
        '
        Me.chkShowPass.AutoSize = True
        Me.chkShowPass.Location = New System.Drawing.Point(106, 79)
        Me.chkShowPass.Name = "chkShowPass"
        Me.chkShowPass.Size = New System.Drawing.Size(122, 19)
        Me.chkShowPass.TabIndex = 9
        Me.chkShowPass.Text = "パスワードを表示する"
        Me.chkShowPass.UseVisualStyleBackColor = True
        '
        'dlgLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(361, 159)
        Me.Controls.Add(Me.chkShowPass)
        Me.Controls.Add(Me.txtPass_0)
        Me.Controls.Add(Me.txtPass_3)
        Me.Controls.Add(Me.txtPass_2)
        Me.Controls.Add(Me.txtPass_1)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.UsernameTextBox)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.UsernameLabel)
        Me.Font = New System.Drawing.Font("Yu Gothic UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgLogin"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "区分設定 ログイン"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents UsernameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents UsernameLabel As Label
    Friend WithEvents txtPass_1 As TextBox
    Friend WithEvents txtPass_2 As TextBox
    Friend WithEvents txtPass_3 As TextBox
    Friend WithEvents txtPass_0 As TextBox
    Friend WithEvents chkShowPass As CheckBox
End Class
