Public Class frmPrintPreview

    ''' <summary>
    ''' The document the caller gave the preview control (frmMain.PrintDocument1). Its events are
    ''' followed only while this form is open, to count the pages of each rendering.
    ''' </summary>
    Private WithEvents pDoc As System.Drawing.Printing.PrintDocument
    ''' <summary>Pages of the last rendering of the document.</summary>
    Private nPageCount As Integer
    ''' <summary>The page shown, from 1.</summary>
    Private nNowPage As Integer

    Private Sub frmPrintPreview_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        pDoc = ExPrintPreviewControl.Document
        nNowPage = 1
        ' The designer leaves AutoZoom off, so the first view fits the window.
        ExPrintPreviewControl.AutoZoom = True
        Set_Page()
    End Sub

    Private Sub frmPrintPreview_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        pDoc = Nothing
    End Sub

    ''' <summary>
    ''' Each rendering (the preview, or the print) runs the report from its first page, so the page
    ''' counters the page handlers read start again as Print_Def sets them.
    ''' </summary>
    Private Sub pDoc_BeginPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles pDoc.BeginPrint
        frmMain.Print_Def()
        nPageCount = 0
    End Sub

    Private Sub pDoc_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles pDoc.PrintPage
        nPageCount += 1
    End Sub

    Private Sub pDoc_EndPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles pDoc.EndPrint
        If nNowPage > nPageCount Then nNowPage = nPageCount
        If nNowPage < 1 Then nNowPage = 1
        Set_Page()
    End Sub

    ''' <summary>
    ''' Shows page nNowPage of nPageCount and enables the paging buttons that can move. Before the
    ''' first rendering the count is 0 and the label stays empty.
    ''' </summary>
    Private Sub Set_Page()
        If nPageCount < 1 Then
            tslPage.Text = ""
            tsbPrev.Enabled = False
            tsbNext.Enabled = False
            Exit Sub
        End If
        ExPrintPreviewControl.StartPage = nNowPage - 1
        tslPage.Text = nNowPage & " / " & nPageCount
        tsbPrev.Enabled = (nNowPage > 1)
        tsbNext.Enabled = (nNowPage < nPageCount)
    End Sub

    Private Sub tsbPrev_Click(sender As System.Object, e As System.EventArgs) Handles tsbPrev.Click
        If nNowPage > 1 Then
            nNowPage -= 1
            Set_Page()
        End If
    End Sub

    Private Sub tsbNext_Click(sender As System.Object, e As System.EventArgs) Handles tsbNext.Click
        If nNowPage < nPageCount Then
            nNowPage += 1
            Set_Page()
        End If
    End Sub

    ''' <summary>
    ''' Fits the page to the window, as the preview opens; the scale list is cleared.
    ''' </summary>
    Private Sub tsbAutoZoom_Click(sender As System.Object, e As System.EventArgs) Handles tsbAutoZoom.Click
        tscmbZoom.SelectedIndex = -1
        ExPrintPreviewControl.AutoZoom = True
    End Sub

    Private Sub tscmbZoom_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles tscmbZoom.SelectedIndexChanged
        Dim dZoom() As Double = {0.5, 0.75, 1.0, 1.5, 2.0}
        If tscmbZoom.SelectedIndex < 0 Then Exit Sub
        ExPrintPreviewControl.AutoZoom = False
        ExPrintPreviewControl.Zoom = dZoom(tscmbZoom.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Prints the whole report to the printer chosen before the preview, then closes, as
    ''' frmPrintMQView does. The print controller is set again because a preview control may leave
    ''' its own controller in the document.
    ''' </summary>
    Private Sub tsbPrint_Click(sender As System.Object, e As System.EventArgs) Handles tsbPrint.Click
        Cursor.Current = Cursors.WaitCursor
        pDoc.PrintController = New System.Drawing.Printing.StandardPrintController
        PagePrintController.Print_Pages(pDoc)
        Cursor.Current = Cursors.Default
        MsgBox("印刷が終了しました。", MsgBoxStyle.Information, "印刷")
        Me.Close()
    End Sub

    Private Sub tsbClose_Click(sender As System.Object, e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub
End Class
