' Lists a beam's zones in a grid, formats zone ranges as text, copies and reorders beams in the
' 1-based array mHari, and opens CSV and EGD files and saves EGD files. nHari counts the beams and
' nowHari is the current one. Slot 0 of mHari is a swap buffer for the move routines. The copy,
' move and load routines finish successfully by calling Show_Hari(True). The loaders set the
' document path, project name, nowHari = 1 and mKAP.fLoadKAP before refreshing the display. The
' save routines check CheckFileUsing first and fall back to a Save As dialog.
Imports System.Runtime.InteropServices
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads mHari(n) into iH, then passes twice over zones 1..32. The first pass counts zones with
    ''' nNG = 0 to size dgvZone, and the second fills one row for each such zone, in index order.
    ''' </summary>
    Private Sub Show_Zone(n As Short)
        iH = mHari(n)

        Dim nn As Short = 0
        Dim i As Short
        For i = 1 To 32
            If iH.mZone(i).nNG = 0 Then
                nn = nn + 1
            End If
        Next

        ' With no zone to show the grid is cleared. Otherwise RowCount adds or removes rows so
        ' that rows 0..nn-1 exist for the second pass.
        If nn = 0 Then
            dgvZone.Rows.Clear()
        Else
            dgvZone.RowCount = nn
        End If

        ' nn is reused as the row counter. The second pass picks the same zones in the same order,
        ' so row nn-1 always exists.
        nn = 0
        With dgvZone
            For i = 1 To 32
                Dim zz As typeZ = iH.mZone(i)
                If zz.nNG = 0 Then
                    nn = nn + 1
                    With .Rows(nn - 1)
                        .Cells(0).Value = sKatasiki(i)

                        Dim sLh As String = Get_ZoneLh(zz)
                        ' Get_ZoneLh returns Nothing when fDev is not 0, 1 or 2. Cell 1 is then
                        ' not written and keeps whatever the row held before.
                        If sLh IsNot Nothing Then .Cells(1).Value = sLh
                        .Cells(2).Value = Get_ZoneE(zz)
                    End With
                End If
            Next

        End With

        ' A negative fDiffH shows a note that the listed E ranges hold for the central section
        ' outside the plastic zone, and that end sections and plastic-zone ranges must be checked
        ' separately.
        If iH.fDiffH < 0 Then
            tslDiffH.Text = "※一覧表の[E]の範囲は、中央断面、塑性化領域外の場合です。端部断面および塑性化領域範囲は別途ご確認下さい。"
        Else
            tslDiffH.Text = ""
        End If


    End Sub

    ''' <summary>
    ''' The Lh ranges of a zone as the zone list and frmCalcSheet show them: one, two or three
    ''' ranges for fDev 0, 1 and 2, Nothing for any other value.
    ''' </summary>
    Friend Shared Function Get_ZoneLh(ByVal zz As typeZ) As String
        ' Each bound is scaled by 1000, and CInt rounds it to the nearest integer before Ceiling
        ' or Floor. So dLh1 0.1234 gives 123.4 → 123, and dLh2 0.5678 gives 567.8 → 568. With
        ' "#,###", 1234 prints as "1,234" and 0 prints as an empty string.
        Select Case zz.fDev
            Case 0
                Return "[" & Format(Math.Ceiling(CInt(zz.dLh1 * 1000)), "#,###") _
                & "～" & Format(Math.Floor(CInt(zz.dLh2 * 1000)), "#,###") & "]"

            Case 1
                Return "[" & Format(Math.Ceiling(CInt(zz.dLh1 * 1000)), "#,###") _
                & "～" & Format(Math.Floor(CInt(zz.dLh2 * 1000)), "#,###") & "] [" _
                & Format(Math.Ceiling(CInt(zz.dLh3 * 1000)), "#,###") _
                & "～" & Format(Math.Floor(CInt(zz.dLh4 * 1000)), "#,###") & "]"
            Case 2
                Return "[" & Format(Math.Ceiling(CInt(zz.dLh1 * 1000)), "#,###") _
                & "～" & Format(Math.Floor(CInt(zz.dLh2 * 1000)), "#,###") & "] [" _
                & Format(Math.Ceiling(CInt(zz.dLh3 * 1000)), "#,###") _
                & "～" & Format(Math.Floor(CInt(zz.dLh4 * 1000)), "#,###") & "] [" _
                & Format(Math.Ceiling(CInt(zz.dLh5 * 1000)), "#,###") _
                & "～" & Format(Math.Floor(CInt(zz.dLh6 * 1000)), "#,###") & "]"
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' The E range of a zone. dE1 is rounded up and dE2 down before formatting, so 0.1234～0.5678
    ''' shows as "[124～567]".
    ''' </summary>
    Friend Shared Function Get_ZoneE(ByVal zz As typeZ) As String
        ' Unlike Get_ZoneLh, the scaled values go straight into Ceiling and Floor with no CInt
        ' rounding first.
        Return "[" & Format(Math.Ceiling(zz.dE1 * 1000), "#,###") _
         & "～" & Format(Math.Floor(zz.dE2 * 1000), "#,###") & "]"
    End Function

    Private Sub tspHari_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs)
    End Sub

    Private Sub tsbRingAdd_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub tsmAbout_Click(sender As Object, e As EventArgs) Handles tsmAbout.Click
        frmAbout.ShowDialog()
    End Sub

    Private Sub Egリングの削除HToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub dgvHari_CellContentClick_1(sender As Object, e As DataGridViewCellEventArgs)
    End Sub

    Private Sub tsbAbout_Click(sender As Object, e As EventArgs)
        ' The toolbar button reuses the menu handler, so both show the same About dialog.
        Call tsmAbout_Click(sender, e)
    End Sub

    Private Sub tsmCSVImport_Click(sender As Object, e As EventArgs)
        Open_KAP_csv()

    End Sub


    Private Sub tsmOpen_Click(sender As Object, e As EventArgs) Handles tsmOpen.Click
        Open_EGD()
    End Sub

    Private Sub tsmSaveAs_Click(sender As Object, e As EventArgs) Handles tsmSaveAs.Click
        ' Save As runs only when at least one beam exists.
        If nHari > 0 Then SaveAs_EGD()
    End Sub

    Private Sub dgvHRing_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub StatusStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles StatusStrip.ItemClicked

    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub tsbHariCopy_Click(sender As Object, e As EventArgs) Handles tsbHariCopy.Click
        ' Get_SelRow gives the 1-based beam index, or 0 with no selection, which Hari_Copy treats
        ' as nothing to copy.
        nowHari = Get_SelRow()
        Call Hari_Copy()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Returns the grid row index plus 1, matching mHari's 1-based slots. With several rows
    ''' selected it returns the row enumerated last. With none selected the loop never runs and the
    ''' result is 0.
    ''' </summary>
    Private Function Get_SelRow() As Integer
        Dim dgv As DataGridViewRow
        For Each dgv In dgvHari.SelectedRows
            Get_SelRow = dgv.Index + 1
        Next
    End Function

    ''' <summary>
    ''' Snapshots the current beam's rings and its 32 zones into orgRing and orgZone before the
    ''' editor runs. It then loads the beam into iH and opens frmInpHari modally.
    ''' </summary>
    Private Sub Hari_Edit()
        sInpHariMode = "EDIT"
        orgnRing = mHari(nowHari).nRing
        ' ReDim sizes orgRing to hold indexes 1..orgnRing, which leaves slot 0 unused.
        ReDim orgRing(orgnRing)
        Dim i As Integer
        For i = 1 To orgnRing
            orgRing(i) = mHari(nowHari).mRing(i)
        Next

        ReDim orgZone(32)
        For i = 1 To 32
            orgZone(i) = mHari(nowHari).mZone(i)
        Next

        iH = mHari(nowHari)
        ' ReDim without Preserve gives iH.mZone a new 33-slot array of default zones. The beam's
        ' previous zones remain in orgZone.
        ReDim iH.mZone(32)

        Dim myHari As frmInpHari = New frmInpHari
        ' Only OK refreshes the list. On cancel, orgRing and orgZone stay filled with the
        ' snapshot.
        If myHari.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Call Show_Hari(True)
        Else
        End If


    End Sub

    Private Sub Hari_Copy()
        ' Shifts beams nowHari..nHari up one slot from the top down, so nothing is overwritten.
        ' For example, nHari 3 and nowHari 2 become 4 beams, with slots 2 and 3 holding the same
        ' beam. With no row selected nowHari is 0, slot 0 is scratch space, and nothing is copied.
        If nowHari = 0 Then Exit Sub
        nHari = nHari + 1
        ReDim Preserve mHari(nHari)

        Dim i, j As Short
        For i = nHari - 1 To nowHari Step -1
            mHari(i + 1) = mHari(i)
            ' The destination's ring array is sized to the source's ring count before Copy_mRing
            ' fills rings 1..nRing.
            ReDim Preserve mHari(i + 1).mRing(mHari(i).nRing)
            For j = 1 To mHari(i).nRing
                Call Copy_mRing(mHari(i + 1).mRing(j), mHari(i).mRing(j))
            Next

        Next

        ' The selection moves to the second of the two identical beams.
        nowHari = nowHari + 1
        Call Show_Hari(True)
        ' Marks the document as modified, so Open_EGD asks before discarding it.
        mDoc.fEdit = True

    End Sub

    ''' <summary>
    ''' Appends a copy of the current beam as the new last slot and makes that copy current.
    ''' </summary>
    Private Sub Hari_CopyM()
        nHari = nHari + 1
        ReDim Preserve mHari(nHari)
        mHari(nHari) = mHari(nowHari)
        ' As in Hari_Copy, the copy gets its own ring array.
        ReDim Preserve mHari(nHari).mRing(mHari(nowHari).nRing)
        For j As Short = 1 To mHari(nowHari).nRing
            Call Copy_mRing(mHari(nHari).mRing(j), mHari(nowHari).mRing(j))
        Next

        nowHari = nHari
        Call Show_Hari(True)
    End Sub

    ''' <summary>
    ''' Rotates the current beam to slot 1 through the slot 0 buffer, shifting the beams above it
    ''' down one. For example, A B C with nowHari 3 becomes C A B.
    ''' </summary>
    Private Sub Hari_Move_Top()
        Dim i As Short
        ' A current index of 0 or 1 leaves the order unchanged.
        If nowHari <= 1 Then
            Exit Sub
        Else
            mHari(0) = mHari(nowHari)
            For i = nowHari To 2 Step -1
                mHari(i) = mHari(i - 1)
            Next

        End If

        mHari(1) = mHari(0)
        nowHari = 1
        Call Show_Hari(True)

    End Sub

    ''' <summary>
    ''' Swaps the current beam with the one before it through slot 0, and keeps the same beam
    ''' selected.
    ''' </summary>
    Private Sub Hari_Move_Prev()
        If nowHari = 1 Then ' 先頭なのでMove_Topの処理とする
        Else
            mHari(0) = mHari(nowHari - 1)
            mHari(nowHari - 1) = mHari(nowHari)
            mHari(nowHari) = mHari(0)
            nowHari = nowHari - 1
            Call Show_Hari(True)
        End If
    End Sub
    ''' <summary>
    ''' Swaps the current beam with the next one through slot 0. At the last beam nothing happens.
    ''' </summary>
    Private Sub Hari_Move_Next()
        If nowHari = nHari Then
        Else
            mHari(0) = mHari(nowHari + 1)
            mHari(nowHari + 1) = mHari(nowHari)
            mHari(nowHari) = mHari(0)
            nowHari = nowHari + 1
            Call Show_Hari(True)
        End If
    End Sub
    ''' <summary>
    ''' Rotates the current beam to the end. For example, A B C D with nowHari 2 becomes A C D B.
    ''' </summary>
    Private Sub Hari_Move_Last()
        If nowHari >= nHari Then Exit Sub

        mHari(0) = mHari(nowHari)
        Dim i As Short
        For i = nowHari To nHari - 1
            mHari(i) = mHari(i + 1)
        Next
        mHari(nHari) = mHari(0)
        nowHari = nHari
        Call Show_Hari(True)

    End Sub

    Private Sub Open_KAP_csv()
        Dim ofd As New OpenFileDialog

        ofd.Filter = "csvファイル|*.csv"
        ofd.Title = "KAP.csv読み込み"
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor

            ' The flags are cleared and the buttons and menus refreshed before loading, so they
            ' are reset even if the load fails.
            mMuhokyou.fSetMuhokyou = False
            mMuhokyou.fSetFirstMuList = False
            Set_Muhokyou_Btn()
            Set_Menu_Muhokyou()
            ' Load_KAP_csv returns 0 on success. Any other value skips all of the following steps.
            If Load_KAP_csv(ofd.FileName) = 0 Then
                Show_Tekiyou("適用範囲 - KAPcsv読み込み", 1)

                ' All beams are recalculated before the path and title are set.
                Call Calc_AllHari2()
                Call Set_DocPath(ofd.FileName)
                Call Set_Title()

                ' Set_DocPath must run first, because the project name is taken from the
                ' mDoc.sFileName it sets.
                mINP.sProject = mDoc.sFileName
                txtProject.Text = mINP.sProject
                nowHari = 1
                ' fLoadKAP records the source: 1 here for KAP csv, 2 for KAPRange csv, 0 for
                ' RINGCSV and EGD.
                mKAP.fLoadKAP = 1

                Call Set_Btn()
                Call Show_Hari(False)
                Call Show_Hari(True)
                Cursor.Current = Cursors.Default
            End If
            Cursor.Current = Cursors.Default


        End If

    End Sub

    ''' <summary>
    ''' Follows the same steps as Open_KAP_csv, but calls Load_KAPRange_csv, sets fLoadKAP to 2, and
    ''' selects cmbKentou item 1 before the final refresh.
    ''' </summary>
    Private Sub Open_KAPRange_csv()
        Dim ofd As New OpenFileDialog

        ofd.Filter = "csvファイル|*.csv"
        ofd.Title = "KAPRange.csv読み込み"
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor

            mMuhokyou.fSetMuhokyou = False
            mMuhokyou.fSetFirstMuList = False
            Set_Muhokyou_Btn()
            Set_Menu_Muhokyou()

            If Load_KAPRange_csv(ofd.FileName) = 0 Then

                Show_Tekiyou("適用範囲 - KAPcsv読み込み", 1)

                Call Calc_AllHari2()
                Call Set_DocPath(ofd.FileName)
                Call Set_Title()

                mINP.sProject = mDoc.sFileName
                txtProject.Text = mINP.sProject

                nowHari = 1
                mKAP.fLoadKAP = 2

                Call Set_Btn()
                Call Show_Hari(False)
                cmbKentou.SelectedIndex = 1
                Call Show_Hari(True)

                Cursor.Current = Cursors.Default
            End If
            Cursor.Current = Cursors.Default


        End If

    End Sub

    ''' <summary>
    ''' Returns 0 on success, -1 when Load_RINGCSV_csv fails, and -2 when the dialog is cancelled.
    ''' </summary>
    Private Function Open_RINGCSV_csv() As Integer
        Dim ofd As New OpenFileDialog

        ofd.Filter = "csvファイル|*.csv"
        ofd.Title = "RINGCSV.csv読み込み"
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor

            mMuhokyou.fSetMuhokyou = False
            mMuhokyou.fSetFirstMuList = False
            Set_Muhokyou_Btn()
            Set_Menu_Muhokyou()


            If Load_RINGCSV_csv(ofd.FileName) = 0 Then
                ' カレントディレクトリの変更
                Call Set_RingCSV_DocPath(ofd.FileName)
                ' The project name comes from sRingCSV_FileName, which Set_RingCSV_DocPath sets,
                ' rather than from sFileName.
                mINP.sProject = mDoc.sRingCSV_FileName
                txtProject.Text = mINP.sProject

                nowHari = 1
                mKAP.fLoadKAP = 0

                Call Set_Btn()
                Call Show_Hari(False)
                Call Show_Tekiyou("適用範囲 - リング補強CSV判定付加", 1)

                Call Show_Hari(True)

                Cursor.Current = Cursors.Default
                Open_RINGCSV_csv = 0 ' 正常に復帰
            Else
                Open_RINGCSV_csv = -1
            End If
            Cursor.Current = Cursors.Default
        Else
            Open_RINGCSV_csv = -2
        End If

    End Function

    Private Sub Open_EGD()
        Dim strmsg As String

        If mDoc.fEdit = True Then
            strmsg = "現在作業中のデータは保存されていません。" & vbCr & "よろしいですか？"
            ' MsgBox returns 1 for OK, which carries on, and 2 for Cancel, which abandons the
            ' open.
            Select Case MsgBox(strmsg, MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "開く")
                Case 1

                Case 2
                    Exit Sub
            End Select
        End If


        Dim openEGD As New OpenFileDialog
        openEGD.Filter = "EGリングファイル|*.egd"
        openEGD.Title = "EGリングファイルの読み込み"

        If openEGD.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Cursor.Current = Cursors.WaitCursor

            ' Unlike the CSV loaders, the buttons and menus are refreshed only after a successful
            ' load.
            mMuhokyou.fSetMuhokyou = False
            mMuhokyou.fSetFirstMuList = False


            If Load_EGD(openEGD.FileName) = 0 Then

                ' カレントディレクトリの変更
                Call Set_DocPath(openEGD.FileName)
                Call Set_Title()

                ' The KAP state is cleared, because an EGD file does not come from a KAP csv.
                nowHari = 1
                mKAP.fLoadKAP = 0
                mKAP.strLoadKAP = ""

                ' mINP.sProject here is the value that Load_EGD read from the file.
                txtProject.Text = mINP.sProject

                Call Set_Btn()
                Call Show_Hari(False)
                Call Show_Tekiyou("適用範囲 - KAPcsv読み込み", 1)

                ' 2018/06/22
                Call Set_Muhokyou_Btn()


                Call Show_Hari(True)
                Call Set_Menu_Muhokyou()

                ' The edit flag is cleared last, so the freshly loaded data counts as saved.
                mDoc.fEdit = False
            End If
            Cursor.Current = Cursors.Default
        End If

    End Sub


    Private Sub Save_EGD()
        ' Rebuilds the current document's path from its folder and base name with the .egd
        ' extension.
        Dim strfil As String = mDoc.sDirectoryName & "\" & mDoc.sWithourExt & ".egd"
        Dim strmsg As String
        ' An existing file that is not in use is overwritten directly. A file that is in use, or
        ' missing, goes through the Save As dialog.
        If File.Exists(strfil) Then

            If CheckFileUsing(strfil) Then
                strmsg = "プロセスはファイルにアクセスできません。別のプロセスが使用中です。"
                MessageBox.Show(strmsg, "EGリング検討ソフト",
                                                   MessageBoxButtons.OK,
                                                   MessageBoxIcon.Warning)
                Call SaveAs_EGD()

            Else
                Call Write_EGD(strfil)

            End If
        Else
            Call SaveAs_EGD()
        End If

    End Sub

    ''' <summary>
    ''' The dialog is pre-filled with the current folder and base name and confirms any overwrite.
    ''' </summary>
    Private Sub SaveAs_EGD()
        Dim strmsg As String

        Dim saveEGD As New SaveFileDialog
        With saveEGD
            .Filter = "EGリングファイル|*.egd"
            .Title = "名前を付けて保存"
            .RestoreDirectory = True
            .OverwritePrompt = True
            .CheckPathExists = True
            .InitialDirectory = mDoc.sDirectoryName
            .FileName = mDoc.sWithourExt
        End With
        If saveEGD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' A file held by another process produces a warning, and nothing is written.
            If CheckFileUsing(saveEGD.FileName) = True Then
                strmsg = "プロセスはファイルにアクセスできません。別のプロセスが使用中です。"
                MessageBox.Show(strmsg, "EGリング検討ソフト",
                                                   MessageBoxButtons.OK,
                                                   MessageBoxIcon.Warning)
            Else
                Call Write_EGD(saveEGD.FileName)
            End If
        End If

    End Sub

End Class
