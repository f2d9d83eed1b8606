' Lets the user choose an installed printer: loading fills the list and preselects the printer
' already set on frmMain.PrintDocument1, and OK writes the combo box text back to it; Cancel
' leaves it unchanged.
Imports System.Drawing.Printing

Public Class dlgSelectPrinter
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ''プリンタをデフォルトプリンタとして選択
        frmMain.PrintDocument1.PrinterSettings.PrinterName = cmbPrinters.Text

        ' The result tells the ShowDialog caller which button closed the dialog.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgSelectPrinter_Load(sender As Object, e As EventArgs) Handles Me.Load
        'コンボボックスに利用可能なプリンタ名を追加する
        Dim sName As String
        ' Lists every printer name the system reports as installed.
        For Each sName In PrinterSettings.InstalledPrinters
            cmbPrinters.Items.Add(sName)
        Next sName

        '現在締める実行中のプリンタを初期設定値に入れる
        Dim prtName As String
        prtName = frmMain.PrintDocument1.PrinterSettings.PrinterName
        ' FindStringExact matches the whole name and returns -1 when no name matches, which leaves no
        ' printer selected.
        cmbPrinters.SelectedIndex = cmbPrinters.FindStringExact(prtName)

        ''用紙サイズはA4に固定
        cmbPaperSize.Items.Add("A4")
        ' A4 is the only entry, so index 0 selects it.
        cmbPaperSize.SelectedIndex = 0
    End Sub
End Class
