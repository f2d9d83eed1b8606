''' <summary>
''' 区分設定: one row per entry of mMuhokyou.mMuList(1..nMu) (sign, floor, joint), with its
''' reinforcement type, the zone ratios Ⅱ and Ⅲ (Ⅰ follows from them) and the haunch flag.
''' OK writes the list back and copies it to the beams (Set_HariMuhokyou); the caller recalculates.
''' </summary>
Public Class dlgMuhokyou

    Private Sub dlgMuhokyou_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim sType As String

        ' 補強タイプの選択肢: 「－」と、オンになっているタイプ A～K
        colType.Items.Clear()
        colType.Items.Add("－")
        For i = 1 To 11
            With mMuhokyou.mHokyouType(i)
                If .fOnOff = 1 AndAlso .sSign <> "" Then colType.Items.Add(.sSign)
            End With
        Next

        dgvMuList.Rows.Clear()
        For i = 1 To mMuhokyou.nMu
            With mMuhokyou.mMuList(i)
                sType = .sMuHokyouType_AK
                If sType = "" Then sType = "－"
                ' A type switched off since it was chosen stays selectable for its row.
                If Not colType.Items.Contains(sType) Then colType.Items.Add(sType)
                dgvMuList.Rows.Add(.sMuSign, .sMuFL, .sMuSetugou_19, sType, CStr(.nR1), CStr(.nR2), CStr(.nR3), (.fHanch = 1))
                ' Pin-pin (2, 5) and cantilever (6) zones use no Ⅲ.
                Select Case .ret_Setugou_6
                    Case 2, 5, 6
                        dgvMuList.Rows(i - 1).Cells(colR3.Index).ReadOnly = True
                End Select
            End With
        Next
    End Sub

    ''' <summary>
    ''' Ⅰ is what Calc_Muhokyou2 leaves of the span after Ⅱ and Ⅲ: taken at both ends (0, 3), at
    ''' one end (1, 4), Ⅱ only at both ends (2, 5) or Ⅱ only at one end (6). Other codes keep r1.
    ''' </summary>
    Private Function Calc_R1(ByVal nSetugou_6 As Integer, ByVal r1 As Double, ByVal r2 As Double, ByVal r3 As Double) As Double
        Select Case nSetugou_6
            Case 0, 3
                r1 = 1 - 2 * (r2 + r3)
            Case 1, 4
                r1 = 1 - (r2 + r3)
            Case 2, 5
                r1 = 1 - 2 * r2
            Case 6
                r1 = 1 - r2
        End Select
        Return Math.Round(r1, 4)
    End Function

    ' mHokyouType index of a type sign: 0 for 「－」, 1-11 for A-K
    Private Function Get_TypeIndex(ByVal sType As String) As Short
        Dim i As Short
        For i = 1 To 11
            If mMuhokyou.mHokyouType(i).sSign = sType Then Return i
        Next
        Return 0
    End Function

    Private Sub dgvMuList_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMuList.CellEndEdit
        ' Ⅰ follows the edited Ⅱ / Ⅲ.
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = colR2.Index Or e.ColumnIndex = colR3.Index Then
            With dgvMuList.Rows(e.RowIndex)
                Dim r2 As Double = Val(CStr(.Cells(colR2.Index).Value))
                Dim r3 As Double = Val(CStr(.Cells(colR3.Index).Value))
                .Cells(colR2.Index).Value = CStr(r2)
                .Cells(colR3.Index).Value = CStr(r3)
                .Cells(colR1.Index).Value = CStr(Calc_R1(mMuhokyou.mMuList(e.RowIndex + 1).ret_Setugou_6, Val(CStr(.Cells(colR1.Index).Value)), r2, r3))
            End With
        End If
    End Sub

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Dim i As Integer
        Dim r As System.Windows.Forms.DataGridViewRow

        dgvMuList.EndEdit()

        ' Ⅱ and Ⅲ may not leave Ⅰ negative.
        For i = 1 To mMuhokyou.nMu
            r = dgvMuList.Rows(i - 1)
            If Calc_R1(mMuhokyou.mMuList(i).ret_Setugou_6, 0, Val(CStr(r.Cells(colR2.Index).Value)), Val(CStr(r.Cells(colR3.Index).Value))) < 0 Then
                MsgBox("Ⅱ・Ⅲの値が大きすぎます。" & vbCr & "[" & mMuhokyou.mMuList(i).sMuSign & " " & mMuhokyou.mMuList(i).sMuFL & "]", MsgBoxStyle.Exclamation, "区分設定")
                dgvMuList.CurrentCell = r.Cells(colR2.Index)
                Exit Sub
            End If
        Next

        For i = 1 To mMuhokyou.nMu
            r = dgvMuList.Rows(i - 1)
            With mMuhokyou.mMuList(i)
                .sMuHokyouType_AK = CStr(r.Cells(colType.Index).Value)
                .nMuHokyouType = Get_TypeIndex(.sMuHokyouType_AK)
                .nR2 = Val(CStr(r.Cells(colR2.Index).Value))
                .nR3 = Val(CStr(r.Cells(colR3.Index).Value))
                .nR1 = Calc_R1(.ret_Setugou_6, .nR1, .nR2, .nR3)
                If CBool(r.Cells(colHanch.Index).Value) Then
                    .fHanch = 1
                Else
                    .fHanch = 0
                End If
            End With
        Next

        ' The list now holds the user's settings, so the next opening keeps it instead of
        ' rebuilding it (Make_FirstMuList).
        mMuhokyou.fSetFirstMuList = True
        ' 梁へ反映（再計算は呼び出し側: Calc_AllHari2）
        Call Set_HariMuhokyou()
        mDoc.fEdit = True

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
