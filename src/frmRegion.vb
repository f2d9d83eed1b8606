''' <summary>
''' 補強領域設定 (modeless, behind txtPassword): the reinforcement type table
''' mMuhokyou.mHokyouType(1..11) = A-K (joint class, judgement per zone Ⅰ-Ⅲ, on/off), the maximum
''' hole diameter per beam depth nIndex_D1-6, and the minimum pitch factors dP_150, dP_D.
''' 適用 writes them back, recalculates every beam and refreshes frmMain.
''' </summary>
Public Class frmRegion

    Private Const sSigns As String = "ABCDEFGHIJK"

    ' The row Load_EGD uses when the file has none: 大梁/剛-剛, 無補強/補強/不可, only 「－」 and A on.
    Private Shared Function Default_HokyouType(ByVal i As Integer) As typeHokyouType
        Dim t As typeHokyouType
        If i = 0 Then
            t.sSign = "－"
        Else
            t.sSign = sSigns.Substring(i - 1, 1)
        End If
        t.nID_nSign = CShort(i)
        t.sHoSetugou_6 = "大梁/剛-剛"
        t.nHoSetugou_6 = 0
        t.sHoType_1 = "無補強"
        t.sHoType_2 = "補強"
        t.sHoType_3 = "不可"
        If i <= 1 Then
            t.fOnOff = 1
        Else
            t.fOnOff = 0
        End If
        Return t
    End Function

    ' Load_EGD's defaults for the table, the hole limits and the pitch factors (a new document: frmMain_Load).
    Friend Shared Sub Set_Default()
        For i As Integer = 0 To 11
            mMuhokyou.mHokyouType(i) = Default_HokyouType(i)
        Next
        With mMuhokyou
            .nIndex_D1 = 0 : .nIndex_D2 = 1 : .nIndex_D3 = 2 : .nIndex_D4 = 3 : .nIndex_D5 = 5 : .nIndex_D6 = 10
            .dP_150 = 1.5
            .dP_D = 1.0
        End With
    End Sub

    ' Adds a value missing from a combo column so that the grid can show it.
    Private Sub Add_Item(ByVal col As System.Windows.Forms.DataGridViewComboBoxColumn, ByVal s As String)
        If Not col.Items.Contains(s) Then col.Items.Add(s)
    End Sub

    Private Sub frmRegion_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim t As typeHokyouType

        colSetugou.Items.Clear()
        For i = 0 To 6
            colSetugou.Items.Add(fn_sHoSetugou_6(i))
        Next

        dgvType.Rows.Clear()
        For i = 1 To 11
            t = mMuhokyou.mHokyouType(i)
            Add_Item(colSetugou, t.sHoSetugou_6)
            Add_Item(colType1, t.sHoType_1)
            Add_Item(colType2, t.sHoType_2)
            Add_Item(colType3, t.sHoType_3)
            dgvType.Rows.Add(t.sSign, t.sHoSetugou_6, t.sHoType_1, t.sHoType_2, t.sHoType_3, (t.fOnOff = 1))
        Next
        ' A is always on (Write_EGD stores 1 for it).
        dgvType.Rows(0).Cells(colOnOff.Index).Value = True
        dgvType.Rows(0).Cells(colOnOff.Index).ReadOnly = True

        With mMuhokyou
            cmbD1.SelectedIndex = .nIndex_D1
            cmbD2.SelectedIndex = .nIndex_D2
            cmbD3.SelectedIndex = .nIndex_D3
            cmbD4.SelectedIndex = .nIndex_D4
            cmbD5.SelectedIndex = .nIndex_D5
            cmbD6.SelectedIndex = .nIndex_D6
            nudP150.Value = CDec(.dP_150)
            nudPD.Value = CDec(.dP_D)
        End With
    End Sub

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Dim i As Integer
        Dim r As System.Windows.Forms.DataGridViewRow
        Dim fMain As frmMain

        dgvType.EndEdit()

        For i = 1 To 11
            r = dgvType.Rows(i - 1)
            With mMuhokyou.mHokyouType(i)
                .sSign = sSigns.Substring(i - 1, 1)
                .nID_nSign = CShort(i)
                .sHoSetugou_6 = CStr(r.Cells(colSetugou.Index).Value)
                .nHoSetugou_6 = CShort(fn_nHoSetugou_6(.sHoSetugou_6))
                .sHoType_1 = CStr(r.Cells(colType1.Index).Value)
                .sHoType_2 = CStr(r.Cells(colType2.Index).Value)
                .sHoType_3 = CStr(r.Cells(colType3.Index).Value)
                If CBool(r.Cells(colOnOff.Index).Value) Then
                    .fOnOff = 1
                Else
                    .fOnOff = 0
                End If
            End With
        Next

        With mMuhokyou
            .nIndex_D1 = CShort(cmbD1.SelectedIndex)
            .nIndex_D2 = CShort(cmbD2.SelectedIndex)
            .nIndex_D3 = CShort(cmbD3.SelectedIndex)
            .nIndex_D4 = CShort(cmbD4.SelectedIndex)
            .nIndex_D5 = CShort(cmbD5.SelectedIndex)
            .nIndex_D6 = CShort(cmbD6.SelectedIndex)
            .dP_150 = CDbl(nudP150.Value)
            .dP_D = CDbl(nudPD.Value)
        End With
        mDoc.fEdit = True

        ' 再計算と frmMain の表示更新
        ' tsbRegion shows this window with frmMain as its owner.
        fMain = DirectCast(Me.Owner, frmMain)
        fMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Call Calc_AllHari2()
        fMain.Show_Hari(True)
        fMain.Cursor = System.Windows.Forms.Cursors.Default

        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

End Class
