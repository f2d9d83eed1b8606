Public Class dlgKiyaku

    ''' <summary>
    ''' The callers (frmMain_Load and the Help menu) do not look at the result, so the one button
    ''' only closes the dialog.
    ''' </summary>
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub dlgKiyaku_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim s As New System.Text.StringBuilder
        s.AppendLine("利用規約")
        s.AppendLine()
        s.AppendLine("本プログラムをご使用になる前に、以下の内容をお読みください。")
        s.AppendLine()
        s.AppendLine("１．本プログラムは、鉄骨梁のウェブ貫通孔および補強リングの検討を補助するためのものです。")
        s.AppendLine()
        s.AppendLine("２．本プログラムは、利用者ご自身の判断と責任においてご使用ください。")
        s.AppendLine()
        s.AppendLine("３．計算結果および帳票は、必ず資格を有する技術者（構造設計者）が内容を確認したうえでご使用ください。検討結果の採用は設計者の判断によるものとします。")
        s.AppendLine()
        s.AppendLine("４．本プログラムおよびその計算結果について、正確性、完全性、特定の目的への適合性を含め、いかなる保証もいたしません。")
        s.AppendLine()
        s.AppendLine("５．本プログラムの使用または使用できなかったことにより生じた直接・間接のいかなる損害についても、責任を負いません。")
        s.AppendLine()
        s.AppendLine("６．本プログラムの内容および本規約は、予告なく変更することがあります。")
        s.AppendLine()
        s.Append("本プログラムを使用した時点で、本規約に同意したものとみなします。")
        txtKiyaku.Text = s.ToString()
        ' Nothing is selected and the text starts at its top.
        txtKiyaku.SelectionStart = 0
        txtKiyaku.SelectionLength = 0
        OK_Button.Select()
    End Sub
End Class
