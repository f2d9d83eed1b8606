' The csv files of the KAP menu and the File menu's ring csv item, and batch mode from the command
' line (EGRing2.exe t/<type> o/<csv> ...).
Public Class BatchCsvTests
    Inherits ProgramTests

    ' B1 H-400x200x8x13 with 150 holes at Lh 2400 and at Lh 400, nearer the column than its OK range
    ' allows; B2 H-600x200x11x17 with a 200 hole at Lh 3000 and joint code 2 (left joint).
    Private Shared Function Kap(dir As String, Optional name As String = "kap.csv") As String
        Return KapCsv(Path.Combine(dir, name), "R1,B1,2FL,G1,H-400x200x8x13,1,7200,2400,150,200",
                      "R3,B1,2FL,G1,H-400x200x8x13,1,7200,400,150,200", "R2,B2,2FL,G2,H-600x200x11x17,2,9000,3000,200,300")
    End Function

    ' Their EG csv rows: rings in Lh order per beam; type, hole, result and reason, Lh, the OK range
    ' of Lh (start, end), E and its OK range, the shift to the range (R3: 625 - 400 = 225), the
    ' ring's row and the hole below the beam.
    Private Shared ReadOnly EgRows As String() = {
        "2,R3,150N,150,NG,LH_NG,400,625,6575,,,,,200,161,239,225,-,-,-,1,250",
        "1,R1,150N,150,OK,-,2400,625,6575,,,,,200,161,239,-,-,-,-,1,250",
        "3,R2,200N,200,OK,-,3000,650,8705,,,,,300,205,395,-,-,-,-,1,330"}

    ' A ring csv of 85 fields a row: two header lines, ABSOL, the column names, then one ring a row
    ' (0 ring no, 2 beam ID, 3 FL, 4 sign, 5 X, 6/10 Y, 14 G, 16 H with 24-27 D B tw tf, 34/35 FIX
    ' FIX, 38/39 F, 48 L0, 49/50 half column widths, 56 w, 58 Lh, 59 E, 60 d).
    Private Shared Function RingCsv(dir As String, Optional marker As String = "ABSOL") As String
        Dim rows As New List(Of String) From {"リング補強CSV,テスト物件", "作成,2026/12/15"}
        Dim f(84) As String
        f(0) = marker : rows.Add(String.Join(",", f))
        For i = 0 To 84 : f(i) = "C" & i.ToString("00") : Next
        rows.Add(String.Join(",", f))
        For Each r In {"R1,B1,G1,X1,400,200,8,13,6600,300,2400,200,150", "R2,B2,G2,X2,600,200,11,17,8300,350,3000,300,200"}
            Dim v = r.Split(","c)
            f = New String(84) {}
            f(0) = v(0) : f(1) = "1" : f(2) = v(1) : f(3) = "2FL" : f(4) = v(2) : f(5) = v(3) : f(6) = "Y1" : f(10) = "Y2" : f(14) = "G"
            f(16) = "H" : f(24) = v(4) : f(25) = v(5) : f(26) = v(6) : f(27) = v(7) : f(34) = "FIX" : f(35) = "FIX" : f(38) = "325" : f(39) = "325"
            f(48) = v(8) : f(49) = v(9) : f(50) = v(9) : f(51) = "0" : f(52) = "0" : f(53) = "0" : f(54) = "0"
            f(56) = "18" : f(58) = v(10) : f(59) = v(11) : f(60) = v(12)
            rows.Add(String.Join(",", f))
        Next
        Dim p = Path.Combine(dir, "ring.csv")
        File.WriteAllText(p, String.Join(vbCrLf, rows) & vbCrLf, SJIS)
        Return p
    End Function

    Private Shared Function Lines(file As String) As String()
        Return System.IO.File.ReadAllText(file, SJIS).TrimEnd(ChrW(13), ChrW(10)).Split({vbCrLf}, StringSplitOptions.None)
    End Function


    ' The built program run as a user runs it, under the test's display, with no settings file (as
    ' at a first start); waits for its end.
    Private Shared Sub RunBatch(ParamArray args() As String)
        Dim exe = GetType(frmMain).Assembly.Location
        File.Delete(Path.Combine(Path.GetDirectoryName(exe), "EG_Ring2.ini"))
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & String.Join(" ", args)) With {.UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p = Process.Start(psi)
            If Not p.WaitForExit(120000) Then p.Kill()
            Assert.True(p.HasExited, "EGRing2.exe " & String.Join(" ", args) & " did not end")
        End Using
    End Sub

    ' KAP.csv読み込み, EG.csv書き出し and KAP.csv別名で保存; the saved KAP csv reads back the same.
    <Fact>
    Public Sub A_KAP_csv_read_through_the_KAP_menu_is_written_as_EG_csv_and_saved_as_KAP_csv()
        Dim d = TempDir()
        Dim f = Start()
        Menu_File(f.tsmKAPImport, Kap(d), scope:=True)
        Dim said As New List(Of String)
        Menu_File(f.tsmEGExport, Path.Combine(d, "eg.csv"), msg:=AddressOf said.Add)
        Menu_File(f.tsmSaveKAP, Path.Combine(d, "saved.csv"), msg:=AddressOf said.Add)
        Assert.Equal({"EG.csvを書き出しました。", "別名で保存しました。"}, said.ToArray())
        ' A csv another program holds open: the message, no written message, the file as it was.
        Dim held = Path.Combine(d, "held.csv")
        File.WriteAllText(held, "old")
        Using New FileStream(held, FileMode.Open, FileAccess.Read, FileShare.Read)
            Using m As New Modal
                m.AddFile(held)
                m.AddMsg()
                m.AddMsg(AddressOf said.Add)
                f.tsmEGExport.PerformClick()
            End Using
        End Using
        Assert.Equal(3, said.Count)
        Assert.StartsWith("ファイルの入出力でエラーが発生しました。", said(2))
        Assert.Equal("old", File.ReadAllText(held))

        ' The KAP header, then the column row: the columns left of the ring number, then EG's own.
        Dim eg = Lines(Path.Combine(d, "eg.csv"))
        Assert.Equal({"KAP出力,テスト物件", "header_end"}, eg.Take(2).ToArray())
        Assert.StartsWith("No,01_リングNo,02_リング型式,03_貫通孔径,04_判定結果,", eg(2))
        Assert.Equal(EgRows, eg.Skip(3).ToArray())
        ' Exports leave the KAP header as it was read.
        Assert.Equal("KAP出力,テスト物件" & vbCrLf & "header_end" & vbCrLf & "No,", mKAP.strLoadKAP)

        Dim saved = Lines(Path.Combine(d, "saved.csv"))
        Assert.EndsWith(",34_軸力梁,物件名,テスト,kap_data", saved(2))
        ' Joint codes as the readers take them: 1 both ends joined, 2 left joint.
        Assert.Equal({"1", "1", "2"}, saved.Skip(3).Select(Function(l) l.Split(","c)(17)).ToArray())
        ' It reads back the same beams, as does the KAP csv with its rows ending before the (blank)
        ' axial force column.
        Dim source = mHari
        Dim cut = Path.Combine(d, "cut.csv")
        File.WriteAllText(cut, String.Join(vbCrLf, Lines(Kap(d)).Select(Function(l, i) If(i < 3, l, l.TrimEnd(","c)))) & vbCrLf, SJIS)
        For Each read In {cut, Path.Combine(d, "saved.csv")}
            f = Start()
            Menu_File(f.tsmKAPImport, read, scope:=True)
            Assert.Equal(2S, nHari)
            For h = 1 To nHari
                For Each fi In GetType(inpH).GetFields()
                    Assert.True(CStr(fi.GetValue(source(h).inH)) = CStr(fi.GetValue(mHari(h).inH)), read & " beam " & h & " " & fi.Name)
                Next
                Assert.Equal(source(h).mRing.Skip(1).Select(Function(r) r.sRingNo & r.Lh & r.d & r.E & r.sHantei),
                             mHari(h).mRing.Skip(1).Select(Function(r) r.sRingNo & r.Lh & r.d & r.E & r.sHantei))
            Next
        Next

        ' A beam without end sizes opens in the beam dialog and is checked with its main size there.
        f.dgvHari.CurrentCell = f.dgvHari(0, 1)
        Using m As New Modal
            m.Add(Of frmInpHari)(Sub(b)
                                     b.btnConsider.PerformClick()
                                     b.OK_Button.PerformClick()
                                 End Sub)
            f.tsbHariEdit.PerformClick()
        End Using
        With mHari(2)
            Assert.Equal({"H-600x200x11x17", "", ""}, {.inH.sMHariSize, .inH.sLHariSize, .inH.sRHariSize})
            Assert.Equal({0.6, 0.6, 0.6, 0.011, 0.011}, {.D, .LD, .RD, .Ltw, .Rtw})
            Assert.Equal({"R2", "200N", "OK"}, {.mRing(1).sRingNo, .mRing(1).sDSizeNSF, .mRing(1).sHantei})
        End With

        ' A KAP range csv of the older layout (24 columns), read through its menu: a row without a
        ' main size is left out, as the newer layout leaves it out.
        Dim range = Path.Combine(d, "range.csv")
        File.WriteAllText(range, String.Join(vbCrLf, {"kaprangeデータ", "梁IDNo" & New String(","c, 23),
            "K1,3F,X1,Y1,G1,H-600x200x11x17,325,,,325,325,1,8000", "K2,3F,X2,Y1,G2,,325,,,325,325,1,8000",
            "K3,3F,X3,Y1,G3,H-500x200x10x16,325,,,325,325,1,6000"}) & vbCrLf, SJIS)
        Menu_File(f.tsmKAPRImport, range, scope:=True)
        Assert.Equal({"K1 H-600x200x11x17", "K3 H-500x200x10x16"}, mHari.Skip(1).Select(Function(h) h.inH.sIDNO & " " & h.inH.sMHariSize).ToArray())
    End Sub

    ' リング補強CSV判定付加: the ring csv read, checked and written beside it with its result columns.
    <Fact>
    Public Sub A_ring_csv_gets_its_results_written_beside_it()
        Dim d = TempDir()
        Dim f = Start()
        Dim said As New List(Of String)
        Menu_File(f.tsmRingCSV, RingCsv(d), scope:=True, msg:=AddressOf said.Add)
        Assert.Equal({"リング補強CSVに判定を付加しました。"}, said.ToArray())
        Assert.Equal("ring.csv", f.txtProject.Text)

        Dim rows = Lines(Path.Combine(d, "ring_EG.csv"))
        Assert.Equal(6, rows.Length)
        Assert.All(rows, Sub(l) Assert.True(l.StartsWith("""") AndAlso l.EndsWith(""""), l))
        ' Columns 61-63 the E, LH and P checks, 69 the ring, 70 its outer diameter (150N 270, 200N
        ' 350), 71 the inner space: Td - 6 per ring row - tw (150N at tw 8: 24 - 6 - 8 = 10; 200N at
        ' tw 11: 34 - 6 - 11 = 17).
        Dim cols = {61, 62, 63, 69, 70, 71}
        Dim r1 = rows(4).Replace("""", "").Split(","c), r2 = rows(5).Replace("""", "").Split(","c)
        Assert.Equal(85, r1.Length)
        Assert.Equal({"OK", "OK", "OK", "150N", "270", "10"}, cols.Select(Function(c) r1(c)).ToArray())
        Assert.Equal({"OK", "OK", "OK", "200N", "350", "17"}, cols.Select(Function(c) r2(c)).ToArray())
        Assert.Equal("C71", rows(3).Replace("""", "").Split(","c)(71))
    End Sub

    ' A file without its header marker, read through its menu item: the message, and the beam list
    ' stays as it was.
    <Fact>
    Public Sub A_csv_without_its_header_marker_gives_the_message_and_leaves_the_beam_list()
        Dim d = TempDir()
        Dim f = Start()
        Menu_File(f.tsmKAPImport, Kap(d), scope:=True)
        File.WriteAllText(Path.Combine(d, "none.csv"), File.ReadAllText(Kap(d, "none.csv"), SJIS).Replace("header_end", "header"), SJIS)
        File.WriteAllText(Path.Combine(d, "range.csv"), "range" & vbCrLf & "梁IDNo" & vbCrLf, SJIS)
        Dim said As New List(Of String)
        Menu_File(f.tsmKAPImport, Path.Combine(d, "none.csv"), msg:=AddressOf said.Add)
        Menu_File(f.tsmKAPRImport, Path.Combine(d, "range.csv"), msg:=AddressOf said.Add)
        Menu_File(f.tsmRingCSV, RingCsv(d, "ABSOLUTE"), msg:=AddressOf said.Add)
        Assert.Equal({"このファイルはKAP.csvではありません。", "このファイルはKAPRange.csvではありません。", "このファイルはリング補強CSVではありません。"}, said.ToArray())
        Assert.Equal({"B1", "B2"}, {mHari(1).inH.sIDNO, mHari(2).inH.sIDNO})
        Assert.Equal({"G1", "G2"}, {CStr(f.dgvHari.Rows(0).Cells(2).Value), CStr(f.dgvHari.Rows(1).Cells(2).Value)})
    End Sub

    ' t/4: the EG csv of the KAP csv, a log of a normal end, and an .egd that opens with the beams.
    <Fact>
    Public Sub A_batch_writes_the_EG_csv_the_log_and_the_egd_of_a_KAP_csv()
        Dim d = TempDir()
        RunBatch("t/4", "o/" & Kap(d))
        Assert.Equal(EgRows, Lines(Path.Combine(d, "kap_EG.csv")).Skip(3).ToArray())
        Dim log = Lines(Path.Combine(d, "kap.log"))
        Assert.Contains("処理内容=KAP.csvを読み込み、csv、egdに書き出す", log)
        Assert.Equal({"処理結果=正常終了", "[END]"}, {log(log.Length - 3), log(log.Length - 1)})

        Dim f = Start()
        Menu_File(f.tsmOpen, Path.Combine(d, "kap_EG.egd"), scope:=True)
        Assert.Equal("kap.csv", f.txtProject.Text)
        Assert.Equal({"B1 H-400x200x8x13 0", "B2 H-600x200x11x17 4"}, mHari.Skip(1).Select(Function(h) h.inH.sIDNO & " " & h.inH.sMHariSize & " " & h.inH.nSetugou).ToArray())
        ' W2/W3 come from the defaults the program sets at start (100 %, 1/300).
        Assert.Equal({100.0, 300.0}, {mHari(2).inH.dW2_Tairyoku, mHari(2).inH.dW3_Tawami})
        Assert.Equal({"R3 LH_NG", "R1 OK", "R2 OK"}, mHari.Skip(1).SelectMany(Function(h) h.mRing.Skip(1).Take(h.nRing)).Select(Function(r) r.sRingNo & " " & r.sHantei).ToArray())
    End Sub

    <Fact>
    Public Sub A_batch_of_a_missing_file_ends_its_log_with_an_error()
        Dim d = TempDir()
        RunBatch("t/0", "o/" & Path.Combine(d, "none.csv"))
        Dim log = Lines(Path.Combine(d, "none.log"))
        Assert.Contains("// Err:" & Path.Combine(d, "none.csv") & " が見つかりません。", log)
        Assert.Equal("処理結果=エラー", log(log.Length - 3))
        Assert.False(File.Exists(Path.Combine(d, "none_EG.csv")))
    End Sub

End Class
