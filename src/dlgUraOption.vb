''' <summary>
''' Edits two settings held in mKankyou. nOptionON is 1 when the ON radio button is chosen and 0
''' otherwise, and fOptionCON holds the checkbox's check state. On load the controls are filled from
''' these settings, and changing the radio buttons enables the checkbox only while ON is selected.
''' OK writes both settings back, while Cancel closes without changing them.
''' </summary>
Public Class dlgUraOption

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        If rdbUra_ON.Checked = True Then
            mKankyou.nOptionON = 1
        Else
            mKankyou.nOptionON = 0
        End If
        ' The check state is stored even while the checkbox is disabled.
        mKankyou.fOptionCON = chkUra.CheckState
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgUra_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Call Set_Btn()
    End Sub
    Private Sub Set_Btn()
        ' Any value other than 0 or 1 leaves the radio buttons and the checkbox's enabled state as
        ' the designer set them.
        Select Case mKankyou.nOptionON
            Case 0
                rdbUra_OFF.Checked = True
                chkUra.Enabled = False '次回起動時もONにするチェック
            Case 1
                rdbUra_ON.Checked = True
                chkUra.Enabled = True '次回起動時もONにするチェック
        End Select
        ' The saved check state is restored whether or not the checkbox is enabled.
        chkUra.CheckState = mKankyou.fOptionCON
    End Sub
    Private Sub Set_UraCheck()
        If rdbUra_ON.Checked = True Then
            chkUra.Enabled = True '次回起動時もONにするチェック
        Else
            chkUra.Enabled = False '次回起動時もONにするチェック
        End If
    End Sub

    Private Sub rdbUra_OFF_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbUra_OFF.CheckedChanged
        Call Set_UraCheck()
    End Sub

    ''' <summary>
    ''' Both radio buttons run the same check, so the checkbox's enabled state ends up matching
    ''' whichever button fires its event last.
    ''' </summary>
    Private Sub rdbUra_ON_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbUra_ON.CheckedChanged
        Call Set_UraCheck()
    End Sub
End Class
