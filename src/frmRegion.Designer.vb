<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegion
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
        Me.dgvType = New System.Windows.Forms.DataGridView()
        Me.colSign = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSetugou = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colType1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colType2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colType3 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colOnOff = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblD1 = New System.Windows.Forms.Label()
        Me.cmbD1 = New System.Windows.Forms.ComboBox()
        Me.lblD2 = New System.Windows.Forms.Label()
        Me.cmbD2 = New System.Windows.Forms.ComboBox()
        Me.lblD3 = New System.Windows.Forms.Label()
        Me.cmbD3 = New System.Windows.Forms.ComboBox()
        Me.lblD4 = New System.Windows.Forms.Label()
        Me.cmbD4 = New System.Windows.Forms.ComboBox()
        Me.lblD5 = New System.Windows.Forms.Label()
        Me.cmbD5 = New System.Windows.Forms.ComboBox()
        Me.lblD6 = New System.Windows.Forms.Label()
        Me.cmbD6 = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.nudP150 = New System.Windows.Forms.NumericUpDown()
        Me.lblP150 = New System.Windows.Forms.Label()
        Me.nudPD = New System.Windows.Forms.NumericUpDown()
        Me.lblPD = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudP150, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPD, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(426, 492)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "適用"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "閉じる"
        '
        'dgvType
        '
        Me.dgvType.AllowUserToAddRows = False
        Me.dgvType.AllowUserToDeleteRows = False
        Me.dgvType.AllowUserToResizeRows = False
        Me.dgvType.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvType.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSign, Me.colSetugou, Me.colType1, Me.colType2, Me.colType3, Me.colOnOff})
        Me.dgvType.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvType.Location = New System.Drawing.Point(12, 12)
        Me.dgvType.MultiSelect = False
        Me.dgvType.Name = "dgvType"
        Me.dgvType.RowHeadersVisible = False
        Me.dgvType.RowTemplate.Height = 21
        Me.dgvType.Size = New System.Drawing.Size(560, 270)
        Me.dgvType.TabIndex = 0
        '
        'colSign
        '
        Me.colSign.HeaderText = "タイプ"
        Me.colSign.Name = "colSign"
        Me.colSign.ReadOnly = True
        Me.colSign.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colSign.Width = 50
        '
        'colSetugou
        '
        Me.colSetugou.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.colSetugou.HeaderText = "種別/接合部"
        Me.colSetugou.Name = "colSetugou"
        Me.colSetugou.Width = 140
        '
        'colType1
        '
        Me.colType1.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.colType1.HeaderText = "Ⅰ"
        Me.colType1.Items.AddRange(New Object() {"無補強", "補強", "不可", "下記【※】参照", "－"})
        Me.colType1.Name = "colType1"
        Me.colType1.Width = 100
        '
        'colType2
        '
        Me.colType2.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.colType2.HeaderText = "Ⅱ"
        Me.colType2.Items.AddRange(New Object() {"無補強", "補強", "不可", "下記【※】参照", "－"})
        Me.colType2.Name = "colType2"
        Me.colType2.Width = 100
        '
        'colType3
        '
        Me.colType3.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.colType3.HeaderText = "Ⅲ"
        Me.colType3.Items.AddRange(New Object() {"無補強", "補強", "不可", "下記【※】参照", "－"})
        Me.colType3.Name = "colType3"
        Me.colType3.Width = 100
        '
        'colOnOff
        '
        Me.colOnOff.HeaderText = "使用"
        Me.colOnOff.Name = "colOnOff"
        Me.colOnOff.Width = 50
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblD1)
        Me.GroupBox1.Controls.Add(Me.cmbD1)
        Me.GroupBox1.Controls.Add(Me.lblD2)
        Me.GroupBox1.Controls.Add(Me.cmbD2)
        Me.GroupBox1.Controls.Add(Me.lblD3)
        Me.GroupBox1.Controls.Add(Me.cmbD3)
        Me.GroupBox1.Controls.Add(Me.lblD4)
        Me.GroupBox1.Controls.Add(Me.cmbD4)
        Me.GroupBox1.Controls.Add(Me.lblD5)
        Me.GroupBox1.Controls.Add(Me.cmbD5)
        Me.GroupBox1.Controls.Add(Me.lblD6)
        Me.GroupBox1.Controls.Add(Me.cmbD6)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 290)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(270, 190)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "梁せいと最大貫通径（d）の関係"
        '
        'lblD1
        '
        Me.lblD1.AutoSize = True
        Me.lblD1.Location = New System.Drawing.Point(12, 24)
        Me.lblD1.Name = "lblD1"
        Me.lblD1.Size = New System.Drawing.Size(90, 12)
        Me.lblD1.TabIndex = 0
        Me.lblD1.Text = "D ≦250"
        '
        'cmbD1
        '
        Me.cmbD1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbD1.Items.AddRange(New Object() {"不可", "100", "125", "150", "175", "200", "250", "300", "350", "400", "D/2", "D/3", "2D/3"})
        Me.cmbD1.Location = New System.Drawing.Point(130, 20)
        Me.cmbD1.Name = "cmbD1"
        Me.cmbD1.Size = New System.Drawing.Size(100, 20)
        Me.cmbD1.TabIndex = 1
        '
        'lblD2
        '
        Me.lblD2.AutoSize = True
        Me.lblD2.Location = New System.Drawing.Point(12, 51)
        Me.lblD2.Name = "lblD2"
        Me.lblD2.Size = New System.Drawing.Size(90, 12)
        Me.lblD2.TabIndex = 2
        Me.lblD2.Text = "250 < D ≦300"
        '
        'cmbD2
        '
        Me.cmbD2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbD2.Items.AddRange(New Object() {"不可", "100", "125", "150", "175", "200", "250", "300", "350", "400", "D/2", "D/3", "2D/3"})
        Me.cmbD2.Location = New System.Drawing.Point(130, 47)
        Me.cmbD2.Name = "cmbD2"
        Me.cmbD2.Size = New System.Drawing.Size(100, 20)
        Me.cmbD2.TabIndex = 3
        '
        'lblD3
        '
        Me.lblD3.AutoSize = True
        Me.lblD3.Location = New System.Drawing.Point(12, 78)
        Me.lblD3.Name = "lblD3"
        Me.lblD3.Size = New System.Drawing.Size(90, 12)
        Me.lblD3.TabIndex = 4
        Me.lblD3.Text = "300 < D ≦350"
        '
        'cmbD3
        '
        Me.cmbD3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbD3.Items.AddRange(New Object() {"不可", "100", "125", "150", "175", "200", "250", "300", "350", "400", "D/2", "D/3", "2D/3"})
        Me.cmbD3.Location = New System.Drawing.Point(130, 74)
        Me.cmbD3.Name = "cmbD3"
        Me.cmbD3.Size = New System.Drawing.Size(100, 20)
        Me.cmbD3.TabIndex = 5
        '
        'lblD4
        '
        Me.lblD4.AutoSize = True
        Me.lblD4.Location = New System.Drawing.Point(12, 105)
        Me.lblD4.Name = "lblD4"
        Me.lblD4.Size = New System.Drawing.Size(90, 12)
        Me.lblD4.TabIndex = 6
        Me.lblD4.Text = "350 < D ≦400"
        '
        'cmbD4
        '
        Me.cmbD4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbD4.Items.AddRange(New Object() {"不可", "100", "125", "150", "175", "200", "250", "300", "350", "400", "D/2", "D/3", "2D/3"})
        Me.cmbD4.Location = New System.Drawing.Point(130, 101)
        Me.cmbD4.Name = "cmbD4"
        Me.cmbD4.Size = New System.Drawing.Size(100, 20)
        Me.cmbD4.TabIndex = 7
        '
        'lblD5
        '
        Me.lblD5.AutoSize = True
        Me.lblD5.Location = New System.Drawing.Point(12, 132)
        Me.lblD5.Name = "lblD5"
        Me.lblD5.Size = New System.Drawing.Size(90, 12)
        Me.lblD5.TabIndex = 8
        Me.lblD5.Text = "400 < D ≦450"
        '
        'cmbD5
        '
        Me.cmbD5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbD5.Items.AddRange(New Object() {"不可", "100", "125", "150", "175", "200", "250", "300", "350", "400", "D/2", "D/3", "2D/3"})
        Me.cmbD5.Location = New System.Drawing.Point(130, 128)
        Me.cmbD5.Name = "cmbD5"
        Me.cmbD5.Size = New System.Drawing.Size(100, 20)
        Me.cmbD5.TabIndex = 9
        '
        'lblD6
        '
        Me.lblD6.AutoSize = True
        Me.lblD6.Location = New System.Drawing.Point(12, 159)
        Me.lblD6.Name = "lblD6"
        Me.lblD6.Size = New System.Drawing.Size(90, 12)
        Me.lblD6.TabIndex = 10
        Me.lblD6.Text = "450 < D"
        '
        'cmbD6
        '
        Me.cmbD6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbD6.Items.AddRange(New Object() {"不可", "100", "125", "150", "175", "200", "250", "300", "350", "400", "D/2", "D/3", "2D/3"})
        Me.cmbD6.Location = New System.Drawing.Point(130, 155)
        Me.cmbD6.Name = "cmbD6"
        Me.cmbD6.Size = New System.Drawing.Size(100, 20)
        Me.cmbD6.TabIndex = 11
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nudP150)
        Me.GroupBox2.Controls.Add(Me.lblP150)
        Me.GroupBox2.Controls.Add(Me.nudPD)
        Me.GroupBox2.Controls.Add(Me.lblPD)
        Me.GroupBox2.Location = New System.Drawing.Point(292, 290)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(280, 84)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "孔の最小ピッチ（P）"
        '
        'nudP150
        '
        Me.nudP150.DecimalPlaces = 2
        Me.nudP150.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudP150.Location = New System.Drawing.Point(40, 20)
        Me.nudP150.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudP150.Name = "nudP150"
        Me.nudP150.Size = New System.Drawing.Size(70, 19)
        Me.nudP150.TabIndex = 0
        '
        'lblP150
        '
        Me.lblP150.AutoSize = True
        Me.lblP150.Location = New System.Drawing.Point(116, 24)
        Me.lblP150.Name = "lblP150"
        Me.lblP150.Size = New System.Drawing.Size(100, 12)
        Me.lblP150.TabIndex = 1
        Me.lblP150.Text = "×(d1+d2)  かつ"
        '
        'nudPD
        '
        Me.nudPD.DecimalPlaces = 2
        Me.nudPD.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudPD.Location = New System.Drawing.Point(40, 48)
        Me.nudPD.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudPD.Name = "nudPD"
        Me.nudPD.Size = New System.Drawing.Size(70, 19)
        Me.nudPD.TabIndex = 2
        '
        'lblPD
        '
        Me.lblPD.AutoSize = True
        Me.lblPD.Location = New System.Drawing.Point(116, 52)
        Me.lblPD.Name = "lblPD"
        Me.lblPD.Size = New System.Drawing.Size(100, 12)
        Me.lblPD.TabIndex = 3
        Me.lblPD.Text = "×D の小さい方"
        '
        'frmRegion
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(584, 531)
        Me.Controls.Add(Me.dgvType)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "補強領域設定"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dgvType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudP150, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents dgvType As System.Windows.Forms.DataGridView
    Friend WithEvents colSign As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSetugou As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colType1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colType2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colType3 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colOnOff As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblD1 As System.Windows.Forms.Label
    Friend WithEvents cmbD1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblD2 As System.Windows.Forms.Label
    Friend WithEvents cmbD2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblD3 As System.Windows.Forms.Label
    Friend WithEvents cmbD3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblD4 As System.Windows.Forms.Label
    Friend WithEvents cmbD4 As System.Windows.Forms.ComboBox
    Friend WithEvents lblD5 As System.Windows.Forms.Label
    Friend WithEvents cmbD5 As System.Windows.Forms.ComboBox
    Friend WithEvents lblD6 As System.Windows.Forms.Label
    Friend WithEvents cmbD6 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents nudP150 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblP150 As System.Windows.Forms.Label
    Friend WithEvents nudPD As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPD As System.Windows.Forms.Label

End Class
