' The reports as the program prints them: its page routines run through frmMain.PrintDocument1
' into a PreviewPrintController, which keeps the pages instead of sending them to a printer.
Public Class PrintTests

    ' A KAP csv (layout 1) of three beams: G1 H-400 with a 150 and a 250 hole (the 250 is too
    ' large for it), G2 H-600 with two holes, G3 H-500 with four 150 holes.
    Private Shared Sub Load_Project()
        Init()
        Dim sb As New System.Text.StringBuilder
        sb.AppendLine("KAP,test")
        sb.AppendLine("header_end")
        sb.Append("No,01_リングNO")
        For i As Integer = 2 To 31
            sb.Append(",c" & i)
        Next
        sb.AppendLine(",kap_data")
        Dim rows()() As String = {
            New String() {"B001", "G1", "H-400x200x8x13", "1800", "150"},
            New String() {"B001", "G1", "H-400x200x8x13", "3600", "250"},
            New String() {"B002", "G2", "H-600x200x11x17", "2000", "200"},
            New String() {"B002", "G2", "H-600x200x11x17", "4200", "250"},
            New String() {"B003", "G3", "H-500x200x10x16", "1500", "150"},
            New String() {"B003", "G3", "H-500x200x10x16", "2700", "150"},
            New String() {"B003", "G3", "H-500x200x10x16", "3900", "150"},
            New String() {"B003", "G3", "H-500x200x10x16", "5100", "150"}}
        For n As Integer = 0 To rows.Length - 1
            Dim r() As String = rows(n)
            ' ring no, ID, FL, X, Y, sign, size, MFw, left, right, LFw/RFw, joint, L, Lh,
            ' iL1-iL6, d, E, floor load, width, QL left/right, beam widths, axial force
            Dim f() As String = {CStr(n + 1), CStr(n + 1), r(0), "2FL", "X1", "Y1-Y2", r(1), r(2), "325", r(2), r(2), "325", "1", "7200", r(3),
                                 "600", "600", "0", "0", "0", "0", r(4), "0", "6000", "3000", "0", "0", "0", "0", "0", "", "", ""}
            sb.AppendLine(String.Join(",", f))
        Next
        Dim sFile As String = Path.Combine(TempDir(), "kap3.csv")
        File.WriteAllText(sFile, sb.ToString, System.Text.Encoding.GetEncoding("shift_jis"))
        Assert.Equal(0S, Load_KAP_csv(sFile))
        Calc_AllHari2()
        mINP.sProject = "PrintTests"
        nowHari = 1
    End Sub

    Private Shared ReadOnly Property Main As frmMain
        Get
            Return EGRing2.My.MyProject.Forms.frmMain
        End Get
    End Property

    ' Prints PrintDocument1 into a preview controller at a low resolution and returns the pages.
    Private Shared Function Print_Pages() As Integer
        Dim pc As New System.Drawing.Printing.PreviewPrintController
        With Main.PrintDocument1
            .DefaultPageSettings.PrinterResolution = New System.Drawing.Printing.PrinterResolution With {.X = 20, .Y = 20}
            .PrintController = pc
            .Print()
        End With
        Dim pages() As System.Drawing.Printing.PreviewPageInfo = pc.GetPreviewPageInfo()
        For Each p As System.Drawing.Printing.PreviewPageInfo In pages
            p.Image.Dispose()
        Next
        Return pages.Length
    End Function

    ' The list the menu's 印刷 starts from: what dlgPrintList stores, then Show_PrintList's
    ' Calc_Total and Print_Preview's Set_Paper and Print_Def.
    Private Shared Sub Start_Report(ByVal nHyousi As Short, ByVal nHousin As Short, ByVal nSuuryou As Short, ByVal nKentou As Short,
                                    ByVal nNGList As Short, ByVal nTeian As Short, ByVal nKeisan As Short)
        With mPrintList
            .n_chkHyousi = nHyousi : .n_chkHousin = nHousin : .n_chkKubun = 0 : .n_chkSuuryou = nSuuryou
            .n_chkKentou = nKentou : .n_chkNGList = nNGList : .n_chkTeian = nTeian : .n_chkKeisan = nKeisan
            .n_chkDate = 1 : .n_chkPageNo = 1 : .n_chkVersion = 1 : .n_chkPrintOK = 0
        End With
        fPrintDocumentK = 0
        Calc_Total()
        Main.Set_Paper()
        GetType(frmMain).GetMethod("Print_Def", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, Nothing)
    End Sub

    ' The NG kinds of the project's rings, as their judgement texts name them ("RA_NG E_NG").
    Private Shared Function NG_Kinds() As List(Of String)
        Dim l As New List(Of String)
        For i As Integer = 1 To nHari
            For j As Integer = 1 To mHari(i).nRing
                For Each s As String In mHari(i).mRing(j).sHantei.Split(" "c)
                    If s.EndsWith("_NG") AndAlso Not l.Contains(s) Then l.Add(s)
                Next
            Next
        Next
        l.Sort()
        Return l
    End Function

    Private Shared Function Flagged_NG() As List(Of String)
        Dim l As New List(Of String)
        For k As Integer = 1 To nNGList
            If mNGList(k).nFlag = 1 Then l.Add(mNGList(k).sNG_Sign)
        Next
        l.Sort()
        Return l
    End Function

    <Fact>
    Public Sub The_full_report_prints_every_section_with_the_projects_data()
        Load_Project()
        Dim nNGBeams As Integer = 0
        For i As Integer = 1 To nHari
            If mHari(i).sAllHantei = "NG" Then nNGBeams += 1
        Next
        Assert.Equal(3S, nHari)
        Assert.Contains("RA_NG", mHari(1).mRing(2).sHantei)

        Start_Report(1, 1, 1, 1, 1, 1, 1)
        ' cover, the four policy pages (Include/Z1-Z4.emf), quantities, check list, NG list, one
        ' correction page per NG beam, calculations
        Dim n As Integer = 1 + 4 + 1 + 1 + 1 + nNGBeams + 1
        Assert.Equal(n, Print_Pages())
        ' Each page routine counted its page; all but the cover print a page number.
        Assert.Equal(CShort(n), mPrin.MaxPageNo)
        Assert.Equal(CShort(n - 1), mPrin.NowPrintPage)
        ' The NG list flags exactly the kinds the rings fail.
        Assert.Contains("RA_NG", Flagged_NG())
        Assert.Equal(NG_Kinds(), Flagged_NG())
        ' The chain is back at the first section for the next job.
        Assert.Equal(0S, mPDoc.npType)
    End Sub

    <Fact>
    Public Sub The_sections_follow_the_choice_and_the_rings()
        Load_Project()
        ' Cover and NG list only.
        Start_Report(1, 0, 0, 0, 1, 0, 0)
        Assert.Equal(2, Print_Pages())
        Assert.NotEmpty(Flagged_NG())

        ' Without rings quantities and calculations are left out, and the NG list is empty.
        For i As Integer = 1 To nHari
            mHari(i).nRing = 0
            ReDim mHari(i).mRing(0)
        Next
        Calc_AllHari2()
        Start_Report(1, 0, 1, 0, 1, 0, 1)
        Assert.Equal(2, Print_Pages())
        Assert.Empty(Flagged_NG())
    End Sub

    <Fact>
    Public Sub The_print_button_prints_and_the_preview_button_previews()
        Load_Project()
        Start_Report(1, 1, 1, 1, 1, 1, 1)
        Using dlg As New dlgPrintList
            dlg.Show()
            dlg.OK_Button.PerformClick()
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        Using dlg As New dlgPrintList
            dlg.Show()
            dlg.Preview_Button.PerformClick()
            Assert.Equal(DialogResult.Yes, dlg.DialogResult)
        End Using
    End Sub

    ' frmInpHari's 検討情報 / 印刷 and frmKentouView's print: the correction pages of one beam.
    <Fact>
    Public Sub The_single_beam_report_prints_the_beam()
        Load_Project()
        nowHari = 2
        iH = mHari(nowHari)
        fPrintDocumentK = 1
        mPrin.NowNo = nowHari
        Main.Set_Paper()
        mPDoc.npType = 15
        mPDoc.nViewType = 1
        mPrin.NowPrintPage = 0
        mPrin.MaxPageNo = 0
        mPrin.NowPageNo = 1
        Dim n As Integer = Print_Pages()
        Assert.InRange(n, 1, 2)
        Assert.Equal(CShort(n), mPrin.MaxPageNo)
        ' One page ends as type 15, a second page as 19 or 20.
        Assert.Contains(mPDoc.npType, New Short() {15, 19, 20})
    End Sub

    ' frmShowRing's 印刷: three rings a page (frmPrintMQView), four checked rings give two pages.
    <Fact>
    Public Sub The_MQ_report_prints_three_checked_rings_a_page()
        Load_Project()
        nowHari = 3
        iH = mHari(nowHari)
        Assert.Equal(4S, iH.nRing)
        mPDoc.nCheckNum = 4
        mPDoc.nCheckNo = New Short() {0, 1, 2, 3, 4}
        fPrintDocumentK = 2
        mPDoc.npMQ = 1
        mPDoc.nStartMQ = 1
        mPDoc.nNowPageMQ = 1
        mPDoc.nTotalMQ = CShort(Math.Ceiling(mPDoc.nCheckNum / 3))
        mPDoc.nViewType = 2
        Using frm As New frmShowRing
            frm.Set_PaperMQ()
        End Using
        Assert.Equal(2, Print_Pages())
        ' The job ends by setting the page back to 1 for the next run.
        Assert.Equal(1S, mPDoc.nNowPageMQ)
    End Sub

End Class
