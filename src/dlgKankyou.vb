Public Class dlgKankyou

    ''' <summary>
    ''' Writes the settings back and returns OK, so that frmMain recalculates every beam. Only
    ''' nchkKAP, nchkSType, nchkPinHari and nOptionRingF are written to the .egd (KANKYOU line of
    ''' Write_EGD), so only a change of one of them marks the document edited, and only while beams
    ''' exist (as dlgTekiyou does). An invalid pitch is refused and the dialog stays open.
    ''' </summary>
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Dim nPitch As Integer
        Dim nKAP As Short
        Dim nSType As Short
        Dim nPinHari As Short
        Dim nRingF As Short

        ' The zone search steps through whole millimetres, so the pitch must be a positive integer.
        If Not Integer.TryParse(txtZonePitch.Text.Trim, nPitch) OrElse nPitch < 1 OrElse nPitch > 100 Then
            MsgBox("領域探索ピッチには1～100の整数(mm)を入力してください。", MsgBoxStyle.Exclamation, "環境設定")
            txtZonePitch.Focus()
            txtZonePitch.SelectAll()
            Exit Sub
        End If

        nKAP = IIf(chkKAP.Checked, 1, 0)
        nSType = IIf(chkSType.Checked, 1, 0)
        nPinHari = IIf(chkPinHari.Checked, 1, 0)
        nRingF = cmbRingF.SelectedIndex

        If mdlEGRing.nHari > 0 Then
            If mKankyou.nchkKAP <> nKAP Or mKankyou.nchkSType <> nSType Or mKankyou.nchkPinHari <> nPinHari Or mKankyou.nOptionRingF <> nRingF Then
                mdlEGRing.mDoc.fEdit = True
            End If
        End If

        mKankyou.nchkKAP = nKAP
        mKankyou.nchkSType = nSType
        mKankyou.nchkPinHari = nPinHari
        mKankyou.nchkProviso = IIf(chkProviso.Checked, 1, 0)
        mKankyou.nZonePitch = nPitch
        mKankyou.nOptionRingF = nRingF

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgKankyou_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        chkKAP.Checked = (mKankyou.nchkKAP = 1)
        chkSType.Checked = (mKankyou.nchkSType = 1)
        chkPinHari.Checked = (mKankyou.nchkPinHari = 1)
        chkProviso.Checked = (mKankyou.nchkProviso = 1)
        ' The proviso is left out of the reports only while the hidden option is on, so the box
        ' has an effect only then.
        chkProviso.Enabled = (mKankyou.nOptionON = 1)
        txtZonePitch.Text = CStr(mKankyou.nZonePitch)
        ' 1 to 4 fix the ring strength (mdlEGRing.CalcZone.vb); any other value keeps the table values.
        Select Case mKankyou.nOptionRingF
            Case 1 To 4
                cmbRingF.SelectedIndex = mKankyou.nOptionRingF
            Case Else
                cmbRingF.SelectedIndex = 0
        End Select
    End Sub
End Class
