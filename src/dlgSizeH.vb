' Lets the user pick or build an H-section size for one of three positions chosen by nIti (0 uses
' the sM fields of iH.inH, 1 the sL fields, 2 the sR fields) and writes the result back into iH.
' On load, the stored size string is parsed into the t_ fields, which fill the built-up numeric
' boxes. The two series combos and their size lists are read from INI files through
' GetPrivateProfileInt and GetPrivateProfileString. Every edit runs Set_Katasiki, which rebuilds
' lblHariSize. OK then splits that label into a size and a fillet and stores them.
Option Explicit On

Public Class dlgSizeH
    ''' <summary>
    ''' Snapshot of iH taken at load; it is only read, to get the stored size and fillet strings for
    ''' the chosen position.
    ''' </summary>
    Private tH As typeH
    ''' <summary>
    ''' Set to 1 to suppress the change handlers while controls are filled in code; 0 lets user
    ''' edits rebuild the size label.
    ''' </summary>
    Private fChange As Short
    ''' <summary>
    ''' Stays 0 until load begins, so no change handler fires while the designer is still setting
    ''' initial control values.
    ''' </summary>
    Private fLoadSizeH As Short
    ''' <summary>
    ''' Position being edited: 0, 1 or 2. Any other value makes load, Set_Katasiki and OK do nothing
    ''' with sizes.
    ''' </summary>
    Public nIti As Short

    ''' <summary>
    ''' Working dimensions (depth, width, web, flange, fillet) parsed from the stored size and
    ''' refreshed from the numeric boxes.
    ''' </summary>
    Private t_Dmm As Double
    Private t_Bmm As Double
    Private t_twmm As Double
    Private t_tfmm As Double
    Private t_Fillet As Double
    ''' <summary>
    ''' The label text has the form "size" or "size|fillet". The part before "|" becomes the size
    ''' string and is passed to Get_HariSize for the same position; the part after it, if present,
    ''' becomes the fillet.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Dim aHariSize() As String
        Dim sHariSize As String
        sHariSize = Me.lblHariSize.Text
        aHariSize = sHariSize.Split("|"c)

        Select Case nIti
            Case 0
                iH.inH.sMHariSize = aHariSize(0)
                Get_HariSize(0, iH.inH.sMHariSize)

                ' UBound 0 means the label had no "|", which is always the case for the two list
                ' tabs.
                Select Case UBound(aHariSize)
                    Case 0
                        ' The fillet is derived from iH.tw scaled by 1000. iH.tw is read only
                        ' after Get_HariSize has run for the new size.
                        iH.inH.sMFillet = CStr(Get_Fillet_t(iH.tw * 1000))
                    Case 1
                        iH.inH.sMFillet = aHariSize(1)
                End Select
            Case 1
                iH.inH.sLHariSize = aHariSize(0)
                Get_HariSize(1, iH.inH.sLHariSize)

                Select Case UBound(aHariSize)
                    Case 0
                        iH.inH.sLFillet = CStr(Get_Fillet_t(iH.Ltw * 1000))
                    Case 1
                        iH.inH.sLFillet = aHariSize(1)
                End Select
            Case 2
                iH.inH.sRHariSize = aHariSize(0)
                Get_HariSize(2, iH.inH.sRHariSize)

                Select Case UBound(aHariSize)
                    Case 0
                        iH.inH.sRFillet = CStr(Get_Fillet_t(iH.Rtw * 1000))
                    Case 1
                        iH.inH.sRFillet = aHariSize(1)
                End Select
        End Select
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter without Alt or Ctrl moves focus to the next control, and Shift+Enter moves it back.
    ''' Suppressing the key press stops the Enter from reaching the focused control.
    ''' </summary>
    Private Sub dlgSizeH_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not (e.Alt OrElse e.Control) Then
            Me.ProcessTabKey(Not e.Shift)
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub dlgSize_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ctl As Windows.Forms.Control

        ' Set first so that the combo selections made inside Set_SCtr can fill the size lists.
        fLoadSizeH = 1

        Me.TopMost = True

        tH = iH

        ' An empty stored size leaves the t_ fields unchanged, so the numeric boxes show whatever
        ' values they already hold.
        Select Case nIti
            Case 0
                Call Get_tSize(tH.inH.sMHariSize, tH.inH.sMFillet)
            Case 1
                Call Get_tSize(tH.inH.sLHariSize, tH.inH.sLFillet)
            Case 2
                Call Get_tSize(tH.inH.sRHariSize, tH.inH.sRFillet)
        End Select

        Call Set_SCtr()

        ' Set_SCtr leaves fChange at 1, so it is cleared here to re-enable the handlers before the
        ' label is built for the first time.
        fChange = 0
        Call Set_Katasiki(False)

        ' Me.Controls holds only the form's direct children, so controls nested in the tab pages
        ' do not get this Enter-to-Tab handler.
        For Each ctl In Me.Controls
            AddHandler ctl.KeyPress, AddressOf Ctl_KeyPress
        Next ctl
    End Sub

    ''' <summary>
    ''' Example: "BH-400x200x9x12" splits on "-" into "BH" and "400x200x9x12", then on "x" into
    ''' D=400, B=200, tw=9, tf=12. Val turns a fillet of "" into 0.
    ''' </summary>
    Private Sub Get_tSize(tHariSize As String, tFillet As String)
        Dim aHarisize As String()
        Dim aHarisize2 As String()

        If tHariSize = "" Then

            Exit Sub
        End If
        aHarisize2 = tHariSize.Split("-"c)
        aHarisize = aHarisize2(1).Split("x"c)
        t_Dmm = Val(aHarisize(0))
        t_Bmm = Val(aHarisize(1))
        t_twmm = Val(aHarisize(2))
        t_tfmm = Val(aHarisize(3))
        t_Fillet = Val(tFillet)
    End Sub

    ''' <summary>
    ''' Loads the numeric boxes from the t_ fields with events muted, then fills both series combos
    ''' from their INI files. Each combo pre-selects the first series whose name contains the
    ''' current depth and width.
    ''' </summary>
    Private Sub Set_SCtr()

        Dim lpStr As New System.Text.StringBuilder(1024)
        Dim HIndex As Short
        Dim nW As Integer
        Dim aHarisize As String()
        Dim tBH As Integer
        Dim i As Short

        fChange = 1

        nudBLD_D.Value = t_Dmm
        nudBLD_B.Value = t_Bmm
        nudBLD_tw.Value = t_twmm
        nudBLD_tf.Value = t_tfmm

        fChange = 0
        'JISサイズタブ
        HIndex = -1
        With cmbJISSerise
            .Items.Clear()
            ' The series count comes from key N in section LIST; 0 is returned when the key is
            ' absent.
            tBH = GetPrivateProfileInt(
                    "LIST",
                    "N", 0, sJIS_H2_Name)
            'リストに追加
            For i = 1 To tBH
                ' Keys are numbered with two digits (JIS_H_01, JIS_H_02, ...). Each value is
                ' "series name|number of sizes", and the count becomes the Mylist ItemData.
                nW = GetPrivateProfileString(
                    "LIST",
                    "JIS_H_" & Format(i, "00"), "default",
                    lpStr, lpStr.Capacity, sJIS_H2_Name)
                aHarisize = lpStr.ToString.Split("|"c)
                '文字列をコンボボックスの要素として追加
                .Items.Add(New Mylist(aHarisize(0), Val(aHarisize(1))))

                If HIndex = -1 Then
                    ' Series names use the "×" sign, not "x"; for D=400 and B=200 the search text
                    ' is "400×200".
                    If aHarisize(0).IndexOf(t_Dmm & "×" & t_Bmm) >= 0 Then
                        HIndex = i - 1
                    End If
                End If

            Next i
            ' With no match, the first series is selected.
            If HIndex = -1 Then
                HIndex = 0
            End If

            ' fChange is briefly 0 so that this selection fires SelectedIndexChanged and fills
            ' lstJISSize; it is then set back to 1.
            fChange = 0
            .SelectedIndex = HIndex
            fChange = 1
        End With

        '外法一定
        HIndex = -1
        With cmbSotoSerise
            .Items.Clear()
            tBH = GetPrivateProfileInt(
                    "LIST",
                    "N", 0, sOM_H2_Name)
            'リストに追加
            For i = 1 To tBH
                nW = GetPrivateProfileString(
                    "LIST",
                    "外法_H_" & Format(i, "00"), "default",
                    lpStr, lpStr.Capacity, sOM_H2_Name)
                aHarisize = lpStr.ToString.Split("|"c)
                '文字列をコンボボックスの要素として追加
                .Items.Add(New Mylist(aHarisize(0), Val(aHarisize(1))))

                If HIndex = -1 Then
                    If aHarisize(0).IndexOf(t_Dmm & "×" & t_Bmm) >= 0 Then
                        HIndex = i - 1
                    End If
                End If

            Next i
            If HIndex = -1 Then
                HIndex = 0
            End If

            fChange = 0
            .SelectedIndex = HIndex
            fChange = 1
        End With

    End Sub

    Private Sub Change_SizeType(nIndex As Short)

    End Sub

    Private Sub TabPage1_Click(sender As Object, e As EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub cmbJISSerise_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbJISSerise.SelectedIndexChanged
        Dim lpStr As New System.Text.StringBuilder(1024)
        Dim nW As Integer
        Dim i As Short
        Dim lackItem As Mylist
        ' With "Or", both flags are always tested; either one being set skips the rebuild.
        If fLoadSizeH = 0 Or fChange = 1 Then Exit Sub
        lackItem = CType(cmbJISSerise.Items(cmbJISSerise.SelectedIndex), Mylist)
        With lstJISSize
            .Items.Clear()
            ' Reads keys "<series name>_01" through "<series name>_NN" from section DATA, where NN
            ' is the size count stored in ItemData.
            For i = 1 To lackItem.ItemData
                nW = GetPrivateProfileString(
                "DATA",
                lackItem.Name & "_" & Format(i, "00"), "default",
                lpStr, lpStr.Capacity, sJIS_H2_Name)

                'リストに追加
                .Items.Add(lpStr.ToString)
            Next i
        End With
    End Sub

    Private Sub cmbSotoSerise_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSotoSerise.SelectedIndexChanged
        Dim lpStr As New System.Text.StringBuilder(1024)
        Dim nW As Integer
        Dim i As Short
        Dim lackItem As Mylist
        If fLoadSizeH = 0 Or fChange = 1 Then Exit Sub

        lackItem = CType(cmbSotoSerise.Items(cmbSotoSerise.SelectedIndex), Mylist)
        With lstSotoSize
            .Items.Clear()
            For i = 1 To lackItem.ItemData
                nW = GetPrivateProfileString(
                "DATA",
                lackItem.Name & "_" & Format(i, "00"), "default",
                lpStr, lpStr.Capacity, sOM_H2_Name)
                'リストに追加
                .Items.Add(lpStr.ToString)
            Next i
        End With
    End Sub

    Private Sub tabSizeType_Click(sender As Object, e As EventArgs) Handles tabSizeType.Click

    End Sub

    Private Sub lstJISSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstJISSize.SelectedIndexChanged
        If fLoadSizeH = 0 Or fChange = 1 Then Exit Sub
        Call Set_Katasiki(False)
    End Sub

    Private Sub lstSotoSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSotoSize.SelectedIndexChanged
        If fLoadSizeH = 0 Or fChange = 1 Then Exit Sub
        Call Set_Katasiki(False)
    End Sub

    ''' <summary>
    ''' Rebuilds lblHariSize from the active tab. Tab 0 uses the numeric boxes, tab 1 the selected
    ''' fixed-outside-dimension size and tab 2 the selected JIS size. fcFillet forces the fillet to
    ''' be recomputed from the web thickness.
    ''' </summary>
    Private Sub Set_Katasiki(fcFillet As Boolean)
        Select Case nIti
            Case 0, 1, 2
                Select Case tabSizeType.SelectedIndex
                    Case 0 'ビルドH
                        t_Dmm = Round_2mm(nudBLD_D.Value)
                        t_Bmm = Round_2mm(nudBLD_B.Value)
                        t_twmm = Round_2mm(nudBLD_tw.Value)
                        t_tfmm = Round_2mm(nudBLD_tf.Value)
                        ' A fillet of zero or less, for example after an empty stored fillet, is
                        ' always replaced by the value derived from the web thickness.
                        If fcFillet Or t_Fillet <= 0 Then
                            t_Fillet = Get_Fillet_t(t_twmm)
                        End If

                        ' Example: D=400, B=200, tw=9, tf=12 and fillet 13 give
                        ' "BH-400x200x9x12|13".
                        lblHariSize.Text = "BH-" & t_Dmm & "x" & t_Bmm & "x" & t_twmm & "x" & t_tfmm & "|" & t_Fillet

                    Case 1 '外法一定H
                        ' No "|" is appended, so on OK the fillet is derived from the web
                        ' thickness instead.
                        lblHariSize.Text = "H-" & Me.lstSotoSize.Text
                    Case 2 'JISサイズH
                        lblHariSize.Text = "H-" & Me.lstJISSize.Text
                End Select
        End Select
    End Sub

    Private Sub nudBLD_D_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nudBLD_D.KeyPress

    End Sub


    Private Sub nudBLD_D_ValueChanged(sender As Object, e As EventArgs) Handles nudBLD_D.ValueChanged
        If fLoadSizeH = 0 Or fChange = 1 Then Exit Sub
        Call Set_Katasiki(False)
    End Sub

    Private Sub nudBLD_B_ValueChanged(sender As Object, e As EventArgs) Handles nudBLD_B.ValueChanged
        If fLoadSizeH = 0 Or fChange = 1 Then Exit Sub
        Call Set_Katasiki(False)
    End Sub

    Private Sub nudBLD_tw_ValueChanged(sender As Object, e As EventArgs) Handles nudBLD_tw.ValueChanged
        If fLoadSizeH = 0 Or fChange = 1 Then Exit Sub
        ' Only a web-thickness change passes True, because the fillet is derived from tw.
        Call Set_Katasiki(True)
    End Sub

    Private Sub nudBLD_tf_ValueChanged(sender As Object, e As EventArgs) Handles nudBLD_tf.ValueChanged
        If fLoadSizeH = 0 Or fChange = 1 Then Exit Sub
        Call Set_Katasiki(False)
    End Sub


    Private Sub lblHariSize_Click(sender As Object, e As EventArgs) Handles lblHariSize.Click

    End Sub

    Private Sub lblHariSize_TextChanged(sender As Object, e As EventArgs) Handles lblHariSize.TextChanged


    End Sub

    ''' <summary>
    ''' Turns Enter into a Tab keystroke for the direct child controls wired up at load; marking it
    ''' handled keeps the Enter from reaching the control.
    ''' </summary>
    Private Sub Ctl_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
            e.Handled = True
        End If
    End Sub


End Class
