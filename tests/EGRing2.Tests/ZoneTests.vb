' Zone classification (区分設定) behind the login, and the reinforcement region window (frmRegion).
Public Class ZoneTests

    ' Four beams, two rings each (Lh 1000 in zone Ⅲ, Lh 4000 in zone Ⅰ): G1 2F, G1 3F, G2 2F, G1 2F.
    Private Shared Sub Load_Beams()
        Dim sb As New System.Text.StringBuilder
        sb.Append("kap,test" & vbCrLf & "header_end" & vbCrLf & "No,01_リングNO")
        For i As Integer = 2 To 31
            sb.Append(",c" & i)
        Next
        sb.Append(",kap_data" & vbCrLf)
        Dim n As Integer = 0
        For Each b As String() In New String()() {
                New String() {"1", "2F", "G1", "H-600x200x11x17"}, New String() {"2", "3F", "G1", "H-600x200x11x17"},
                New String() {"3", "2F", "G2", "H-500x200x10x16"}, New String() {"4", "2F", "G1", "H-600x200x11x17"}}
            For Each lh As String In New String() {"1000", "4000"}
                n += 1
                sb.Append("," & n & "," & b(0) & "," & b(1) & ",X1,Y1," & b(2) & "," & b(3) & ",325,,,325,1,8000," & lh &
                          ",600,600,0,0,0,0,150,0,8000,6000,0,0,0,0,,,," & vbCrLf)
            Next
        Next
        Dim sFile As String = Path.Combine(TempDir(), "beams.csv")
        File.WriteAllText(sFile, sb.ToString(), System.Text.Encoding.GetEncoding("shift_jis"))
        Assert.Equal(0, CInt(Load_KAP_csv(sFile)))
        Assert.Equal(4, CInt(nHari))
    End Sub

    ' The state frmMain_Load leaves for a new document, plus the beams above.
    Private Shared Sub Start()
        Init()
        frmRegion.Set_Default()
        mMuhokyou.fSetMuhokyou = False
        mMuhokyou.fSetFirstMuList = False
        mMuhokyou.nMu = 0
        Load_Beams()
        nowHari = 1                      ' as Open_KAP_csv
        Calc_AllHari2()
    End Sub

    ' Runs a Tick on the UI thread while a modal dialog or MsgBox is up.
    Private Shared Function On_Modal(ByVal a As Action) As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               a()
                           End Sub
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub Check_Login_refuses_an_empty_user_and_any_key_the_licence_library_gets()
        Dim root As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.CurrentUser, Microsoft.Win32.RegistryView.Registry64)
        Dim k As Microsoft.Win32.RegistryKey = root.CreateSubKey("Software\" & sLoginSection)
        Dim oldSerial As Object = k.GetValue("SerialNumber")
        Dim oldKey As Object = k.GetValue("ReleaseKey")
        Try
            ' What dlgLogin stores for an empty user name: 1 (ユーザー名が不正または無効です。)
            k.SetValue("SerialNumber", "")
            k.SetValue("ReleaseKey", "")
            mMuhokyou.fLogin = -1
            Assert.Equal(1, Check_Login())
            Assert.Equal(0, CInt(mMuhokyou.fLogin))

            ' A well-formed user and 16-digit key reach the licence library, which refuses: 0
            ' (予期せぬ原因でログインできません。).
            k.SetValue("SerialNumber", "ABC123")
            k.SetValue("ReleaseKey", "1234567812345678")
            mMuhokyou.fLogin = -1
            Assert.Equal(0, Check_Login())
            Assert.Equal(0, CInt(mMuhokyou.fLogin))
        Finally
            If oldSerial Is Nothing Then k.DeleteValue("SerialNumber", False) Else k.SetValue("SerialNumber", oldSerial)
            If oldKey Is Nothing Then k.DeleteValue("ReleaseKey", False) Else k.SetValue("ReleaseKey", oldKey)
            k.Close()
            root.Close()
        End Try
    End Sub

    <Fact>
    Public Sub A_type_chosen_in_dlgMuhokyou_changes_the_results_of_its_group()
        Start()
        ' Type B switched on, zone Ⅰ 補強 (A keeps 無補強).
        mMuhokyou.mHokyouType(2).fOnOff = 1
        mMuhokyou.mHokyouType(2).sHoType_1 = "補強"
        mMuhokyou.fLogin = -1
        Dim nRows As Integer = -1
        Using f As New frmMain
            Dim t As Timer = On_Modal(Sub()
                                          Dim d As dlgMuhokyou = Nothing
                                          For Each fo As Form In Application.OpenForms
                                              If TypeOf fo Is dlgMuhokyou Then d = DirectCast(fo, dlgMuhokyou)
                                          Next
                                          nRows = d.dgvMuList.Rows.Count
                                          d.dgvMuList.Rows(0).Cells(d.colType.Index).Value = "B"   ' G1 2F
                                          d.OK_Button.PerformClick()
                                      End Sub)
            f.tsmMuhokyou.PerformClick()
            t.Dispose()

            Assert.Equal(3, nRows)                  ' G1 2F, G1 3F, G2 2F
            Assert.True(mMuhokyou.fSetMuhokyou)
            Assert.True(mMuhokyou.fSetFirstMuList)
            Assert.True(f.dgvHari.Columns(8).Visible)
            Assert.Equal("B", CStr(f.dgvHari.Rows(0).Cells(8).Value))
        End Using
        ' Both G1 2F beams: ring 2 lies in zone Ⅰ and takes B's 補強 (1), ring 1 in Ⅲ B's 不可 (2).
        For Each n As Integer In New Integer() {1, 4}
            Assert.Equal("B", mHari(n).inH.sHokyouType_AK)
            Assert.Equal("Ⅰ", mHari(n).mRing(2).sMuhoZone)
            Assert.Equal(1, CInt(mHari(n).mRing(2).nMuhoType))
            Assert.Equal("Ⅲ", mHari(n).mRing(1).sMuhoZone)
            Assert.Equal(2, CInt(mHari(n).mRing(1).nMuhoType))
        Next
        ' G1 3F stays 「－」: no zone.
        Assert.Equal("－", mHari(2).inH.sHokyouType_AK)
        Assert.True(String.IsNullOrEmpty(mHari(2).mRing(2).sMuhoZone))
    End Sub

    <Fact>
    Public Sub The_classification_is_saved_in_M_KUBUN_only_when_logged_in_and_read_back()
        Start()
        mMuhokyou.mHokyouType(2).fOnOff = 1
        mMuhokyou.mHokyouType(2).sHoType_1 = "補強"
        mMuhokyou.nIndex_D6 = 11
        mMuhokyou.dP_150 = 2
        mMuhokyou.nMu = 1
        ReDim mMuhokyou.mMuList(1)
        With mMuhokyou.mMuList(1)
            .sMuSign = "G1" : .sMuFL = "2F" : .sMuSetugou_19 = mHari(1).inH.sSetugou : .ret_Setugou_6 = 0
            .sMuHokyouType_AK = "B" : .nMuHokyouType = 2 : .nR1 = 0.4 : .nR2 = 0.2 : .nR3 = 0.1 : .fHanch = 1
        End With
        mMuhokyou.fSetMuhokyou = True
        Dim dir As String = TempDir()
        Dim sIn As String = Path.Combine(dir, "in.egd")
        Dim sOut As String = Path.Combine(dir, "out.egd")
        Using f As New frmMain
            Dim w As System.Reflection.MethodInfo = GetType(frmMain).GetMethod("Write_EGD", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
            mMuhokyou.fLogin = -1
            w.Invoke(f, New Object() {sIn})
            mMuhokyou.fLogin = 0
            w.Invoke(f, New Object() {sOut})
        End Using
        Assert.DoesNotContain("[M_KUBUN]", File.ReadAllText(sOut, System.Text.Encoding.GetEncoding("shift_jis")))

        frmRegion.Set_Default()
        mMuhokyou.nMu = 0
        mMuhokyou.fSetMuhokyou = False
        mMuhokyou.fSetFirstMuList = False
        Assert.Equal(0, CInt(Load_EGD(sIn)))
        Assert.True(mMuhokyou.fSetMuhokyou)
        Assert.True(mMuhokyou.fSetFirstMuList)
        Assert.Equal(1, CInt(mMuhokyou.nMu))
        With mMuhokyou.mMuList(1)
            Assert.Equal("G1", .sMuSign)
            Assert.Equal("2F", .sMuFL)
            Assert.Equal("B", .sMuHokyouType_AK)
            Assert.Equal(2, CInt(.nMuHokyouType))
            Assert.Equal(0.2, .nR2)
            Assert.Equal(1, CInt(.fHanch))
        End With
        Assert.Equal("－", mMuhokyou.mHokyouType(0).sSign)
        Assert.Equal(1, CInt(mMuhokyou.mHokyouType(2).fOnOff))
        Assert.Equal("補強", mMuhokyou.mHokyouType(2).sHoType_1)
        Assert.Equal(0, CInt(mMuhokyou.mHokyouType(3).fOnOff))
        Assert.Equal(11, CInt(mMuhokyou.nIndex_D6))
        Assert.Equal(2.0, mMuhokyou.dP_150)
    End Sub

    <Fact>
    Public Sub frmRegion_opens_only_with_its_password_and_its_settings_reach_the_calculation()
        Start()
        ' Every group type A, so rings judged 無補強 get the hole-size check.
        mMuhokyou.nMu = 3
        ReDim mMuhokyou.mMuList(3)
        For i As Integer = 1 To 3
            With mMuhokyou.mMuList(i)
                .sMuSign = New String() {"G1", "G1", "G2"}(i - 1) : .sMuFL = New String() {"2F", "3F", "2F"}(i - 1)
                .ret_Setugou_6 = 0 : .sMuHokyouType_AK = "A" : .nMuHokyouType = 1 : .nR1 = 0.5 : .nR2 = 0.15 : .nR3 = 0.1
            End With
        Next
        Set_HariMuhokyou()
        mMuhokyou.fSetMuhokyou = True
        Calc_AllHari2()
        ' Beam 1 (D 600) ring 2 lies in zone Ⅰ: 無補強, a 150 hole within D/2.
        Assert.Equal(0, CInt(mHari(1).mRing(2).nMuhoType))
        Assert.DoesNotContain("D_NA", CStr(mHari(1).mRing(2).sMuho_NG))

        Using f As New frmMain
            ' A wrong password: its MsgBox is closed, no window opens and the box is cleared.
            f.txtPassword.Text = "wrong"
            Dim t As Timer = On_Modal(Sub()
                                          Dim l As New List(Of Form)
                                          For Each fo As Form In Application.OpenForms
                                              If Not TypeOf fo Is frmMain Then l.Add(fo)
                                          Next
                                          For Each fo As Form In l
                                              fo.Close()
                                          Next
                                      End Sub)
            f.tsbRegion.PerformClick()
            t.Dispose()
            Dim r As frmRegion = Nothing
            For Each fo As Form In Application.OpenForms
                If TypeOf fo Is frmRegion Then r = DirectCast(fo, frmRegion)
            Next
            Assert.Null(r)
            Assert.Equal("", f.txtPassword.Text)

            ' Its password opens it.
            f.txtPassword.Text = "egring"
            f.tsbRegion.PerformClick()
            For Each fo As Form In Application.OpenForms
                If TypeOf fo Is frmRegion Then r = DirectCast(fo, frmRegion)
            Next
            Assert.NotNull(r)
            Assert.Equal(10, r.cmbD6.SelectedIndex)      ' D/2 for D > 450
            r.cmbD6.SelectedIndex = 0                    ' 不可
            r.OK_Button.PerformClick()
        End Using
        Assert.Equal(0, CInt(mMuhokyou.nIndex_D6))
        Assert.Contains("D_NA", CStr(mHari(1).mRing(2).sMuho_NG))
    End Sub

End Class
