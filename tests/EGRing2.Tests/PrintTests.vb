' The report through ファイル → 印刷 → dlgPrintList: the preview (frmPrintPreview) and the print to
' the system's printer (CUPS-PDF here, which writes each job as a PDF under ~/PDF).
Public Class PrintTests
    Inherits ProgramTests

    ' G1 H-400 with a 150 and a 250 hole (the 250 is too large for it), G2 H-600 with two holes, G3
    ' H-500 (its ends sized, for the beam dialog) with four 150 holes.
    Private Shared Function Start_With_Beams() As frmMain
        Return Start_With("1,B001,2FL,G1,H-400x200x8x13,1,7200,1800,150,200", "2,B001,2FL,G1,H-400x200x8x13,1,7200,3600,250,200",
                          "3,B002,2FL,G2,H-600x200x11x17,1,7200,2000,200,300", "4,B002,2FL,G2,H-600x200x11x17,1,7200,4200,250,300",
                          "5,B003,2FL,G3,H-500x200x10x16,1,7200,1500,150,250,H-500x200x10x16", "6,B003,2FL,G3,H-500x200x10x16,1,7200,2700,150,250,H-500x200x10x16",
                          "7,B003,2FL,G3,H-500x200x10x16,1,7200,3900,150,250,H-500x200x10x16", "8,B003,2FL,G3,H-500x200x10x16,1,7200,5100,150,250,H-500x200x10x16")
    End Function

    ' The PDF that CUPS-PDF writes for a job of ours (printed since, with the title on its pages:
    ' others print there too) once it is complete, and its text, a form feed after each page.
    Private Shared Function Printed(title As String, since As Date, ByRef text As String) As String
        For i = 1 To 120
            For Each p In Directory.GetFiles(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF"), "*.pdf")
                If File.GetLastWriteTime(p) < since Then Continue For
                Using t = Process.Start(New ProcessStartInfo("pdftotext", """" & p & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
                    text = t.StandardOutput.ReadToEnd()
                    t.WaitForExit()
                    If t.ExitCode = 0 AndAlso text.Contains(title) Then Return p
                End Using
            Next
            Threading.Thread.Sleep(500)
        Next
        Return Nothing
    End Function

    ' The pages a preview window shows once it has rendered them (Mono renders as it paints), or 0.
    Private Shared Function Shown(c As PrintPreviewControl) As Integer
        Dim p = GetType(PrintPreviewControl).GetField("page_infos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(c)
        Return If(p Is Nothing, 0, CType(p, Array).Length)
    End Function

    <Fact>
    Public Sub The_print_menu_previews_and_prints_every_section_of_the_report()
        Dim f = Start_With_Beams()
        Dim title = "PrintTests" & Now.Ticks
        f.txtProject.Text = title
        Dim nNGBeams = mHari.Skip(1).Count(Function(h) h.sAllHantei = "NG")
        Assert.Equal(1, nNGBeams)
        ' 表紙, 方針 (4 pages: Include/Z1-Z4.emf), 数量表, 検討一覧, NG一覧, one 修正提案 page per NG
        ' beam, 計算書.
        Dim n = 1 + 4 + 1 + 1 + 1 + nNGBeams + 1

        Dim shown As String = Nothing
        Using m As New Modal
            m.Add(Of dlgPrintList)(Sub(d)
                                       For Each c In {d.chkPHyousi, d.chkPHousin, d.chkPSuuryou, d.chkPKentou, d.chkPNGList, d.chkPTeian, d.chkPKeisan}
                                           c.Checked = True
                                       Next
                                       d.Preview_Button.PerformClick()
                                   End Sub)
            m.AddPrint()
            ' The preview, once it has rendered the report.
            m.Add(Function(p) TypeOf p Is frmPrintPreview AndAlso DirectCast(p, frmPrintPreview).tslPage.Text <> "",
                  Sub(p)
                      shown = DirectCast(p, frmPrintPreview).tslPage.Text
                      DirectCast(p, frmPrintPreview).tsbClose.PerformClick()
                  End Sub)
            f.tsmPrint.PerformClick()
        End Using
        Assert.Equal("1 / " & n, shown)
        Assert.Equal(CShort(n), mPrin.MaxPageNo)
        ' The NG list flags exactly the kinds the rings fail.
        Dim failed = mHari.Skip(1).SelectMany(Function(h) h.mRing.Skip(1).Take(h.nRing)).SelectMany(Function(r) r.sHantei.Split(" "c)).Where(Function(s) s.EndsWith("_NG")).Distinct()
        Assert.Equal(failed.OrderBy(Function(s) s), mNGList.Skip(1).Take(nNGList).Where(Function(g) g.nFlag = 1).Select(Function(g) g.sNG_Sign).OrderBy(Function(s) s))
        Assert.Contains("RA_NG", failed)

        ' OK prints the same pages to the printer.
        Dim since = Now.AddSeconds(-2)
        Dim said As New List(Of String)
        Using m As New Modal
            m.Add(Of dlgPrintList)(Sub(d) d.OK_Button.PerformClick())
            m.AddPrint()
            m.AddMsg(AddressOf said.Add)
            f.tsmPrint.PerformClick()
        End Using
        Assert.Equal({"印刷が終了しました。"}, said.ToArray())
        Dim text As String = Nothing
        Dim pdf = Printed(title, since, text)
        Assert.Equal(n, text.Count(Function(c) c = vbFormFeed))
        File.Delete(pdf)
    End Sub

    ' The ring detail's 印刷 (frmShowRing → frmPrintMQView): the checked rings, three a page.
    <Fact>
    Public Sub The_ring_detail_previews_and_prints_its_checked_rings_three_a_page()
        Dim f = Start_With_Beams()
        Dim title = "PrintTests" & Now.Ticks
        f.txtProject.Text = title
        f.dgvHari.CurrentCell = f.dgvHari(0, 2)               ' G3, four rings
        Dim since = Now.AddSeconds(-2)
        Dim pages As Integer
        Using m As New Modal
            m.Add(Of frmInpHari)(Sub(d)
                                     m.Add(Of frmShowRing)(Sub(r)
                                                               r.BbtnClstAllOn.PerformClick()
                                                               m.Add(Function(q) TypeOf q Is frmPrintMQView AndAlso Shown(DirectCast(q, frmPrintMQView).ExPrintPreviewControlMQ) > 0,
                                                                     Sub(q)
                                                                         pages = Shown(DirectCast(q, frmPrintMQView).ExPrintPreviewControlMQ)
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
        Assert.Equal(2, pages)
        Dim text As String = Nothing
        Dim pdf = Printed(title, since, text)
        Assert.Equal(2, text.Count(Function(c) c = vbFormFeed))
        File.Delete(pdf)
    End Sub

End Class
