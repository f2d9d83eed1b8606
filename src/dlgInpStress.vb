Public Class dlgInpStress

    ''' <summary>
    ''' Stresses are kept in iR in MN·m and MN and shown here in kN·m and kN (x1000), as in the
    ''' stress columns of frmInpHari's ring grid. OK stores them as that grid does
    ''' (Round_6mm(value / 1000)) and sets nInpStress to 1, so the recheck in frmShowRing and the
    ''' later calculations use the entered values. A non-numeric entry is refused.
    ''' </summary>
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Dim t As TextBox
        For Each t In Boxes()
            If Not IsNumeric(t.Text) Then
                MsgBox("応力には数値を入力してください。", MsgBoxStyle.Exclamation, "個別応力入力")
                t.Focus()
                t.SelectAll()
                Exit Sub
            End If
        Next t

        iR.inpMhl = Round_6mm(CDbl(txtMhl.Text) / 1000)
        iR.inpQhl = Round_6mm(CDbl(txtQhl.Text) / 1000)
        iR.inpMhy1 = Round_6mm(CDbl(txtMhy1.Text) / 1000)
        iR.inpQhy1 = Round_6mm(CDbl(txtQhy1.Text) / 1000)
        iR.inpMhy2 = Round_6mm(CDbl(txtMhy2.Text) / 1000)
        iR.inpQhy2 = Round_6mm(CDbl(txtQhy2.Text) / 1000)
        iR.inpMhp1 = Round_6mm(CDbl(txtMhp1.Text) / 1000)
        iR.inpQhp1 = Round_6mm(CDbl(txtQhp1.Text) / 1000)
        iR.inpMhp2 = Round_6mm(CDbl(txtMhp2.Text) / 1000)
        iR.inpQhp2 = Round_6mm(CDbl(txtQhp2.Text) / 1000)
        iR.nInpStress = 1

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The dialog is used through its default instance for whichever ring iR holds, so the boxes
    ''' are filled each time it is shown: the entered stresses when there are any, otherwise the
    ''' computed ones (OH_d*) as a starting point. Three decimals keep the stored precision
    ''' (Round_6mm of MN·m), so entered values come back unchanged.
    ''' </summary>
    Private Sub dlgInpStress_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        Me.Text = "個別応力入力 - " & iR.sRingNo
        Dim v() As Double
        If iR.nInpStress = 1 Then
            v = {iR.inpMhl, iR.inpQhl, iR.inpMhy1, iR.inpQhy1, iR.inpMhy2, iR.inpQhy2, iR.inpMhp1, iR.inpQhp1, iR.inpMhp2, iR.inpQhp2}
        Else
            v = {iR.OH_dMhl, iR.OH_dQhl, iR.OH_dMhy1, iR.OH_dQhy1, iR.OH_dMhy2, iR.OH_dQhy2, iR.OH_dMhp1, iR.OH_dQhp1, iR.OH_dMhp2, iR.OH_dQhp2}
        End If
        Dim t() As TextBox = Boxes()
        For i As Integer = 0 To t.Length - 1
            t(i).Text = Format(v(i) * 1000, "0.0##")
        Next
        txtMhl.Select()
    End Sub

    ' The ten boxes, in the order of the stresses above.
    Private Function Boxes() As TextBox()
        Return New TextBox() {txtMhl, txtQhl, txtMhy1, txtQhy1, txtMhy2, txtQhy2, txtMhp1, txtQhp1, txtMhp2, txtQhp2}
    End Function
End Class
