' The project file (.egd), the applicability range and environment dialogs, the settings file
' EG_Ring2.ini and the hidden option, through the routines the menus and the close call.
Public Class EgdSettingsTests

    ' Two beams of two rings each, as a KAP csv (layout 2: ring no, beam ID, FL, X, Y, sign, type,
    ' size, MFf, MFw, left size/Ff/Fw, right size/Ff/Fw, joint, L, Lh, iL1-iL6, d, E, floor load,
    ' width, QL left/right, beam widths, axial force). Beam 1 has a left end size of its own, beam
    ' 2 an axial force.
    Private Shared Function KapCsv(dir As String) As String
        Dim head As New List(Of String) From {"No", "01_リングNO"}
        For i = 2 To 35 : head.Add("c" & i.ToString("00")) : Next
        head.Add("kap_data")
        Dim lines As New List(Of String) From {"KAPデータ,テスト", "header_end", String.Join(",", head)}
        lines.Add("1,1,B001,3FL,X2,Y1-Y2,G1,G,H-400x200x8x13,325,325,H-400x200x9x16,355,325,,,,2,7200,1800,600,600,300,0,0,0,150,200,40000,3000,12.5,7.5,0,0,,,")
        lines.Add("2,2,B001,3FL,X2,Y1-Y2,G1,G,H-400x200x8x13,325,325,H-400x200x9x16,355,325,,,,2,7200,3600,600,600,300,0,0,0,125,200,40000,3000,12.5,7.5,0,0,,,")
        lines.Add("3,3,B002,3FL,X2,Y1-Y2,G2,G,H-600x200x11x17,325,325,,,,,,,1,7200,2000,600,600,0,0,0,0,250,300,40000,3000,0,0,0,0,150,,")
        lines.Add("4,4,B002,3FL,X2,Y1-Y2,G2,G,H-600x200x11x17,325,325,,,,,,,1,7200,4200,600,600,0,0,0,0,200,300,40000,3000,0,0,0,0,150,,")
        Dim p = Path.Combine(dir, "kap.csv")
        File.WriteAllText(p, String.Join(vbCrLf, lines) & vbCrLf, System.Text.Encoding.GetEncoding("shift_jis"))
        Return p
    End Function

    ' The state at start, with the settings file in a folder of the test's own, and the two beams
    ' loaded and checked.
    Private Shared Function StartWithProject() As String
        Init()
        Dim d = TempDir()
        ' Settings as a first start leaves them, whatever an earlier run kept beside the program.
        sInifileName = Path.Combine(d, "EG_Ring2.ini")
        Load_Ini()
        mAuto.bExecution = False
        mINP.inH.dW2_Tairyoku = 100
        mINP.inH.dW3_Tawami = 300
        Load_KAP_csv(KapCsv(d))
        mDoc.fEdit = False
        Calc_AllHari2()
        Return d
    End Function

    ' Field by field, arrays and structures included; "" and Nothing count as the same text.
    Private Shared Sub Differences(a As Object, b As Object, name As String, found As List(Of String))
        If TypeOf a Is String OrElse TypeOf b Is String Then
            If CStr(a) <> CStr(b) Then found.Add(name & ": " & CStr(a) & " / " & CStr(b))
            Return
        End If
        If a Is Nothing OrElse b Is Nothing Then
            If a IsNot b Then found.Add(name & ": one is Nothing")
            Return
        End If
        Dim t = a.GetType()
        If t.IsArray Then
            Dim x = CType(a, Array), y = CType(b, Array)
            If x.Length <> y.Length Then found.Add(name & ".Length: " & x.Length & " / " & y.Length) : Return
            For i = 0 To x.Length - 1 : Differences(x.GetValue(i), y.GetValue(i), name & "(" & i & ")", found) : Next
        ElseIf t.IsValueType AndAlso Not t.IsPrimitive AndAlso Not t.IsEnum AndAlso t IsNot GetType(Decimal) Then
            For Each f In t.GetFields()
                Differences(f.GetValue(a), f.GetValue(b), name & "." & f.Name, found)
            Next
        ElseIf Not a.Equals(b) Then
            found.Add(name & ": " & a.ToString() & " / " & b.ToString())
        End If
    End Sub

    ' File > Save (Save_EGD) over an existing file writes through Write_EGD with no dialog.
    Private Shared Sub SaveAs(file As String)
        If Not System.IO.File.Exists(file) Then System.IO.File.WriteAllText(file, "")
        Set_DocPath(file)
        Global.EGRing2.My.MyProject.Forms.frmMain.tsmSave.PerformClick()
    End Sub

    ' The zone list of a beam as the zone grid shows it: type and Lh range in mm.
    Private Shared Function Zones(h As Integer) As String
        Dim s As New List(Of String)
        For z = 1 To 32
            With mHari(h).mZone(z)
                If .nNG = 0 Then s.Add(sKatasiki(z) & "[" & Math.Round(.dLh1 * 1000) & "-" & Math.Round(.dLh2 * 1000) & "]")
            End With
        Next
        Return String.Join(" ", s)
    End Function

    <Fact>
    Public Sub A_saved_project_opens_with_the_same_beams_rings_settings_and_results()
        Dim d = StartWithProject()
        ' Settings of the document (TEKIYOU, KANKYOU lines), none of them the default.
        With mTeki
            .nchkFD = 0 : .dD_1500 = 1200 : .nindexd100 = 1 : .nindexd750 = 2 : .n2D = 3 : .nD3 = 4
            .dP_075 = 0.8 : .dPP_30 = 35 : .nSoseiN = 3 : .nchkSoseiL = 0 : .dSoseiL_01 = 0.2 : .nchkSoseiD = 1
            .dSoseiD_2 = 1.5 : .dWarimasiMp = 1.2 : .nchkNoMp = 1 : .nchkNoWeb = 1 : .nchkP075 = 1
            .dd_100 = DD100(1) : .dd_750 = DD750(2)
        End With
        mKankyou.nchkKAP = 1 : mKankyou.nchkPinHari = 1 : mKankyou.nOptionRingF = 2
        ' What the beam and stress dialogs set on a beam and a ring.
        mHari(1).inH.nchkLNotSosei = 1
        mHari(2).inH.nchkRNotSosei = 1
        With mHari(2).mRing(2)
            .nInpStress = 1 : .inpMhl = 10.5 : .inpQhl = 20.25 : .inpMhy1 = 1.5 : .inpMhy2 = 2.5 : .inpQhy1 = 3.5 : .inpQhy2 = 4.5
            .inpMhp1 = 5.5 : .inpMhp2 = 6.5 : .inpQhp1 = 7.5 : .inpQhp2 = 8.5
            .F_DefN = 385 : .n_OpN = 1 : .F_DefS = 440 : .n_OpS = 1 : .fFusaiyou = True : .fSType = True
        End With
        mINP.sProject = "Round trip"
        Calc_AllHari2()
        Dim source = mHari, teki = mTeki, kankyou = mKankyou

        Dim file1 = Path.Combine(d, "one.egd")
        SaveAs(file1)
        Assert.False(mDoc.fEdit)
        Init()
        Assert.Equal(0S, Load_EGD(file1))
        Calc_AllHari2()
        Dim opened = mHari, nOpened = nHari

        Dim found As New List(Of String)
        Assert.Equal("Round trip", mINP.sProject)
        Differences(teki, mTeki, "mTeki", found)
        Assert.Equal(kankyou.nchkKAP, mKankyou.nchkKAP)
        Assert.Equal(kankyou.nchkSType, mKankyou.nchkSType)
        Assert.Equal(kankyou.nchkPinHari, mKankyou.nchkPinHari)
        Assert.Equal(kankyou.nOptionRingF, mKankyou.nOptionRingF)
        ' Every field the file holds, as Write_EGD lists them.
        Dim beamFields = ("sIDNO sFL stX stY sSign nSetugou nchkW1 dW1_Yukakajyuu dW1_Futanhaba nchkW2 dW2_Tairyoku nchkW3 " &
            "dW3_Tawami nchkW4 dW4_LQL dW4_RQL sMHariSize MFw nchkLTan sLHariSize LFw nchkRTan sRHariSize RFw iLS iL1 iL2 " &
            "iL3 iL4 iL5 iL6 iL7 iL8 nchkLNotSosei nchkRNotSosei indexSyubetu dW0 nchkW5 MFf LFf RFf sMFillet sLFillet " &
            "sRFillet nchkHybrid nchkJikuForce dJikuForce").Split(" "c)
        Dim ringFields = ("sRingNo d Lh E fSType fFusaiyou F_DefN F_DefS n_OpN n_OpS nInpStress inpMhl inpQhl inpMhy1 " &
            "inpMhy2 inpQhy1 inpQhy2 inpMhp1 inpMhp2 inpQhp1 inpQhp2").Split(" "c)
        Assert.Equal(2S, nOpened)
        For h = 1 To 2
            Assert.Equal(source(h).nRing, opened(h).nRing)
            For Each n In beamFields
                Dim f = GetType(inpH).GetField(n)
                Differences(f.GetValue(source(h).inH), f.GetValue(opened(h).inH), "mHari(" & h & ").inH." & n, found)
            Next
            For r = 1 To source(h).nRing
                For Each n In ringFields
                    Dim f = GetType(typeR).GetField(n)
                    Differences(f.GetValue(source(h).mRing(r)), f.GetValue(opened(h).mRing(r)), "mHari(" & h & ").mRing(" & r & ")." & n, found)
                Next
            Next
        Next

        ' Saved and opened again: every field, results and zones included, is the same.
        Dim file2 = Path.Combine(d, "two.egd")
        SaveAs(file2)
        Init()
        Load_EGD(file2)
        Calc_AllHari2()
        Assert.Equal(nOpened, nHari)
        For h = 1 To nHari
            Differences(opened(h), mHari(h), "mHari(" & h & ")", found)
        Next
        Assert.Empty(found)
        Assert.Equal("NG", mHari(2).sAllHantei)
    End Sub

    <Fact>
    Public Sub Load_EGD_refuses_a_file_that_is_not_a_project_and_leaves_the_open_one()
        Dim d = StartWithProject()
        Dim other = Path.Combine(d, "notes.egd")
        File.WriteAllText(other, "[MAIN]" & vbCrLf & "PROJECT=x" & vbCrLf)
        Assert.ThrowsAny(Of Exception)(Function() Load_EGD(other))
        Assert.Equal(2S, nHari)
        Assert.Equal("B002", mHari(2).inH.sIDNO)
        Assert.NotEqual("x", mINP.sProject)
    End Sub

    <Fact>
    Public Sub Applicability_range_OK_sets_the_largest_hole_and_the_recalculation_uses_it()
        StartWithProject()
        Assert.Equal("OK", mHari(1).mRing(1).sHantei)      ' d = 150
        Dim dt As New dlgTekiyou()
        dt.Show()
        Assert.Equal(0, dt.cmbMaxd.SelectedIndex)           ' 750, from mTeki
        dt.cmbMaxd.SelectedIndex = 14                        ' 125
        dt.OK_Button.PerformClick()
        Assert.Equal(DialogResult.OK, dt.DialogResult)
        Assert.Equal(14S, mTeki.nindexd750)
        Assert.Equal(125.0, mTeki.dd_750)
        Assert.True(mDoc.fEdit)
        ' As Show_Tekiyou does after OK.
        Calc_AllHari("再計算中・・・")
        Assert.Equal("RA_NG", Trim(mHari(1).mRing(1).sHantei))
        Assert.Equal("OK", mHari(1).mRing(2).sHantei)      ' d = 125
    End Sub

    <Fact>
    Public Sub Applicability_range_defaults_button_and_OK_with_nothing_changed()
        StartWithProject()
        mTeki.nindexd750 = 11 : mTeki.dd_750 = 200 : mTeki.dD_1500 = 1200 : mTeki.nchkNoWeb = 1
        Dim dt As New dlgTekiyou()
        dt.Show()
        dt.btnDefault.PerformClick()
        dt.OK_Button.PerformClick()
        Assert.Equal(DialogResult.OK, dt.DialogResult)
        Assert.Equal(0S, mTeki.nindexd750)
        Assert.Equal(750.0, mTeki.dd_750)
        Assert.Equal(1500.0, mTeki.dD_1500)
        Assert.Equal(0S, mTeki.nchkNoWeb)
        ' OK with the values as they are answers Cancel, so Show_Tekiyou does not recalculate.
        mDoc.fEdit = False
        Dim again As New dlgTekiyou()
        again.Show()
        again.OK_Button.PerformClick()
        Assert.Equal(DialogResult.Cancel, again.DialogResult)
        Assert.False(mDoc.fEdit)
    End Sub

    <Fact>
    Public Sub Environment_OK_sets_the_zone_pitch_and_the_recalculated_zones_follow_it()
        StartWithProject()
        Dim pitch = Function(text As String) As String
                        Dim dk As New dlgKankyou()
                        dk.Show()
                        dk.txtZonePitch.Text = text
                        dk.OK_Button.PerformClick()
                        Assert.Equal(DialogResult.OK, dk.DialogResult)
                        ' As tsmKankyou_Click does after OK.
                        Calc_AllHari("再計算中・・・")
                        Return Zones(2)
                    End Function
        Dim fine = pitch("1")
        Assert.Equal(1S, mKankyou.nZonePitch)
        Dim coarse = pitch("100")
        Assert.Equal(100S, mKankyou.nZonePitch)
        Assert.NotEqual(fine, coarse)
        Assert.False(mDoc.fEdit)    ' the pitch is a setting of the program, not of the document
    End Sub

    <Fact>
    Public Sub Environment_refuses_a_pitch_outside_1_to_100_with_a_message()
        StartWithProject()
        mKankyou.nZonePitch = 10
        Dim captions As New List(Of String)
        Dim dk As New dlgKankyou()
        dk.Show()
        dk.txtZonePitch.Text = "0"
        Dim closer As New System.Windows.Forms.Timer() With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms
                                        If f IsNot dk AndAlso f.Modal Then captions.Add(f.Text) : f.Close() : Exit For
                                    Next
                                End Sub
        closer.Start()
        dk.OK_Button.PerformClick()
        closer.Stop()
        Assert.Equal({"環境設定"}, captions.ToArray())
        Assert.False(dk.IsDisposed)
        Assert.Equal(10S, mKankyou.nZonePitch)
        dk.Close()
    End Sub

    <Fact>
    Public Sub Load_Ini_reads_back_what_the_close_wrote_through_Save_ini()
        StartWithProject()
        mTeki.nindexd750 = 11 : mTeki.dd_750 = 200 : mTeki.dP_075 = 0.85 : mTeki.nchkSoseiL = 0 : mTeki.dWarimasiMp = 1.25
        mKankyou.nchkKAP = 1 : mKankyou.nchkPinHari = 1 : mKankyou.nZonePitch = 25 : mKankyou.nchkProviso = 0
        mPrintList.n_chkTeian = 0 : mPrintList.n_chk100mm = 1
        mDoc.sDirectoryName = Path.GetTempPath()
        Dim teki = mTeki, kankyou = mKankyou, print = mPrintList, folder = mDoc.sDirectoryName
        ' The main window closed with nothing to save: FormClosed writes the settings.
        Dim f As New frmMain()
        Dim h = f.Handle
        f.Close()
        Assert.True(File.Exists(sInifileName))
        mTeki = Nothing : mKankyou = Nothing : mPrintList = Nothing : mDoc.sDirectoryName = ""
        Load_Ini()
        Dim found As New List(Of String)
        Differences(teki, mTeki, "mTeki", found)
        Differences(print, mPrintList, "mPrintList", found)
        Assert.Empty(found)
        Assert.Equal(kankyou.nchkKAP, mKankyou.nchkKAP)
        Assert.Equal(kankyou.nchkPinHari, mKankyou.nchkPinHari)
        Assert.Equal(kankyou.nZonePitch, mKankyou.nZonePitch)
        Assert.Equal(kankyou.nchkProviso, mKankyou.nchkProviso)
        Assert.Equal(folder, mDoc.sDirectoryName)
    End Sub

    <Fact>
    Public Sub Hidden_option_on_and_off_through_dlgUraOption_and_its_keys_at_start()
        StartWithProject()
        mKankyou.nOptionON = 0 : mKankyou.fOptionCON = 0
        Dim ura As New dlgUraOption()
        ura.Show()
        Assert.True(ura.rdbUra_OFF.Checked)
        Assert.False(ura.chkUra.Enabled)
        ura.rdbUra_ON.Checked = True
        Assert.True(ura.chkUra.Enabled)
        ura.chkUra.Checked = True
        ura.OK_Button.PerformClick()
        Assert.Equal(1S, mKankyou.nOptionON)
        Assert.Equal(1S, mKankyou.fOptionCON)

        Dim off As New dlgUraOption()
        off.Show()
        Assert.True(off.rdbUra_ON.Checked)
        Assert.True(off.chkUra.Checked)
        off.rdbUra_OFF.Checked = True
        off.OK_Button.PerformClick()
        Assert.Equal(0S, mKankyou.nOptionON)

        ' The [OPTION] keys as frmAbout writes them after OK: on at the next start only with fCONF 1.
        WritePrivateProfileString("OPTION", "nON", "1", sInifileName)
        WritePrivateProfileString("OPTION", "fCONF", "1", sInifileName)
        Load_Ini()
        Assert.Equal(1S, mKankyou.nOptionON)
        WritePrivateProfileString("OPTION", "fCONF", "0", sInifileName)
        Load_Ini()
        Assert.Equal(0S, mKankyou.nOptionON)
    End Sub

End Class
