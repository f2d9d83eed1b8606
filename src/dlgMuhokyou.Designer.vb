<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgMuhokyou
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
        Me.dgvMuList = New System.Windows.Forms.DataGridView()
        Me.colSign = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSetugou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colR1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colR2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colR3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHanch = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvMuList, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(496, 362)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'dgvMuList
        '
        Me.dgvMuList.AllowUserToAddRows = False
        Me.dgvMuList.AllowUserToDeleteRows = False
        Me.dgvMuList.AllowUserToResizeRows = False
        Me.dgvMuList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMuList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMuList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSign, Me.colFL, Me.colSetugou, Me.colType, Me.colR1, Me.colR2, Me.colR3, Me.colHanch})
        Me.dgvMuList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvMuList.Location = New System.Drawing.Point(12, 12)
        Me.dgvMuList.MultiSelect = False
        Me.dgvMuList.Name = "dgvMuList"
        Me.dgvMuList.RowHeadersVisible = False
        Me.dgvMuList.RowTemplate.Height = 21
        Me.dgvMuList.Size = New System.Drawing.Size(630, 340)
        Me.dgvMuList.TabIndex = 0
        '
        'colSign
        '
        Me.colSign.HeaderText = "梁符号"
        Me.colSign.Name = "colSign"
        Me.colSign.ReadOnly = True
        Me.colSign.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colSign.Width = 80
        '
        'colFL
        '
        Me.colFL.HeaderText = "階"
        Me.colFL.Name = "colFL"
        Me.colFL.ReadOnly = True
        Me.colFL.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colFL.Width = 50
        '
        'colSetugou
        '
        Me.colSetugou.HeaderText = "接合部"
        Me.colSetugou.Name = "colSetugou"
        Me.colSetugou.ReadOnly = True
        Me.colSetugou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colSetugou.Width = 140
        '
        'colType
        '
        Me.colType.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.colType.HeaderText = "補強タイプ"
        Me.colType.Name = "colType"
        Me.colType.Width = 80
        '
        'colR1
        '
        Me.colR1.HeaderText = "Ⅰ"
        Me.colR1.Name = "colR1"
        Me.colR1.ReadOnly = True
        Me.colR1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colR1.Width = 60
        '
        'colR2
        '
        Me.colR2.HeaderText = "Ⅱ"
        Me.colR2.Name = "colR2"
        Me.colR2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colR2.Width = 60
        '
        'colR3
        '
        Me.colR3.HeaderText = "Ⅲ"
        Me.colR3.Name = "colR3"
        Me.colR3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colR3.Width = 60
        '
        'colHanch
        '
        Me.colHanch.HeaderText = "ハンチ考慮"
        Me.colHanch.Name = "colHanch"
        Me.colHanch.Width = 76
        '
        'dlgMuhokyou
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(654, 401)
        Me.Controls.Add(Me.dgvMuList)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgMuhokyou"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "区分設定"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dgvMuList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents dgvMuList As System.Windows.Forms.DataGridView
    Friend WithEvents colSign As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSetugou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colR1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colR2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colR3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHanch As System.Windows.Forms.DataGridViewCheckBoxColumn

End Class
