''' <summary>
''' 補強領域設定 (modeless, behind txtPassword): the reinforcement type table
''' mMuhokyou.mHokyouType(1..11) = A-K (joint class, judgement per zone Ⅰ-Ⅲ, on/off), the maximum
''' hole diameter per beam depth nIndex_D1-6, and the minimum pitch factors dP_150, dP_D.
''' 適用 writes them back, recalculates every beam and refreshes frmMain.
''' </summary>
Public Class frmRegion

    Private Const sSigns As String = "ABCDEFGHIJK"

    ' The row Load_EGD uses when the file has none: 大梁/剛-剛, 無補強/補強/不可, only 「－」 and A on.
    Private Function Default_HokyouType(ByVal i As Integer) As typeHokyouType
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
            ' A new document has no table yet (nothing sets it but Load_EGD): show Load_EGD's defaults.
            If t.sSign = "" Then t = Default_HokyouType(i)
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
            If .dP_150 = 0 And .dP_D = 0 Then
                ' Not set yet: Load_EGD's defaults
                cmbD1.SelectedIndex = 0
                cmbD2.SelectedIndex = 1
                cmbD3.SelectedIndex = 2
                cmbD4.SelectedIndex = 3
                cmbD5.SelectedIndex = 5
                cmbD6.SelectedIndex = 10
                nudP150.Value = 1.5D
                nudPD.Value = 1D
            Else
                cmbD1.SelectedIndex = .nIndex_D1
                cmbD2.SelectedIndex = .nIndex_D2
                cmbD3.SelectedIndex = .nIndex_D3
                cmbD4.SelectedIndex = .nIndex_D4
                cmbD5.SelectedIndex = .nIndex_D5
                cmbD6.SelectedIndex = .nIndex_D6
                nudP150.Value = CDec(.dP_150)
                nudPD.Value = CDec(.dP_D)
            End If
        End With
    End Sub

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Dim i As Integer
        Dim r As System.Windows.Forms.DataGridViewRow
        Dim fMain As frmMain

        dgvType.EndEdit()

        ' 「－」 (row 0) is edited nowhere; it only needs its sign for the file.
        If mMuhokyou.mHokyouType(0).sSign = "" Then mMuhokyou.mHokyouType(0) = Default_HokyouType(0)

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
        fMain = TryCast(Me.Owner, frmMain)
        If fMain Is Nothing Then fMain = My.Forms.frmMain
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
