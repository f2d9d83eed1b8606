' Zone classification (区分設定) behind the login, and the reinforcement region window (frmRegion)
' behind its password.
Public Class ZoneTests
    Inherits ProgramTests

    ' Four beams, two rings each (Lh 1000 in zone Ⅲ, Lh 4000 in zone Ⅰ): G1 2F, G1 3F, G2 2F, G1 2F.
    Private Shared Function Start_With_Beams() As frmMain
        Dim rows As New List(Of String)
        For Each b In {"1,2F,G1,H-600x200x11x17", "2,3F,G1,H-600x200x11x17", "3,2F,G2,H-500x200x10x16", "4,2F,G1,H-600x200x11x17"}
            rows.Add("R1," & b & ",1,8000,1000,150,250")
            rows.Add("R2," & b & ",1,8000,4000,150,250")
        Next
        Return Start_With(rows.ToArray())
    End Function

    ' 区分設定, the test logged in (fLogin = -1): dlgMuhokyou lists each sign and floor once; the
    ' types are chosen in its rows, then OK.
    Private Shared Function Classify(f As frmMain, ParamArray types() As String) As String()
        mMuhokyou.fLogin = -1
        Dim groups As String() = Nothing
        Using m As New Modal
            m.Add(Of dlgMuhokyou)(Sub(d)
                                      groups = d.dgvMuList.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value & " " & r.Cells(1).Value)).ToArray()
                                      For i = 0 To types.Length - 1
                                          d.dgvMuList.Rows(i).Cells(d.colType.Index).Value = types(i)
                                      Next
                                      d.OK_Button.PerformClick()
                                  End Sub)
            f.tsmMuhokyou.PerformClick()
        End Using
        Return groups
    End Function

    ' The zone and judgement (0 無補強, 1 補強, 2 不可) of each ring of a beam.
    Private Shared Function Judged(h As Integer) As String
        Return String.Join(" ", mHari(h).mRing.Skip(1).Select(Function(r) r.sMuhoZone & r.nMuhoType))
    End Function

    <Fact>
    Public Sub The_classification_is_behind_a_refused_login_and_is_kept_in_the_project_file()
        Dim f = Start_With_Beams()
        Assert.False(f.tsmLogout.Available)
        ' 区分設定 asks for the login: a user and key of the right form reach the licence library,
        ' which refuses.
        Dim names = {"SerialNumber", "ReleaseKey"}
        Dim kept = names.Select(Function(n) Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\" & sLoginSection, n, Nothing)).ToArray()
        Dim said As New List(Of String)
        Try
            Using m As New Modal
                m.Add(Of dlgLogin)(Sub(d)
                                       d.UsernameTextBox.Text = "ABC123"
                                       For Each t In {d.txtPass_0, d.txtPass_1, d.txtPass_2, d.txtPass_3}
                                           t.Text = "1234"
                                       Next
                                       m.AddMsg(AddressOf said.Add)
                                       d.OK_Button.PerformClick()
                                       d.Cancel_Button.PerformClick()
                                   End Sub)
                f.tsmMuhokyou.PerformClick()
            End Using
        Finally
            ' What dlgLogin stored is put back as it was.
            Using key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\" & sLoginSection)
                For n = 0 To 1
                    If kept(n) Is Nothing Then key.DeleteValue(names(n), False) Else key.SetValue(names(n), kept(n))
                Next
            End Using
        End Try
        Assert.Equal({"予期せぬ原因でログインできません。"}, said.ToArray())
        Assert.False(mMuhokyou.fSetMuhokyou)

        ' Logged in: G1 2F gets type A (無補強 in zone Ⅰ, 不可 in Ⅲ); the others stay 「－」.
        Assert.Equal({"G1 2F", "G1 3F", "G2 2F"}, Classify(f, "A"))
        Assert.True(f.dgvHari.Columns(8).Visible)
        Assert.Equal("A", CStr(f.dgvHari.Rows(0).Cells(8).Value))
        Assert.Equal({"Ⅲ2 Ⅰ0", "Ⅲ2 Ⅰ0", "0 0"}, {Judged(1), Judged(4), Judged(2)})

        ' The project file keeps the classification ([M_KUBUN]) only while logged in.
        Dim dir = TempDir()
        Menu_File(f.tsmSaveAs, Path.Combine(dir, "in.egd"))
        mMuhokyou.fLogin = 0
        Menu_File(f.tsmSaveAs, Path.Combine(dir, "out.egd"))
        Assert.DoesNotContain("[M_KUBUN]", File.ReadAllText(Path.Combine(dir, "out.egd"), SJIS))
        f = Start()
        Menu_File(f.tsmOpen, Path.Combine(dir, "in.egd"), scope:=True)
        Assert.True(mMuhokyou.fSetMuhokyou)
        Assert.Equal({"G1", "2F", "A"}, {mMuhokyou.mMuList(1).sMuSign, mMuhokyou.mMuList(1).sMuFL, mMuhokyou.mMuList(1).sMuHokyouType_AK})
        Assert.Equal("Ⅲ2 Ⅰ0", Judged(1))
    End Sub

    <Fact>
    Public Sub The_region_window_opens_only_with_its_password_and_its_table_and_limits_reach_the_classification()
        Dim f = Start_With_Beams()
        ' A wrong password: its message, no window, the box cleared.
        f.txtPassword.Text = "wrong"
        Dim said As New List(Of String)
        Using m As New Modal
            m.AddMsg(AddressOf said.Add)
            f.tsbRegion.PerformClick()
        End Using
        Assert.Equal({"パスワードが間違っています。"}, said.ToArray())
        Assert.Equal("", f.txtPassword.Text)
        Assert.Empty(Application.OpenForms.OfType(Of frmRegion))

        ' Its password opens it: type B on with 補強 in zone Ⅰ; no hole without reinforcement in a
        ' beam deeper than 450 (D6 不可).
        f.txtPassword.Text = "egring"
        f.tsbRegion.PerformClick()
        Dim r = Application.OpenForms.OfType(Of frmRegion).Single()
        With r.dgvType.Rows(1)
            .Cells(r.colOnOff.Index).Value = True
            .Cells(r.colType1.Index).Value = "補強"
        End With
        Assert.Equal(10, r.cmbD6.SelectedIndex)          ' D/2
        r.cmbD6.SelectedIndex = 0
        r.OK_Button.PerformClick()

        ' B reads its own row: G1 2F's ring in zone Ⅰ is reinforced; A's (G2 2F) is not, and
        ' breaks the hole limit.
        Classify(f, "B", "－", "A")
        Assert.Equal({"Ⅲ2 Ⅰ1", "Ⅲ2 Ⅰ0"}, {Judged(1), Judged(3)})
        Assert.Contains("D_NA", mHari(3).mRing(2).sMuho_NG)
        Assert.DoesNotContain("D_NA", CStr(mHari(1).mRing(2).sMuho_NG))
    End Sub

    ' G1 12F and G11 2F are two classification rows, and each beam takes its own.
    <Fact>
    Public Sub Signs_and_floors_that_join_alike_are_classified_apart()
        Dim rows As New List(Of String)
        For Each b In {"1,12F,G1,H-600x200x11x17", "2,2F,G11,H-600x200x11x17"}
            rows.Add("R1," & b & ",1,8000,1000,150,250") : rows.Add("R2," & b & ",1,8000,4000,150,250")
        Next
        Dim f = Start_With(rows.ToArray())
        Assert.Equal({"G1 12F", "G11 2F"}, Classify(f, "A"))
        Assert.Equal({"Ⅲ2 Ⅰ0", "0 0"}, {Judged(1), Judged(2)})
    End Sub

    ' Pinned at both ends (KAP joint 4): a ring whose left edge reaches the left end zone, and one
    ' whose right edge reaches the right end zone, are both in zone Ⅱ.
    <Fact>
    Public Sub A_pinned_beam_has_an_end_zone_at_each_side()
        Dim f = Start_With("R1,1,2F,G1,H-600x200x11x17,4,8000,2450,150,250", "R2,1,2F,G1,H-600x200x11x17,4,8000,5550,150,250")
        Classify(f, "A")
        Assert.Equal("Ⅱ1 Ⅱ1", Judged(1))
    End Sub

End Class
