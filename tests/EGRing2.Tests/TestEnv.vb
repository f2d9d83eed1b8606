' What every test starts from: the program started afresh through frmMain's own Load, and one way
' of answering the modal windows that open on the way.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The test classes' base: each test closes the program as it ends, and what its windows leave is
' finalized then. Left to the domain's unload, they are finalized after Mono's drawing has gone,
' and the run can end without its summary.
Public MustInherit Class ProgramTests
    Implements IDisposable
    Public Sub Dispose() Implements IDisposable.Dispose
        Close_Program()
    End Sub
End Class

Public Module TestEnv

    ' The modules' variables as the process began with them.
    Private Fresh As Dictionary(Of Reflection.FieldInfo, Object)
    Private Const all = Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    Private Function Copy(v As Object) As Object
        Return If(TypeOf v Is Array, CType(v, Array).Clone(), v)
    End Function

    ' A fresh start: no window of an earlier test, the modules' variables as at the process's
    ' start, no settings file (unless keepIni: the one the last close wrote); then the main form
    ' (My.Forms' frmMain, as My.Application takes it) shown, its Load answered at the terms dialog.
    Public Function Start(Optional keepIni As Boolean = False) As frmMain
        Close_Program()
        ' A window whose Load threw (a failed test) makes Mono end the application: it leaves the thread
        ' in that window's loop, and a quit message that would end the next modal loop at once.
        Dim thread = GetType(Application).GetNestedType("MWFThread", Reflection.BindingFlags.NonPublic)
        thread.GetProperty("Context", all).SetValue(thread.GetProperty("Current", all).GetValue(Nothing), Nothing)
        Application.DoEvents()
        If Fresh Is Nothing Then
            Fresh = New Dictionary(Of Reflection.FieldInfo, Object)
            For Each t In GetType(frmMain).Assembly.GetTypes()
                If t.Namespace = "EGRing2" AndAlso t.IsDefined(GetType(CompilerServices.StandardModuleAttribute), False) Then
                    For Each f In t.GetFields(all And Not Reflection.BindingFlags.Instance)
                        If Not f.IsLiteral AndAlso Not f.IsInitOnly Then Fresh(f) = Copy(f.GetValue(Nothing))
                    Next
                End If
            Next
        End If
        For Each kv In Fresh : kv.Key.SetValue(Nothing, Copy(kv.Value)) : Next
        If Not keepIni Then File.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EG_Ring2.ini"))
        Dim main = Global.EGRing2.My.MyProject.Forms.frmMain
        Using m As New Modal
            m.Add(Of dlgKiyaku)(Sub(d) d.OK_Button.PerformClick())
            main.Show()
        End Using
        Return main
    End Function

    ' Every window of the program disposed (My.Forms' and those open), and what they leave finalized.
    Public Sub Close_Program()
        For Each f In GetType(Global.EGRing2.My.MyProject.MyForms).GetFields(all)
            Dim o = TryCast(f.GetValue(Global.EGRing2.My.MyProject.Forms), Form)
            If o IsNot Nothing Then o.Dispose()
        Next
        Application.OpenForms.Cast(Of Form).ToList().ForEach(Sub(o) o.Dispose())
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    ' A KAP csv (layout 2) of one ring a row, each row "ring no,beam ID,FL,sign,size,joint,L,Lh,d,E"
    ' (mm); the other columns: X1, Y1, 大梁, Ff and Fw 325, no end sizes, iL1 and iL2 600, floor
    ' load 6000, width 3000, no shear or axial force.
    Public Function KapCsv(file As String, ParamArray rows() As String) As String
        Dim head As New List(Of String) From {"No", "01_リングNO"}
        For i = 2 To 34 : head.Add("c" & i.ToString("00")) : Next
        head.AddRange({"物件名", "テスト", "kap_data"})
        Dim lines As New List(Of String) From {"KAP出力,テスト物件", "header_end", String.Join(",", head)}
        For n = 0 To rows.Length - 1
            Dim v = rows(n).Split(","c)
            lines.Add(String.Join(",", {CStr(n + 1), v(0), v(1), v(2), "X1", "Y1", v(3), "G", v(4), "325", "325", "", "", "", "", "", "",
                                       v(5), v(6), v(7), "600", "600", "0", "0", "0", "0", v(8), v(9), "6000", "3000", "0", "0", "0", "0", ""}))
        Next
        System.IO.File.WriteAllText(file, String.Join(vbCrLf, lines) & vbCrLf, SJIS)
        Return file
    End Function

    ' A fresh start with the beams of a KAP csv of these rows, read through KAP.csv読み込み.
    Public Function Start_With(ParamArray rows() As String) As frmMain
        Dim f = Start()
        Menu_File(f.tsmKAPImport, KapCsv(Path.Combine(TempDir(), "kap.csv"), rows), scope:=True)
        Return f
    End Function

    ' A menu item that asks for a file, then the windows that follow it: its scope dialog (OK), its
    ' message (whose text goes to msg).
    Public Sub Menu_File(item As ToolStripMenuItem, file As String, Optional scope As Boolean = False, Optional msg As Action(Of String) = Nothing)
        Using m As New Modal
            m.AddFile(file)
            If scope Then m.Add(Of dlgTekiyou)(Sub(d) d.OK_Button.PerformClick())
            If msg IsNot Nothing Then m.AddMsg(msg)
            item.PerformClick()
        End Using
    End Sub

    Public ReadOnly SJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")

    ' A folder of its own for the files one test writes.
    Public Function TempDir() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "egring2-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

End Module

' Answers the modal windows that open while it lives, in the order given: each step waits for a
' visible window it fits and runs its action through BeginInvoke, so an action may itself open
' (and wait on) the next window. After 60 s every window but frmMain is closed, so a test fails
' instead of hanging. Dispose rethrows the first failure of an action.
Public Class Modal
    Implements IDisposable
    Private ReadOnly steps As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private WithEvents t As New Timer With {.Interval = 50}
    Private ReadOnly started As Date = Now
    Private TimedOut As Boolean
    Private Failed As Exception
    ' Disposed at the end (but the common dialogs' forms, which their dialogs show again): a closed
    ' dialog left to the finalizer can take the run down (Mono).
    Private ReadOnly answered As New List(Of Form)

    Public Sub New()
        t.Start()
    End Sub

    Public Sub Add(fits As Func(Of Form, Boolean), a As Action(Of Form))
        steps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(fits, a))
    End Sub

    Public Sub Add(Of T As Form)(a As Action(Of T))
        Add(Function(f) TypeOf f Is T, Sub(f) a(DirectCast(f, T)))
    End Sub

    ' A private field of Mono's: the dialog a common dialog's form shows, its controls, a message
    ' box's text (Nothing on other forms).
    Private Shared Function Field(o As Object, name As String, Optional t As Type = Nothing) As Object
        Dim fi = If(t, o.GetType()).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(fi Is Nothing, Nothing, fi.GetValue(o))
    End Function

    ' An open or save file dialog: the file typed in as its name, then Open or Save.
    Public Sub AddFile(file As String)
        Add(Function(f) TypeOf Field(f, "owner") Is FileDialog,
            Sub(f)
                Field(Field(f, "owner"), "fileNameComboBox", GetType(FileDialog)).Text = file
                Field(Field(f, "owner"), "openSaveButton", GetType(FileDialog)).PerformClick()
            End Sub)
    End Sub

    ' The print dialog, OK with the printer it offers (the system's default).
    Public Sub AddPrint()
        Add(Function(f) TypeOf Field(f, "owner") Is PrintDialog, Sub(f) Field(Field(f, "owner"), "accept_button").PerformClick())
    End Sub

    ' A MessageBox or MsgBox: its text goes to a, then its button is clicked.
    Public Sub AddMsg(Optional a As Action(Of String) = Nothing, Optional button As String = "OK")
        Add(Function(f) Field(f, "msgbox_text") IsNot Nothing,
            Sub(f)
                If a IsNot Nothing Then a(Field(f, "msgbox_text"))
                f.Controls.OfType(Of Button).Single(Function(b) b.Text = button).PerformClick()
            End Sub)
    End Sub

    Private Sub t_Tick(sender As Object, e As EventArgs) Handles t.Tick
        Dim open As New List(Of Form)
        For Each f As Form In Application.OpenForms : open.Add(f) : Next
        If (Now - started).TotalSeconds > 60 Then
            TimedOut = True
            Close_All(open)
            Return
        End If
        If steps.Count = 0 Then Return
        Dim s = steps.Peek()
        For Each f In open
            If f.Visible AndAlso s.Key.Invoke(f) Then
                steps.Dequeue()
                If Not TypeOf Field(f, "owner") Is CommonDialog AndAlso Not answered.Contains(f) Then answered.Add(f)
                f.BeginInvoke(New MethodInvoker(Sub()
                                                    Try
                                                        s.Value.Invoke(f)
                                                    Catch ex As Exception
                                                        If Failed Is Nothing Then Failed = ex
                                                        Close_All(open)
                                                    End Try
                                                End Sub))
                Return
            End If
        Next
    End Sub

    Private Shared Sub Close_All(open As List(Of Form))
        For Each f In open
            If Not TypeOf f Is frmMain Then f.Close()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        t.Stop()
        t.Dispose()
        For Each f In answered
            If Not f.IsDisposed Then f.Dispose()
        Next
        If Failed IsNot Nothing Then System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failed).Throw()
        Assert.False(TimedOut, "a modal window was never answered")
        Assert.True(steps.Count = 0, "a window the test answers never opened")
    End Sub
End Class
