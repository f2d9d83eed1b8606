' The report through ファイル → 印刷 → dlgPrintList: the preview (frmPrintPreview) and the print to
' the system's printer (CUPS-PDF here, which writes each job as a PDF under ~/PDF).
Public Class PrintTests
    Inherits ProgramTests

    ' G1 H-400 with a 150 and a 250 hole (the 250 is too large for it), G2 H-600 with two holes, G3
    ' H-500 with four 150 holes.
    Private Shared Function Start_With_Beams() As frmMain
        Return Start_With("1,B001,2FL,G1,H-400x200x8x13,1,7200,1800,150,200", "2,B001,2FL,G1,H-400x200x8x13,1,7200,3600,250,200",
                          "3,B002,2FL,G2,H-600x200x11x17,1,7200,2000,200,300", "4,B002,2FL,G2,H-600x200x11x17,1,7200,4200,250,300",
                          "5,B003,2FL,G3,H-500x200x10x16,1,7200,1500,150,250", "6,B003,2FL,G3,H-500x200x10x16,1,7200,2700,150,250",
                          "7,B003,2FL,G3,H-500x200x10x16,1,7200,3900,150,250", "8,B003,2FL,G3,H-500x200x10x16,1,7200,5100,150,250")
    End Function

    ' The pages a preview control shows once it has rendered them (Mono renders as it paints).
    Private Shared Function Shown(c As PrintPreviewControl) As Drawing.Bitmap()
        Dim p = CType(GetType(PrintPreviewControl).GetField("page_infos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(c), Drawing.Printing.PreviewPageInfo())
        Return If(p, {}).Select(Function(i) New Drawing.Bitmap(i.Image)).ToArray()
    End Function

    ' 印刷 → dlgPrintList with only the sections given checked → Preview: the preview's page text
    ' ("1 / n") once it has rendered the report, and its pages; the preview is then closed.
    Private Shared Function Previewed(f As frmMain, sections As Func(Of dlgPrintList, CheckBox()), Optional ByRef pages As Drawing.Bitmap() = Nothing) As String
        Dim pageText As String = Nothing, preview As Drawing.Bitmap() = Nothing
        Using m As New Modal
            m.Add(Of dlgPrintList)(Sub(d)
                                       For Each c In {d.chkPHyousi, d.chkPHousin, d.chkPKubun, d.chkPSuuryou, d.chkPKentou, d.chkPNGList, d.chkPTeian, d.chkPKeisan}
                                           c.Checked = sections(d).Contains(c)
                                       Next
                                       d.Preview_Button.PerformClick()
                                   End Sub)
            m.AddPrint()
            m.Add(Function(p) TypeOf p Is frmPrintPreview AndAlso DirectCast(p, frmPrintPreview).tslPage.Text <> "",
                  Sub(p)
                      pageText = DirectCast(p, frmPrintPreview).tslPage.Text
                      preview = Shown(DirectCast(p, frmPrintPreview).ExPrintPreviewControl)
                      DirectCast(p, frmPrintPreview).tsbClose.PerformClick()
                  End Sub)
            f.tsmPrint.PerformClick()
        End Using
        pages = preview
        Return pageText
    End Function

    ' The PDF that CUPS-PDF writes for the job printed since (the newest one, once it is complete)
    ' has the preview's pages: as many, each of its shape, drawn to its edges. The PDF is deleted.
    Private Shared Sub Printed_As(preview As Drawing.Bitmap(), since As Date)
        Dim d = TempDir(), pdfs = New DirectoryInfo(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF"))
        For i = 1 To 120
            pdfs.Refresh()      ' CUPS-PDF makes the folder with its first job
            Dim p = If(pdfs.Exists, pdfs.GetFiles("*.pdf"), {}) _
                .Where(Function(x) x.LastWriteTime >= since).OrderBy(Function(x) x.LastWriteTime).LastOrDefault()
            If p IsNot Nothing AndAlso File.ReadAllText(p.FullName).TrimEnd().EndsWith("%%EOF") Then
                Process.Start("pdftoppm", "-r 100 -png """ & p.FullName & """ """ & Path.Combine(d, "p") & """").WaitForExit()
                p.Delete()
                Exit For
            End If
            Threading.Thread.Sleep(500)
        Next
        Dim pages = Directory.GetFiles(d).OrderBy(Function(x) x).Select(Function(x) New Drawing.Bitmap(x)).ToArray()
        Assert.Equal(preview.Length, pages.Length)
        For i = 0 To pages.Length - 1
            Dim a = Ink(preview(i)), b = Ink(pages(i))
            Assert.True(Math.Abs(preview(i).Width / preview(i).Height - pages(i).Width / pages(i).Height) < 0.02 AndAlso
                        Math.Abs(a.Left - b.Left) < 0.02 AndAlso Math.Abs(a.Top - b.Top) < 0.02 AndAlso
                        Math.Abs(a.Right - b.Right) < 0.02 AndAlso Math.Abs(a.Bottom - b.Bottom) < 0.02,
                        "page " & (i + 1) & ": preview " & preview(i).Size.ToString() & " " & a.ToString() & ", printed " & pages(i).Size.ToString() & " " & b.ToString())
        Next
    End Sub

    ' The box of a page's drawing (its pixels darker than light grey), as fractions of the page.
    Private Shared Function Ink(b As Drawing.Bitmap) As Drawing.RectangleF
        Dim d = b.LockBits(New Drawing.Rectangle(0, 0, b.Width, b.Height), Drawing.Imaging.ImageLockMode.ReadOnly, Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim px(b.Width * b.Height - 1) As Integer
        Runtime.InteropServices.Marshal.Copy(d.Scan0, px, 0, px.Length)
        b.UnlockBits(d)
        Dim x0 = b.Width, y0 = b.Height, x1 = 0, y1 = 0
        For i = 0 To px.Length - 1
            If Math.Min(px(i) And &HFF, Math.Min(px(i) >> 8 And &HFF, px(i) >> 16 And &HFF)) < 200 Then
                x0 = Math.Min(x0, i Mod b.Width) : x1 = Math.Max(x1, i Mod b.Width + 1)
                y0 = Math.Min(y0, i \ b.Width) : y1 = Math.Max(y1, i \ b.Width + 1)
            End If
        Next
        Return Drawing.RectangleF.FromLTRB(x0 / b.Width, y0 / b.Height, x1 / b.Width, y1 / b.Height)
    End Function

    <Fact>
    Public Sub The_print_menu_previews_and_prints_every_section_of_the_report()
        Dim f = Start_With_Beams()
        Dim nNGBeams = mHari.Skip(1).Count(Function(h) h.sAllHantei = "NG")
        Assert.Equal(1, nNGBeams)
        ' 表紙, 方針 (4 pages: Include/Z1-Z4.emf), 数量表, 検討一覧, NG一覧, one 修正提案 page per NG
        ' beam, 計算書.
        Dim n = 1 + 4 + 1 + 1 + 1 + nNGBeams + 1

        Dim preview As Drawing.Bitmap() = Nothing
        Assert.Equal("1 / " & n, Previewed(f, Function(d) {d.chkPHyousi, d.chkPHousin, d.chkPSuuryou, d.chkPKentou, d.chkPNGList, d.chkPTeian, d.chkPKeisan}, preview))
        Assert.Equal(CShort(n), mPrin.MaxPageNo)
        ' The NG list flags exactly the kinds the rings fail.
        Dim failed = mHari.Skip(1).SelectMany(Function(h) h.mRing.Skip(1).Take(h.nRing)).SelectMany(Function(r) r.sHantei.Split(" "c)).Where(Function(s) s.EndsWith("_NG")).Distinct()
        Assert.Equal(failed.OrderBy(Function(s) s), mNGList.Skip(1).Take(nNGList).Where(Function(g) g.nFlag = 1).Select(Function(g) g.sNG_Sign).OrderBy(Function(s) s))
        Assert.Contains("RA_NG", failed)

        ' OK prints the preview's pages to the printer.
        Dim since = Now.AddSeconds(-2)
        Dim said As New List(Of String)
        Using m As New Modal
            m.Add(Of dlgPrintList)(Sub(d) d.OK_Button.PerformClick())
            m.AddPrint()
            m.AddMsg(AddressOf said.Add)
            f.tsmPrint.PerformClick()
        End Using
        Assert.Equal({"印刷が終了しました。"}, said.ToArray())
        Printed_As(preview, since)

        ' 検討書 alone: beams of 7, 10, 10, 10 and 2 rings take 40 rows (a beam takes at least 3), one
        ' more than a page holds, so the last beam starts a second page.
        Dim rows As New List(Of String)
        For Each b In {"1,G1,7", "2,G2,10", "3,G3,10", "4,G4,10", "5,G5,2"}
            Dim v = b.Split(","c)
            For i = 0 To CInt(v(2)) - 1
                rows.Add(rows.Count + 1 & ",B00" & v(0) & ",2FL," & v(1) & ",H-500x200x10x16,1,12000," & (300 + 500 * i) & ",100,250")
            Next
        Next
        f = Start_With(rows.ToArray())
        Assert.Equal("1 / 2", Previewed(f, Function(d) {d.chkPKentou}))
        Assert.Equal(2S, mPrin.MaxPageNo)
    End Sub

    ' The ring detail's 印刷 (frmShowRing → frmPrintMQView): the checked rings, three a page.
    <Fact>
    Public Sub The_ring_detail_previews_and_prints_its_checked_rings_three_a_page()
        Dim f = Start_With_Beams()
        f.dgvHari.CurrentCell = f.dgvHari(0, 2)               ' G3, four rings
        Dim since = Now.AddSeconds(-2)
        Dim preview As Drawing.Bitmap() = Nothing
        Using m As New Modal
            m.Add(Of frmInpHari)(Sub(d)
                                     m.Add(Of frmShowRing)(Sub(r)
                                                               r.BbtnClstAllOn.PerformClick()
                                                               m.Add(Function(q) TypeOf q Is frmPrintMQView AndAlso Shown(DirectCast(q, frmPrintMQView).ExPrintPreviewControlMQ).Length > 0,
                                                                     Sub(q)
                                                                         preview = Shown(DirectCast(q, frmPrintMQView).ExPrintPreviewControlMQ)
                                                                         m.AddMsg()
                                                                         DirectCast(q, frmPrintMQView).tsbPrintMQ.PerformClick()
                                                                         r.OK_Button.PerformClick()
                                                                         d.Cancel_Button.PerformClick()
                                                                     End Sub)
                                                               r.btnRingPrint.PerformClick()
                                                           End Sub)
                                     d.btnRingDetail.PerformClick()
                                 End Sub)
            f.tsbHariEdit.PerformClick()
        End Using
        Assert.Equal(2, preview.Length)
        Printed_As(preview, since)
    End Sub

End Class
