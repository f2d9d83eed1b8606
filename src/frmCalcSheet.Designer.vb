<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalcSheet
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
        Me.lblHari = New System.Windows.Forms.Label()
        Me.cmbHari = New System.Windows.Forms.ComboBox()
        Me.lblKatasiki = New System.Windows.Forms.Label()
        Me.cmbKatasiki = New System.Windows.Forms.ComboBox()
        Me.dgvSheet = New System.Windows.Forms.DataGridView()
        Me.colItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Close_Button = New System.Windows.Forms.Button()
        CType(Me.dgvSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblHari
        '
        Me.lblHari.AutoSize = True
        Me.lblHari.Location = New System.Drawing.Point(12, 16)
        Me.lblHari.Name = "lblHari"
        Me.lblHari.Size = New System.Drawing.Size(17, 12)
        Me.lblHari.TabIndex = 0
        Me.lblHari.Text = "梁"
        '
        'cmbHari
        '
        Me.cmbHari.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHari.Location = New System.Drawing.Point(90, 12)
        Me.cmbHari.Name = "cmbHari"
        Me.cmbHari.Size = New System.Drawing.Size(300, 20)
        Me.cmbHari.TabIndex = 1
        '
        'lblKatasiki
        '
        Me.lblKatasiki.AutoSize = True
        Me.lblKatasiki.Location = New System.Drawing.Point(12, 42)
        Me.lblKatasiki.Name = "lblKatasiki"
        Me.lblKatasiki.Size = New System.Drawing.Size(65, 12)
        Me.lblKatasiki.TabIndex = 2
        Me.lblKatasiki.Text = "リングサイズ"
        '
        'cmbKatasiki
        '
        Me.cmbKatasiki.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKatasiki.Location = New System.Drawing.Point(90, 38)
        Me.cmbKatasiki.Name = "cmbKatasiki"
        Me.cmbKatasiki.Size = New System.Drawing.Size(120, 20)
        Me.cmbKatasiki.TabIndex = 3
        '
        'dgvSheet
        '
        Me.dgvSheet.AllowUserToAddRows = False
        Me.dgvSheet.AllowUserToDeleteRows = False
        Me.dgvSheet.AllowUserToResizeRows = False
        Me.dgvSheet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSheet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSheet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItem, Me.colValue})
        Me.dgvSheet.Location = New System.Drawing.Point(12, 66)
        Me.dgvSheet.MultiSelect = False
        Me.dgvSheet.Name = "dgvSheet"
        Me.dgvSheet.ReadOnly = True
        Me.dgvSheet.RowHeadersVisible = False
        Me.dgvSheet.RowTemplate.Height = 21
        Me.dgvSheet.Size = New System.Drawing.Size(460, 450)
        Me.dgvSheet.TabIndex = 4
        '
        'colItem
        '
        Me.colItem.HeaderText = "項目"
        Me.colItem.Name = "colItem"
        Me.colItem.ReadOnly = True
        Me.colItem.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItem.Width = 200
        '
        'colValue
        '
        Me.colValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colValue.HeaderText = "値"
        Me.colValue.Name = "colValue"
        Me.colValue.ReadOnly = True
        Me.colValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Close_Button
        '
        Me.Close_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Close_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close_Button.Location = New System.Drawing.Point(397, 524)
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.Size = New System.Drawing.Size(75, 23)
        Me.Close_Button.TabIndex = 5
        Me.Close_Button.Text = "閉じる"
        '
        'frmCalcSheet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Close_Button
        Me.ClientSize = New System.Drawing.Size(484, 559)
        Me.Controls.Add(Me.lblHari)
        Me.Controls.Add(Me.cmbHari)
        Me.Controls.Add(Me.lblKatasiki)
        Me.Controls.Add(Me.cmbKatasiki)
        Me.Controls.Add(Me.dgvSheet)
        Me.Controls.Add(Me.Close_Button)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCalcSheet"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "容量計算書"
        CType(Me.dgvSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHari As System.Windows.Forms.Label
    Friend WithEvents cmbHari As System.Windows.Forms.ComboBox
    Friend WithEvents lblKatasiki As System.Windows.Forms.Label
    Friend WithEvents cmbKatasiki As System.Windows.Forms.ComboBox
    Friend WithEvents dgvSheet As System.Windows.Forms.DataGridView
    Friend WithEvents colItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Close_Button As System.Windows.Forms.Button

End Class
