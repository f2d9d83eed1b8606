<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgPrintList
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
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.chkPHyousi = New System.Windows.Forms.CheckBox()
        Me.chkPHousin = New System.Windows.Forms.CheckBox()
        Me.chkPSuuryou = New System.Windows.Forms.CheckBox()
        Me.chkPKentou = New System.Windows.Forms.CheckBox()
        Me.chkPNGList = New System.Windows.Forms.CheckBox()
        Me.chkPTeian = New System.Windows.Forms.CheckBox()
        Me.chkPKeisan = New System.Windows.Forms.CheckBox()
        Me.chkPageNo = New System.Windows.Forms.CheckBox()
        Me.chkDate = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkPKubun = New System.Windows.Forms.CheckBox()
        Me.chkPrintOK = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkVersion = New System.Windows.Forms.CheckBox()
        Me.Preview_Button = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(236, 175)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(99, 23)
        Me.OK_Button.TabIndex = 3
        Me.OK_Button.Text = "印刷"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(236, 202)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(99, 23)
        Me.Cancel_Button.TabIndex = 4
        Me.Cancel_Button.Text = "キャンセル"
        '
        'chkPHyousi
        '
        Me.chkPHyousi.AutoSize = True
        Me.chkPHyousi.Location = New System.Drawing.Point(6, 19)
        Me.chkPHyousi.Name = "chkPHyousi"
        Me.chkPHyousi.Size = New System.Drawing.Size(48, 16)
        Me.chkPHyousi.TabIndex = 0
        Me.chkPHyousi.Text = "表紙"
        Me.chkPHyousi.UseVisualStyleBackColor = True
        '
        'chkPHousin
        '
        Me.chkPHousin.AutoSize = True
        Me.chkPHousin.Location = New System.Drawing.Point(6, 41)
        Me.chkPHousin.Name = "chkPHousin"
        Me.chkPHousin.Size = New System.Drawing.Size(72, 16)
        Me.chkPHousin.TabIndex = 1
        Me.chkPHousin.Text = "設計方針"
        Me.chkPHousin.UseVisualStyleBackColor = True
        '
        'chkPSuuryou
        '
        Me.chkPSuuryou.AutoSize = True
        Me.chkPSuuryou.Location = New System.Drawing.Point(6, 85)
        Me.chkPSuuryou.Name = "chkPSuuryou"
        Me.chkPSuuryou.Size = New System.Drawing.Size(60, 16)
        Me.chkPSuuryou.TabIndex = 2
        Me.chkPSuuryou.Text = "数量表"
        Me.chkPSuuryou.UseVisualStyleBackColor = True
        '
        'chkPKentou
        '
        Me.chkPKentou.AutoSize = True
        Me.chkPKentou.Location = New System.Drawing.Point(6, 107)
        Me.chkPKentou.Name = "chkPKentou"
        Me.chkPKentou.Size = New System.Drawing.Size(60, 16)
        Me.chkPKentou.TabIndex = 3
        Me.chkPKentou.Text = "検討書"
        Me.chkPKentou.UseVisualStyleBackColor = True
        '
        'chkPNGList
        '
        Me.chkPNGList.AutoSize = True
        Me.chkPNGList.Location = New System.Drawing.Point(6, 129)
        Me.chkPNGList.Name = "chkPNGList"
        Me.chkPNGList.Size = New System.Drawing.Size(64, 16)
        Me.chkPNGList.TabIndex = 4
        Me.chkPNGList.Text = "NG詳細"
        Me.chkPNGList.UseVisualStyleBackColor = True
        '
        'chkPTeian
        '
        Me.chkPTeian.AutoSize = True
        Me.chkPTeian.Location = New System.Drawing.Point(6, 151)
        Me.chkPTeian.Name = "chkPTeian"
        Me.chkPTeian.Size = New System.Drawing.Size(156, 16)
        Me.chkPTeian.TabIndex = 5
        Me.chkPTeian.Text = "修正提案（設置可否範囲）"
        Me.chkPTeian.UseVisualStyleBackColor = True
        '
        'chkPKeisan
        '
        Me.chkPKeisan.AutoSize = True
        Me.chkPKeisan.Location = New System.Drawing.Point(6, 195)
        Me.chkPKeisan.Name = "chkPKeisan"
        Me.chkPKeisan.Size = New System.Drawing.Size(60, 16)
        Me.chkPKeisan.TabIndex = 6
        Me.chkPKeisan.Text = "計算書"
        Me.chkPKeisan.UseVisualStyleBackColor = True
        '
        'chkPageNo
        '
        Me.chkPageNo.AutoSize = True
        Me.chkPageNo.Location = New System.Drawing.Point(6, 41)
        Me.chkPageNo.Name = "chkPageNo"
        Me.chkPageNo.Size = New System.Drawing.Size(78, 16)
        Me.chkPageNo.TabIndex = 1
        Me.chkPageNo.Text = "ページ番号"
        Me.chkPageNo.UseVisualStyleBackColor = True
        '
        'chkDate
        '
        Me.chkDate.AutoSize = True
        Me.chkDate.Location = New System.Drawing.Point(6, 19)
        Me.chkDate.Name = "chkDate"
        Me.chkDate.Size = New System.Drawing.Size(48, 16)
        Me.chkDate.TabIndex = 0
        Me.chkDate.Text = "日付"
        Me.chkDate.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkPKubun)
        Me.GroupBox1.Controls.Add(Me.chkPrintOK)
        Me.GroupBox1.Controls.Add(Me.chkPHousin)
        Me.GroupBox1.Controls.Add(Me.chkPKentou)
        Me.GroupBox1.Controls.Add(Me.chkPHyousi)
        Me.GroupBox1.Controls.Add(Me.chkPKeisan)
        Me.GroupBox1.Controls.Add(Me.chkPSuuryou)
        Me.GroupBox1.Controls.Add(Me.chkPNGList)
        Me.GroupBox1.Controls.Add(Me.chkPTeian)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(170, 237)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "印刷対象"
        '
        'chkPKubun
        '
        Me.chkPKubun.AutoSize = True
        Me.chkPKubun.Location = New System.Drawing.Point(6, 63)
        Me.chkPKubun.Name = "chkPKubun"
        Me.chkPKubun.Size = New System.Drawing.Size(96, 16)
        Me.chkPKubun.TabIndex = 7
        Me.chkPKubun.Text = "区分設定基準"
        Me.chkPKubun.UseVisualStyleBackColor = True
        '
        'chkPrintOK
        '
        Me.chkPrintOK.AutoSize = True
        Me.chkPrintOK.Location = New System.Drawing.Point(26, 173)
        Me.chkPrintOK.Name = "chkPrintOK"
        Me.chkPrintOK.Size = New System.Drawing.Size(84, 16)
        Me.chkPrintOK.TabIndex = 5
        Me.chkPrintOK.Text = "OK梁も出力"
        Me.chkPrintOK.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkVersion)
        Me.GroupBox2.Controls.Add(Me.chkDate)
        Me.GroupBox2.Controls.Add(Me.chkPageNo)
        Me.GroupBox2.Location = New System.Drawing.Point(195, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(140, 86)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "印刷オプション"
        '
        'chkVersion
        '
        Me.chkVersion.AutoSize = True
        Me.chkVersion.Location = New System.Drawing.Point(6, 63)
        Me.chkVersion.Name = "chkVersion"
        Me.chkVersion.Size = New System.Drawing.Size(69, 16)
        Me.chkVersion.TabIndex = 2
        Me.chkVersion.Text = "バージョン"
        Me.chkVersion.UseVisualStyleBackColor = True
        '
        'Preview_Button
        '
        Me.Preview_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Preview_Button.Location = New System.Drawing.Point(236, 148)
        Me.Preview_Button.Name = "Preview_Button"
        Me.Preview_Button.Size = New System.Drawing.Size(99, 23)
        Me.Preview_Button.TabIndex = 2
        Me.Preview_Button.Text = "プレビュー"
        '
        'dlgPrintList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 252)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Preview_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgPrintList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "印刷指定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents chkPHyousi As System.Windows.Forms.CheckBox
    Friend WithEvents chkPHousin As System.Windows.Forms.CheckBox
    Friend WithEvents chkPSuuryou As System.Windows.Forms.CheckBox
    Friend WithEvents chkPKentou As System.Windows.Forms.CheckBox
    Friend WithEvents chkPNGList As System.Windows.Forms.CheckBox
    Friend WithEvents chkPTeian As System.Windows.Forms.CheckBox
    Friend WithEvents chkPKeisan As System.Windows.Forms.CheckBox
    Friend WithEvents chkPageNo As System.Windows.Forms.CheckBox
    Friend WithEvents chkDate As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Preview_Button As System.Windows.Forms.Button
    Friend WithEvents chkPrintOK As System.Windows.Forms.CheckBox
    Friend WithEvents chkVersion As System.Windows.Forms.CheckBox
    Friend WithEvents chkPKubun As System.Windows.Forms.CheckBox
End Class
