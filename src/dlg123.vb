''' <summary>
''' A dialog whose OK and Cancel handlers set DialogResult before closing, so that ShowDialog
''' returns that result, while btnCheckClose closes without setting one.
''' </summary>
Public Class dlg123

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub btnCheckClose_Click(sender As System.Object, e As System.EventArgs) Handles btnCheckClose.Click
        Me.Close()
    End Sub
End Class
