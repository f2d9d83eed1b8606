''' <summary>
''' A login dialog collects a user name and a sixteen-character release key typed across four
''' four-character boxes, and checks both locally before anything else happens. If the local check
''' passes, the name (upper-cased) and the joined key are written under the current user's 64-bit
''' registry view, then mdlEGRing.Check_Login is called and its result picks an error message or
''' closes the dialog with OK. The Load handler must fill the txtPass array and attach the shared
''' key and text handlers before the boxes are used. The nested CtrlArr helper maps a sender back to
''' its box index.
''' </summary>
Public Class dlgLogin
    Dim txtPass(3) As TextBox
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim sMsg As String = ""
        Dim sReleaseKey As String = ""
        Dim UserID As String = ""
        Dim iRet As Integer
        Dim i As Integer

        ' Check_InputPass has already shown its own message when it returns anything other than
        ' -1, so nothing more is done here on failure.
        If (Check_InputPass() = -1) Then
            UserID = UsernameTextBox.Text
            For i = 0 To 3
                ' The boxes are joined in index order, so boxes holding "1234", "5678", "9012" and
                ' "3456" give the key "1234567890123456".
                sReleaseKey += txtPass(i).Text
            Next
            '入力チェックorKeyチェック
            Dim root As Microsoft.Win32.RegistryKey =
               Microsoft.Win32.RegistryKey.OpenBaseKey(
               Microsoft.Win32.RegistryHive.CurrentUser,
                    Microsoft.Win32.RegistryView.Registry64)
            ' CreateSubKey opens the key if it already exists and creates it otherwise, so
            ' repeated logins overwrite the same two values.
            Dim sbox As Microsoft.Win32.RegistryKey = root.CreateSubKey("Software\" & mdlEGRing.sLoginSection)
            sbox.SetValue("SerialNumber", UCase(UserID))
            sbox.SetValue("ReleaseKey", sReleaseKey)
            sbox.Close()
            root.Close()

            iRet = mdlEGRing.Check_Login()

            ' Only results 0 to 4 set a message; any other value leaves sMsg empty and counts as a
            ' successful login below.
            Select Case iRet
                Case 0
                    sMsg = "予期せぬ原因でログインできません。"
                Case 1, 2
                    sMsg = "ユーザー名が不正または無効です。"
                Case 3, 4
                    sMsg = "パスワード名が不正または無効です。"
            End Select
            If (sMsg <> "") Then
                MsgBox(sMsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Exclamation, "区分設定オプション")
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgMuhokyouLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' The designer boxes are copied into the array here, and every later loop and GetIndex
        ' call depends on this order.
        txtPass(0) = Me.txtPass_0
        txtPass(1) = Me.txtPass_1
        txtPass(2) = Me.txtPass_2
        txtPass(3) = Me.txtPass_3
        '
        For i = 0 To 3
            AddHandler txtPass(i).KeyPress, AddressOf txtPass_KeyPresss
            AddHandler txtPass(i).TextChanged, AddressOf txtPass_TextChangeds
        Next
        '
        UsernameTextBox.Text = mdlEGRing.mMuhokyou.sSerialNumber
        '

    End Sub

    Private Function Check_InputPass() As Integer
        Dim sPass(3) As String '４つ
        Dim i As Integer
        Dim sUsername As String
        Dim sMsg As String = ""
        Dim iRet As Integer = -1
        '
        sUsername = UCase(Me.UsernameTextBox.Text)
        For i = 0 To 3
            sPass(i) = txtPass(i).Text
        Next
        '
        If (sUsername = "") Then
            sMsg = "ユーザー名を入力してください。"
            iRet = 1
        ElseIf (Len(sUsername) < 6) Then
            sMsg = "ユーザー名は6文字です。"
            iRet = 2
        Else
            For i = 0 To 3
                ' Each box needs at least four characters; the first short box sets result 3 and
                ' stops the scan.
                If Len(sPass(i)) < 4 Then
                    iRet = 3
                    sMsg = "パスワードは、4文字×4の16文字です。"
                    Exit For
                End If
            Next
        End If
        '
        If iRet > 0 Then
            MsgBox(sMsg, MsgBoxStyle.Exclamation, "区分設定オプション")
        End If
        Return iRet
    End Function

    Private Sub UsernameTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles UsernameTextBox.KeyPress
        '英数字だけx入力とクリア、バックスペースは許す
        Dim Reg As New System.Text.RegularExpressions.Regex("^[0-9]+$") '数字のみの正規表現
        Dim Reg2 As New System.Text.RegularExpressions.Regex("^[a-zA-Z]+$") '英字のみの正規表現
        Dim Reg3 As New System.Text.RegularExpressions.Regex("^[a-zA-Z0-9]+$") '英数字のみの正規表現
        '
        If Not Reg3.IsMatch(e.KeyChar) And e.KeyChar <> ControlChars.Back And e.KeyChar <> "-" And e.KeyChar <> "_" Then
            'イベントを破棄
            e.Handled = True
        Else
            e.Handled = False
        End If

    End Sub

    Private Sub UsernameTextBox_TextChanged(sender As Object, e As EventArgs) Handles UsernameTextBox.TextChanged

    End Sub
    Private Sub txtPass_KeyPresss(sender As Object, e As KeyPressEventArgs)
        '
        Dim Index As Integer
        Index = CtrlArr.GetIndex(sender, txtPass)
        '
        '英数字だけとクリア、バックスペースは許す
        Dim Reg As New System.Text.RegularExpressions.Regex("^[0-9]+$") '数字のみの正規表現
        Dim Reg2 As New System.Text.RegularExpressions.Regex("^[a-zA-Z]+$") '英字のみの正規表現
        Dim Reg3 As New System.Text.RegularExpressions.Regex("^[a-zA-Z0-9]+$") '英数字のみの正規表現
        '
        If Not Reg.IsMatch(e.KeyChar) And e.KeyChar <> ControlChars.Back Then
            'イベントを破棄
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub
    Private Sub txtPass_TextChangeds(sender As Object, e As EventArgs)
        Dim Index As Integer
        Index = CtrlArr.GetIndex(sender, txtPass)
        ' Reaching four characters moves focus on in tab order, so typing sixteen digits flows
        ' through all four boxes.
        If Len(txtPass(Index).Text) = 4 Then
            'フォーカス
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub chkShowPass_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowPass.CheckedChanged
        Dim i As Integer
        ' The checkbox state is applied to all four boxes together, so they never show mixed
        ' masking.
        If Me.chkShowPass.Checked Then
            For i = 0 To 3
                txtPass(i).UseSystemPasswordChar = False
            Next
        Else
            For i = 0 To 3
                txtPass(i).UseSystemPasswordChar = True
            Next
        End If
    End Sub

    Private Class CtrlArr

        Public Shared Function GetIndex(sender As Object, objCtrl() As Object) As Integer
            Dim i As Integer
            For i = 0 To UBound(objCtrl)
                If sender Is objCtrl(i) Then
                    Return i 'コントロールアレイだった場合、そのインデックスを返す
                End If
            Next
            ' If sender is not in the array, the loop ends one past the last index, which is 4 for
            ' the four password boxes.
            Return i
        End Function

    End Class

End Class
