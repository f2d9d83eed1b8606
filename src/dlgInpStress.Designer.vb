<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgInpStress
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
        Me.txtMhl = New System.Windows.Forms.TextBox()
        Me.txtQhl = New System.Windows.Forms.TextBox()
        Me.lblL = New System.Windows.Forms.Label()
        Me.txtMhy1 = New System.Windows.Forms.TextBox()
        Me.txtQhy1 = New System.Windows.Forms.TextBox()
        Me.lblY1 = New System.Windows.Forms.Label()
        Me.txtMhy2 = New System.Windows.Forms.TextBox()
        Me.txtQhy2 = New System.Windows.Forms.TextBox()
        Me.lblY2 = New System.Windows.Forms.Label()
        Me.txtMhp1 = New System.Windows.Forms.TextBox()
        Me.txtQhp1 = New System.Windows.Forms.TextBox()
        Me.lblP1 = New System.Windows.Forms.Label()
        Me.txtMhp2 = New System.Windows.Forms.TextBox()
        Me.txtQhp2 = New System.Windows.Forms.TextBox()
        Me.lblP2 = New System.Windows.Forms.Label()
        Me.lblM = New System.Windows.Forms.Label()
        Me.lblQ = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(96, 174)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(170, 29)
        Me.TableLayoutPanel1.TabIndex = 10
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(79, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(88, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(79, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'txtMhl
        '
        Me.txtMhl.Location = New System.Drawing.Point(76, 36)
        Me.txtMhl.Name = "txtMhl"
        Me.txtMhl.Size = New System.Drawing.Size(90, 19)
        Me.txtMhl.TabIndex = 0
        Me.txtMhl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQhl
        '
        Me.txtQhl.Location = New System.Drawing.Point(176, 36)
        Me.txtQhl.Name = "txtQhl"
        Me.txtQhl.Size = New System.Drawing.Size(90, 19)
        Me.txtQhl.TabIndex = 1
        Me.txtQhl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblL
        '
        Me.lblL.AutoSize = True
        Me.lblL.Location = New System.Drawing.Point(14, 39)
        Me.lblL.Name = "lblL"
        Me.lblL.Size = New System.Drawing.Size(41, 12)
        Me.lblL.TabIndex = 20
        Me.lblL.Text = "長期"
        '
        'txtMhy1
        '
        Me.txtMhy1.Location = New System.Drawing.Point(76, 62)
        Me.txtMhy1.Name = "txtMhy1"
        Me.txtMhy1.Size = New System.Drawing.Size(90, 19)
        Me.txtMhy1.TabIndex = 2
        Me.txtMhy1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQhy1
        '
        Me.txtQhy1.Location = New System.Drawing.Point(176, 62)
        Me.txtQhy1.Name = "txtQhy1"
        Me.txtQhy1.Size = New System.Drawing.Size(90, 19)
        Me.txtQhy1.TabIndex = 3
        Me.txtQhy1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblY1
        '
        Me.lblY1.AutoSize = True
        Me.lblY1.Location = New System.Drawing.Point(14, 65)
        Me.lblY1.Name = "lblY1"
        Me.lblY1.Size = New System.Drawing.Size(41, 12)
        Me.lblY1.TabIndex = 21
        Me.lblY1.Text = "短期＋"
        '
        'txtMhy2
        '
        Me.txtMhy2.Location = New System.Drawing.Point(76, 88)
        Me.txtMhy2.Name = "txtMhy2"
        Me.txtMhy2.Size = New System.Drawing.Size(90, 19)
        Me.txtMhy2.TabIndex = 4
        Me.txtMhy2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQhy2
        '
        Me.txtQhy2.Location = New System.Drawing.Point(176, 88)
        Me.txtQhy2.Name = "txtQhy2"
        Me.txtQhy2.Size = New System.Drawing.Size(90, 19)
        Me.txtQhy2.TabIndex = 5
        Me.txtQhy2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblY2
        '
        Me.lblY2.AutoSize = True
        Me.lblY2.Location = New System.Drawing.Point(14, 91)
        Me.lblY2.Name = "lblY2"
        Me.lblY2.Size = New System.Drawing.Size(41, 12)
        Me.lblY2.TabIndex = 22
        Me.lblY2.Text = "短期－"
        '
        'txtMhp1
        '
        Me.txtMhp1.Location = New System.Drawing.Point(76, 114)
        Me.txtMhp1.Name = "txtMhp1"
        Me.txtMhp1.Size = New System.Drawing.Size(90, 19)
        Me.txtMhp1.TabIndex = 6
        Me.txtMhp1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQhp1
        '
        Me.txtQhp1.Location = New System.Drawing.Point(176, 114)
        Me.txtQhp1.Name = "txtQhp1"
        Me.txtQhp1.Size = New System.Drawing.Size(90, 19)
        Me.txtQhp1.TabIndex = 7
        Me.txtQhp1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblP1
        '
        Me.lblP1.AutoSize = True
        Me.lblP1.Location = New System.Drawing.Point(14, 117)
        Me.lblP1.Name = "lblP1"
        Me.lblP1.Size = New System.Drawing.Size(41, 12)
        Me.lblP1.TabIndex = 23
        Me.lblP1.Text = "終局＋"
        '
        'txtMhp2
        '
        Me.txtMhp2.Location = New System.Drawing.Point(76, 140)
        Me.txtMhp2.Name = "txtMhp2"
        Me.txtMhp2.Size = New System.Drawing.Size(90, 19)
        Me.txtMhp2.TabIndex = 8
        Me.txtMhp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQhp2
        '
        Me.txtQhp2.Location = New System.Drawing.Point(176, 140)
        Me.txtQhp2.Name = "txtQhp2"
        Me.txtQhp2.Size = New System.Drawing.Size(90, 19)
        Me.txtQhp2.TabIndex = 9
        Me.txtQhp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblP2
        '
        Me.lblP2.AutoSize = True
        Me.lblP2.Location = New System.Drawing.Point(14, 143)
        Me.lblP2.Name = "lblP2"
        Me.lblP2.Size = New System.Drawing.Size(41, 12)
        Me.lblP2.TabIndex = 24
        Me.lblP2.Text = "終局－"
        '
        'lblM
        '
        Me.lblM.AutoSize = True
        Me.lblM.Location = New System.Drawing.Point(76, 16)
        Me.lblM.Name = "lblM"
        Me.lblM.Size = New System.Drawing.Size(70, 12)
        Me.lblM.TabIndex = 25
        Me.lblM.Text = "dM [kN・m]"
        '
        'lblQ
        '
        Me.lblQ.AutoSize = True
        Me.lblQ.Location = New System.Drawing.Point(176, 16)
        Me.lblQ.Name = "lblQ"
        Me.lblQ.Size = New System.Drawing.Size(70, 12)
        Me.lblQ.TabIndex = 26
        Me.lblQ.Text = "dQ [kN]"
        '
        'dlgInpStress
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(278, 214)
        Me.Controls.Add(Me.txtMhl)
        Me.Controls.Add(Me.txtQhl)
        Me.Controls.Add(Me.lblL)
        Me.Controls.Add(Me.txtMhy1)
        Me.Controls.Add(Me.txtQhy1)
        Me.Controls.Add(Me.lblY1)
        Me.Controls.Add(Me.txtMhy2)
        Me.Controls.Add(Me.txtQhy2)
        Me.Controls.Add(Me.lblY2)
        Me.Controls.Add(Me.txtMhp1)
        Me.Controls.Add(Me.txtQhp1)
        Me.Controls.Add(Me.lblP1)
        Me.Controls.Add(Me.txtMhp2)
        Me.Controls.Add(Me.txtQhp2)
        Me.Controls.Add(Me.lblP2)
        Me.Controls.Add(Me.lblM)
        Me.Controls.Add(Me.lblQ)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgInpStress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "個別応力入力"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents txtMhl As System.Windows.Forms.TextBox
    Friend WithEvents txtQhl As System.Windows.Forms.TextBox
    Friend WithEvents lblL As System.Windows.Forms.Label
    Friend WithEvents txtMhy1 As System.Windows.Forms.TextBox
    Friend WithEvents txtQhy1 As System.Windows.Forms.TextBox
    Friend WithEvents lblY1 As System.Windows.Forms.Label
    Friend WithEvents txtMhy2 As System.Windows.Forms.TextBox
    Friend WithEvents txtQhy2 As System.Windows.Forms.TextBox
    Friend WithEvents lblY2 As System.Windows.Forms.Label
    Friend WithEvents txtMhp1 As System.Windows.Forms.TextBox
    Friend WithEvents txtQhp1 As System.Windows.Forms.TextBox
    Friend WithEvents lblP1 As System.Windows.Forms.Label
    Friend WithEvents txtMhp2 As System.Windows.Forms.TextBox
    Friend WithEvents txtQhp2 As System.Windows.Forms.TextBox
    Friend WithEvents lblP2 As System.Windows.Forms.Label
    Friend WithEvents lblM As System.Windows.Forms.Label
    Friend WithEvents lblQ As System.Windows.Forms.Label

End Class
