''' <summary>
''' An About dialog that writes the program's product version into LabelVersion when it loads and
''' closes when OK is clicked. Its two link labels open web pages. A hidden path runs when the icon
''' is right-clicked with Ctrl held: it opens dlgUraOption as a modal dialog. If that dialog returns
''' OK, the option values held in mKankyou are written to the OPTION section of the INI file named
''' by sInifileName, and frmMain's tslUraOption status item is updated to match.
''' </summary>
Public NotInheritable Class frmAbout

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' タイトル
        Dim ApplicationTitle As String
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        ' バージョン
        LabelVersion.Text = String.Format("ver. {0}", System.Windows.Forms.Application.ProductVersion.ToString)
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub lblURL_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub llblURL_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblURL.LinkClicked

        ' Setting LinkVisited switches the label to its visited-link colour before the page is
        ' opened.
        llblURL.LinkVisited = True
        Process.Start("http://www.ringmaker.example/")
    End Sub

    Private Sub llblEGRing_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llblEGRing.LinkClicked

        llblEGRing.LinkVisited = True
        Process.Start("http://www.ringmaker.example/technology/lineup/eg_ring.html")
    End Sub

    Private Sub PicIcon_MouseDown(sender As Object, e As MouseEventArgs) Handles picIcon.MouseDown

        Dim nRet As Integer
        ' Only a right-click with Ctrl does anything. Shift is tested first, so Shift+Ctrl exits
        ' without opening the dialog. Ctrl+Alt still opens it, because the Ctrl test comes before
        ' the Alt test.
        Select Case e.Button
            Case MouseButtons.Right
                If (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
                    Exit Select
                ElseIf (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                    With dlgUraOption
                        .StartPosition = FormStartPosition.CenterParent
                        If .ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                            ' The INI file is written only after OK; cancelling the dialog leaves
                            ' it unchanged.
                            With mKankyou
                                nRet = WritePrivateProfileString("OPTION", "nON", CStr(.nOptionON), sInifileName)
                                nRet = WritePrivateProfileString("OPTION", "fCONF", CStr(.fOptionCON), sInifileName)
                                With frmMain.tslUraOption
                                    ' The status item is shown only when nOptionON is exactly 1.
                                    ' Any other value clears its text and hides it.
                                    If mKankyou.nOptionON = 1 Then
                                        .Text = "裏オプションON"
                                        .Visible = True
                                    Else
                                        .Text = ""
                                        .Visible = False
                                    End If
                                End With
                            End With
                        End If
                    End With
                ElseIf (Control.ModifierKeys And Keys.Alt) = Keys.Alt Then
                    Exit Select
                Else
                    ' ノーモディファイ
                End If
            ' The remaining buttons, and a press with no button, leave the Select without any
            ' action.
            Case MouseButtons.Left
                Exit Select
            Case MouseButtons.Middle
                Exit Select
            Case MouseButtons.XButton1
                Exit Select
            Case MouseButtons.XButton2
                Exit Select
            Case MouseButtons.None
                ' do nothing
                Exit Select
        End Select
    End Sub

    Private Sub picIcon_Click(sender As Object, e As EventArgs) Handles picIcon.Click

    End Sub
End Class
