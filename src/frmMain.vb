' Asks whether to save the document when the form is closing and mdlEGRing.mDoc.fEdit is set, then
' writes settings through Save_ini once the form has actually closed.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    End Sub
    Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Save_ini()
    End Sub
    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim msg As String
        If (mdlEGRing.mDoc.fEdit) Then
            msg = "変更内容を保存しますか？"
            msg = msg + vbCr & "「いいえ」をクリックすると保存しないで終了します。"
            ' Yes saves through Save_EGD and then closes; No closes without saving; Cancel sets
            ' e.Cancel, which keeps the form open so FormClosed and Save_ini don't run.
            Select Case MsgBox(msg, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "終了")
                Case MsgBoxResult.Yes
                    Call Save_EGD()
                Case MsgBoxResult.No
                    ' -- MsgBoxResult.No
                Case MsgBoxResult.Cancel
                    ' -- MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If

    End Sub
    Private Sub frmMain_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus

    End Sub
End Class
