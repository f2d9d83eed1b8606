' The project file (.egd) through 名前を付けて保存 and 開く, and the settings: 適用範囲 and 環境設定,
' kept in EG_Ring2.ini when the program closes and read at the next start.
Public Class EgdSettingsTests
    Inherits ProgramTests

    ' Two beams of two rings each: G1 H-400 (150 and 125 holes), G2 H-600 (250 and 200).
    Private Shared Function Start_With_Beams() As frmMain
        Return Start_With("1,B001,3FL,G1,H-400x200x8x13,2,7200,1800,150,200", "2,B001,3FL,G1,H-400x200x8x13,2,7200,3600,125,200",
                          "3,B002,3FL,G2,H-600x200x11x17,1,7200,2000,250,300", "4,B002,3FL,G2,H-600x200x11x17,1,7200,4200,200,300")
    End Function

    ' Field by field, arrays and structures included; "" and Nothing count as the same text.
    Private Shared Sub Differences(a As Object, b As Object, name As String, found As List(Of String))
        If TypeOf a Is String OrElse TypeOf b Is String Then
            If CStr(a) <> CStr(b) Then found.Add(name & ": " & CStr(a) & " / " & CStr(b))
        ElseIf a Is Nothing OrElse b Is Nothing Then
            If a IsNot b Then found.Add(name & ": one is Nothing")
        ElseIf a.GetType().IsArray Then
            Dim x = CType(a, Array), y = CType(b, Array)
            If x.Length <> y.Length Then found.Add(name & ".Length: " & x.Length & " / " & y.Length) : Return
            For i = 0 To x.Length - 1 : Differences(x.GetValue(i), y.GetValue(i), name & "(" & i & ")", found) : Next
        ElseIf a.GetType().IsValueType AndAlso Not a.GetType().IsPrimitive AndAlso Not a.GetType().IsEnum AndAlso TypeOf a IsNot Decimal Then
            For Each f In a.GetType().GetFields()
                Differences(f.GetValue(a), f.GetValue(b), name & "." & f.Name, found)
            Next
        ElseIf Not a.Equals(b) Then
            found.Add(name & ": " & a.ToString() & " / " & b.ToString())
        End If
    End Sub

    <Fact>
    Public Sub A_saved_project_opens_with_the_same_beams_rings_settings_and_results()
        Dim f = Start_With_Beams()
        ' Settings of the document (TEKIYOU, KANKYOU lines), none of them the default.
        With mTeki
            .nchkFD = 0 : .dD_1500 = 1200 : .nindexd100 = 1 : .nindexd750 = 2 : .n2D = 3 : .nD3 = 4
            .dP_075 = 0.8 : .dPP_30 = 35 : .nSoseiN = 1 : .nchkSoseiL = 0 : .dSoseiL_01 = 0.2 : .nchkSoseiD = 1
            .dSoseiD_2 = 1.5 : .dWarimasiMp = 1.2 : .nchkNoMp = 1 : .nchkNoWeb = 1 : .nchkP075 = 1
            .dd_100 = DD100(1) : .dd_750 = DD750(2)
        End With
        mKankyou.nchkKAP = 1 : mKankyou.nchkPinHari = 1 : mKankyou.nOptionRingF = 2
        ' What the beam and stress dialogs set on a beam and a ring.
        With mHari(1).inH
            .nchkLNotSosei = 1 : .sLHariSize = "H-400x200x9x16" : .sLFillet = "13" : .LFf = 355 : .nchkLTan = 1
        End With
        mHari(2).inH.nchkRNotSosei = 1 : mHari(2).inH.nchkJikuForce = 1 : mHari(2).inH.dJikuForce = 150
        With mHari(2).mRing(2)
            .nInpStress = 1 : .inpMhl = 10.5 : .inpQhl = 20.25 : .inpMhy1 = 1.5 : .inpMhy2 = 2.5 : .inpQhy1 = 3.5 : .inpQhy2 = 4.5
            .inpMhp1 = 5.5 : .inpMhp2 = 6.5 : .inpQhp1 = 7.5 : .inpQhp2 = 8.5
            .F_DefN = 385 : .n_OpN = 1 : .F_DefS = 440 : .n_OpS = 1 : .fFusaiyou = True : .fSType = True
        End With
        f.txtProject.Text = "Round trip"
        Calc_AllHari2()
        Dim source = mHari, teki = mTeki, kankyou = mKankyou

        Dim d = TempDir()
        Menu_File(f.tsmSaveAs, Path.Combine(d, "one.egd"))
        Assert.False(mDoc.fEdit)
        f = Start()
        Menu_File(f.tsmOpen, Path.Combine(d, "one.egd"), scope:=True)
        Dim opened = mHari
        Assert.Equal("Round trip", f.txtProject.Text)
        Dim found As New List(Of String)
        Differences(teki, mTeki, "mTeki", found)
        Assert.Equal({kankyou.nchkKAP, kankyou.nchkSType, kankyou.nchkPinHari, kankyou.nOptionRingF},
                     {mKankyou.nchkKAP, mKankyou.nchkSType, mKankyou.nchkPinHari, mKankyou.nOptionRingF})
        ' Every field the file holds, as Write_EGD lists them.
        Dim beamFields = ("sIDNO sFL stX stY sSign nSetugou nchkW1 dW1_Yukakajyuu dW1_Futanhaba nchkW2 dW2_Tairyoku nchkW3 " &
            "dW3_Tawami nchkW4 dW4_LQL dW4_RQL sMHariSize MFw nchkLTan sLHariSize LFw nchkRTan sRHariSize RFw iLS iL1 iL2 " &
            "iL3 iL4 iL5 iL6 iL7 iL8 nchkLNotSosei nchkRNotSosei indexSyubetu dW0 nchkW5 MFf LFf RFf sMFillet sLFillet " &
            "sRFillet nchkHybrid nchkJikuForce dJikuForce").Split(" "c)
        Dim ringFields = ("sRingNo d Lh E fSType fFusaiyou F_DefN F_DefS n_OpN n_OpS nInpStress inpMhl inpQhl inpMhy1 " &
            "inpMhy2 inpQhy1 inpQhy2 inpMhp1 inpMhp2 inpQhp1 inpQhp2").Split(" "c)
        Assert.Equal(2S, nHari)
        For h = 1 To 2
            Assert.Equal(source(h).nRing, opened(h).nRing)
            For Each n In beamFields
                Dim fi = GetType(inpH).GetField(n)
                Differences(fi.GetValue(source(h).inH), fi.GetValue(opened(h).inH), "mHari(" & h & ").inH." & n, found)
            Next
            For r = 1 To source(h).nRing
                For Each n In ringFields
                    Dim fi = GetType(typeR).GetField(n)
                    Differences(fi.GetValue(source(h).mRing(r)), fi.GetValue(opened(h).mRing(r)), "mHari(" & h & ").mRing(" & r & ")." & n, found)
                Next
            Next
        Next

        ' Saved and opened again: every field, results and zones included, is the same.
        Menu_File(f.tsmSaveAs, Path.Combine(d, "two.egd"))
        f = Start()
        Menu_File(f.tsmOpen, Path.Combine(d, "two.egd"), scope:=True)
        Differences(opened, mHari, "mHari", found)
        Assert.Empty(found)
        Assert.Equal("NG", mHari(2).sAllHantei)

        ' A TEKIYOU line of 18 fields, without the last two settings, opens with those it has.
        Dim egd = Path.Combine(d, "two.egd")
        File.WriteAllText(egd, String.Join(vbCrLf, File.ReadAllLines(egd, SJIS).Select(
            Function(l) If(l.StartsWith("TEKIYOU="), String.Join("|", l.Split("|"c).Take(18)), l))) & vbCrLf, SJIS)
        f = Start()
        Menu_File(f.tsmOpen, egd, scope:=True)
        Assert.Equal({"Round trip", "2", "1"}, {f.txtProject.Text, CStr(nHari), CStr(mTeki.nchkNoMp)})
    End Sub

    ' 環境設定 (zone pitch) and 適用範囲 (largest hole, the beams recalculated with it);
    ' the close keeps both for the next start.
    <Fact>
    Public Sub Settings_made_in_their_dialogs_recalculate_and_are_kept_for_the_next_start()
        Dim f = Start_With_Beams()
        Assert.Equal({"OK", "OK"}, {mHari(1).mRing(1).sHantei, mHari(1).mRing(2).sHantei})    ' 150, 125
        Using m As New Modal
            m.Add(Of dlgKankyou)(Sub(d)
                                     d.txtZonePitch.Text = "100"
                                     d.OK_Button.PerformClick()
                                 End Sub)
            f.tsmKankyou.PerformClick()
        End Using
        Using m As New Modal
            m.Add(Of dlgTekiyou)(Sub(d)
                                     Assert.Equal(0, d.cmbMaxd.SelectedIndex)       ' 750
                                     d.cmbMaxd.SelectedIndex = 14                   ' 125
                                     d.OK_Button.PerformClick()
                                 End Sub)
            f.tsmTekiyou.PerformClick()
        End Using
        Assert.Equal({"RA_NG", "OK"}, {Trim(mHari(1).mRing(1).sHantei), mHari(1).mRing(2).sHantei})

        ' The close asks to save the changed document: いいえ closes without saving.
        Using m As New Modal
            m.AddMsg(button:="No")
            f.Close()
        End Using
        Start(keepIni:=True)
        Assert.Equal({14S, 100S}, {mTeki.nindexd750, mKankyou.nZonePitch})
        Assert.Equal(125.0, mTeki.dd_750)
    End Sub

End Class
