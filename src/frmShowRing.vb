' Dialog that returns OK or Cancel to its caller, shows btnInpStress only when the option setting
' is on, and disposes frm_MQView on closing.
Imports EGRing2.mdlEGRing

Partial Public Class frmShowRing
    Inherits System.Windows.Forms.Form

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmShowRing_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '観察した記録があれば、その記録を消去する
        If frm_MQView Is Nothing Then Exit Sub
        frm_MQView.Dispose()
    End Sub

    Private Sub frmShowRing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only a value of exactly 1 shows the button; 0, 2 or any other value hides it.
        If mKankyou.nOptionON = 1 Then
            btnInpStress.Visible = True
        Else
            btnInpStress.Visible = False
        End If
    End Sub
End Class
