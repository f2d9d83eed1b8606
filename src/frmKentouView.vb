' Shows a print preview for frmKentouView and lets the user pick one page, two pages side by side,
' or two pages stacked, paging between pages 1 and 2 only in single-page view. Window position,
' size, state and the two-page arrangement (fTateYoko) are read from sInifileName on Load and
' written back on FormClosed. Printing resets shared page counters in mPrin and mPDoc, then hands
' frmMain.PrintDocument1 to PagePrintController.Print_Pages. Choosing a printer changes that
' shared PrintDocument and rebuilds the paper list from the new printer.
Imports System.Drawing.Printing

Public Class frmKentouView

    ''' <summary>
    ''' Two-page arrangement: 0 gives 2 columns by 1 row, 1 gives 1 column by 2 rows; Set_Button
    ''' leaves the grid unchanged for any other value. Saved as f_TATEYOKO.
    ''' </summary>
    Dim fTateYoko As Short

    Private Sub frmKentouView_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Runs on every activation. So whenever MaxPageNo is above 1, returning to the form resets
        ' it to the two-page layout.
        tstPageK.Text = mPrin.NowPageNo & " / " & mPrin.MaxPageNo

        If mPrin.MaxPageNo > 1 Then
            ' Any nonzero value makes Set_Button take its two-page branch.
            nPrintKentouK = 1
            Set_Button(nPrintKentouK)
            ' Set_Button clears the page text written above and both pages show, so only the
            ' first page is put back.
            ExPrintPreviewControlK.StartPage = 0
        End If

    End Sub
    Private Sub frmKentouView_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim succeeded As Integer

        '画面の情報を書き込む
        If (Me.WindowState <> FormWindowState.Minimized) Then
            succeeded = WritePrivateProfileString("frmKentouView", "LOCATION_X", Me.Location.X, sInifileName)
            succeeded = WritePrivateProfileString("frmKentouView", "LOCATION_Y", Me.Location.Y, sInifileName)
            succeeded = WritePrivateProfileString("frmKentouView", "WINDOWSTATE", Me.WindowState, sInifileName)
        End If
        ' Size is saved only in Normal state, so a maximized size never replaces the restored
        ' size.
        If (Me.WindowState = FormWindowState.Normal) Then
            succeeded = WritePrivateProfileString("frmKentouView", "SIZE_WIDTH", Me.Size.Width, sInifileName)
            succeeded = WritePrivateProfileString("frmKentouView", "SIZE_HEIGHT", Me.Size.Height, sInifileName)
        End If
        succeeded = WritePrivateProfileString("frmKentouView", "f_TATEYOKO", fTateYoko, sInifileName)

    End Sub

    Private Sub frmKentouView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub frmKentouView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim SIZE_ As System.Drawing.Point
        Dim LOCATION_ As System.Drawing.Point

        '画面位置復元
        LOCATION_.X = GetPrivateProfileInt("frmKentouView", "LOCATION_X", 0, sInifileName)
        LOCATION_.Y = GetPrivateProfileInt("frmKentouView", "LOCATION_Y", 0, sInifileName)
        ' Missing keys give a window at 0,0 of 800 by 600.
        SIZE_.X = GetPrivateProfileInt("frmKentouView", "SIZE_WIDTH", 800, sInifileName)
        SIZE_.Y = GetPrivateProfileInt("frmKentouView", "SIZE_HEIGHT", 600, sInifileName)
        Me.Location = LOCATION_
        Me.Size = SIZE_
        ' The stored integer is cast to FormWindowState: 0 is Normal, 2 is Maximized.
        Me.WindowState = GetPrivateProfileInt("frmKentouView", "WINDOWSTATE", 0, sInifileName)
        fTateYoko = GetPrivateProfileInt("frmKentouView", "f_TATEYOKO", 0, sInifileName)

        ExPrintPreviewControlK.AutoZoom = True


    End Sub
    Public Sub Get_DefPrinter()
        Dim prt As New System.Drawing.Printing.PrintDocument
        Dim DefPrint As String

        '通常使うプリンタ名を取得する
        DefPrint = prt.PrinterSettings.PrinterName

        '表示 
        tslDefPrinter.Text = DefPrint
    End Sub
    Private Sub prc_Prepare_PaperName()
        Dim paperSize() As String
        Dim n As Integer
        Dim i As Integer

        ' Paper names come from whichever printer frmMain.PrintDocument1 currently targets. With
        ' no sizes, n is 0, the array is empty and both loops are skipped.
        n = frmMain.PrintDocument1.PrinterSettings.PaperSizes.Count
        ReDim paperSize(0 To n - 1)
        For i = 0 To n - 1
            paperSize(i) = frmMain.PrintDocument1.PrinterSettings.PaperSizes(i).PaperName
        Next
        Array.Sort(paperSize)

        For i = 0 To n - 1
            tscmbPaperName.Items.Add(paperSize(i))
        Next
        ' FindString matches by prefix, so after sorting the first name starting with "A4" is
        ' chosen. If none matches, it returns -1 and nothing is selected.
        tscmbPaperName.SelectedIndex = tscmbPaperName.FindString("A4")
    End Sub
    Private Sub PrintPreviewControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Puts the preview back to fit-to-window zoom.
    ''' </summary>
    Private Sub tsbAutoZoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAutoZoom.Click
        ExPrintPreviewControlK.AutoZoom = True
    End Sub
    Private Sub frmKentouView_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

    End Sub

    Private Sub ExPrintPreviewControlK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExPrintPreviewControlK.Click

    End Sub

    ''' <summary>
    ''' With n = 0, one page is shown and every layout and paging control is disabled. Any other n
    ''' enables the three layout buttons and uses fTateYoko for the grid. Paging stays disabled in
    ''' both cases, because only tsbP1K turns it on.
    ''' </summary>
    Public Sub Set_Button(n As Short)
        Select Case (n)
            Case 0
                tsbP1K.Enabled = False
                tsbP2YK.Enabled = False
                tsbP2TK.Enabled = False
                tstPageK.Text = ""
                tsbDNK.Enabled = False
                tstPageK.Enabled = False
                tsbUPK.Enabled = False
                ExPrintPreviewControlK.Columns = 1
                ExPrintPreviewControlK.Rows = 1
            Case Else
                tsbP1K.Enabled = True
                tsbP2YK.Enabled = True
                tsbP2TK.Enabled = True
                tstPageK.Text = ""
                tsbDNK.Enabled = False
                tstPageK.Enabled = False
                tsbUPK.Enabled = False

                Select Case (fTateYoko)
                    Case 0
                        ExPrintPreviewControlK.Columns = 2
                        ExPrintPreviewControlK.Rows = 1

                    Case 1
                        ExPrintPreviewControlK.Columns = 1
                        ExPrintPreviewControlK.Rows = 2

                End Select
        End Select
    End Sub
#Region "ToolStripプレヴュー"
    ''' <summary>
    ''' The single-page view always starts on the first page. The fixed "1/2" label assumes exactly
    ''' two pages, and Down is disabled because no earlier page exists.
    ''' </summary>
    Private Sub tsbP1K_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbP1K.Click
        With ExPrintPreviewControlK
            .Columns = 1
            .Rows = 1
            .StartPage = 0
            tstPageK.Text = "1/2"
            tsbDNK.Enabled = False
            tstPageK.Enabled = True
            tsbUPK.Enabled = True
            .Refresh()
        End With
    End Sub

    Private Sub tsbP2YK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbP2YK.Click
        With ExPrintPreviewControlK
            ' Stored so that Set_Button and the INI file at close reuse this arrangement.
            fTateYoko = 0
            .Columns = 2
            .Rows = 1
            tstPageK.Text = ""
            tsbDNK.Enabled = False
            tstPageK.Enabled = False
            tsbUPK.Enabled = False
            .Refresh()
        End With
    End Sub

    Private Sub tsbP2TK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbP2TK.Click
        With ExPrintPreviewControlK
            fTateYoko = 1
            .Columns = 1
            .Rows = 2
            tstPageK.Text = ""
            tsbDNK.Enabled = False
            tstPageK.Enabled = False
            tsbUPK.Enabled = False
            .Refresh()
        End With
    End Sub

    Private Sub tsbUPK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUPK.Click
        tstPageK.Text = "2/2"
        tsbDNK.Enabled = True
        tstPageK.Enabled = True
        tsbUPK.Enabled = False
        ' StartPage is zero-based, so 1 shows the second page.
        ExPrintPreviewControlK.StartPage = 1
    End Sub

    Private Sub tsbDNK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDNK.Click
        tstPageK.Text = "1/2"
        tsbDNK.Enabled = False
        tstPageK.Enabled = True
        tsbUPK.Enabled = True
        ' Going back to page index 0 re-enables Up and disables Down, the reverse of tsbUPK.
        ExPrintPreviewControlK.StartPage = 0
    End Sub
    Private Sub tsbCloseK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCloseK.Click
        Me.Close()
    End Sub
#End Region
    Private Sub tsbPrintK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintK.Click
        Dim Buf As String
        Dim i As Integer
        Dim prt As System.Drawing.Printing.PrintDocument

        ' The print type and view type are set on the shared mPDoc before printing. The page
        ' counters are reset so that printing starts at page 1 with no pages counted yet.
        mPDoc.npType = 15
        mPDoc.nViewType = 1

        Cursor.Current = Cursors.WaitCursor
        prt = frmMain.PrintDocument1
        mPrin.NowPrintPage = 0
        mPrin.MaxPageNo = 0
        mPrin.NowPageNo = 1
        ' The project name becomes the job name shown for this print document.
        prt.DocumentName = mINP.sProject

        PagePrintController.Print_Pages(prt)

        ' This drops only the local reference; frmMain.PrintDocument1 itself remains in use.
        prt = Nothing
        Cursor.Current = Cursors.Default

        Buf = "印刷が終了しました。"
        Buf = Buf & vbCr & "検討情報ダイアログを閉じますか？"
        ' Answering Yes closes the form, which also runs FormClosed and saves the window settings.
        i = MsgBox(Buf, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "検討情報")
        If i = MsgBoxResult.Yes Then
            Me.Close()
        Else
        End If

    End Sub
    Private Sub chk100mm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub tscmbPrinterName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscmbPrinterName.Click

    End Sub
    Private Sub tscmbPrinterName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscmbPrinterName.SelectedIndexChanged
        Dim printer As String
        printer = tscmbPrinterName.Text
        ' This changes the printer for the PrintDocument shared with frmMain, not just for this
        ' form.
        frmMain.PrintDocument1.PrinterSettings.PrinterName = printer

        ' The list is cleared first because prc_Prepare_PaperName only appends items.
        tscmbPaperName.Items.Clear()
        prc_Prepare_PaperName()
    End Sub

End Class
