' Event handlers for a beam input form. Edits to lengths, load values, strengths and end-type
' controls mostly end in a call to Get_inH or Set_KajuuState. Buttons copy end-section size,
' fillet and strength values between the left, middle and right parts of iH.inH and show them
' again in the labels and combos. The shared flag fChange is set to 0 around some programmatic
' control changes, and the nudL3 and nudL4 handlers act only while it is 1. The ring grid dgvRing
' can be bulk-filled by column and copied to the clipboard. The review and print buttons create
' frm_KentouView, store iH in mHari(nowHari), call Calc_Zone and point frmMain.PrintDocument1 at
' that form's preview control.
Partial Public Class frmInpHari
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when Do_Kentou does not return -1. It fills a frmShowRing dialog with the ring
    ''' numbers and beam header values, shows it modally, then redraws the ring grid once the dialog
    ''' returns.
    ''' </summary>
    Private Sub btnRingDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRingDetail.Click
        Dim frmRing As New frmShowRing      '子フォーム　リングの詳細状態
        Dim i As Short
        '現在のリング一覧
        If Do_Kentou() = -1 Then
        Else
            With frmRing
                With .clstRingNo
                    Dim str As String
                    .Items.Clear()
                    ' mRing is read from index 1 to nRing, so list position 0 holds ring 1.
                    For i = 1 To iH.nRing
                        str = iH.mRing(i).sRingNo
                        .Items.Add(str)
                    Next
                    ' Selecting position 0 assumes at least one ring was added by the loop above.
                    .SelectedIndex = 0
                End With

                '単複梁の種別
                With .lblHariSyubetu
                    ' Values 0, 1 and 2 pick the three beam-type captions; any other value leaves
                    ' the label's existing text as it is.
                    Select Case iH.inH.indexSyubetu
                        Case 0 '大梁
                            .Text = "大梁"
                        Case 1 '小梁
                            .Text = "小梁"
                        Case 2 '片持ち梁
                            .Text = "片持ち梁"
                    End Select
                End With
                .lblHariSign.Text = iH.inH.sSign
                .lblHariSize.Text = iH.inH.sMHariSize
                ' iL0 is multiplied by 1000 and the number is converted implicitly to text; for
                ' example, 6.5 is shown as 6500.
                .lblHariLo.Text = iH.iL0 * 1000
                .lblHariFW.Text = iH.inH.MFw
            End With
            ' ShowDialog blocks until the dialog closes, and a form shown modally is not disposed
            ' on close, so Dispose is called explicitly.
            frmRing.ShowDialog()
            frmRing.Dispose()

            Call Show_dgvRing_All()
        End If
    End Sub

    ''' <summary>
    ''' Each load-value control, and chkW5 further down, calls Set_KajuuState on every change,
    ''' including changes made from code.
    ''' </summary>
    Private Sub nudW1_1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudW1_1.ValueChanged
        Set_KajuuState() '荷重状態の変更
    End Sub

    Private Sub nudW1_2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudW1_2.ValueChanged
        Set_KajuuState()
    End Sub

    Private Sub nudW2_1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudW2_1.ValueChanged
        Set_KajuuState()
    End Sub

    Private Sub nudW3_1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudW3_1.ValueChanged
        Set_KajuuState()
    End Sub

    Private Sub nudW4_1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudW4_1.ValueChanged
        Set_KajuuState()
    End Sub

    Private Sub nudW4_2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudW4_2.ValueChanged
        Set_KajuuState()
    End Sub

    Private Sub nudHLo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' nudL1, nudL2, nudL7, nudL8 and nudSpanL call Get_inH on every change without checking
    ''' fChange, unlike nudL3 and nudL4.
    ''' </summary>
    Private Sub nudL1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudL1.ValueChanged
        Get_inH()
    End Sub

    ''' <summary>
    ''' Acts only while fChange is 1, so it does nothing while btnR, btnL or btnLREqu hold the flag
    ''' at 0. When L3 becomes 0, L7 is forced to 0 as well. If L7 actually changes, its own handler
    ''' runs Get_inH once, and Get_inH then runs again here with fChange back at 1.
    ''' </summary>
    Private Sub nudL3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudL3.ValueChanged
        If fChange = 1 Then
            If nudL3.Value = 0 Then
                fChange = 0
                nudL7.Value = 0
                fChange = 1
            End If
            Get_inH()
        End If
    End Sub

    Private Sub nudL7_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudL7.ValueChanged
        Get_inH()
    End Sub

    Private Sub nudL2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudL2.ValueChanged
        Get_inH()
    End Sub

    ''' <summary>
    ''' Mirror of the nudL3 rule for the other side: when L4 becomes 0, L8 is forced to 0 before
    ''' Get_inH.
    ''' </summary>
    Private Sub nudL4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudL4.ValueChanged
        If fChange = 1 Then
            If nudL4.Value = 0 Then
                fChange = 0
                nudL8.Value = 0
                fChange = 1
            End If
            Get_inH()
        End If
    End Sub

    Private Sub nudL8_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudL8.ValueChanged
        Get_inH()
    End Sub

    ''' <summary>
    ''' Copies the middle section's size, fillet and both strength values into the left end, then
    ''' shows them again. Unlike btnLREqu, this leaves fChange unchanged.
    ''' </summary>
    Private Sub btnLEqu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLEqu.Click
        iH.inH.sLHariSize = iH.inH.sMHariSize
        iH.inH.sLFillet = iH.inH.sMFillet
        iH.inH.LFw = iH.inH.MFw
        iH.inH.LFf = iH.inH.MFf
        ' The label shows size and fillet joined by "|", for example size text A and fillet text B
        ' become "A|B".
        lblLHHariSize.Text = iH.inH.sLHariSize + "|" + iH.inH.sLFillet
        cmbLFw.Text = iH.inH.LFw
        cmbLFf.Text = iH.inH.LFf
    End Sub

    Private Sub btnREqu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREqu.Click
        iH.inH.sRHariSize = iH.inH.sMHariSize
        iH.inH.sRFillet = iH.inH.sMFillet
        iH.inH.RFw = iH.inH.MFw
        iH.inH.RFf = iH.inH.MFf
        lblRHHariSize.Text = iH.inH.sRHariSize + "|" + iH.inH.sRFillet
        cmbRFw.Text = iH.inH.RFw
        cmbRFf.Text = iH.inH.RFf
    End Sub

    Private Sub Label18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' The end-type helper runs before Get_inH, so Get_inH sees the controls that helper has just
    ''' updated.
    ''' </summary>
    Private Sub chkLTan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLTan.CheckedChanged
        Set_ChkLHasi(chkLTan.CheckState)
        Get_inH()
    End Sub

    Private Sub chkRTan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRTan.CheckedChanged
        Set_ChkRHasi(chkRTan.CheckState)
        Get_inH()
    End Sub

    Private Sub nudSpanL_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSpanL.ValueChanged
        Get_inH()
    End Sub

    Private Sub btnL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        nudL1.Value = 0
    End Sub

    Private Sub btnL2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        nudL2.Value = 0
    End Sub

    ''' <summary>
    ''' Setting Value to 0 raises ValueChanged only when the value was not already 0. When it fires,
    ''' the normal handler chain runs, so zeroing L3 or L4 also zeroes L7 or L8.
    ''' </summary>
    Private Sub btnL3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL3.Click
        nudL3.Value = 0
    End Sub

    Private Sub btnL4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL4.Click
        nudL4.Value = 0
    End Sub

    Private Sub btnL5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL5.Click
        nudL5.Value = 0
    End Sub

    Private Sub btnL6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL6.Click
        nudL6.Value = 0
    End Sub

    Private Sub btnL7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL7.Click
        nudL7.Value = 0
    End Sub

    Private Sub btnL8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL8.Click
        nudL8.Value = 0
    End Sub

    Private Sub nudL5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudL5.ValueChanged
    End Sub

    Private Sub cmbLFf_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLFf.SelectedIndexChanged
        Get_inH()
    End Sub

    Private Sub cmbMFf_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMFf.SelectedIndexChanged
        Get_inH()
    End Sub

    Private Sub cmbRFf_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRFf.SelectedIndexChanged
        Get_inH()
    End Sub

    ''' <summary>
    ''' Copies the left lengths and the left no-sosei check to the right side. With fChange at 0,
    ''' nudL4's zero rule is skipped, but the nudL2 and nudL8 handlers still call Get_inH. Get_inH
    ''' runs once more after the flag is restored. L8 takes L7's value directly, so the copy does
    ''' not depend on L4 being zero.
    ''' </summary>
    Private Sub btnR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnR.Click
        fChange = 0
        nudL2.Value = nudL1.Value
        nudL4.Value = nudL3.Value
        nudL6.Value = nudL5.Value
        nudL8.Value = nudL7.Value
        chkRNotSosei.CheckState = chkLNotSosei.CheckState
        fChange = 1
        Get_inH()
    End Sub

    ''' <summary>
    ''' Mirror of btnR_Click that copies the right side onto the left, with the same fChange
    ''' bracketing and the same final Get_inH.
    ''' </summary>
    Private Sub btnL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL.Click
        fChange = 0
        nudL1.Value = nudL2.Value
        nudL3.Value = nudL4.Value
        nudL5.Value = nudL6.Value
        nudL7.Value = nudL8.Value
        chkLNotSosei.CheckState = chkRNotSosei.CheckState
        fChange = 1
        Get_inH()
    End Sub

    ''' <summary>
    ''' Set_Syubetu runs before Get_inH whenever either end-type combo changes.
    ''' </summary>
    Private Sub cmbLTan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLTan.SelectedIndexChanged
        Set_Syubetu()
        Get_inH()
    End Sub

    Private Sub cmbRTan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRTan.SelectedIndexChanged
        Set_Syubetu()
        Get_inH()
    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter
    End Sub

    'Enterキーを押すとタブキーが入力されたことにする
    Private Sub Ctl_KeyPress_InpHari(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Enter is replaced by a Tab keystroke. SendWait waits until the Tab has been processed,
        ' and Handled = True keeps the Enter character from reaching the control.
        If (e.KeyChar = ChrW(Keys.Enter)) Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
            e.Handled = True
        End If
    End Sub

    Private Sub txtX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtX.KeyPress
        ' Comma and "|" keystrokes are discarded; KeyPress does not filter text that is pasted in.
        If e.KeyChar = ","c Or e.KeyChar = "|"c Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtX.TextChanged
    End Sub

    Private Sub btnLEquR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLEquR.Click
        '左材寸法を　右寸法へ
        iH.inH.sLHariSize = iH.inH.sRHariSize
        ' Overwrites the left end's size, fillet and strength values with the right end's values,
        ' then shows the left-side controls again.
        iH.inH.sLFillet = iH.inH.sRFillet
        iH.inH.LFw = iH.inH.RFw
        iH.inH.LFf = iH.inH.RFf
        lblLHHariSize.Text = iH.inH.sLHariSize + "|" + iH.inH.sLFillet
        cmbLFw.Text = iH.inH.LFw
        cmbLFf.Text = iH.inH.LFf
    End Sub

    Private Sub btnREquL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREquL.Click
        ' Overwrites the right end's values with the left end's values; this is the reverse of
        ' btnLEquR_Click.
        iH.inH.sRHariSize = iH.inH.sLHariSize
        iH.inH.sRFillet = iH.inH.sLFillet
        iH.inH.RFw = iH.inH.LFw
        iH.inH.RFf = iH.inH.LFf
        lblRHHariSize.Text = iH.inH.sRHariSize + "|" + iH.inH.sRFillet
        cmbRFw.Text = iH.inH.RFw
        cmbRFf.Text = iH.inH.RFf
    End Sub

    Private Sub btnLREqu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLREqu.Click
        ' Both ends receive the middle section's values while fChange is 0, so handlers that check
        ' the flag stay idle. No Get_inH call follows here.
        fChange = 0     '値変更しない
        '左・右材寸法を　中央寸法へ
        iH.inH.sLHariSize = iH.inH.sMHariSize
        iH.inH.sLFillet = iH.inH.sMFillet
        iH.inH.LFw = iH.inH.MFw
        iH.inH.LFf = iH.inH.MFf

        iH.inH.sRHariSize = iH.inH.sMHariSize
        iH.inH.sRFillet = iH.inH.sMFillet
        iH.inH.RFw = iH.inH.MFw
        iH.inH.RFf = iH.inH.MFf
        lblLHHariSize.Text = iH.inH.sLHariSize + "|" + iH.inH.sLFillet
        cmbLFw.Text = iH.inH.LFw
        cmbLFf.Text = iH.inH.LFf
        lblRHHariSize.Text = iH.inH.sRHariSize + "|" + iH.inH.sRFillet
        cmbRFw.Text = iH.inH.RFw
        cmbRFf.Text = iH.inH.RFf
        fChange = 1     '値変更する
    End Sub

    Private Sub btnSelM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnSelM.KeyDown
        'buttonでキーイベント捕らえる場合は、フォーム全体のキープロパティをTrueにする
        If e.KeyCode = Keys.Enter Then
            btnSelM_Click(sender, e)
        End If
    End Sub

    Private Sub btnLSel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnLSel.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnLSel_Click(sender, e)
        End If
    End Sub

    Private Sub btnLEqu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnLEqu.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnLEqu_Click(sender, e)
        End If
    End Sub

    Private Sub btnLEquR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnLEquR.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnLEquR_Click(sender, e)
        End If
    End Sub

    Private Sub btnLREqu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnLREqu.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnLREqu_Click(sender, e)
        End If
    End Sub

    Private Sub btnRSel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnRSel.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnRSel_Click(sender, e)
        End If
    End Sub

    Private Sub btnREqu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnREqu.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnREqu_Click(sender, e)
        End If
    End Sub

    Private Sub btnREquL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnREquL.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnREquL_Click(sender, e)
        End If
    End Sub

    Private Sub btnL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnL.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnL_Click(sender, e)
        End If
    End Sub

    Private Sub btnR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnR.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnR_Click(sender, e)
        End If
    End Sub

    Private Sub btnAddRing_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnAddRing.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnAddRing_Click(sender, e)
        End If
    End Sub

    Private Sub btnDelRing_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnDelRing.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnDelRing_Click(sender, e)
        End If
    End Sub

    Private Sub btnConsider_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnConsider.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnConsider_Click(sender, e)
        End If
    End Sub

    Private Sub btnRingDetail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnRingDetail.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnRingDetail_Click(sender, e)
        End If
    End Sub

    Private Sub Button5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button5.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button5_Click(sender, e)
        End If
    End Sub

    Private Sub OK_Button_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles OK_Button.KeyDown
        If e.KeyCode = Keys.Enter Then
            OK_Button_Click(sender, e)
        End If
    End Sub

    Private Sub Cancel_Button_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Cancel_Button.KeyDown
        If e.KeyCode = Keys.Enter Then
            Cancel_Button_Click(sender, e)
        End If
    End Sub

    Private Sub txtSign_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSign.KeyPress
        If e.KeyChar = ","c Or e.KeyChar = "|"c Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSign_TextChanged(sender As Object, e As EventArgs) Handles txtSign.TextChanged

    End Sub

    Private Sub txtY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtY.KeyPress
        If e.KeyChar = ","c Or e.KeyChar = "|"c Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtY_TextChanged(sender As Object, e As EventArgs) Handles txtY.TextChanged

    End Sub

    ''' <summary>
    ''' Columns 1, 2, 4 and 9 are handled the same way. The pending edit is committed first. A
    ''' double click on the column header copies the value in row r1 to every row of that column.
    ''' Then Get_Ring(-1) and Show_dgvRing_Inp reload the grid. Double clicks in other columns only
    ''' reach DoEvents.
    ''' </summary>
    Private Sub dgvRing_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRing.CellDoubleClick
        'ダブルクリック リングNo以外
        'コントロールを押しながらでも行う
        Dim i As Short
        Dim k As Integer = 0
        Dim c1 As Integer = 0
        Dim r1 As Integer = 0
        Dim c2 As Integer = 0
        For Each Row As DataGridViewRow In dgvRing.SelectedRows
            k = Row.Index
        Next
        ' r1 ends as the row of the last cell this loop yields. With one selected cell that is its
        ' row; with no selection it stays 0, so row 0 becomes the source.
        For Each r As DataGridViewCell In dgvRing.SelectedCells
            c1 = r.ColumnIndex
            r1 = r.RowIndex
        Next
        c2 = e.ColumnIndex
        Select Case c2
            Case 1, 2, 4
                dgvRing.EndEdit()
                ' RowIndex is -1 when the double click lands on the column header. For example,
                ' double-clicking the column 2 header while a cell in row 3 is selected puts row
                ' 3's column 2 value into every row.
                If e.RowIndex = -1 Then
                    For i = 0 To dgvRing.Rows.Count - 1
                        dgvRing.Item(c2, i).Value = dgvRing.Item(c2, r1).Value
                    Next
                End If
                ' Even a double click on a data cell in these columns commits the edit and reloads
                ' the grid through Get_Ring and Show_dgvRing_Inp.
                Get_Ring(-1)        'dgv->iH
                Show_dgvRing_Inp()
                dgvRing.RefreshEdit()
            Case 9
                dgvRing.EndEdit()
                'クリックしたカラムの値をコピー
                If e.RowIndex = -1 Then
                    For i = 0 To dgvRing.Rows.Count - 1
                        dgvRing.Item(c2, i).Value = dgvRing.Item(c2, r1).Value
                    Next
                End If
                Get_Ring(-1)        'dgv->iH
                Show_dgvRing_Inp()
                dgvRing.RefreshEdit()
        End Select
        Application.DoEvents()
    End Sub

    Private Sub btnClipboard_Click(sender As Object, e As EventArgs) Handles btnClipboard.Click
        Cursor.Current = Cursors.WaitCursor
        ' Every cell is selected so the clipboard content covers the whole grid, formatted by the
        ' grid's ClipboardCopyMode. The user's earlier selection is cleared afterwards, not
        ' restored.
        dgvRing.SelectAll()
        If dgvRing.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Dim myDataObj As DataObject = dgvRing.GetClipboardContent()
            Clipboard.SetDataObject(myDataObj)
            ' The cursor is reset before the message box and again at the end, so it is also
            ' restored when no cells were selected.
            Cursor.Current = Cursors.Default
            Dim msg1 As String = "クリップボードにコピーしました。"
            MsgBox(msg1, MsgBoxStyle.Information, "リング一覧")
        End If
        dgvRing.ClearSelection()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnKentouView_Click(sender As Object, e As EventArgs) Handles btnKentouView.Click
        fPrintDocumentK = 1
        ' The button caption holds the mode. The first click creates frm_KentouView, runs
        ' Do_Kentou and shows the preview, then changes the caption. Later clicks only reread the
        ' form, recalculate and redraw the existing preview.
        Select Case btnKentouView.Text
            Case "検討情報"
                btnKentouView.Text = "検討情報更新"
                frm_KentouView = New frmKentouView
                Do_Kentou()
                mHari(nowHari) = iH
                Calc_Zone()
                mPrin.NowNo = nowHari
                Print_KentouView()  '最初にPreviewが表示される
                ' nPrintKentouK is 1 when mPrin.MaxPageNo is above 1 and 0 otherwise, and it is
                ' passed to the view form's Set_Button.
                If mPrin.MaxPageNo > 1 Then
                    nPrintKentouK = 1
                Else
                    nPrintKentouK = 0
                End If
                frm_KentouView.Set_Button(nPrintKentouK)
            Case "検討情報更新"
                ' On the update path Do_Kentou is not called; the data is reread with Get_Hari
                ' before Calc_Zone.
                Get_Hari()
                mHari(nowHari) = iH
                Calc_Zone()
                Print_KentouPreview()
                If mPrin.MaxPageNo > 1 Then
                    nPrintKentouK = 1
                Else
                    nPrintKentouK = 0
                End If
                frm_KentouView.Set_Button(nPrintKentouK)
        End Select
    End Sub


    Private Sub chkW5_CheckedChanged(sender As Object, e As EventArgs) Handles chkW5.CheckedChanged
        Set_KajuuState()
    End Sub
    Public Sub Print_KentouView()
        '現在表示されている解について
        'プリントプレビューを表示する
        If nHari <= 0 Then
            'no data
        Else
            Call Set_PaperK()
            Call Print_KentouPreview()
            ' Show(Me) makes this form the owner of the view, so the view stays in front of it
            ' without blocking it.
            frm_KentouView.Show(Me)
        End If
    End Sub

    Public Sub Set_PaperK()
        Dim p As System.Drawing.Printing.PaperSize
        Dim pKind As Printing.PaperKind = Printing.PaperKind.A4
        Dim fEnd As Boolean = False
        With frmMain.PrintDocument1
            ' Margins are in hundredths of an inch, so 31 is 0.31 in and 47 is 0.47 in.
            ' OriginAtMargins False puts the drawing origin at the printable area, not at the
            ' margin.
            .DefaultPageSettings.Landscape = True
            '余白を1/100インチ単位で設定する
            .DefaultPageSettings.Margins.Top = 31
            .DefaultPageSettings.Margins.Left = 31
            .DefaultPageSettings.Margins.Right = 47
            .DefaultPageSettings.Margins.Bottom = 47
            '原点を印刷可能領域にする(true)か余白にする(false)か設定
            .OriginAtMargins = False
        End With
        '用紙サイズをA4に設定する
        For Each p In frmMain.PrintDocument1.PrinterSettings.PaperSizes
            ' The loop does not stop at the first match, so the last A4 entry the printer lists is
            ' the one kept. If the printer lists no A4 size, the paper size is left as it was.
            If p.Kind = pKind Then
                frmMain.PrintDocument1.DefaultPageSettings.PaperSize = p
                fEnd = True
            End If
        Next p
    End Sub

    Public Sub PrintDocumentK_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        Debug.Print("kdoc")
    End Sub


    Private Sub btnUpdate_Click(sender As Object, e As EventArgs)
    End Sub
    Private Sub Print_KentouPreview()
        'プレビュー表示
        'つど、取り込み
        Get_Hari()
        mHari(nowHari) = iH
        mPDoc.npType = 15
        mPDoc.nViewType = 1
        ' StandardPrintController renders without the printing-status dialog that the default
        ' controller shows.
        frmMain.PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController()
        frm_KentouView.ExPrintPreviewControlK.Document = frmMain.PrintDocument1
        ' InvalidatePreview makes the preview control render the document again, which raises
        ' PrintDocument1's page events. frm_KentouView must already exist at this point.
        frm_KentouView.ExPrintPreviewControlK.InvalidatePreview()
    End Sub

    Private Sub chkLNotSosei_CheckedChanged(sender As Object, e As EventArgs) Handles chkLNotSosei.CheckedChanged
    End Sub

    Private Sub chkHybrid_CheckedChanged(sender As Object, e As EventArgs) Handles chkHybrid.CheckedChanged
        Set_Ctrl_F() 'F値のコントロールdisenable
    End Sub
    Private Sub Set_Ctrl_F()

        ' Unchecked shows one strength caption, padded with an ideographic space (U+3000), and
        ' hides the second captions and the Ff combos. Checked shows the web caption and the extra
        ' controls. Indeterminate changes nothing.
        Select Case chkHybrid.CheckState
            Case CheckState.Unchecked
                lblLHF1.Text = "F値" & ChrW(12288)
                lblMHF1.Text = "F値" & ChrW(12288)
                lblRHF1.Text = "F値" & ChrW(12288)
                lblLHF2.Visible = False
                lblMHF2.Visible = False
                lblRHF2.Visible = False
                cmbMFf.Visible = False
                cmbLFf.Visible = False
                cmbRFf.Visible = False
            Case CheckState.Checked
                lblLHF1.Text = "F値 ウェブ"
                lblMHF1.Text = "F値 ウェブ"
                lblRHF1.Text = "F値 ウェブ"
                lblLHF2.Visible = True
                lblMHF2.Visible = True
                lblRHF2.Visible = True
                cmbMFf.Visible = True
                cmbLFf.Visible = True
                cmbRFf.Visible = True
        End Select
    End Sub

    Private Sub lblLHF1_Click(sender As Object, e As EventArgs) Handles lblLHF1.Click

    End Sub

    ''' <summary>
    ''' The web-strength combos for all three parts call Get_inH on every selection change.
    ''' </summary>
    Private Sub cmbLFw_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLFw.SelectedIndexChanged
        Get_inH()
    End Sub

    Private Sub cmbMFw_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMFw.SelectedIndexChanged
        Get_inH()
    End Sub

    Private Sub cmbRFw_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbRFw.SelectedIndexChanged
        Get_inH()
    End Sub

    Private Sub btnInpStressRelease_Click(sender As Object, e As EventArgs) Handles btnInpStressRelease.Click
        'リングの応力状態を解除する
        '各リングの無応力の状態
        Dim i As Short
        Dim msg1 As String = "リングの個別応力設定を解除します。"
        Dim n As Integer
        ' MsgBox returns vbOK only when OK is pressed; Cancel or closing the box leaves the ring
        ' data unchanged.
        n = MsgBox(msg1, vbOKCancel Or vbQuestion, "個別応力解除")
        If n = vbOK Then
            For i = 1 To iH.nRing
                With iH.mRing(i)
                    ' Only rings whose nInpStress is 1 are reset to 0; any other value is left as
                    ' it is. The grid is then redrawn.
                    If .nInpStress = 1 Then
                        .nInpStress = 0
                    End If
                End With
            Next
            Call Show_dgvRing_All()
        End If
    End Sub

    Private Sub chkJikuForce_CheckedChanged(sender As Object, e As EventArgs) Handles chkJikuForce.CheckedChanged

    End Sub

    Private Sub chkJikuForce_Click(sender As Object, e As EventArgs) Handles chkJikuForce.Click
        '軸力のあり
        If chkJikuForce.Checked = True Then
            nudJikuForce.Enabled = True
            lblJikuryoku.Enabled = True
        Else
            nudJikuForce.Enabled = False
            lblJikuryoku.Enabled = False
        End If
    End Sub

    Private Sub lblRHHariSize_DoubleClick(sender As Object, e As EventArgs) Handles lblRHHariSize.DoubleClick
        ' A double click on the right-end size label opens the size dialog with argument 2.
        Sub_Show_dlgSizeH(2)
    End Sub

    Private Sub btnMuPrint_Click(sender As Object, e As EventArgs) Handles btnMuPrint.Click
        ' Follows the same steps as the first mode of btnKentouView_Click and creates a new
        ' frm_KentouView each time. When mMuhokyou.fSetMuhokyou is set it also runs Calc_Muhokyou2
        ' for the current beam only. It does not change btnKentouView's caption.
        fPrintDocumentK = 1
        frm_KentouView = New frmKentouView
        Do_Kentou()
        mHari(nowHari) = iH
        Calc_Zone()
        If mMuhokyou.fSetMuhokyou Then
            Call Calc_Muhokyou2(nowHari, nowHari)
        End If
        mPrin.NowNo = nowHari
        Print_KentouView()  '最初にPreviewが表示される
        If mPrin.MaxPageNo > 1 Then
            nPrintKentouK = 1
        Else
            nPrintKentouK = 0
        End If
        frm_KentouView.Set_Button(nPrintKentouK)
    End Sub

    Private Sub dgvRing_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvRing.CellMouseClick
    End Sub

    Private Sub dgvRing_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRing.CellMouseLeave
    End Sub

    Private Sub dgvRing_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) _
    Handles dgvRing.CellValueChanged
    End Sub

    Private Sub dgvRing_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvRing.CurrentCellDirtyStateChanged
        ' コンボボックスのカレントセルの値が変更されたらすぐにコミットする
        If dgvRing.CurrentCellAddress.X = 10 AndAlso dgvRing.IsCurrentCellDirty Then
            dgvRing.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub
End Class
