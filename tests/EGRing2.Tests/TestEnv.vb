' Shared set-up for the tests: the global state that frmMain_Load prepares before its
' batch mode or its window (paths, settings, ring list and strengths), without showing a form.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestEnv

    ' Runs the start of frmMain_Load up to the command-line arguments.
    Public Sub Init()
        DD100 = New Double() {100, 125, 150, 175, 200, 250, 300, 350, 400, 450, 500, 550, 600, 650, 700, 750}
        DD750 = CType(DD100.Clone(), Double())
        Array.Reverse(DD750)
        ' A fresh start: no no-reinforcement setting left by an earlier test.
        mMuhokyou = New typeMU
        ReDim mMuhokyou.mHokyouType(11)
        mINP.inH.dW2_Tairyoku = 100
        mINP.inH.dW3_Tawami = 300
        frmRegion.Set_Default()
        get_DBPath()
        Load_Ini()
        Dim buf As New System.Text.StringBuilder
        For i As Integer = 1 To 32
            GetPrivateProfileString("LIST", "EG_RING_" & Format(i, "00"), "default", buf, buf.Capacity, sEG_RING203_Name)
            sKatasiki(i) = buf.ToString
        Next
        Get_DefF()
        nHari = 0
        ReDim mHari(0)
        ReDim mHari(0).mRing(0)
        ReDim mHari(0).mZone(32)
    End Sub

    ' A folder of its own for the files one test writes.
    Public Function TempDir() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "egring2-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

End Module
