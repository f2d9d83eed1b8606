' Manages the main form's row list and its toolbar, menu and context-menu states, and saves the
' current settings to an INI file. Show_Hari copies the 1-based mHari array into dgvHari, keeps
' the current cell on nowHari, and then fills either the ring grid (Show_HRing) or the zone view
' from that row. Set_Btn and Set_Move enable or disable commands from the shared counters nHari
' and nowHari and the mKAP.fLoadKAP mode. Set_Muhokyou_Btn switches the grid between its normal
' layout and a layout with five extra columns; Show_Hari fills those columns under the same flag.
' Save_ini writes the mDoc, mTeki, mKankyou, mMuhokyou and mPrintList settings as key/value pairs
' through WritePrivateProfileString.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes each setting as a separate key in one of five sections (DOC, TEKI, KANKYOU, MUHOKYOU,
    ''' PRINT) of the file named by sInifileName. It does nothing while mAuto.bExecution is set.
    ''' </summary>
    Private Sub Save_ini()
        ' Each write stores its return code here, and the next write replaces it. Every later
        ' write runs whatever the earlier ones returned.
        Dim lngRC As Integer

        '自動実行中は処理を飛ばす
        If mAuto.bExecution Then Exit Sub


        'Doc(フォルダー)
        lngRC = WritePrivateProfileString("DOC", "DIRECTORY", mDoc.sDirectoryName, sInifileName)
        lngRC = WritePrivateProfileString("DOC", "RINGCSV_DIRECTORY", mDoc.sRingCSV_DirectoryName, sInifileName)

        'Teki()
        lngRC = WritePrivateProfileString("TEKI", "chkFA", mTeki.nchkFA, sInifileName)
        lngRC = WritePrivateProfileString("TEKI", "chkFB", mTeki.nchkFB, sInifileName)
        lngRC = WritePrivateProfileString("TEKI", "chkFC", mTeki.nchkFC, sInifileName)
        lngRC = WritePrivateProfileString("TEKI", "chkFD", mTeki.nchkFD, sInifileName)
        'Teki(d)
        lngRC = WritePrivateProfileString("TEKI", "idxMind", mTeki.nindexd100, sInifileName)
        ' Key names do not always match field names: idxMind holds nindexd100, idxMaxd holds
        ' nindexd750 and MAXD holds dD_1500. When tracing a setting, search by the key string.
        lngRC = WritePrivateProfileString("TEKI", "idxMaxd", mTeki.nindexd750, sInifileName)
        lngRC = WritePrivateProfileString("TEKI", "MAXD", mTeki.dD_1500, sInifileName)
        lngRC = WritePrivateProfileString("TEKI", "d_2D", mTeki.n2D, sInifileName)
        lngRC = WritePrivateProfileString("TEKI", "d_D3", mTeki.nD3, sInifileName)
        lngRC = WritePrivateProfileString("TEKI", "SOSEIN", mTeki.nSoseiN, sInifileName)

        'Teki(t)
        lngRC = WritePrivateProfileString("TEKI", "P", mTeki.dP_075, sInifileName)
        lngRC = WritePrivateProfileString("TEKI", "PP", mTeki.dPP_30, sInifileName)
        lngRC = WritePrivateProfileString("TEKI", "SOSEIL", mTeki.dSoseiL_01, sInifileName)
        lngRC = WritePrivateProfileString("TEKI", "SOSEID", mTeki.dSoseiD_2, sInifileName)
        lngRC = WritePrivateProfileString("TEKI", "chkSOSEIL", mTeki.nchkSoseiL, sInifileName)
        lngRC = WritePrivateProfileString("TEKI", "chkSOSEID", mTeki.nchkSoseiD, sInifileName)
        lngRC = WritePrivateProfileString("TEKI", "chkG_7D18_D2", mTeki.nchkG_7D18_D2, sInifileName)
        lngRC = WritePrivateProfileString("TEKI", "chkB_7D18_D2", mTeki.nchkB_7D18_D2, sInifileName)
        lngRC = WritePrivateProfileString("TEKI", "WARIMASIMP", mTeki.dWarimasiMp, sInifileName)
        lngRC = WritePrivateProfileString("TEKI", "chkNOMP", mTeki.nchkNoMp, sInifileName)
        lngRC = WritePrivateProfileString("TEKI", "chkNOWEB", mTeki.nchkNoWeb, sInifileName)
        lngRC = WritePrivateProfileString("TEKI", "chkP075", mTeki.nchkP075, sInifileName)

        'Kankyou
        lngRC = WritePrivateProfileString("KANKYOU", "chkKAP", mKankyou.nchkKAP, sInifileName)
        lngRC = WritePrivateProfileString("KANKYOU", "chkSTYPE", mKankyou.nchkSType, sInifileName)
        lngRC = WritePrivateProfileString("KANKYOU", "chkPINHARI", mKankyou.nchkPinHari, sInifileName)
        lngRC = WritePrivateProfileString("KANKYOU", "ZONEPITCH", mKankyou.nZonePitch, sInifileName)
        ' The key chkVERSION stores the field nchkProviso.
        lngRC = WritePrivateProfileString("KANKYOU", "chkVERSION", mKankyou.nchkProviso, sInifileName)

        'Muhokyo
        lngRC = WritePrivateProfileString("MUHOKYOU", "SETMUHOKYOU", mMuhokyou.fSetMuhokyou, sInifileName)

        'Print
        lngRC = WritePrivateProfileString("PRINT", "chkHYOUSI", mPrintList.n_chkHyousi, sInifileName)
        lngRC = WritePrivateProfileString("PRINT", "chkHOUSIN", mPrintList.n_chkHousin, sInifileName)
        lngRC = WritePrivateProfileString("PRINT", "chkSUURYOU", mPrintList.n_chkSuuryou, sInifileName)
        lngRC = WritePrivateProfileString("PRINT", "chkKENTOU", mPrintList.n_chkKentou, sInifileName)
        lngRC = WritePrivateProfileString("PRINT", "chkNGLIST", mPrintList.n_chkNGList, sInifileName)
        lngRC = WritePrivateProfileString("PRINT", "chkTEIAN", mPrintList.n_chkTeian, sInifileName)
        lngRC = WritePrivateProfileString("PRINT", "chkKEISAN", mPrintList.n_chkKeisan, sInifileName)
        lngRC = WritePrivateProfileString("PRINT", "chkDATE", mPrintList.n_chkDate, sInifileName)
        lngRC = WritePrivateProfileString("PRINT", "chkPAGENO", mPrintList.n_chkPageNo, sInifileName)
        ' The PRINT key chkPROVISO stores n_chkVersion, the reverse of the KANKYOU pairing above.
        lngRC = WritePrivateProfileString("PRINT", "chkPROVISO", mPrintList.n_chkVersion, sInifileName)
        lngRC = WritePrivateProfileString("PRINT", "chkPRINTOK", mPrintList.n_chkPrintOK, sInifileName)
        lngRC = WritePrivateProfileString("PRINT", "chk100MM", mPrintList.n_chk100mm, sInifileName)


    End Sub

    ''' <summary>
    ''' Turns a Double into a size string. Whole values up to 20 pass through unchanged, and values
    ''' from 21 to 41 snap to one of 20, 22, 25, 28, 32, 36 or 40.
    ''' </summary>
    Private Function Get_RS(ByVal ttw As Double) As String
        Dim sc As Short
        Dim rs As Short

        ' Fix truncates toward zero before the narrowing assignment. For example, 27.9 becomes 27
        ' and -3.5 becomes -3. In VB, a value outside the Short range throws OverflowException at
        ' this point.
        sc = Fix(ttw)
        If sc > 20 Then
            rs = sc - 20

            ' rs is the amount over 20. Example: ttw = 27.9 gives sc = 27 and rs = 7, so the
            ' result is "25". An rs above 21 matches no case, so ttw = 45 returns "45" unchanged.
            Select Case rs
                Case 0, 1
                    sc = 20
                Case 2, 3, 4
                    sc = 22
                Case 5, 6, 7
                    sc = 25
                Case 8, 9, 10, 11
                    sc = 28
                Case 12, 13, 14, 15
                    sc = 32
                Case 16, 17, 18, 19
                    sc = 36
                Case 20, 21
                    sc = 40
            End Select
        End If

        Return CStr(sc)


    End Function


    ''' <summary>
    ''' Switches between the normal grid and the layout driven by mMuhokyou.fSetMuhokyou. In the
    ''' flagged layout, only editing stays available, because adding, copying, deleting and
    ''' reordering rows are hidden. Columns 8–12 show the values that Show_Hari writes only when
    ''' this flag is set.
    ''' </summary>
    Private Sub Set_Muhokyou_Btn()
        Dim fMH As Boolean = mMuhokyou.fSetMuhokyou

        If fMH = False Then
            tsbHariAdd.Visible = True
            tsbHariEdit.Visible = True
            tsbHariCopy.Visible = True
            tsbHariDelete.Visible = True
            tsbUp.Visible = True
            tsbDown.Visible = True


            ' Columns 8 to 12 hold the extra data, so they are hidden in the normal layout and the
            ' header shrinks to one line height.
            With dgvHari
                .Columns(8).Visible = False
                .Columns(9).Visible = False
                .Columns(10).Visible = False
                .Columns(11).Visible = False
                .Columns(12).Visible = False
                .ColumnHeadersHeight = 17
            End With


        ElseIf fMH = True Then
            ' Only tsbHariEdit stays visible in this mode, so rows can be edited but not added,
            ' copied, deleted or moved.
            tsbHariAdd.Visible = False
            tsbHariEdit.Visible = True
            tsbHariCopy.Visible = False
            tsbHariDelete.Visible = False
            tsbUp.Visible = False
            tsbDown.Visible = False

            With dgvHari
                ' The same five columns are shown, and the header height doubles to 34, presumably
                ' so their titles fit.
                .Columns(8).Visible = True
                .Columns(9).Visible = True
                .Columns(10).Visible = True
                .Columns(11).Visible = True
                .Columns(12).Visible = True
                .ColumnHeadersHeight = 34
            End With
        End If


    End Sub


    ''' <summary>
    ''' Sets the Enabled state of the File, Edit, Calc, K-route and context-menu commands. The first
    ''' split is on whether any rows exist (nHari). The second is on mKAP.fLoadKAP: 0 is normal, and
    ''' 1 or 2 locks the row set, leaving release enabled. A fLoadKAP value outside 0–2 matches no
    ''' case, so the earlier assignments in each branch stand.
    ''' </summary>
    Private Sub Set_Btn()
        Dim sR As Short

        ' The KAP menu is hidden whenever nchkKAP is 0. Any other value shows it.
        If mKankyou.nchkKAP = 0 Then
            tsmKAP.Visible = False
        Else
            tsmKAP.Visible = True
        End If


        sR = nHari
        ' With no rows, only Add stays usable. Save, export, print, calculation and all row
        ' operations are disabled.
        If sR = 0 Then
            '貼り数がゼロの時
            'ファイル（F)の中
            tsbSave.Enabled = False
            tsmSave.Enabled = False
            tsbSaveAs.Enabled = False
            tsmSaveAs.Enabled = False
            tsbCSVExport.Enabled = False
            tsmEGExport.Enabled = False
            tsmSaveKAP.Enabled = False
            tsmEGRExport.Enabled = False
            tsbPrint.Enabled = False
            tsmPrint.Enabled = False

            '編集（E)の中
            tsbHariAdd.Enabled = True
            tsmHariAdd.Enabled = True
            tsbHariEdit.Enabled = False
            tsmHariEdit.Enabled = False

            tsbHariCopy.Enabled = False
            tsmHariCopy.Enabled = False
            tsbHariDelete.Enabled = False
            tsmHariDelete.Enabled = False
            tsbUp.Enabled = False
            tsbDown.Enabled = False
            '計算（V)の中
            tsbCalc.Enabled = False
            tsmCalc.Enabled = False
            tsbKekka.Enabled = False
            tsmKekka.Enabled = False
            'Ｋ路線
            tsmHariAdd.Enabled = True
            ' These menu items were already set above, and the values here repeat them. Since the
            ' later assignment wins, both places must be edited together.
            tsmHariEdit.Enabled = False
            tsmHariCopy.Enabled = False
            tsmHariDelete.Enabled = False
            tsmHariCopyM.Enabled = False
            tsmMoveTop.Enabled = False
            tsmMovePrev.Enabled = False
            tsmMoveNext.Enabled = False
            tsmMoveLast.Enabled = False

            cmsAdd.Enabled = True
            cmsEdit.Enabled = False
            cmsCopy.Enabled = False
            cmsDelete.Enabled = False

            ' With fLoadKAP 1 or 2, even Add is turned off and only KAP release is enabled. Case 2
            ' also clears tsbUp and tsbDown, which are already off in this branch.
            Select Case mKAP.fLoadKAP
                Case 0
                    tsmKAPRelease.Enabled = False
                Case 1
                    tsbHariAdd.Enabled = False
                    tsmHariAdd.Enabled = False
                    tsbHariCopy.Enabled = False
                    tsmHariCopy.Enabled = False
                    tsbHariDelete.Enabled = False
                    tsmHariDelete.Enabled = False

                    cmsAdd.Enabled = False
                    cmsCopy.Enabled = False
                    cmsDelete.Enabled = False

                    tsmKAPRelease.Enabled = True

                Case 2
                    tsbHariAdd.Enabled = False
                    tsmHariAdd.Enabled = False

                    tsbHariCopy.Enabled = False
                    tsmHariCopy.Enabled = False
                    tsbHariDelete.Enabled = False
                    tsmHariDelete.Enabled = False
                    tsbUp.Enabled = False
                    tsbDown.Enabled = False

                    cmsAdd.Enabled = False
                    cmsCopy.Enabled = False
                    cmsDelete.Enabled = False
                    tsmKAPRelease.Enabled = True


            End Select

        Else
            '貼り数がゼロでない時
            'ファイル（F)の中
            tsbSave.Enabled = True
            tsmSave.Enabled = True
            tsbSaveAs.Enabled = True
            tsmSaveAs.Enabled = True

            ' The export items depend on the mode. Mode 1 enables CSV, EG and SaveKAP, mode 2
            ' enables CSV and EGR, and mode 0 enables none of them.
            Select Case mKAP.fLoadKAP
                Case 0
                    tsbCSVExport.Enabled = False
                    tsmEGExport.Enabled = False
                    tsmSaveKAP.Enabled = False
                    tsmEGRExport.Enabled = False
                Case 1
                    tsbCSVExport.Enabled = True
                    tsmEGExport.Enabled = True
                    tsmSaveKAP.Enabled = True
                    tsmEGRExport.Enabled = False
                Case 2
                    tsbCSVExport.Enabled = True
                    tsmEGExport.Enabled = False
                    tsmSaveKAP.Enabled = False
                    tsmEGRExport.Enabled = True
            End Select


            tsbPrint.Enabled = True
            tsmPrint.Enabled = True

            '編集（E)の中
            tsbHariAdd.Enabled = True
            tsmHariAdd.Enabled = True
            tsbHariEdit.Enabled = True
            tsmHariEdit.Enabled = True

            tsbHariCopy.Enabled = True
            tsmHariCopy.Enabled = True
            tsbHariDelete.Enabled = True
            tsmHariDelete.Enabled = True

            '計算（V)の中
            tsbCalc.Enabled = True
            tsmCalc.Enabled = True
            tsbKekka.Enabled = True
            tsmKekka.Enabled = True
            'Ｋ路線
            tsmHariAdd.Enabled = True
            tsmHariEdit.Enabled = True
            tsmHariCopy.Enabled = True
            tsmHariCopyM.Enabled = True
            tsmHariDelete.Enabled = True

            '右クリックメニュー（EDIT）
            cmsAdd.Enabled = True
            cmsEdit.Enabled = True
            cmsCopy.Enabled = True
            cmsDelete.Enabled = True

            ' Applied after the general enabling above, so it overrides those values. Mode 1 or 2
            ' removes add, copy, multi-copy and delete but keeps edit. The move commands are not
            ' touched in this branch; Set_Move sets them.
            Select Case mKAP.fLoadKAP
                Case 0
                    tsmKAPRelease.Enabled = False
                Case 1
                    tsbHariAdd.Enabled = False
                    tsmHariAdd.Enabled = False
                    tsbHariCopy.Enabled = False
                    tsmHariCopy.Enabled = False
                    tsmHariCopyM.Enabled = False
                    tsbHariDelete.Enabled = False
                    tsmHariDelete.Enabled = False

                    cmsAdd.Enabled = False
                    cmsCopy.Enabled = False
                    cmsDelete.Enabled = False

                    tsmKAPRelease.Enabled = True

                Case 2
                    tsbHariAdd.Enabled = False
                    tsmHariAdd.Enabled = False
                    tsbHariCopy.Enabled = False
                    tsmHariCopy.Enabled = False
                    tsmHariCopyM.Enabled = False
                    tsbHariDelete.Enabled = False
                    tsmHariDelete.Enabled = False

                    cmsAdd.Enabled = False
                    cmsCopy.Enabled = False
                    cmsDelete.Enabled = False
                    tsmKAPRelease.Enabled = True


            End Select
        End If

    End Sub

    ''' <summary>
    ''' Enables the move-top, move-previous, move-next and move-last commands in the menu, context
    ''' menu and toolbar, based on where nowHari sits among the nHari rows.
    ''' </summary>
    Private Sub Set_Move()
        Dim sN As Short
        Dim nn As Short
        Select Case nHari
            ' With no rows, nothing is changed. With a single row, there is nowhere to move, so
            ' every move command is disabled.
            Case 0
            Case 1
                tsmMoveTop.Enabled = False
                tsmMovePrev.Enabled = False
                tsmMoveNext.Enabled = False
                tsmMoveLast.Enabled = False
                cmsMoveTop.Enabled = False
                cmsMovePrev.Enabled = False
                tsbUp.Enabled = False
                cmsMoveNext.Enabled = False
                tsbDown.Enabled = False
                cmsMoveLast.Enabled = False
            Case Else
                ' In KAP modes 1 and 2 the row order is fixed, so all moves are disabled
                ' regardless of position.
                Select Case mKAP.fLoadKAP
                    Case 1, 2
                        tsmMoveTop.Enabled = False
                        tsmMovePrev.Enabled = False
                        tsmMoveNext.Enabled = False
                        tsmMoveLast.Enabled = False
                        cmsMoveTop.Enabled = False
                        cmsMovePrev.Enabled = False
                        tsbUp.Enabled = False
                        cmsMoveNext.Enabled = False
                        tsbDown.Enabled = False
                        cmsMoveLast.Enabled = False
                    Case Else
                        ' nowHari is 1-based. Example: with nHari = 5, nowHari = 1 enables only
                        ' next and last, nowHari = 5 enables only top, previous and up, and
                        ' nowHari = 3 enables everything.
                        sN = nowHari
                        If sN = 1 Then
                            tsmMoveTop.Enabled = False
                            tsmMovePrev.Enabled = False
                            tsmMoveNext.Enabled = True
                            tsmMoveLast.Enabled = True
                            cmsMoveTop.Enabled = False
                            cmsMovePrev.Enabled = False
                            tsbUp.Enabled = False
                            cmsMoveNext.Enabled = True
                            tsbDown.Enabled = True
                            cmsMoveLast.Enabled = True
                        ElseIf sN = nHari Then
                            tsmMoveTop.Enabled = True
                            tsmMovePrev.Enabled = True
                            tsmMoveNext.Enabled = False
                            tsmMoveLast.Enabled = False
                            cmsMoveTop.Enabled = True
                            cmsMovePrev.Enabled = True
                            tsbUp.Enabled = True
                            cmsMoveNext.Enabled = False
                            tsbDown.Enabled = False
                            cmsMoveLast.Enabled = False
                        Else
                            tsmMoveTop.Enabled = True
                            tsmMovePrev.Enabled = True
                            tsmMoveNext.Enabled = True
                            tsmMoveLast.Enabled = True
                            cmsMoveTop.Enabled = True
                            cmsMovePrev.Enabled = True
                            tsbUp.Enabled = True
                            cmsMoveNext.Enabled = True
                            tsbDown.Enabled = True
                            cmsMoveLast.Enabled = True
                        End If
                End Select
        End Select
    End Sub


    ''' <summary>
    ''' The File menu Save item goes straight to Save_EGD.
    ''' </summary>
    Private Sub tsmSave_Click(sender As Object, e As EventArgs) Handles tsmSave.Click
        Save_EGD()
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub ToolStripContainer1_TopToolStripPanel_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub GroupBox4_Enter(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Rebuilds dgvHari from mHari(1..nHari), one grid row per element with grid row n-1 holding
    ''' element n. It then selects row nowHari, and if fRingZone is True it fills the detail view
    ''' for that row.
    ''' </summary>
    Public Sub Show_Hari(ByVal fRingZone As Boolean)
        Dim n, L_ As Short
        Dim m As DataGridViewRow

        If nHari = 0 Then
            ' With no rows, mHari shrinks to a single element, and the current index and iH.nRing
            ' reset to 0 before the buttons refresh. The grids themselves are not repopulated on
            ' this path.
            ReDim mHari(0)
            nowHari = 0
            iH.nRing = 0
            Call Set_Btn()
            Exit Sub
        End If

        ' Setting RowCount adds or removes grid rows to match, so the rows indexed in the loop
        ' below always exist.
        dgvHari.RowCount = nHari

        For n = 1 To nHari
            m = dgvHari.Rows(n - 1)

            m.Cells(0).Value = mHari(n).inH.sFL
            ' Column 1 joins the two coordinates with a pipe, for example "12|34".
            m.Cells(1).Value = mHari(n).inH.stX & "|" & mHari(n).inH.stY
            m.Cells(2).Value = mHari(n).inH.sSign
            m.Cells(3).Value = mHari(n).inH.sSetugou
            ' iL0 is shown multiplied by 1000. The cell holds the number itself, not a string.
            m.Cells(4).Value = mHari(n).iL0 * 1000
            m.Cells(5).Value = mHari(n).inH.sMHariSize
            m.Cells(6).Value = CStr(mHari(n).inH.MFw)
            m.Cells(7).Value = CStr(mHari(n).w)

            '＝＝＝＝＝　ＡＫ対応　＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝
            If mMuhokyou.fSetMuhokyou = True Then
                ' These five cells are written only in the flagged mode. In the normal layout they
                ' keep whatever they held before, but Set_Muhokyou_Btn hides them then.
                m.Cells(8).Value = mHari(n).inH.sHokyouType_AK
                m.Cells(9).Value = mHari(n).inH.nR1
                m.Cells(10).Value = mHari(n).inH.nR2
                m.Cells(11).Value = mHari(n).inH.nR3
                m.Cells(12).Value = mHari(n).inH.fHanch
            End If
            m = Nothing
        Next

        ' nowHari is 1-based and must lie in 1..nHari. Otherwise the grid indexer throws before
        ' any ring or zone is shown.
        ' Mono raises SelectionChanged (which calls back here) even for the same cell: set it only when it moves.
        If dgvHari.CurrentCell Is Nothing OrElse dgvHari.CurrentCell.RowIndex <> nowHari - 1 Then dgvHari.CurrentCell = dgvHari(0, nowHari - 1)

        ' False clears both detail grids and the status text. True selects the view by
        ' mINP.indexKentouType: 0 shows rings and 1 shows zones. Any other value leaves both grids
        ' as they were.
        Select Case fRingZone
            Case False
                dgvHRing.Rows.Clear()
                dgvZone.Rows.Clear()
                tslDiffH.Text = ""

            Case True
                Select Case mINP.indexKentouType
                    Case 0
                        Call Show_HRing(nowHari)
                    Case 1
                        Call Show_Zone(nowHari)
                End Select
        End Select


    End Sub

    ''' <summary>
    ''' Fills dgvHRing with the rings of row n, where both n and the ring index are 1-based. Each
    ''' ring gets its number, three values scaled by 1000, a size text and a colour-coded verdict.
    ''' </summary>
    Private Sub Show_HRing(ByVal n As Short)
        Dim nR As Short
        Dim m As DataGridViewRow
        Dim sD As String

        ' A ring count of zero clears the grid and skips straight to resetting the status text.
        nR = mHari(n).nRing

        If nR = 0 Then
            dgvHRing.Rows.Clear()
            GoTo L_100
        End If

        dgvHRing.Rows.Clear()
        dgvHRing.RowCount = nR

        Dim i As Integer
        For i = 1 To nR
            m = dgvHRing.Rows(i - 1)


            m.Cells(0).Value = mHari(n).mRing(i).sRingNo

            '＝＝＝＝＝　Nom_d & Non_D  Font＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝
            ''ｄ近似。
            m.Cells(1).Value = CStr(mHari(n).mRing(i).d * 1000)

            ' And evaluates both operands, so the ring's fFusaiyou is read even when the mode flag
            ' is off. The Φ substitution applies only when both are True.
            If mMuhokyou.fSetMuhokyou = True And mHari(n).mRing(i).fFusaiyou = True Then
                sD = mHari(n).mRing(i).sDSizeNSF
                ' In VB, a string compared with Nothing is equal to it when the string is empty,
                ' so both an empty and a null size skip the trimming.
                If mHari(n).mRing(i).sDSizeNSF <> Nothing Then
                    sD = mHari(n).mRing(i).sDSizeNSF
                    ' Replaces the last character with Φ. For example, "12A" becomes "12Φ".
                    sD = sD.Remove(sD.Length - 1, 1)
                    sD += "Φ"
                End If
            Else
                sD = mHari(n).mRing(i).sDSizeNSF
            End If
            m.Cells(2).Value = sD

            '＝＝＝＝＝　ＡＫ対応　＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝
            'Lh 走行曲面
            m.Cells(3).Value = mHari(n).mRing(i).Lh * 1000
            'Le 弾性係数
            m.Cells(4).Value = mHari(n).mRing(i).E * 1000

            m.Cells(5).Value = CStr(mHari(n).mRing(i).sHantei)


            ' The verdict must be exactly "OK" to get the green background (192,255,192). Any
            ' other text, including an empty one, is shaded red (255,192,192).
            Select Case mHari(n).mRing(i).sHantei
                Case "OK"
                    m.Cells(5).Style.BackColor = Color.FromArgb(192, 255, 192)
                Case Else
                    m.Cells(5).Style.BackColor = Color.FromArgb(255, 192, 192)
            End Select

            m = Nothing
        Next

L_100:
        ' Both the normal path and the zero-ring jump end here, so the status label is cleared
        ' every time.
        tslDiffH.Text = ""

    End Sub

End Class
