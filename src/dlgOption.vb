''' <summary>
''' Dialog that lets the user set the F value by hand for the N and S types of the ring held in iR.
''' On load, Set_Ctrl reads the stored indexes n_OpN and n_OpS and the defaults F_DefN and F_DefS to
''' label and preselect the radio buttons. OK writes the chosen index and F value back into iR, and
''' Cancel leaves iR unchanged. The index 0 to 4 is the key that links each radio button to its
''' value in both directions.
''' </summary>
Public Class dlgOption

    ' 「OK」ボタン処理
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The first checked button from F4 down wins. If none of F1 to F4 is checked, the Else
        ' branch falls back to index 0, so F0 never needs its own test.
        If rbtRingN_F4.Checked Then
            ' Nﾀｲﾌﾟ ColN4(440kN)
            iR.n_OpN = 4
            iR.F_OpN = 400

        ElseIf rbtRingN_F3.Checked Then
            ' Nﾀｲﾌﾟ ColN3(385kN)
            iR.n_OpN = 3
            iR.F_OpN = 385

        ElseIf rbtRingN_F2.Checked Then
            ' Nﾀｲﾌﾟ ColN2(355kN)
            iR.n_OpN = 2
            iR.F_OpN = 355

        ElseIf rbtRingN_F1.Checked Then
            ' Nﾀｲﾌﾟ ColN1(325kN)
            iR.n_OpN = 1
            iR.F_OpN = 325

        Else
            ' Nﾀｲﾌﾟ ColN0(295kN) ﾃﾞﾌｫﾙﾄ
            iR.n_OpN = 0
            ' Index 0 stores the ring's own default instead of a fixed number, so it takes
            ' whatever F_DefN holds when OK is pressed.
            iR.F_OpN = iR.F_DefN
        End If


        ' The S type uses the same mapping separately, so the N and S choices can differ.
        If rbtRingS_F4.Checked Then
            ' Sﾀｲﾌﾟ ColN4(440kN)
            iR.n_OpS = 4
            iR.F_OpS = 400

        ElseIf rbtRingS_F3.Checked Then
            ' Sﾀｲﾌﾟ ColN3(385kN)
            iR.n_OpS = 3
            iR.F_OpS = 385

        ElseIf rbtRingS_F2.Checked Then
            ' Sﾀｲﾌﾟ ColN2(355kN)
            iR.n_OpS = 2
            iR.F_OpS = 355

        ElseIf rbtRingS_F1.Checked Then
            ' Sﾀｲﾌﾟ ColN1(325kN)
            iR.n_OpS = 1
            iR.F_OpS = 325

        Else
            ' Sﾀｲﾌﾟ ColN0(295kN) ﾃﾞﾌｫﾙﾄ
            iR.n_OpS = 0
            iR.F_OpS = iR.F_DefS
        End If
        ' Setting DialogResult before closing tells the caller that iR was updated.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ' 「キャンセル」ボタン処理
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel returns without writing to iR, so the values chosen earlier stay in place.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgOption_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Set_Ctrl()
    End Sub

    Private Sub Set_Ctrl()
        ' The title shows which ring is being edited.
        Me.Text = "F値手動設定 - " & iR.sRingNo
        rbtRingN_F0.Text = iR.F_DefN & "(ﾃﾞﾌｫﾙﾄ)"
        ' When the default is already 325, F1 would store the same 325 as F0, so F1 is disabled.
        ' Enabled is set in both branches so it always matches the current default.
        If iR.F_DefN = 325 Then
            rbtRingN_F1.Enabled = False
        Else
            rbtRingN_F1.Enabled = True
        End If
        ' This preselects the button that matches the stored index. A value outside 0 to 4 matches
        ' no Case and checks nothing here.
        Select Case iR.n_OpN
            Case 0
                ' Nﾀｲﾌﾟ ColN0(295kN) ﾃﾞﾌｫﾙﾄ
                rbtRingN_F0.Checked = True
            Case 1
                ' Nﾀｲﾌﾟ ColN1(325kN)
                rbtRingN_F1.Checked = True
            Case 2
                ' Nﾀｲﾌﾟ ColN2(355kN)
                rbtRingN_F2.Checked = True
            Case 3
                ' Nﾀｲﾌﾟ ColN3(385kN)
                rbtRingN_F3.Checked = True
            Case 4
                ' Nﾀｲﾌﾟ ColN4(440kN)
                rbtRingN_F4.Checked = True
        End Select


        ' The S type mirrors the N setup, using F_DefS and n_OpS.
        rbtRingS_F0.Text = iR.F_DefS & "(ﾃﾞﾌｫﾙﾄ)"
        If iR.F_DefS = 325 Then
            rbtRingS_F1.Enabled = False
        Else
            rbtRingS_F1.Enabled = True
        End If
        Select Case iR.n_OpS
            Case 0
                ' Sﾀｲﾌﾟ ColN0(295kN) ﾃﾞﾌｫﾙﾄ
                rbtRingS_F0.Checked = True
            Case 1
                ' Sﾀｲﾌﾟ ColN1(325kN)
                rbtRingS_F1.Checked = True
            Case 2
                ' Sﾀｲﾌﾟ ColN2(355kN)
                rbtRingS_F2.Checked = True
            Case 3
                ' Sﾀｲﾌﾟ ColN3(385kN)
                rbtRingS_F3.Checked = True
            Case 4
                ' Sﾀｲﾌﾟ ColN4(440kN)
                rbtRingS_F4.Checked = True
        End Select
    End Sub
End Class
