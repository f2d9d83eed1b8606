' Writes the per-beam EG ring OK ranges to a Shift-JIS CSV, routes grid and context-menu events to
' the beam edit, copy and delete routines, opens the application-range dialog with optional
' recalculation, and drives report printing. Printing works as a state machine. Each PrintPage
' event prints one page of the section held in mPDoc.npType. Get_PrintDocType then picks the next
' section enabled in mPrintList and sets mPrin.NowNo, the page counter the print routines share. A
' section is finished when its routine leaves mPrin.NowNo at -1, and npType -1 ends the job and
' resets the state for the next one.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>EG Ring CSVファイル書込み</summary>
    ''' <param name="sCSVFilaname">CSVファイルパス</param>
    Private Function WriteEGRange_csv(ByVal sCSVFilaname As String) As Integer

        '開けるかチェック
        Dim sFs As System.IO.FileStream = Nothing
        ' FileMode.Open throws FileNotFoundException when the file does not exist. That
        ' exception is ignored here and the writer below creates the file. Only other
        ' exceptions stop the export.
        Try
            sFs = New System.IO.FileStream( _
              sCSVFilaname, _
              IO.FileMode.Open, _
              IO.FileAccess.ReadWrite, _
              IO.FileShare.ReadWrite)
            sFs.Close()
        Catch ex As System.IO.FileNotFoundException
            'ファイルが使用できない場合
        Catch ex As Exception
            If mAuto.bExecution = False Then
                MsgBox("ファイルの入出力でエラーが発生しました。" & vbNewLine & ex.Message)
            Else
                mAuto.sLogText = mAuto.sLogText & "// Err:" & mAuto.sSave_csv_FileNmame & " はファイルの入出力でエラーが発生しました。" & vbNewLine
            End If
            ' Returning here keeps the StreamWriter below from truncating a file that failed the
            ' open test.
            Return (-1)
        Finally
            If Not (sFs Is Nothing) Then
                sFs.Close()
            End If
        End Try

        '開いて書き込み
        Using sw As New System.IO.StreamWriter(sCSVFilaname, False, System.Text.Encoding.GetEncoding("shift_jis"))
        With sw

            Dim sCSV As String

            sCSV = "egrange_kapデータ"
            .Write(sCSV & vbCrLf)
            ' The header has the beam ID column, then 32 groups of nine columns, one group per
            ' zone. Each group is a size label (an N and an S entry for each of 16 sizes, 100 to
            ' 750), three S/E range pairs and the upper/lower eccentric range. Every data row must
            ' keep exactly this column count.
            sCSV = "梁IDNo,100N,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",100S,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",125N,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",125S,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",150N,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",150S,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",175N,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",175S,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",200N,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",200S,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",250N,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",250S,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",300N,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",300S,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",350N,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",350S,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",400N,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",400S,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",450N,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",450S,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",500N,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",500S,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",550N,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",550S,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",600N,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",600S,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",650N,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",650S,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",700N,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",700S,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",750N,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            sCSV &= ",750S,S側OK範囲1,E側OK範囲1,S側OK範囲2,E側OK範囲2,S側OK範囲3,E側OK範囲3,偏心上側OK範囲,偏心下側OK範囲"
            .Write(sCSV & vbCrLf)

            ' Beams are 1-based up to nHari; when nHari is 0 only the two header lines are
            ' written.
            For i As Short = 1 To nHari

                With mHari(i)

                    sCSV = .inH.sIDNO

                    ' Zones 1 to 32 map in order onto the 32 header groups, and sKatasiki(m) gives
                    ' the label written as each group's first column.
                    For m As Short = 1 To 32

                        With (.mZone(m))

                            ' nNG 0 writes the ranges. Any other value writes the label plus eight
                            ' "---" placeholders, so the row still has nine columns for that zone.
                            If .nNG = 0 Then
                                sCSV &= "," & sKatasiki(m)

                                ' fDev sets how many S/E range pairs are filled: 2 gives three
                                ' pairs, 1 gives two, and any other value gives one. Unused pairs
                                ' are written as empty fields so later columns stay aligned.
                                Select Case .fDev
                                    Case 2

                                        ' Values are scaled by 1000. The start of each range is
                                        ' rounded up and its end rounded down, so the integer
                                        ' range never reaches past the computed one: dLh1 0.1234
                                        ' gives 123.4 and then 124, and dLh2 0.5678 gives 567.8
                                        ' and then 567. A result of 0 is written as an empty
                                        ' field, because the "#" format shows no digit for zero.
                                        sCSV &= "," & (Format(Math.Ceiling(.dLh1 * 1000), "#"))
                                        sCSV &= "," & (Format(Math.Floor(.dLh2 * 1000), "#"))
                                        sCSV &= "," & (Format(Math.Ceiling(.dLh3 * 1000), "#"))
                                        sCSV &= "," & (Format(Math.Floor(.dLh4 * 1000), "#"))
                                        sCSV &= "," & (Format(Math.Ceiling(.dLh5 * 1000), "#"))
                                        sCSV &= "," & (Format(Math.Floor(.dLh6 * 1000), "#"))

                                    Case 1
                                        sCSV &= "," & (Format(Math.Ceiling(.dLh1 * 1000), "#"))
                                        sCSV &= "," & (Format(Math.Floor(.dLh2 * 1000), "#"))
                                        sCSV &= "," & (Format(Math.Ceiling(.dLh3 * 1000), "#"))
                                        sCSV &= "," & (Format(Math.Floor(.dLh4 * 1000), "#"))
                                        sCSV &= ","
                                        sCSV &= ","

                                    Case Else
                                        sCSV &= "," & (Format(Math.Ceiling(.dLh1 * 1000), "#"))
                                        sCSV &= "," & (Format(Math.Floor(.dLh2 * 1000), "#"))
                                        sCSV &= ","
                                        sCSV &= ","
                                        sCSV &= ","
                                        sCSV &= ","

                                End Select

                                ' The eccentric range uses the same rounding: dE1 is rounded up
                                ' and dE2 down.
                                sCSV &= "," & (Format(Math.Ceiling(.dE1 * 1000), "#"))
                                sCSV &= "," & (Format(Math.Floor(.dE2 * 1000), "#"))
                            Else
                                sCSV &= "," & sKatasiki(m)
                                sCSV &= ",---"
                                sCSV &= ",---"
                                sCSV &= ",---"
                                sCSV &= ",---"
                                sCSV &= ",---"
                                sCSV &= ",---"
                                sCSV &= ",---"
                                sCSV &= ",---"
                            End If
                        End With
                    Next

                End With

                ' Each beam gets one CRLF-terminated line, written after all 32 zones have been
                ' appended.
                .Write(sCSV & vbCrLf)

            Next

            ' After the write, the CSV path becomes the current document, the edit flag is cleared
            ' and the title is refreshed.
            mDoc.fEdit = False
            Set_DocPath(sCSVFilaname)
            Set_Title()

            .Close()
        End With
        End Using

        Return 0
    End Function


    Private Sub dgvHRing_SelectionChanged(sender As Object, e As EventArgs)
        ' Clears the highlight on the row holding the current cell, so the ring grid shows no
        ' selected row after a selection change.
        Me.dgvHRing.Rows(Me.dgvHRing.CurrentCell.RowIndex).Selected = False
    End Sub

    Private Sub ToolStripLabel2_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub dgvHari_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

        ' nowHari 0 means no beam is selected, and then a double-click does nothing.
        If nowHari > 0 Then

            Hari_Edit()
        End If

    End Sub

    Private Sub dgvHari_ChangeUICues(sender As Object, e As System.Windows.Forms.UICuesEventArgs)

    End Sub

    Private Sub dgvHari_ContextMenuStripChanged(sender As Object, e As System.EventArgs)

    End Sub

    Private Sub cmsEdit_Click(sender As Object, e As System.EventArgs) Handles cmsEdit.Click

        Hari_Edit()
    End Sub

    Private Sub cmsCopy_Click(sender As Object, e As System.EventArgs) Handles cmsCopy.Click
        Hari_Copy()
    End Sub

    Private Sub cmsDelete_Click(sender As Object, e As System.EventArgs) Handles cmsDelete.Click
        Hari_Delete()
    End Sub

    Private Sub dgvZone_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub tsmTekiyou_Click(sender As Object, e As EventArgs) Handles tsmTekiyou.Click

        Call Show_Tekiyou("適用範囲", 0)

    End Sub
    ''' <summary>
    ''' fCalc 0 is the plain menu call: OK recalculates every beam and redraws the list with
    ''' reselection, and Cancel changes nothing. For 1 and 2 the Cancel button is hidden and OK
    ''' moves into its place. Mode 1 recalculates whatever the result, and mode 2 returns without
    ''' recalculating.
    ''' </summary>
    Private Sub Show_Tekiyou(ByVal sTitle As String, ByVal fCalc As Short)

        Dim dt As New dlgTekiyou()

        dt.Text = sTitle

        Select Case fCalc
            Case 1, 2
                With dt
                    .OK_Button.Left = .Cancel_Button.Left
                    .Cancel_Button.Visible = False
                End With

        End Select

        dt.StartPosition = FormStartPosition.CenterParent
        ' Closing the dialog window still returns Cancel even when the Cancel button is hidden, so
        ' the Else branch also handles modes 1 and 2.
        If dt.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

            Select Case fCalc
                Case 0

                    '// ステータス：処理中
                    Call Calc_AllHari("再計算中・・・")

                    '// 梁一覧表示更新＆再選択
                    Show_Hari(True)

                Case 1
                    '// ステータス：処理中
                    Call Calc_AllHari("再計算中・・・")

                    '// 梁一覧表示更新＆再選択
                    Show_Hari(True)

                Case 2
                    Exit Sub

            End Select
        Else
            '// 適用範囲をキャンセルならば

            Select Case fCalc
                Case 0


                Case 1
                    '// ステータス：処理中
                    Call Calc_AllHari("再計算中・・・")

                    '// 梁一覧表示更新＆再選択
                    Show_Hari(True)

                Case 2
                    Exit Sub

            End Select

        End If

    End Sub

    Private Sub cmbKentou_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKentou.SelectedIndexChanged

        ' The selected index is stored in mINP so other code reads the same check type; 0 shows
        ' the ring grid and 1 the zone grid.
        mINP.indexKentouType = CShort(Me.cmbKentou.SelectedIndex)
        Select Case mINP.indexKentouType
            Case 0
                dgvZone.Visible = False
                dgvHRing.Visible = True
            Case 1
                dgvHRing.Visible = False
                dgvZone.Visible = True

        End Select

        ' With no beam selected, only grid visibility changes. Otherwise the chosen grid is
        ' refilled for the current beam, and the ring view also clears the tslDiffH status text.
        If nowHari = 0 Then

        Else
            Select Case mINP.indexKentouType
                Case 0
                    Show_HRing(nowHari)
                    tslDiffH.Text = ""
                Case 1
                    Show_Zone(nowHari)

            End Select
        End If

    End Sub


    Private Sub tsbCSVImport_Click(sender As Object, e As EventArgs) Handles tsbCSVImport.Click

        Call Open_KAP_csv()

    End Sub

    Private Sub SplitContainer2_Panel2_Paint(sender As Object, e As PaintEventArgs) Handles SplitContainer2.Paint

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Margins are in hundredths of an inch, so 31 is about 7.9 mm and 47 about 11.9 mm. With
    ''' OriginAtMargins False, drawing coordinates start at the printable area's corner, and the
    ''' print routines offset by MarginBounds themselves.
    ''' </summary>
    Public Sub Set_Paper()

        Dim kind As PaperKind = PaperKind.A4 ' 頁のサイズの種類
        Dim fOriginAtMargin As Boolean = False '印刷可能領域左上隅からか

        With PrintDocument1
            .DefaultPageSettings.Landscape = True '横に出力が標準
            .DefaultPageSettings.Margins.Top = 31
            .DefaultPageSettings.Margins.Left = 31
            .DefaultPageSettings.Margins.Right = 47
            .DefaultPageSettings.Margins.Bottom = 47
        End With
        PrintDocument1.OriginAtMargins = fOriginAtMargin

    End Sub

    Private Sub PrintDocument1_BeginPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
    End Sub
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage


        ' fPrintDocumentK picks the job: 0 is the full report, 1 one beam's Syuusei pages, and 2
        ' the MQ pages for the current beam.
        Select Case (fPrintDocumentK)
            Case 0

                Static nLayout As Integer = 0

                nLayout += 1

                If (nLayout > 0) Then

                End If

                ' Each event prints one page of the current section. Sections 0, 2, 3 and 5
                ' advance right away. Sections 1, 4, 6, 9, 10 and 11 advance only once their
                ' routine has set mPrin.NowNo to -1, so they keep getting pages until then.
                Select Case (mPDoc.npType)
                    Case 0

                        Print_Hyousi(e)
                        mPDoc.npType = Get_PrintDocType(0)

                    Case 1
                        Print_Housin(e)

                        If mPrin.NowNo = -1 Then
                            mPDoc.npType = Get_PrintDocType(1)
                        End If

                    Case 2
                        Print_Kubun(e)
                        mPDoc.npType = Get_PrintDocType(2)


                    Case 3
                        Print_Suuryou(e)
                        mPDoc.npType = Get_PrintDocType(3)

                    Case 4
                        Print_Kentou(e)

                        If mPrin.NowNo = -1 Then
                            mPDoc.npType = Get_PrintDocType(4)
                        End If

                    Case 5
                        Print_NGList(e)
                        mPDoc.npType = Get_PrintDocType(5)


                    Case 6
                        Print_Syuusei(e, mPrin.NowNo, -1)

                        Select Case mPDoc.npType
                            Case 6
                                If mPrin.NowNo = -1 Then
                                    mPDoc.npType = Get_PrintDocType(mPDoc.npType)
                                End If

                            Case 7, 8
                                mPDoc.npType = Get_PrintDocType(mPDoc.npType)

                        End Select


                    Case 9, 10
                        Print_Syuusei(e, mPrin.NowNo, -1)

                        If mPrin.NowNo = -1 Then
                            mPDoc.npType = Get_PrintDocType(mPDoc.npType)
                        End If

                    Case 11
                        Print_Keisan(e)

                        If mPrin.NowNo = -1 Then
                            mPDoc.npType = Get_PrintDocType(11)
                        End If

                End Select

                ' Lets the window process pending messages between pages during a long report.
                System.Windows.Forms.Application.DoEvents()

                ' When no section remains, the job ends. Get_PrintDocType(-1) then runs every
                ' check from the cover page onward, resetting npType and NowNo to the first
                ' enabled section for the next job.
                If (mPDoc.npType = -1) Then
                    e.HasMorePages = False
                    ' 次のPrintPageイベントを発生させない
                    mPDoc.npType = Get_PrintDocType(-1)
                Else
                    e.HasMorePages = True
                    ' 次のPrintPageイベントを発生させる

                End If


            Case 1
                ' After Print_Syuusei, npType 17 and 18 each lead to one more page, as 19 and 20;
                ' 16, 19 and 20 end the job.
                Print_Syuusei(e, nowHari, 1)

                Select Case (mPDoc.npType)
                    Case 16 'false の場合
                        e.HasMorePages = False

                    Case 17
                        mPDoc.npType = 19
                        e.HasMorePages = True

                    Case 18
                        mPDoc.npType = 20
                        e.HasMorePages = True

                    Case 19, 20
                        e.HasMorePages = False

                End Select

            Case 2
                Print_MQ_Base(e, nowHari)

                ' npMQ 2 asks for another page. Values 1 and 3 end the job and reset nNowPageMQ to
                ' 1 so the next MQ job starts from its first page.
                Select Case (mPDoc.npMQ)
                    Case 1
                        e.HasMorePages = False
                        mPDoc.nNowPageMQ = 1
                    Case 2

                        e.HasMorePages = True
                    Case 3
                        e.HasMorePages = False
                        mPDoc.nNowPageMQ = 1
                    Case Else

                End Select

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Returns the section to print after nowType and sets mPrin.NowNo for it. The labels run in
    ''' fixed report order: cover 0, Housin 1, Kubun 2, Suuryou 3, Kentou 4, NG list 5, Teian 6 to
    ''' 10, Keisan 11. A section is taken only when its mPrintList flag is 1. A matched nowType
    ''' jumps to the check after its own section, and any other value, such as -1, starts at the
    ''' cover. Example: with only Housin and Keisan enabled, -1 gives 1, then 1 gives 11 if Is_Ring
    ''' is positive, then 11 gives -1.
    ''' </summary>
    Private Function Get_PrintDocType(ByVal nowType As Short) As Short

        Select Case nowType

            Case 0
                GoTo CHK_HOUSIN

            Case 1
                ' Kubun is offered only when fSetMuhokyou is set; otherwise the search skips
                ' straight to Suuryou.
                If mMuhokyou.fSetMuhokyou = True Then
                    GoTo CHK_KUBUN
                End If
                GoTo CHK_SUURYOU

            Case 2
                GoTo CHK_SUURYOU

            Case 3
                GoTo CHK_KENTOU

            Case 4
                GoTo CHK_NG

            Case 5
                GoTo CHK_TEIAN

            ' From Teian type 6 the search goes straight to Keisan, past types 7 to 10.
            Case 6
                GoTo CHK_KEISAN

            Case 7
                GoTo CHK_TEIAN_V

            Case 8
                GoTo CHK_TEIAN_VPLUS

            Case 9, 10
                GoTo CHK_KEISAN

            Case 11
                GoTo SET_NONE

        End Select

        ' Reached only when nowType matched no case above, so the search begins at the cover page.
        If mPrintList.n_chkHyousi = 1 Then
            Get_PrintDocType = 0
            mPrin.NowNo = 1
            GoTo SET_PRN_PAGE
        End If

CHK_HOUSIN:
        If mPrintList.n_chkHousin = 1 Then
            Get_PrintDocType = 1
            mPrin.NowNo = 1
            GoTo SET_PRN_PAGE
        End If

CHK_KUBUN:
        If mMuhokyou.fSetMuhokyou = True Then
            If mPrintList.n_chkKubun = 1 Then
                Get_PrintDocType = 2
                mPrin.NowNo = 1
                GoTo SET_PRN_PAGE
            End If
        End If

CHK_SUURYOU:
        If mPrintList.n_chkSuuryou = 1 Then

            ' Suuryou is skipped when Is_Ring returns 0 or less, even when its flag is set; Keisan
            ' below follows the same rule.
            If Is_Ring() > 0 Then
                Get_PrintDocType = 3
                mPrin.NowNo = 1
                GoTo SET_PRN_PAGE
            End If
        End If

CHK_KENTOU:
        If mPrintList.n_chkKentou = 1 Then
            Get_PrintDocType = 4
            mPrin.NowNo = 1
            GoTo SET_PRN_PAGE
        End If

CHK_NG:
        ' The NG list leaves mPrin.NowNo as it was.
        If mPrintList.n_chkNGList = 1 Then
            Get_PrintDocType = 5
            GoTo SET_PRN_PAGE
        End If

CHK_TEIAN:
        If mPrintList.n_chkTeian = 1 Then
            ' Get_PrintSyuuseiPage(1) supplies the starting page number; 0 or less means nothing
            ' to print, so the search moves on.
            mPrin.NowNo = Get_PrintSyuuseiPage(1)
            If mPrin.NowNo > 0 Then
                Get_PrintDocType = 6
                GoTo SET_PRN_PAGE
            End If
        End If

        If mPrintList.n_chkTeian = 1 Then
            mPrin.NowNo = Get_PrintSyuuseiPage(1)
            If mPrin.NowNo > 0 Then
                Get_PrintDocType = 7
                GoTo SET_PRN_PAGE
            End If
        End If

        If mPrintList.n_chkTeian = 1 Then
            If mPrin.NowNo > 0 Then
                Get_PrintDocType = 8
                GoTo SET_PRN_PAGE
            End If
        End If

CHK_TEIAN_V:
        If mPrintList.n_chkTeian = 1 Then
            If mPrin.NowNo > 0 Then
                Get_PrintDocType = 9
                GoTo SET_PRN_PAGE
            End If
        End If

CHK_TEIAN_VPLUS:
        If mPrintList.n_chkTeian = 1 Then
            If mPrin.NowNo > 0 Then
                Get_PrintDocType = 10
                mPrin.NowNo = 1
                GoTo SET_PRN_PAGE
            End If
        End If

CHK_KEISAN:
        If mPrintList.n_chkKeisan = 1 Then
            If Is_Ring() > 0 Then
                Get_PrintDocType = 11
                mPrin.NowNo = 1
                GoTo SET_PRN_PAGE
            End If
        End If

' Reached when no enabled section remains; -1 in both values tells PrintPage to end the job.
SET_NONE:
        Get_PrintDocType = -1
        mPrin.NowNo = -1

' Every found section jumps here past SET_NONE, so its values are not overwritten with -1.
SET_PRN_PAGE:


    End Function
    ''' <summary>
    ''' Converts millimetres to hundredths of an inch, the default printer unit: 30 mm gives about
    ''' 118.1.
    ''' </summary>
    Private Function Pmm(ByVal d As Single) As Single
        Pmm = 100 / 25.4 * d
    End Function

    ''' <summary>
    ''' Draws the cover page. Each line is centred by taking half its measured width away from the
    ''' centre of the margin bounds. Vertical positions are millimetres below the top margin (30,
    ''' 40, 140 and 150), converted the same way as Pmm. The date and version lines appear only when
    ''' their mPrintList flags are 1.
    ''' </summary>
    Private Sub Print_Hyousi(ByVal e As Drawing.Printing.PrintPageEventArgs)
        ' マージンを取得
        Dim pLeft As Integer = e.MarginBounds.Left
        Dim pTop As Integer = e.MarginBounds.Top
        Dim pWidth As Integer = e.MarginBounds.Width
        Dim pHeight As Integer = e.MarginBounds.Height

        '尺度に合わせた値を取得
        Dim pct As Double = 1

        '変数を使用または設定
        Dim f As Font
        'フォントオブジェクト
        Dim sf As StringFormat       '描画などの書式
        Dim pen As Pen               '線を引くオブジェクト
        Dim brush As Brush
        Dim Point As PointF
        Dim szf As SizeF

        Dim sText As String

        f = New Font("MS UI Gothic", 12)

        sf = New StringFormat
        brush = Brushes.Black
        pen = New Pen(Color.Gray, 1)

        sText = "EGリング　検討書"
        ' MeasureString wraps at 1000 units, so a longer line is measured as wrapped text.
        szf = e.Graphics.MeasureString(sText, f, 1000, sf)

        ' Example: Left 31, Width 1091 and text width 200 give X = 31 + 545.5 − 100 = 476.5.
        Point.X = pLeft + (pWidth / 2) - (szf.Width / 2)
        Point.Y = pTop + 30 * 100 / 25.4

        e.Graphics.DrawString(sText, f, brush, Point.X, Point.Y)

        sText = "物件名：" & mINP.sProject
        szf = e.Graphics.MeasureString(sText, f, 1000, sf)
        Point.X = pLeft + (pWidth / 2) - (szf.Width / 2)
        Point.Y = pTop + 40 * 100 / 25.4

        e.Graphics.DrawString(sText, f, brush, Point.X, Point.Y)

        If mPrintList.n_chkDate = 1 Then
            sText = "日付：" & DateTimePicker1.Text
            szf = e.Graphics.MeasureString(sText, f, 1000, sf)
            Point.X = pLeft + (pWidth / 2) - (szf.Width / 2)
            Point.Y = pTop + 140 * 100 / 25.4

            e.Graphics.DrawString(sText, f, brush, Point.X, Point.Y)
        End If

        If mPrintList.n_chkVersion = 1 Then
            sText = String.Format("Ver. {0}", System.Windows.Forms.Application.ProductVersion.ToString())
            szf = e.Graphics.MeasureString(sText, f, 1000, sf)

            Point.X = pLeft + (pWidth / 2) - (szf.Width / 2)

            Point.Y = pTop + 150 * 100 / 25.4

            e.Graphics.DrawString(sText, f, brush, Point.X, Point.Y)
        End If



        ' Counts the cover toward the total page count kept in mPrin.
        mPrin.MaxPageNo += 1


        ' Brushes.Black is a shared system brush, so it is left out of the disposal here.
        pen.Dispose()       '使い終わったPenのリソースを解放する
        f.Dispose()
        sf.Dispose()

    End Sub


End Class
