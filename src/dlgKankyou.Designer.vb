<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgKankyou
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
        Me.chkKAP = New System.Windows.Forms.CheckBox()
        Me.chkSType = New System.Windows.Forms.CheckBox()
        Me.chkPinHari = New System.Windows.Forms.CheckBox()
        Me.chkProviso = New System.Windows.Forms.CheckBox()
        Me.lblZonePitch = New System.Windows.Forms.Label()
        Me.txtZonePitch = New System.Windows.Forms.TextBox()
        Me.lblZonePitchUnit = New System.Windows.Forms.Label()
        Me.lblRingF = New System.Windows.Forms.Label()
        Me.cmbRingF = New System.Windows.Forms.ComboBox()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(250, 178)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(170, 29)
        Me.TableLayoutPanel1.TabIndex = 8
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
        'chkKAP
        '
        Me.chkKAP.AutoSize = True
        Me.chkKAP.Location = New System.Drawing.Point(14, 14)
        Me.chkKAP.Name = "chkKAP"
        Me.chkKAP.Size = New System.Drawing.Size(200, 16)
        Me.chkKAP.TabIndex = 0
        Me.chkKAP.Text = "KAP連携メニューを表示する"
        Me.chkKAP.UseVisualStyleBackColor = True
        '
        'chkSType
        '
        Me.chkSType.AutoSize = True
        Me.chkSType.Location = New System.Drawing.Point(14, 38)
        Me.chkSType.Name = "chkSType"
        Me.chkSType.Size = New System.Drawing.Size(260, 16)
        Me.chkSType.TabIndex = 1
        Me.chkSType.Text = "Sタイプリングを使用する（リングごとのS指定）"
        Me.chkSType.UseVisualStyleBackColor = True
        '
        'chkPinHari
        '
        Me.chkPinHari.AutoSize = True
        Me.chkPinHari.Location = New System.Drawing.Point(14, 62)
        Me.chkPinHari.Name = "chkPinHari"
        Me.chkPinHari.Size = New System.Drawing.Size(260, 16)
        Me.chkPinHari.TabIndex = 2
        Me.chkPinHari.Text = "取り合い梁の梁幅 L1 を入力する（ピン接合梁）"
        Me.chkPinHari.UseVisualStyleBackColor = True
        '
        'chkProviso
        '
        Me.chkProviso.AutoSize = True
        Me.chkProviso.Location = New System.Drawing.Point(14, 86)
        Me.chkProviso.Name = "chkProviso"
        Me.chkProviso.Size = New System.Drawing.Size(400, 16)
        Me.chkProviso.TabIndex = 3
        Me.chkProviso.Text = "帳票に但し書き「※検討書結果の採用は設計者にご確認下さい。」を印字する"
        Me.chkProviso.UseVisualStyleBackColor = True
        '
        'lblZonePitch
        '
        Me.lblZonePitch.AutoSize = True
        Me.lblZonePitch.Location = New System.Drawing.Point(14, 117)
        Me.lblZonePitch.Name = "lblZonePitch"
        Me.lblZonePitch.Size = New System.Drawing.Size(100, 12)
        Me.lblZonePitch.TabIndex = 9
        Me.lblZonePitch.Text = "領域探索ピッチ"
        '
        'txtZonePitch
        '
        Me.txtZonePitch.Location = New System.Drawing.Point(130, 114)
        Me.txtZonePitch.Name = "txtZonePitch"
        Me.txtZonePitch.Size = New System.Drawing.Size(60, 19)
        Me.txtZonePitch.TabIndex = 4
        Me.txtZonePitch.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblZonePitchUnit
        '
        Me.lblZonePitchUnit.AutoSize = True
        Me.lblZonePitchUnit.Location = New System.Drawing.Point(196, 117)
        Me.lblZonePitchUnit.Name = "lblZonePitchUnit"
        Me.lblZonePitchUnit.Size = New System.Drawing.Size(120, 12)
        Me.lblZonePitchUnit.TabIndex = 10
        Me.lblZonePitchUnit.Text = "mm（1～100の整数）"
        '
        'lblRingF
        '
        Me.lblRingF.AutoSize = True
        Me.lblRingF.Location = New System.Drawing.Point(14, 146)
        Me.lblRingF.Name = "lblRingF"
        Me.lblRingF.Size = New System.Drawing.Size(100, 12)
        Me.lblRingF.TabIndex = 11
        Me.lblRingF.Text = "リングのF値"
        '
        'cmbRingF
        '
        Me.cmbRingF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRingF.FormattingEnabled = True
        Me.cmbRingF.Items.AddRange(New Object() {"標準（リングデータの値）", "325 N/mm²", "355 N/mm²", "385 N/mm²", "440 N/mm²"})
        Me.cmbRingF.Location = New System.Drawing.Point(130, 143)
        Me.cmbRingF.Name = "cmbRingF"
        Me.cmbRingF.Size = New System.Drawing.Size(180, 20)
        Me.cmbRingF.TabIndex = 5
        '
        'dlgKankyou
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(432, 219)
        Me.Controls.Add(Me.cmbRingF)
        Me.Controls.Add(Me.lblRingF)
        Me.Controls.Add(Me.lblZonePitchUnit)
        Me.Controls.Add(Me.txtZonePitch)
        Me.Controls.Add(Me.lblZonePitch)
        Me.Controls.Add(Me.chkProviso)
        Me.Controls.Add(Me.chkPinHari)
        Me.Controls.Add(Me.chkSType)
        Me.Controls.Add(Me.chkKAP)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgKankyou"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "環境設定"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents chkKAP As System.Windows.Forms.CheckBox
    Friend WithEvents chkSType As System.Windows.Forms.CheckBox
    Friend WithEvents chkPinHari As System.Windows.Forms.CheckBox
    Friend WithEvents chkProviso As System.Windows.Forms.CheckBox
    Friend WithEvents lblZonePitch As System.Windows.Forms.Label
    Friend WithEvents txtZonePitch As System.Windows.Forms.TextBox
    Friend WithEvents lblZonePitchUnit As System.Windows.Forms.Label
    Friend WithEvents lblRingF As System.Windows.Forms.Label
    Friend WithEvents cmbRingF As System.Windows.Forms.ComboBox

End Class
