' Batch mode from the command line (EGRing2.exe t/<type> o/<csv> ...) and the csv files of the
' KAP menu, the tool strip and the ring csv items of the File menu.
Public Class BatchCsvTests

    Private Shared ReadOnly SJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")

    ' Two beams as a KAP csv (layout 2, one column before the ring number): B1 H-400x200x8x13 with
    ' 150 mm holes at Lh 2400 and at Lh 400, nearer the column than its OK range allows; B2
    ' H-600x200x11x17 with a 200 mm hole at Lh 3000 and joint code 2 (left joint). Columns after
    ' the ring number: beam ID, FL, X, Y, sign, type, size, MFf, MFw, left size/Ff/Fw, right
    ' size/Ff/Fw, joint, L, Lh, iL1-iL6, d, E, floor load, width, QL left/right, beam widths,
    ' axial force.
    Private Shared Function KapCsv(dir As String, Optional name As String = "kap.csv", Optional marker As String = "header_end") As String
        Dim head As New List(Of String) From {"No", "01_リングNO"}
        For i = 2 To 34 : head.Add("c" & i.ToString("00")) : Next
        head.Add("物件名") : head.Add("テスト") : head.Add("kap_data")
        Dim lines As New List(Of String) From {"KAP出力,テスト物件", marker, String.Join(",", head),
            "1,R1,B1,2FL,X1,Y1,G1,G,H-400x200x8x13,325,325,,,,,,,1,7200,2400,600,600,0,0,0,0,150,200,6000,3000,0,0,0,0,",
            "2,R3,B1,2FL,X1,Y1,G1,G,H-400x200x8x13,325,325,,,,,,,1,7200,400,600,600,0,0,0,0,150,200,6000,3000,0,0,0,0,",
            "3,R2,B2,2FL,X2,Y1,G2,G,H-600x200x11x17,325,325,,,,,,,2,9000,3000,700,700,0,0,0,0,200,300,6000,3000,0,0,0,0,"}
        Dim p = Path.Combine(dir, name)
        File.WriteAllText(p, String.Join(vbCrLf, lines) & vbCrLf, SJIS)
        Return p
    End Function

    ' The same two beams as a KAP range csv (layout 2: ID, FL, X, Y, sign, type, size, MFf, MFw,
    ' left/right size, Ff, Fw, joint, L, iL1-iL6, floor load, width, QL, beam widths), no rings.
    Private Shared Function RangeCsv(dir As String, Optional marker As String = "kaprangeデータ") As String
        Dim lines As New List(Of String) From {marker,
            "梁IDNo,階,X,Y,符号,種別,サイズ,MFf,MFw,Sサイズ,SFf,SFw,Eサイズ,EFf,EFw,接合,L,iL1,iL2,iL3,iL4,iL5,iL6,床荷重,負担幅,SQL,EQL,S梁幅,E梁幅",
            "B1,2FL,X1,Y1,G1,G,H-400x200x8x13,325,325,,,,,,,1,7200,600,600,0,0,0,0,6000,3000,0,0,0,0",
            "B2,2FL,X2,Y1,G2,G,H-600x200x11x17,325,325,,,,,,,2,9000,700,700,0,0,0,0,6000,3000,0,0,0,0"}
        Dim p = Path.Combine(dir, "range.csv")
        File.WriteAllText(p, String.Join(vbCrLf, lines) & vbCrLf, SJIS)
        Return p
    End Function

    ' A ring csv of 85 fields a row: two header lines, ABSOL, the column names, then one ring a
    ' row (0 ring no, 2 beam ID, 3 FL, 4 sign, 5 X, 6/10 Y, 14 G, 16 H with 24-27 D B tw tf, 34/35
    ' FIX FIX, 38/39 F, 48 L0, 49/50 half column widths, 56 w, 58 Lh, 59 E, 60 d).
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

    ' The built program run as a user runs it, under the test's display; waits for its end.
    Private Shared Sub RunBatch(ParamArray args() As String)
        Dim exe = GetType(frmMain).Assembly.Location
        Dim psi As New System.Diagnostics.ProcessStartInfo("mono", """" & exe & """ " & String.Join(" ", args))
        psi.UseShellExecute = False
        psi.WorkingDirectory = Path.GetDirectoryName(exe)
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p = System.Diagnostics.Process.Start(psi)
            If Not p.WaitForExit(120000) Then
                p.Kill()
                Assert.True(False, "EGRing2.exe " & String.Join(" ", args) & " did not end")
            End If
        End Using
    End Sub

    ' The log's lines; it ends with the result, the end time and [END].
    Private Shared Function LogLines(file As String) As String()
        Return System.IO.File.ReadAllText(file, SJIS).Split({vbCrLf}, StringSplitOptions.None)
    End Function

    Private Shared Function CsvLines(file As String) As String()
        Return System.IO.File.ReadAllText(file, SJIS).TrimEnd(ChrW(13), ChrW(10)).Split({vbCrLf}, StringSplitOptions.None)
    End Function

    ' The rows after the two header lines and the column row.
    Private Shared Function DataRows(lines As String()) As String()
        Dim rows(lines.Length - 4) As String
        Array.Copy(lines, 3, rows, 0, rows.Length)
        Return rows
    End Function

    ' The state frmMain_Load leaves for an interactive start, with the W2/W3 defaults it sets.
    Private Shared Sub Start()
        Init()
        mAuto.bExecution = False
        mINP.inH.dW2_Tairyoku = 100
        mINP.inH.dW3_Tawami = 300
    End Sub

    ' A routine of frmMain that the menu item calls once its file dialog has given the name.
    Private Shared Function Call_frmMain(name As String, ParamArray args() As Object) As Object
        Dim m = GetType(frmMain).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return m.Invoke(Global.EGRing2.My.MyProject.Forms.frmMain, args)
    End Function

    ' The EG csv rows of the two beams: rings in Lh order per beam; type, hole, result and reason,
    ' Lh, the OK range of Lh (start, end), E and its OK range, the shift to the range (R3: 625 -
    ' 400 = 225), the ring's row and the hole below the beam. B2's left joint moves its OK range
    ' end from 8300 (both ends fixed, as with joint code 1) to 8705.
    Private Shared ReadOnly EgRows As String() = {
        "2,R3,150N,150,NG,LH_NG,400,625,6575,,,,,200,161,239,225,-,-,-,1,250",
        "1,R1,150N,150,OK,-,2400,625,6575,,,,,200,161,239,-,-,-,-,1,250",
        "3,R2,200N,200,OK,-,3000,700,8705,,,,,300,205,395,-,-,-,-,1,330"}

    <Fact>
    Public Sub Batch_type_0_writes_the_rings_results_of_a_KAP_csv_and_a_log_of_a_normal_end()
        Dim d = TempDir()
        Dim kap = KapCsv(d)
        RunBatch("t/0", "o/" & kap)

        Dim eg = CsvLines(Path.Combine(d, "kap_EG.csv"))
        Assert.Equal({"KAP出力,テスト物件", "header_end"}, {eg(0), eg(1)})
        Assert.StartsWith("No,01_リングNo,02_リング型式,", eg(2))
        Assert.Equal(EgRows, DataRows(eg))
        Dim log = LogLines(Path.Combine(d, "kap.log"))
        Assert.Contains("処理内容=KAP.csvを読み込み、csvに書き出す", log)
        Assert.Equal({"処理結果=正常終了", "[END]"}, {log(log.Length - 3), log(log.Length - 1)})
    End Sub

    <Fact>
    Public Sub Batch_type_1_writes_the_OK_ranges_of_every_ring_size_of_a_KAP_range_csv()
        Dim d = TempDir()
        RunBatch("t/1", "o/" & RangeCsv(d), "s/" & Path.Combine(d, "out.csv"), "l/" & Path.Combine(d, "run.log"))

        Dim eg = CsvLines(Path.Combine(d, "out.csv"))
        Assert.Equal("egrange_kapデータ", eg(0))
        Assert.Equal(4, eg.Length)
        ' ID, then for each of the 32 sizes its name and 8 values.
        Dim b1 = eg(2).Split(","c), b2 = eg(3).Split(","c)
        Assert.Equal(1 + 32 * 9, b1.Length)
        Assert.Equal({"B1", "B2"}, {b1(0), b2(0)})
        ' The same ranges as the rings of these sizes get from the KAP csv (EgRows): 150N is size 5
        ' for B1, 200N size 9 for B2; a size that does not fit gets "---".
        Assert.Equal("150N,625,6575,,,,,161,239", String.Join(",", b1, 1 + 4 * 9, 9))
        Assert.Equal("200N,700,8705,,,,,205,395", String.Join(",", b2, 1 + 8 * 9, 9))
        Assert.Equal("750S,---,---,---,---,---,---,---,---", String.Join(",", b1, 1 + 31 * 9, 9))
        Dim log = LogLines(Path.Combine(d, "run.log"))
        Assert.Equal("処理結果=正常終了", log(log.Length - 3))
    End Sub

    <Fact>
    Public Sub Batch_type_4_also_saves_an_egd_that_opens_with_the_same_beams()
        Dim d = TempDir()
        RunBatch("t/4", "o/" & KapCsv(d))

        Assert.Equal(EgRows, DataRows(CsvLines(Path.Combine(d, "kap_EG.csv"))))
        Dim log = LogLines(Path.Combine(d, "kap.log"))
        Assert.Equal("処理結果=正常終了", log(log.Length - 3))

        Start()
        Assert.Equal(0S, Load_EGD(Path.Combine(d, "kap_EG.egd")))
        Assert.Equal("kap.csv", mINP.sProject)
        Assert.Equal(2S, nHari)
        Assert.Equal({"B1", "H-400x200x8x13", "0", "2"}, {mHari(1).inH.sIDNO, mHari(1).inH.sMHariSize, CStr(mHari(1).inH.nSetugou), CStr(mHari(1).nRing)})
        Assert.Equal({"B2", "H-600x200x11x17", "4", "1"}, {mHari(2).inH.sIDNO, mHari(2).inH.sMHariSize, CStr(mHari(2).inH.nSetugou), CStr(mHari(2).nRing)})
        ' W2/W3 come from the defaults the program sets at start (100 %, 1/300).
        Assert.Equal({100.0, 300.0}, {mHari(2).inH.dW2_Tairyoku, mHari(2).inH.dW3_Tawami})
        Calc_AllHari2()
        Assert.Equal({"R3 LH_NG", "R1 OK", "R2 OK"}, {mHari(1).mRing(1).sRingNo & " " & mHari(1).mRing(1).sHantei,
                                                  mHari(1).mRing(2).sRingNo & " " & mHari(1).mRing(2).sHantei,
                                                  mHari(2).mRing(1).sRingNo & " " & mHari(2).mRing(1).sHantei})
    End Sub

    <Fact>
    Public Sub Batch_errors_end_the_log_with_an_error_and_write_no_csv()
        Dim d = TempDir()
        ' An input file that does not exist.
        RunBatch("t/0", "o/" & Path.Combine(d, "none.csv"))
        Dim log = LogLines(Path.Combine(d, "none.log"))
        Assert.Contains("// Err:" & Path.Combine(d, "none.csv") & " が見つかりません。", log)
        Assert.Equal("処理結果=エラー", log(log.Length - 3))
        ' A KAP csv without its header marker.
        RunBatch("t/0", "o/" & KapCsv(d, "nomark.csv", "header"))
        log = LogLines(Path.Combine(d, "nomark.log"))
        Assert.Contains("// Err:" & Path.Combine(d, "nomark.csv") & "はKAP.csvではありません。", log)
        Assert.Equal("処理結果=エラー", log(log.Length - 3))
        Assert.False(File.Exists(Path.Combine(d, "none_EG.csv")) OrElse File.Exists(Path.Combine(d, "nomark_EG.csv")))
    End Sub

    <Fact>
    Public Sub A_KAP_csv_read_and_checked_exports_the_EG_csv_of_its_rings_the_same_every_time()
        Start()
        Dim d = TempDir()
        Assert.Equal(0S, Load_KAP_csv(KapCsv(d)))
        Calc_AllHari2()
        Call_frmMain("WriteEG_csv", Path.Combine(d, "eg1.csv"))
        Call_frmMain("WriteEG_csv", Path.Combine(d, "eg2.csv"))

        Dim eg = CsvLines(Path.Combine(d, "eg1.csv"))
        ' The KAP header, then the column row: the columns left of the ring number, then EG's own.
        Assert.Equal(3 + 3, eg.Length)
        Assert.Equal("No,01_リングNo,02_リング型式,03_貫通孔径,04_判定結果,05_判定理由,06_Lh(リング位置),07_S側OK範囲1,08_E側OK範囲1,09_S側OK範囲2,10_E側OK範囲2,11_S側OK範囲3,12_E側OK範囲3,13_上下リング位置,14_偏心上側OK範囲,15_偏心下側OK範囲,16_最小左右OK距離,17_最小上下OK距離,18_最小左右OK距離2,19_最小上下OK距離2,20_リング設置段,21_梁下孔径,egring_kapdata", eg(2))
        Assert.Equal(EgRows, DataRows(eg))
        Assert.Equal(File.ReadAllText(Path.Combine(d, "eg1.csv")), File.ReadAllText(Path.Combine(d, "eg2.csv")))
        Assert.Equal("KAP出力,テスト物件" & vbCrLf & "header_end" & vbCrLf & "No,", mKAP.strLoadKAP)
    End Sub

    <Fact>
    Public Sub A_KAP_csv_saved_from_the_KAP_menu_reads_back_with_the_same_beams_and_rings()
        Start()
        Dim d = TempDir()
        Load_KAP_csv(KapCsv(d))
        Calc_AllHari2()
        ' An EG export before, as a user may do; the KAP file keeps its own header only.
        Call_frmMain("WriteEG_csv", Path.Combine(d, "eg.csv"))
        Call_frmMain("WriteKAP_csv", Path.Combine(d, "saved.csv"))
        Dim source = mHari, n = nHari

        Dim saved = CsvLines(Path.Combine(d, "saved.csv"))
        Assert.Equal(3 + 3, saved.Length)
        Assert.EndsWith(",34_軸力梁,物件名,テスト,kap_data", saved(2))
        ' Joint codes as the readers take them: 1 both ends joined, 2 left joint.
        Assert.Equal({"1", "1", "2"}, {saved(3).Split(","c)(17), saved(4).Split(","c)(17), saved(5).Split(","c)(17)})

        Start()
        Assert.Equal(0S, Load_KAP_csv(Path.Combine(d, "saved.csv")))
        Calc_AllHari2()
        Assert.Equal(n, nHari)
        For h = 1 To nHari
            For Each f In GetType(inpH).GetFields()
                Assert.True(Object.Equals(f.GetValue(source(h).inH), f.GetValue(mHari(h).inH)) OrElse
                            CStr(f.GetValue(source(h).inH)) = CStr(f.GetValue(mHari(h).inH)), "beam " & h & " " & f.Name)
            Next
            Assert.Equal(source(h).nRing, mHari(h).nRing)
            For r = 1 To mHari(h).nRing
                With mHari(h).mRing(r)
                    Assert.Equal({source(h).mRing(r).strCSV & source(h).mRing(r).sRingNo, CStr(source(h).mRing(r).Lh), CStr(source(h).mRing(r).d), CStr(source(h).mRing(r).E), source(h).mRing(r).sHantei},
                                 {.strCSV & .sRingNo, CStr(.Lh), CStr(.d), CStr(.E), .sHantei})
                End With
            Next
        Next
    End Sub

    <Fact>
    Public Sub A_ring_csv_read_and_judged_is_written_with_its_result_columns()
        Start()
        Dim d = TempDir()
        Assert.Equal(0S, Load_RINGCSV_csv(RingCsv(d)))
        ' Open_RINGCSV_csv's applicability dialog recalculates all beams.
        Calc_AllHari("再計算中・・・")
        Call_frmMain("Set_RingCSV_Res")
        Call_frmMain("WriteRingCSV_csv", Path.Combine(d, "ring_EG.csv"))

        Dim lines = CsvLines(Path.Combine(d, "ring_EG.csv"))
        Assert.Equal(6, lines.Length)
        For Each l In lines
            Assert.True(l.StartsWith("""") AndAlso l.EndsWith(""""), l)
        Next
        ' Columns 61-63 the E, LH and P checks, 69 the ring, 70 its outer diameter (EG_RING203:
        ' 150N 270, 200N 350), 71 the inner space: Td - 6 per ring row - tw (150N at tw 8: 24 - 6 -
        ' 8 = 10; 200N at tw 11: 34 - 6 - 11 = 17), or 6 per row when that is larger.
        Dim cols = {61, 62, 63, 69, 70, 71}
        Dim r1 = lines(4).Replace("""", "").Split(","c), r2 = lines(5).Replace("""", "").Split(","c)
        Assert.Equal(85, r1.Length)
        Assert.Equal({"OK", "OK", "OK", "150N", "270", "10"}, Array.ConvertAll(cols, Function(c) r1(c)))
        Assert.Equal({"OK", "OK", "OK", "200N", "350", "17"}, Array.ConvertAll(cols, Function(c) r2(c)))
        Assert.Equal("C71", lines(3).Replace("""", "").Split(","c)(71))

        ' Three ring rows (6 x 3 = 18) leave 34 - 18 - 11 = 5: the 18 is written.
        mHari(2).mRing(1).naDan = 3
        Call_frmMain("Set_RingCSV_Res")
        Call_frmMain("WriteRingCSV_csv", Path.Combine(d, "ring_EG2.csv"))
        Assert.Equal("18", CsvLines(Path.Combine(d, "ring_EG2.csv"))(5).Replace("""", "").Split(","c)(71))
    End Sub

    <Fact>
    Public Sub A_file_without_its_header_marker_gives_the_message_and_leaves_the_beam_list()
        Start()
        Dim d = TempDir()
        Load_KAP_csv(KapCsv(d))
        Calc_AllHari2()

        ' The message boxes are read and closed as they open.
        Dim messages As New List(Of String)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim open As New List(Of Form)
                               For Each f As Form In Application.OpenForms : open.Add(f) : Next
                               For Each f In open
                                   Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                   If text IsNot Nothing Then messages.Add(CStr(text.GetValue(f))) : f.Close()
                               Next
                           End Sub
        t.Start()
        Dim results = {Load_KAP_csv(KapCsv(d, "nomark.csv", "header")),
                       Load_KAPRange_csv(RangeCsv(d, "range")),
                       Load_RINGCSV_csv(RingCsv(d, "ABSOLUTE"))}
        t.Stop()

        Assert.Equal({-1S, -1S, -1S}, results)
        Assert.Equal({"このファイルはKAP.csvではありません。", "このファイルはKAPRange.csvではありません。", "このファイルはリング補強CSVではありません。"}, messages.ToArray())
        Assert.Equal(2S, nHari)
        Assert.Equal({"B1", "B2"}, {mHari(1).inH.sIDNO, mHari(2).inH.sIDNO})
        Assert.Equal({2S, 1S}, {mHari(1).nRing, mHari(2).nRing})
    End Sub

End Class
