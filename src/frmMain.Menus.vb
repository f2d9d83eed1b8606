' Menu, toolbar, grid and dialog handlers of the main form that manage a list of entries held in
' the 1-based array mHari with count nHari, and send the user on to the print, file, CSV, KAP and
' settings routines. The shared cursor nowHari is set from the grid selection by the handlers,
' then read by the add, edit, delete and move routines, which change mHari and nHari and redraw
' through Show_Hari and Set_Btn. mDoc.fEdit records unsaved changes, while mKAP.fLoadKAP and the
' mMuhokyou flags decide which menus and buttons are offered. Printing runs Show_PrintList, then
' Calc_Total, then Print_Preview, which resets the page counters in Print_Def before handing
' PrintDocument1 over.
Imports System.IO
Imports System.Math

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Setting Handled drops the key, so commas and vertical bars typed here never reach the text
    ''' box or mINP.sProject.
    ''' </summary>
    Private Sub txtProject_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProject.KeyPress
        If e.KeyChar = ","c Or e.KeyChar = "|"c Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Every edit is copied at once, so Print_Preview always names the print job after the text
    ''' currently shown.
    ''' </summary>
    Private Sub txtProject_TextChanged(sender As Object, e As EventArgs) Handles txtProject.TextChanged
        'TextChanged
        mINP.sProject = txtProject.Text
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' ページ設定ダイアログボックスの Documentプロパティに
        ' PrintDocumentオブジェクトを指定
        PageSetupDialog1.Document = PrintDocument1
        ' ページ設定ダイアログボックスを表示する
        PageSetupDialog1.ShowDialog()
    End Sub
    Private Sub PrintPreviewDialog1_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

    End Sub
    Private Sub PrintPreviewDialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub tsmPrint_Click(sender As Object, e As EventArgs) Handles tsmPrint.Click
        Show_PrintList()
    End Sub
    ''' <summary>
    ''' fPrintDocumentK is cleared before each dialog. OK prints directly and Yes opens the preview;
    ''' every other result does nothing. Both printing paths run Calc_Total first, so the totals are
    ''' current when pages are built.
    ''' </summary>
    Private Sub Show_PrintList()
        fPrintDocumentK = 0
        Dim dlgPrintList As New dlgPrintList
        Select Case dlgPrintList.ShowDialog(Me)
            Case Windows.Forms.DialogResult.OK
                Calc_Total()
                Print_Preview("PRINT")
            Case Windows.Forms.DialogResult.Cancel
            Case Windows.Forms.DialogResult.No
            Case Windows.Forms.DialogResult.Abort
            Case Windows.Forms.DialogResult.Retry
            Case Windows.Forms.DialogResult.Ignore
            Case Windows.Forms.DialogResult.Yes
                Calc_Total()
                Print_Preview("PREVIEW")
        End Select
    End Sub
    ''' <summary>
    ''' Returns -1 when n is past the last entry. When mPrintList.n_chkPrintOK is 1 it returns n
    ''' unchanged; otherwise it returns the first index from n on whose sAllHantei is "NG", or 0 if
    ''' there is none. Example: nHari = 5 with entries 3 and 5 NG gives 3 for n = 1, 5 for n = 4 and
    ''' -1 for n = 6.
    ''' </summary>
    Public Function Get_PrintSyuuseiPage(n As Short) As Short
        Dim i As Short
        If n > nHari Then
            Return -1
        End If
        If mPrintList.n_chkPrintOK = 1 Then
            Return n
        End If
        For i = n To nHari
            If mHari(i).sAllHantei = "NG" Then
                Return i
            End If
        Next
        Return 0
    End Function
    ''' <summary>
    ''' Same scan as Get_PrintSyuuseiPage, looking for the first entry from n on with no rings
    ''' (nRing = 0). Example: nRing values 2, 0, 1 give 2 for n = 1, 0 for n = 3 and -1 for n = 4.
    ''' </summary>
    Public Function Get_NoRingPage(n As Short) As Short
        Dim i As Short
        If n > nHari Then
            Return -1
        End If
        For i = n To nHari
            If mHari(i).nRing = 0 Then
                Return i
            End If
        Next
        Return 0
    End Function
    ''' <summary>
    ''' Adds up nRing over entries 1 to nHari, the same sum that Is_Ring returns; with no entries
    ''' the loop does not run and 0 is returned.
    ''' </summary>
    Public Function Is_NoRing() As Short
        Dim nNOring As Short
        nNOring = 0
        For i As Short = 1 To nHari
            nNOring = nNOring + mHari(i).nRing
        Next
        Return nNOring
    End Function
    ''' <summary>
    ''' Total ring count over all entries. Example: nRing values 2, 0, 3 give 5. An empty list gives
    ''' 0.
    ''' </summary>
    Public Function Is_Ring() As Short
        Dim nZone As Short
        nZone = 0
        For i As Short = 1 To nHari
            nZone = nZone + mHari(i).nRing
        Next
        Return nZone
    End Function
    ''' <summary>
    ''' Does nothing when the list is empty or the printer dialog is cancelled. Paper and counters
    ''' are set before the document is attached, so both the direct print and the preview start from
    ''' page 1. Any sPrint_Type other than "PRINT" or "PREVIEW" only does the setup.
    ''' </summary>
    Public Sub Print_Preview(sPrint_Type As String)
        Dim sTmp As String
        Dim dlgPrintPreview As frmPrintPreview

        'ページ設定
        If nHari < 1 Then Exit Sub
        ' The printer dialog runs first, so Set_Paper works on the printer the user has just
        ' chosen.
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            'デフォルトプリンタの設定を更新する
            Set_Paper()
            Print_Def()
            dlgPrintPreview = New frmPrintPreview
            With dlgPrintPreview
                .StartPosition = FormStartPosition.Manual
                ' The preview window opens over the main form at the same position and size.
                .SetBounds(Left, Top, Width, Height)
            End With
            ' StandardPrintController prints without the default progress dialog.
            PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController
            PrintDocument1.DocumentName = mINP.sProject
            ' The document is attached to the preview control in both modes, but only the PREVIEW
            ' branch shows the form; PRINT sends pages through PagePrintController.Print_Pages.
            dlgPrintPreview.ExPrintPreviewControl.Document = PrintDocument1
            Select Case sPrint_Type
                Case "PRINT"
                    PagePrintController.Print_Pages(PrintDocument1)
                    sTmp = "印刷が終了しました。"
                    MsgBox(sTmp, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "印刷")
                Case "PREVIEW"
                    dlgPrintPreview.ShowDialog()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Puts the paging state back to the first page with nothing printed and no known page count,
    ''' so each run starts fresh rather than where the previous one stopped; npType comes from
    ''' Get_PrintDocType(-1).
    ''' </summary>
    Friend Sub Print_Def()
        mPrin.NowPrintPage = 0
        mPrin.NowNo = 1
        mPrin.MaxPageNo = 0
        mPrin.NowPageNo = 1
        mPDoc.nViewType = 0
        mPDoc.npType = Get_PrintDocType(-1)
    End Sub
    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click
        Show_PrintList()
    End Sub
    Private Sub tsbTekiyou_Click(sender As Object, e As EventArgs) Handles tsbTekiyou.Click
        Show_Tekiyou("適用範囲", 0)
    End Sub
    Private Sub tsbHariAdd_Click(sender As Object, e As EventArgs) Handles tsbHariAdd.Click
        nowHari = Get_SelRow()
        Hari_Add()
    End Sub
    ''' <summary>
    ''' Appends a blank entry at nHari + 1 that takes inH from mINP.inH, with no rings and 32 zone
    ''' slots. It keeps copies of its rings and zones in orgRing and orgZone, loads iH, then opens
    ''' frmInpHari in "ADD" mode. OK redraws the grid; cancel takes nHari back.
    ''' </summary>
    Private Sub Hari_Add()
        Dim dlgInpHari As frmInpHari

        ' The scope dialog is opened in mode 2 only before the very first entry is added.
        If nHari = 0 Then
            Call Show_Tekiyou("適用範囲", 2)
        End If
        nHari = nHari + 1
        ' Preserve keeps the existing entries. Index 0 is never used, since every loop runs from 1
        ' to nHari.
        ReDim Preserve mHari(nHari)
        mHari(nHari).inH = mINP.inH
        mHari(nHari).nRing = 0
        With mHari(nHari)
            ' With nRing at 0 the ring array holds only slot 0, and the zone array gets slots 0 to
            ' 32.
            ReDim .mRing(.nRing)
            ReDim .mZone(32)
        End With
        ' With orgnRing at 0 the ring copy loop does not run, so orgRing is an empty snapshot and
        ' orgZone keeps the 32 blank zones.
        orgnRing = mHari(nHari).nRing
        ReDim orgRing(orgnRing)
        For i As Integer = 1 To orgnRing
            orgRing(i) = mHari(nHari).mRing(i)
        Next
        ReDim orgZone(32)
        For i As Integer = 1 To 32
            orgZone(i) = mHari(nHari).mZone(i)
        Next
        nowHari = nHari
        sInpHariMode = "ADD"
        iH = mHari(nHari)
        mINP.inH.nchkW2 = 1
        mINP.inH.nchkW3 = 1
        dlgInpHari = New frmInpHari()
        If dlgInpHari.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            dlgInpHari = Nothing
            Show_Hari(True)
        Else
            ' Cancel rolls back nHari, and nowHari to the selected row. The next add or delete
            ' ReDims mHari to the count again.
            nHari = nHari - 1
            nowHari = Get_SelRow()
            dlgInpHari = Nothing
        End If
        ' fEdit is True while any entry exists, so cancelling the first add leaves an empty
        ' document marked as unchanged.
        Set_Btn()
        If nHari = 0 Then
            mDoc.fEdit = False
        Else
            mDoc.fEdit = True
        End If
    End Sub
    Private Sub tsbHariDelete_Click(sender As Object, e As EventArgs) Handles tsbHariDelete.Click
        nowHari = Get_SelRow()
        Hari_Delete()
    End Sub
    Private Sub Hari_Delete()
        Dim dResult As System.Windows.Forms.DialogResult
        Dim sMsg As String
        ' nowHari indexes mHari directly, so it has to point at an existing opening. It is 0 when no
        ' row is selected, and then nothing is deleted.
        If nowHari = 0 Then Exit Sub
        sMsg = "[" & mHari(nowHari).inH.sSign & "] を削除します。"
        ' Button2 (Cancel) is the default, so pressing Enter does not delete.
        dResult = MessageBox.Show(sMsg, "削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        Select Case dResult
            Case Windows.Forms.DialogResult.OK
                ' Removing the only entry clears the grids and the KAP link and makes the document
                ' unchanged, like Hari_New, but leaves the title and the Muhokyou flags alone.
                If nHari = 1 Then
                    nHari = 0
                    ReDim mHari(0)
                    nowHari = 0
                    dgvHari.Rows.Clear()
                    dgvHRing.Rows.Clear()
                    dgvZone.Rows.Clear()
                    mKAP.fLoadKAP = 0
                    mKAP.strLoadKAP = ""
                    iH.nRing = 0
                    Set_Btn()
                    mDoc.fEdit = False
                Else
                    Dim i As Short
                    ' Later entries shift down by one. Example: nHari = 4 and nowHari = 2 copies 3
                    ' to 2 and 4 to 3, then nHari becomes 3 and slot 4 is dropped.
                    For i = nowHari To nHari - 1
                        mHari(i) = mHari(i + 1)
                    Next i
                    nHari = nHari - 1
                    ReDim Preserve mHari(nHari)
                    ' After the last entry is deleted the cursor moves to the new last entry, so
                    ' it still points at a valid entry.
                    If nowHari > nHari Then
                        nowHari = nHari
                    End If
                    Show_Hari(True)
                    Set_Btn()
                    mDoc.fEdit = True
                End If
        End Select
    End Sub
    Private Sub tsbHariEdit2_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub tsbHariEdit_Click(sender As Object, e As EventArgs) Handles tsbHariEdit.Click
        nowHari = Get_SelRow()
        If nowHari = 0 Then
            ' With no selection the grid's current cell is used instead; CurrentCellAddress is
            ' (-1, -1) when there is none, which gives 0 and skips the edit.
            Dim ct As Point = dgvHari.CurrentCellAddress
            nowHari = ct.Y + 1
        End If
        If nowHari > 0 Then
            Hari_Edit()
        End If
    End Sub
    Private Sub tsmKekka_Click(sender As Object, e As EventArgs) Handles tsmKekka.Click
        Show_Check(1)
    End Sub
    Private Sub tsmHariCopy_Click(sender As Object, e As EventArgs) Handles tsmHariCopy.Click
        Hari_Copy()
    End Sub
    Private Sub tsmHariAdd_Click(sender As Object, e As EventArgs) Handles tsmHariAdd.Click
        Hari_Add()
    End Sub
    Private Sub tsbCSVExport_Click(sender As Object, e As EventArgs) Handles tsbCSVExport.Click
        SaveAs_EG_csv()
    End Sub
    Private Sub tsmFile_Click(sender As Object, e As EventArgs) Handles tsmFile.Click

    End Sub
    Private Sub tsmNew_Click(sender As Object, e As EventArgs) Handles tsmNew.Click
        Hari_New()
    End Sub
    ''' <summary>
    ''' Starts an empty document after the user confirms that unsaved work may be lost. It clears
    ''' entries, grids, the KAP link and the Muhokyou flags, then renames the document "新規" in the
    ''' current directory and refreshes the title.
    ''' </summary>
    Private Sub Hari_New()
        Dim iRet As Integer
        Dim sTmp As String

        If mDoc.fEdit Then
            sTmp = "現在作業中のデータは保存されていません。" & vbCr & "よろしいですか？"
            iRet = MsgBox(sTmp, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "新規")
            ' MsgBox returns 1 for OK; any other answer leaves the current document as it is.
            If iRet = 1 Then
            Else
                Exit Sub
            End If
        End If
        nHari = 0
        ReDim mHari(0)
        nowHari = 0
        dgvHari.Rows.Clear()
        dgvHRing.Rows.Clear()
        dgvZone.Rows.Clear()
        mKAP.fLoadKAP = 0
        mKAP.strLoadKAP = ""
        iH.nRing = 0
        mMuhokyou.fSetMuhokyou = False
        mMuhokyou.fSetFirstMuList = False
        Set_Btn()
        Set_Muhokyou_Btn()
        Set_Menu_Muhokyou()
        mDoc.fEdit = False
        mDoc.sFileName = "新規"
        Set_DocPath(mDoc.sDirectoryName & "\" & mDoc.sFileName)
        Set_Title()
    End Sub
    Private Sub tsmCSVExport_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub Button1_Click_1(sender As Object, e As EventArgs)

    End Sub
    Private Sub PictureBox3_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub Set_Title()
        ' The title is built from the base name and the extension stored in mDoc.
        Me.Text = mDoc.sWithourExt & mDoc.sExt & "-EGリング検討ソフト Ver.2"
    End Sub
    Private Sub tsmExit_Click(sender As Object, e As EventArgs) Handles tsmExit.Click
        Me.Close()
    End Sub
    Private Sub tsbOpen_Click(sender As Object, e As EventArgs) Handles tsbOpen.Click
        Open_EGD()
    End Sub
    Private Sub tsbSaveAs_Click(sender As Object, e As EventArgs) Handles tsbSaveAs.Click
        ' Save As is offered only when there is at least one entry to write.
        If nHari > 0 Then
            SaveAs_EGD()
        End If
    End Sub
    Private Sub tsbSave_Click(sender As Object, e As EventArgs) Handles tsbSave.Click
        Save_EGD()
    End Sub
    Private Sub tsbKekka_Click(sender As Object, e As EventArgs) Handles tsbKekka.Click
        Show_Check(1)
    End Sub
    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub
    Private Sub cmsAdd_Click(sender As Object, e As EventArgs) Handles cmsAdd.Click
        Hari_Add()
    End Sub
    Private Sub tsmHariEdit_Click(sender As Object, e As EventArgs) Handles tsmHariEdit.Click
        Hari_Edit()
    End Sub
    Private Sub tsmHariDelete_Click(sender As Object, e As EventArgs) Handles tsmHariDelete.Click
        Hari_Delete()
    End Sub
    Private Sub tsmMoveTop_Click(sender As Object, e As EventArgs) Handles tsmMoveTop.Click
        Hari_Move_Top()
    End Sub
    Private Sub dgvHari_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvHari.CellClick

    End Sub
    Private Sub dgvHari_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvHari.CellContentClick

    End Sub
    Private Sub dgvHari_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvHari.CellMouseClick

    End Sub
    Private Sub dgvHari_DoubleClick(sender As Object, e As EventArgs) Handles dgvHari.DoubleClick
        ' The loop leaves nowHari at the last selected row, 1-based. With no selected row nowHari
        ' keeps its earlier value.
        For Each Row As System.Windows.Forms.DataGridViewRow In dgvHari.SelectedRows
            nowHari = Row.Index + 1
        Next
        If nowHari > 0 Then
            Hari_Edit()
        End If
    End Sub
    Private Sub dgvHari_MouseDown(sender As Object, e As MouseEventArgs) Handles dgvHari.MouseDown
        ' The context menu is attached only when Muhokyou mode is off, no KAP csv is loaded and
        ' the list has entries. In Muhokyou mode whatever menu is already attached stays.
        If mMuhokyou.fSetMuhokyou = False Then
            Select Case mKAP.fLoadKAP
                Case 0
                    If nHari > 0 Then
                        Me.dgvHari.ContextMenuStrip = Me.ContextMenuStrip1
                    Else
                        Me.dgvHari.ContextMenuStrip = Nothing
                    End If
                Case 1, 2
                    Me.dgvHari.ContextMenuStrip = Nothing
            End Select
        Else
        End If
    End Sub
    Private Sub dgvHari_SelectionChanged(sender As Object, e As EventArgs) Handles dgvHari.SelectionChanged
        ' Mono also raises this while the closed form disposes its grids, and midway through a row
        ' change with no row or both rows selected; MultiSelect is off, so only one row is settled.
        If Me.Disposing OrElse dgvHari.SelectedRows.Count <> 1 Then Exit Sub
        For Each Row As System.Windows.Forms.DataGridViewRow In dgvHari.SelectedRows
            nowHari = Row.Index + 1
        Next
        ' Set_Move runs with the new cursor before the redraw. In Muhokyou mode the grids are not
        ' redrawn when the selection changes.
        Set_Move()

        Select Case mMuhokyou.fSetMuhokyou
            Case True
            Case False
                Show_Hari(True)
        End Select
    End Sub
    Private Sub cmsMoveTop_Click(sender As Object, e As EventArgs) Handles cmsMoveTop.Click
        Hari_Move_Top()
    End Sub
    Private Sub tsmMovePrev_Click(sender As Object, e As EventArgs) Handles tsmMovePrev.Click
        Hari_Move_Prev()
    End Sub
    Private Sub cmsMovePrev_Click(sender As Object, e As EventArgs) Handles cmsMovePrev.Click
        Hari_Move_Prev()
    End Sub
    Private Sub tsmMoveNext_Click(sender As Object, e As EventArgs) Handles tsmMoveNext.Click
        Hari_Move_Next()
    End Sub
    Private Sub cmsMoveNext_Click(sender As Object, e As EventArgs) Handles cmsMoveNext.Click
        Hari_Move_Next()
    End Sub
    Private Sub tsmMoveLast_Click(sender As Object, e As EventArgs) Handles tsmMoveLast.Click
        Hari_Move_Last()
    End Sub
    Private Sub cmsMoveLast_Click(sender As Object, e As EventArgs) Handles cmsMoveLast.Click
        Hari_Move_Last()
    End Sub
    Private Sub tsmEdit_Click(sender As Object, e As EventArgs) Handles tsmEdit.Click

    End Sub
    Private Sub tsmHariCopyM_Click(sender As Object, e As EventArgs) Handles tsmHariCopyM.Click
        Hari_CopyM()
    End Sub
    Private Sub cmsCopyM_Click(sender As Object, e As EventArgs) Handles cmsCopyM.Click
        Hari_CopyM()
    End Sub
    Private Sub tsmEGExport_Click(sender As Object, e As EventArgs) Handles tsmEGExport.Click
        SaveAs_EG_csv()
    End Sub
    Private Sub tsmKAPImport_Click(sender As Object, e As EventArgs) Handles tsmKAPImport.Click
        Open_KAP_csv()
    End Sub
    Private Sub tsmKAPRImport_Click(sender As Object, e As EventArgs) Handles tsmKAPRImport.Click
        Open_KAPRange_csv()
    End Sub
    Private Sub dgvHRing_CellContentClick_1(sender As Object, e As DataGridViewCellEventArgs) Handles dgvHRing.CellContentClick

    End Sub
    Private Sub tsmEGRExport_Click(sender As Object, e As EventArgs) Handles tsmEGRExport.Click
        SaveAs_EGRange_csv()
    End Sub
    Private Sub tsmKAP_Click(sender As Object, e As EventArgs) Handles tsmKAP.Click

    End Sub
    Private Sub tsmKiyaku_Click(sender As Object, e As EventArgs) Handles tsmKiyaku.Click
        dlgKiyaku.ShowDialog()
    End Sub
    Private Sub tsmTorisetu_Click(sender As Object, e As EventArgs) Handles tsmTorisetu.Click
        ' Mono runs a document itself instead of handing it to a viewer; xdg-open hands it on.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            System.Diagnostics.Process.Start("xdg-open", """" & sAppPath & "Manual2.pdf""") : Exit Sub
        End If
        ' On other platforms the PDF in the application folder is opened with its associated
        ' program.
        Dim p As System.Diagnostics.Process = _
System.Diagnostics.Process.Start(sAppPath & "Manual2.pdf")
    End Sub
    Private Sub tsmKAPRelease_Click(sender As Object, e As EventArgs) Handles tsmKAPRelease.Click
        Dim sMsg As String
        Dim nRet As Integer
        ' Only acts while a KAP csv is loaded (fLoadKAP 1 or 2). MsgBox returns 6 for Yes.
        ' Clearing the flag lets Set_Btn and dgvHari_MouseDown offer adding and deleting again.
        Select Case mKAP.fLoadKAP
            Case 1, 2
                sMsg = "現在KAPからのcsvを読み込んでいます。"
                sMsg = sMsg + vbCr + "追加・削除を可能にするとKAPへ渡すcsvは書き出しできなくなります。"
                sMsg = sMsg + vbCr + "よろしいですか？"
                nRet = MsgBox(sMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "KAP連携解除")
                If nRet = 6 Then
                    mKAP.fLoadKAP = 0
                    Set_Btn()
                End If
        End Select
    End Sub
    Private Sub ヘルプHToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmHelp.Click

    End Sub
    Private Sub ProgressBar1_Click(sender As Object, e As EventArgs) Handles ProgressBar1.Click

    End Sub
    ''' <summary>
    ''' Reports whether another process holds the file by renaming it to name + ".BK" and back; any
    ''' exception counts as in use. A missing file gives False. After the first MoveTo, fi points at
    ''' the ".BK" name, which is why the original name is kept in OrgName.
    ''' </summary>
    Private Function CheckFileUsing(ByVal vstrFilePath As String) As Boolean

        Dim fi As New System.IO.FileInfo(vstrFilePath)

        'ファイル名を保持しておく
        Dim OrgName As String
        OrgName = fi.Name

        'ファイルがない場合、処理を抜ける
        If Not fi.Exists Then
            Return False
        End If

        'ファイルのリネームを試みる
        Try
            'ファイルのリネーム（名称の変更）
            fi.MoveTo(System.IO.Path.Combine(fi.DirectoryName, fi.Name + ".BK"))
            fi.MoveTo(System.IO.Path.Combine(fi.DirectoryName, OrgName))
            Return False

            'キャッチした場合
        Catch ex As Exception
            '外部で排他されている場合は例外が発生する
            Return True
        End Try
    End Function
    Private Sub tsmKankyou_Click(sender As Object, e As EventArgs) Handles tsmKankyou.Click
        Dim dlgKankyou As dlgKankyou
        Dim dResult As System.Windows.Forms.DialogResult
        dlgKankyou = New dlgKankyou
        ' Only OK recalculates every entry and refreshes the grid and buttons, because the
        ' settings feed those calculations.
        dResult = dlgKankyou.ShowDialog(Me)
        Select Case dResult
            Case Windows.Forms.DialogResult.OK
                Calc_AllHari("再計算中・・・")
                Show_Hari(True)
                Set_Muhokyou_Btn()
                Set_Btn()
            Case Windows.Forms.DialogResult.Cancel
            Case Else
        End Select
    End Sub
    Private Sub dgvZone_CellContentClick_1(sender As Object, e As DataGridViewCellEventArgs) Handles dgvZone.CellContentClick

    End Sub
    Private Sub tsbRegion_Click(sender As Object, e As EventArgs) Handles tsbRegion.Click
        Dim frmRegion As New frmRegion
        Dim sTmp As String
        Dim nRet As Integer
        ' An empty password is refused before any hashing.
        If txtPassword.Text = "" Then
            sTmp = "パスワードを入力してください。"
            nRet = MsgBox(sTmp, MsgBoxStyle.OkOnly, "補強領域設定終了")
            Exit Sub
        End If
        ' The password is kept as its SHA-256 in hex, as sha256sum prints it, in the setting
        ' RegionPasswordHash.
        sTmp = LCase(Replace(BitConverter.ToString(System.Security.Cryptography.SHA256.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(txtPassword.Text))), "-", ""))
        If sTmp = My.Settings.RegionPasswordHash Then
            frmRegion.Show(Me)
        Else
            sTmp = "パスワードが間違っています。"
            nRet = MsgBox(sTmp, MsgBoxStyle.OkOnly, "補強領域設定終了")
            ' A wrong password clears the box, so the next try starts empty.
            txtPassword.Text = ""
        End If
    End Sub
    Private Sub tsbUp_Click(sender As Object, e As EventArgs) Handles tsbUp.Click
        Hari_Move_Prev()
    End Sub
    Private Sub tsbDown_Click(sender As Object, e As EventArgs) Handles tsbDown.Click
        Hari_Move_Next()
    End Sub
    Private Sub tsbCalc_Click(sender As Object, e As EventArgs) Handles tsbCalc.Click
        Show_CalcSheet()
    End Sub
    Private Sub tsmCalc_Click(sender As Object, e As EventArgs) Handles tsmCalc.Click
        Show_CalcSheet()
    End Sub

    Private Sub tsmSaveKAP_Click(sender As Object, e As EventArgs) Handles tsmSaveKAP.Click
        SaveKAP_csv()
    End Sub

    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Check_IdouJudge()
        Exit Sub
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    ''' <summary>
    ''' Rebuilds mMuhokyou.mMuList from scratch with one item per distinct pair of Get_Sign(sSign)
    ''' and sFL, then opens dlgMuhokyou; OK recalculates all entries. Where entries repeat a pair,
    ''' the first one supplies Setugou and Syubetu. Example: signs and floors giving A/1F, A/1F,
    ''' B/1F make two items.
    ''' </summary>
    Private Sub tsbMuhokyou_Click(sender As Object, e As EventArgs)
        Dim target As Integer
        Dim dlgMuhokyou As dlgMuhokyou
        Dim dResult As System.Windows.Forms.DialogResult
        Dim sMuSign As String
        Dim sMuFL As String
        Dim sMuSetugou_19 As String
        Dim nMuSetugou As Short
        Dim nMuSyubetu As Short

        mMuhokyou.nMu = 0
        For n As Integer = 1 To nHari
            With mHari(n)
                sMuSign = Get_Sign(.inH.sSign)
                sMuFL = .inH.sFL
                sMuSetugou_19 = .inH.sSetugou
                nMuSetugou = .inH.nSetugou
                nMuSyubetu = .inH.indexSyubetu
            End With
            '最後に追加
            target = 0
            ' A linear search over the items already added; target 1 means the pair is already
            ' listed.
            For i As Integer = 1 To mMuhokyou.nMu
                If mMuhokyou.mMuList(i).sMuSign = sMuSign AndAlso mMuhokyou.mMuList(i).sMuFL = sMuFL Then
                    target = 1
                    Exit For
                End If
            Next
            If target = 0 Then
                mMuhokyou.nMu = mMuhokyou.nMu + 1
                ReDim Preserve mMuhokyou.mMuList(mMuhokyou.nMu)
                With mMuhokyou.mMuList(mMuhokyou.nMu)
                    .sMuSign = sMuSign
                    .sMuFL = sMuFL
                    .sMuSetugou_19 = sMuSetugou_19
                    .nMuSetugou_19 = nMuSetugou
                    .nMuSyubetu_3 = nMuSyubetu
                    ' Each new item's reinforcement type starts as "－", and its Setugou_6 is
                    ' derived from Syubetu and Setugou by fn_nMuSetugou_6.
                    .ret_Setugou_6 = fn_nMuSetugou_6(.nMuSyubetu_3, .nMuSetugou_19)
                    .sMuHokyouType_AK = "－"
                End With
            End If
        Next
        dlgMuhokyou = New dlgMuhokyou()
        dResult = dlgMuhokyou.ShowDialog(Me)
        If dResult = Windows.Forms.DialogResult.OK Then
            Calc_AllHari("再計算中・・・")
            Show_Hari(True)
        Else
        End If
    End Sub

    Private Sub tsmMuhokyou_Click(sender As Object, e As EventArgs) Handles tsmMuhokyou.Click
        Dim fLogin As Boolean
        Dim dlgMuhokyou As dlgMuhokyou
        Dim dResult As System.Windows.Forms.DialogResult
        ' No login is asked for when fLogin is -1; otherwise dlgLogin must return OK before the
        ' dialog opens.
        If mMuhokyou.fLogin <> -1 Then
            Dim dlgLogin As New dlgLogin
            Dim dResult2 As System.Windows.Forms.DialogResult
            dResult2 = dlgLogin.ShowDialog(Me)
            If dResult2 = Windows.Forms.DialogResult.OK Then
                fLogin = True
            End If
        Else
            fLogin = True
        End If
        If fLogin = True Then
            tsmLogout.Visible = True
            tsmSep1.Visible = True
            dlgMuhokyou = New dlgMuhokyou
            ' Make_FirstMuList runs only until fSetFirstMuList is set, so settings made earlier
            ' survive the next time the dialog opens.
            If mMuhokyou.fSetFirstMuList = False Then
                Make_FirstMuList()
            End If
            dResult = dlgMuhokyou.ShowDialog(Me)
            If dResult = Windows.Forms.DialogResult.OK Then
                ' The mode flag is set before Set_Muhokyou_Btn and Calc_AllHari2 run, so both see
                ' Muhokyou mode as on.
                mMuhokyou.fSetMuhokyou = True
                Cursor = Cursors.WaitCursor
                Set_Muhokyou_Btn()
                Calc_AllHari2()
                Show_Hari(True)
                Cursor = Cursors.Default
                ' The flag is read again after the recalculation, so the menu text and the release
                ' item change only if it is still True by then.
                If mMuhokyou.fSetMuhokyou = True Then
                    tsmMuhokyou.Text = "区分設定変更(&C)"
                    tsmDeMuhokyou.Visible = True
                End If
            Else
            End If
            dlgLogin.Dispose()
        Else
        End If
    End Sub

End Class
