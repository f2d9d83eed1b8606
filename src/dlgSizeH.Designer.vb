<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSizeH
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgSizeH))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstJISSize = New System.Windows.Forms.ListBox()
        Me.lblHariSize = New System.Windows.Forms.Label()
        Me.lblSeries = New System.Windows.Forms.Label()
        Me.tabSizeType = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudBLD_D = New System.Windows.Forms.NumericUpDown()
        Me.nudBLD_B = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudBLD_tw = New System.Windows.Forms.NumericUpDown()
        Me.nudBLD_tf = New System.Windows.Forms.NumericUpDown()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbSotoSerise = New EGRing2.ComboBoxForm()
        Me.lstSotoSize = New System.Windows.Forms.ListBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.cmbJISSerise = New EGRing2.ComboBoxForm()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tabSizeType.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBLD_D, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBLD_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBLD_tw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBLD_tf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(90, 236)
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 211)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "断面寸法"
        '
        'lstJISSize
        '
        Me.lstJISSize.FormattingEnabled = True
        Me.lstJISSize.ItemHeight = 12
        Me.lstJISSize.Location = New System.Drawing.Point(61, 33)
        Me.lstJISSize.Name = "lstJISSize"
        Me.lstJISSize.Size = New System.Drawing.Size(152, 124)
        Me.lstJISSize.TabIndex = 73
        '
        'lblHariSize
        '
        Me.lblHariSize.BackColor = System.Drawing.Color.White
        Me.lblHariSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHariSize.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHariSize.Location = New System.Drawing.Point(73, 207)
        Me.lblHariSize.Name = "lblHariSize"
        Me.lblHariSize.Size = New System.Drawing.Size(152, 20)
        Me.lblHariSize.TabIndex = 74
        Me.lblHariSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSeries
        '
        Me.lblSeries.AutoSize = True
        Me.lblSeries.Location = New System.Drawing.Point(13, 13)
        Me.lblSeries.Name = "lblSeries"
        Me.lblSeries.Size = New System.Drawing.Size(42, 12)
        Me.lblSeries.TabIndex = 79
        Me.lblSeries.Text = "シリーズ"
        '
        'tabSizeType
        '
        Me.tabSizeType.Controls.Add(Me.TabPage1)
        Me.tabSizeType.Controls.Add(Me.TabPage2)
        Me.tabSizeType.Controls.Add(Me.TabPage3)
        Me.tabSizeType.Location = New System.Drawing.Point(8, 12)
        Me.tabSizeType.Name = "tabSizeType"
        Me.tabSizeType.SelectedIndex = 0
        Me.tabSizeType.Size = New System.Drawing.Size(232, 192)
        Me.tabSizeType.TabIndex = 80
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.nudBLD_D)
        Me.TabPage1.Controls.Add(Me.nudBLD_B)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.nudBLD_tw)
        Me.TabPage1.Controls.Add(Me.nudBLD_tf)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(224, 166)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ビルドH形"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(116, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 12)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "D："
        '
        'PictureBox1
        '
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(10, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 54
        Me.PictureBox1.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(116, 45)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(19, 12)
        Me.Label12.TabIndex = 55
        Me.Label12.Text = "B："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(112, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 12)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "tf："
        '
        'nudBLD_D
        '
        Me.nudBLD_D.DecimalPlaces = 1
        Me.nudBLD_D.Location = New System.Drawing.Point(141, 18)
        Me.nudBLD_D.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.nudBLD_D.Name = "nudBLD_D"
        Me.nudBLD_D.Size = New System.Drawing.Size(72, 19)
        Me.nudBLD_D.TabIndex = 56
        Me.nudBLD_D.Value = New Decimal(New Integer() {400, 0, 0, 0})
        '
        'nudBLD_B
        '
        Me.nudBLD_B.DecimalPlaces = 1
        Me.nudBLD_B.Location = New System.Drawing.Point(141, 43)
        Me.nudBLD_B.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudBLD_B.Name = "nudBLD_B"
        Me.nudBLD_B.Size = New System.Drawing.Size(72, 19)
        Me.nudBLD_B.TabIndex = 57
        Me.nudBLD_B.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(112, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 12)
        Me.Label4.TabIndex = 60
        Me.Label4.Text = "tw："
        '
        'nudBLD_tw
        '
        Me.nudBLD_tw.DecimalPlaces = 1
        Me.nudBLD_tw.Location = New System.Drawing.Point(141, 68)
        Me.nudBLD_tw.Name = "nudBLD_tw"
        Me.nudBLD_tw.Size = New System.Drawing.Size(72, 19)
        Me.nudBLD_tw.TabIndex = 58
        Me.nudBLD_tw.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'nudBLD_tf
        '
        Me.nudBLD_tf.DecimalPlaces = 1
        Me.nudBLD_tf.Location = New System.Drawing.Point(141, 93)
        Me.nudBLD_tf.Name = "nudBLD_tf"
        Me.nudBLD_tf.Size = New System.Drawing.Size(72, 19)
        Me.nudBLD_tf.TabIndex = 59
        Me.nudBLD_tf.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.cmbSotoSerise)
        Me.TabPage2.Controls.Add(Me.lstSotoSize)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(224, 166)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "外法一定H形"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(26, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 83
        Me.Label5.Text = "断面"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 12)
        Me.Label2.TabIndex = 82
        Me.Label2.Text = "シリーズ"
        '
        'cmbSotoSerise
        '
        Me.cmbSotoSerise.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSotoSerise.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmbSotoSerise.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.cmbSotoSerise.BorderWidth = 1
        Me.cmbSotoSerise.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSotoSerise.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbSotoSerise.FormattingEnabled = True
        Me.cmbSotoSerise.Location = New System.Drawing.Point(61, 10)
        Me.cmbSotoSerise.Name = "cmbSotoSerise"
        Me.cmbSotoSerise.Size = New System.Drawing.Size(152, 20)
        Me.cmbSotoSerise.TabIndex = 81
        '
        'lstSotoSize
        '
        Me.lstSotoSize.FormattingEnabled = True
        Me.lstSotoSize.ItemHeight = 12
        Me.lstSotoSize.Location = New System.Drawing.Point(61, 33)
        Me.lstSotoSize.Name = "lstSotoSize"
        Me.lstSotoSize.Size = New System.Drawing.Size(152, 124)
        Me.lstSotoSize.TabIndex = 80
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.cmbJISSerise)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.lstJISSize)
        Me.TabPage3.Controls.Add(Me.lblSeries)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(224, 166)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "JISサイズH形"
        '
        'cmbJISSerise
        '
        Me.cmbJISSerise.BackColor = System.Drawing.SystemColors.Window
        Me.cmbJISSerise.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmbJISSerise.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.cmbJISSerise.BorderWidth = 1
        Me.cmbJISSerise.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJISSerise.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbJISSerise.FormattingEnabled = True
        Me.cmbJISSerise.Location = New System.Drawing.Point(61, 10)
        Me.cmbJISSerise.Name = "cmbJISSerise"
        Me.cmbJISSerise.Size = New System.Drawing.Size(152, 20)
        Me.cmbJISSerise.TabIndex = 77
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(26, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 84
        Me.Label6.Text = "断面"
        '
        'dlgSizeH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(246, 271)
        Me.Controls.Add(Me.tabSizeType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblHariSize)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSizeH"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "dlgSize"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tabSizeType.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBLD_D, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBLD_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBLD_tw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBLD_tf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents cmbJISSerise As EGRing2.ComboBoxForm
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstJISSize As System.Windows.Forms.ListBox
    Friend WithEvents lblHariSize As System.Windows.Forms.Label
    Friend WithEvents lblSeries As System.Windows.Forms.Label
    Friend WithEvents tabSizeType As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents lstSotoSize As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbSotoSerise As EGRing2.ComboBoxForm
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudBLD_tf As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudBLD_tw As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudBLD_B As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudBLD_D As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
