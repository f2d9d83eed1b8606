' The start and the Help menu.
Public Class StartHelpTests
    Inherits ProgramTests

    <Fact>
    Public Sub The_main_window_opens_after_the_terms_with_the_ring_list_and_strengths_of_the_data_files()
        Dim f = Start()
        Assert.True(f.Visible)
        Assert.Equal("物件名を入力してください", f.txtProject.Text)
        Assert.Equal({"孔位置による検討", "設置可否ゾーンによる確認"}, {f.cmbKentou.Items(0), f.cmbKentou.Items(1)})
        Assert.Equal(0, f.cmbKentou.SelectedIndex)
        Assert.Equal(0S, nHari)
        ' Entries 1, 2 and 32 of the ring list read from the data files are checked by index.
        Assert.Equal({"100N", "100S", "750S"}, {sKatasiki(1), sKatasiki(2), sKatasiki(32)})
        ' A positive strength for 150N shows the strength table was loaded too.
        Assert.True(mD.F_DefF(Get_DNS("150N")) > 0)
        ' Start deleted the settings file, so the hidden option's label starts hidden.
        Assert.False(f.tslUraOption.Visible)
    End Sub

    ' Help: the about box with its version and, behind Ctrl + right click on its icon, the hidden
    ' option (kept for the next start); the terms.
    <Fact>
    Public Sub Help_shows_the_version_the_hidden_option_and_the_terms()
        Dim f = Start()
        Dim version As String = Nothing
        Dim xdo As Process = Nothing
        Using m As New Modal
            m.Add(Of frmAbout)(Sub(a)
                                   version = a.LabelVersion.Text
                                   ' This step is queued from inside the about box's action, so it
                                   ' is waiting when the right click opens dlgUraOption.
                                   m.Add(Of dlgUraOption)(Sub(u)
                                                              u.rdbUra_ON.Checked = True
                                                              u.chkUra.Checked = True
                                                              u.OK_Button.PerformClick()
                                                              ' Closing the about box only after the option
                                                              ' dialog's OK lets the about box's modal loop end.
                                                              a.OKButton.PerformClick()
                                                          End Sub)
                                   Dim p = a.picIcon.PointToScreen(New Drawing.Point(10, 10))
                                   ' The Ctrl + right click goes through the system's real mouse
                                   ' and keyboard at a point 10 px inside the icon. xdotool runs
                                   ' on its own while this action returns and the about box's loop
                                   ' handles the click.
                                   xdo = Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " keydown ctrl sleep 0.5 click 3 sleep 0.5 keyup ctrl")
                               End Sub)
            f.tsmAbout.PerformClick()
        End Using
        ' Waiting here ensures the ctrl key is released before the test goes on.
        xdo.WaitForExit()
        Assert.Equal("ver. 2.0.0.2", version)
        Assert.Equal("裏オプションON", f.tslUraOption.Text)
        Assert.True(f.tslUraOption.Visible)
        ' The restart keeps the settings file the close wrote, so the option must survive it.
        f = Start(keepIni:=True)
        Assert.True(f.tslUraOption.Visible)
        Assert.Equal(1S, mKankyou.nOptionON)

        Dim terms As String = Nothing
        Using m As New Modal
            m.Add(Of dlgKiyaku)(Sub(d)
                                    terms = d.txtKiyaku.Text
                                    d.OK_Button.PerformClick()
                                End Sub)
            f.tsmKiyaku.PerformClick()
        End Using
        Assert.StartsWith("利用規約", terms)

        ' 取扱説明書: the manual beside the program goes to the system's opener (an xdg-open of the
        ' test's, first on PATH, that writes down what it got); the program stays up.
        Dim dir = TempDir(), got = Path.Combine(dir, "got"), path0 = Environment.GetEnvironmentVariable("PATH")
        ' The script writes its first argument followed by a newline, and that newline marks the
        ' file as complete.
        File.WriteAllText(Path.Combine(dir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > '" & got & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(dir, "xdg-open")).WaitForExit()
        ' Putting the folder first on PATH makes this xdg-open win over the system's.
        Environment.SetEnvironmentVariable("PATH", dir & ":" & path0)
        Try
            f.tsmTorisetu.PerformClick()
            ' The loop polls up to 100 times at 100 ms, about 10 s.
            For i = 1 To 100
                If File.Exists(got) AndAlso File.ReadAllText(got).EndsWith(vbLf) Then Exit For
                Threading.Thread.Sleep(100)
            Next
        Finally
            ' PATH is restored even if the click throws.
            Environment.SetEnvironmentVariable("PATH", path0)
        End Try
        Assert.Equal(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Manual2.pdf") & vbLf, File.ReadAllText(got))
        Assert.True(f.Visible)
    End Sub

End Class
