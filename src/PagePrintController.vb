''' <summary>
''' Prints the report documents. Mono's printing draws the text about 100/72 times too large
''' against the lines, and the pages after the first of a landscape job come out portrait and cut
''' off. There (Unix) the pages are drawn as the preview draws them, at three times its resolution
''' (300 dots an inch), and each picture is printed on a paper of its page's size. Windows prints
''' the document itself.
''' </summary>
Public Class PagePrintController
    Inherits System.Drawing.Printing.PrintController

    ''' <summary>The pages drawn, as PNG.</summary>
    Private ReadOnly mPages As New List(Of Byte())
    ''' <summary>The first page's paper, as the preview has it (a landscape page turned into its size).</summary>
    Private mPaper As System.Drawing.Printing.PaperSize
    Private bmpPage As Bitmap

    Public Shared Sub Print_Pages(ByVal pDoc As System.Drawing.Printing.PrintDocument)
        If Environment.OSVersion.Platform <> PlatformID.Unix Then
            pDoc.Print()
            Exit Sub
        End If
        Dim pcPrint As System.Drawing.Printing.PrintController = pDoc.PrintController
        Dim pc As New PagePrintController
        pDoc.PrintController = pc
        pDoc.Print()
        pDoc.PrintController = pcPrint

        Dim i As Integer = 0
        Using doc As New System.Drawing.Printing.PrintDocument
            doc.PrinterSettings = pDoc.PrinterSettings
            doc.DocumentName = pDoc.DocumentName
            ' Not the document's own controller: Mono's preview control leaves its own there.
            doc.PrintController = New System.Drawing.Printing.StandardPrintController
            ' Mono gives the whole job the paper of the default page settings.
            doc.DefaultPageSettings.PaperSize = pc.mPaper
            doc.DefaultPageSettings.Landscape = False
            AddHandler doc.PrintPage, Sub(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
                                          Using ms As New IO.MemoryStream(pc.mPages(i)), pImage As Image = Image.FromStream(ms)
                                              e.Graphics.DrawImage(pImage, e.PageBounds)
                                          End Using
                                          i += 1
                                          e.HasMorePages = i < pc.mPages.Count
                                      End Sub
            doc.Print()
        End Using
    End Sub

    ''' <summary>
    ''' The preview's page (a pixel a hundredth of an inch), three times as fine. The scale sits
    ''' outside a container, so the page routines' ResetTransform keeps it.
    ''' </summary>
    Public Overrides Function OnStartPage(ByVal document As System.Drawing.Printing.PrintDocument, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Graphics
        If mPaper Is Nothing Then mPaper = e.PageSettings.PaperSize
        bmpPage = New Bitmap(e.PageSettings.PaperSize.Width * 3, e.PageSettings.PaperSize.Height * 3)
        Dim g As Graphics = Graphics.FromImage(bmpPage)
        g.Clear(Color.White)
        g.ScaleTransform(3, 3)
        g.BeginContainer()
        Return g
    End Function

    Public Overrides Sub OnEndPage(ByVal document As System.Drawing.Printing.PrintDocument, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        e.Graphics.Dispose()
        Using ms As New IO.MemoryStream
            bmpPage.Save(ms, Imaging.ImageFormat.Png)
            mPages.Add(ms.ToArray())
        End Using
        bmpPage.Dispose()
    End Sub

End Class
