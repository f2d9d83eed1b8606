' A form for entering one record, based on the data it shows: on load it fills a grid and its
' input controls from iH.inH or mINP.inH, chosen by sInpHariMode, and shows or hides grid columns
' according to the mKankyou and mMuhokyou flags. The Enter key moves focus between fields like Tab
' does. On OK, Get_Hari and Do_Kentou run, the result is compared with the stored entry to decide
' whether the document is marked edited, and iH is written back to mHari(nowHari). On close, the
' width of grid column 8 is saved to the ini file so the next load can restore it.
Imports System.Security.Permissions

Partial Public Class frmInpHari
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Plain Enter (no Ctrl or Alt) moves focus to the next control and Shift+Enter to the previous
    ''' one. Returning True consumes the key, so Enter never reaches the base handling. Every other
    ''' key, including Ctrl+Enter, goes to the base class.
    ''' </summary>
    <UIPermissionAttribute(SecurityAction.Demand, Window:=UIPermissionWindow.AllWindows)> Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        If (keyData And Keys.KeyCode) = Keys.Enter AndAlso (keyData And (Keys.Control Or Keys.Alt)) = 0 Then
            ProcessTabKey((keyData And Keys.Shift) <> Keys.Shift)
            Return True
        End If
        Return MyBase.ProcessDialogKey(keyData)
    End Function

    ''' <summary>
    ''' Column 8's width is stored under a different key for each nchkSType layout, so the two
    ''' layouts keep separate widths. Load reads back these same keys.
    ''' </summary>
    Private Sub frmInpHari_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dim nret As Integer
        Dim dWidth As Single
        dWidth = dgvRing.Columns(8).Width
        If mKankyou.nchkSType = 1 Then
            nret = WritePrivateProfileString("dgvRing", "WIDTH8_S", dWidth, sInifileName)
        Else
            nret = WritePrivateProfileString("dgvRing", "WIDTH8", dWidth, sInifileName)
        End If

        ' The branch for Nothing is empty. Dispose is called only when frm_KentouView exists.
        If frm_KentouView Is Nothing Then
        Else
            frm_KentouView.Dispose()
        End If
    End Sub

    Private Sub frmInpHari_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
    End Sub

    Private Sub frmInpHari_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
    End Sub

    ''' <summary>
    ''' fChange stays 0 while Set_Ctr fills the controls and becomes 1 only afterwards.
    ''' fCellValueChanged is set only at the very end, after the grid has been filled.
    ''' </summary>
    Private Sub frmInpHari_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim i As DataGridViewColumn, j As Control
        fChange = 0

        ' tfEdit starts from the document's current edit flag. OK_Button_Click compares entries
        ' only while this is still False.
        tfEdit = mDoc.fEdit
        Set_NudAlign(Me)

        With dgvRing
            .Columns(5).ReadOnly = True
            .Columns(6).ReadOnly = True
            .Columns(7).ReadOnly = True
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False
            ' A row is present while the columns are configured and is removed by Rows.Clear
            ' below. Rows are filled only by Show_dgvRing_All.
            .Rows.Add(1)
            For Each i In .Columns
                i.SortMode = DataGridViewColumnSortMode.NotSortable
            Next i
            .AllowUserToOrderColumns = True
            .AllowUserToAddRows = False
            '/* Column,材料設定 */
            If mKankyou.nchkSType = 1 Then
                .Columns(9).Visible = True
            Else
                .Columns(9).Visible = False
            End If
            If mKankyou.nOptionON = 1 Then
                .Columns(6).Visible = True
                .Columns(15).Visible = True
            Else
                .Columns(6).Visible = False
                .Columns(15).Visible = False
            End If

            If mMuhokyou.fSetMuhokyou Then '/* 無補強 */
                gbxMuhokyou.Visible = True
                .Columns(10).Visible = True  '/* Ru */
                .Columns(12).Visible = True  '/* H/L */
                .Columns(13).Visible = True  '/* H/L */
                .Columns(14).Visible = True  '/* L' */
                gbxMuhokyou.Enabled = True
                lblMuType.Text = "補強タイプ：" & iH.inH.sHokyouType_AK
                lblMuZone1.Text = "領域Ⅰ：" & Format$(iH.inH.nR1, "0.00")
                lblMuZone2.Text = "領域Ⅱ：" & Format$(iH.inH.nR2, "0.00")
                ' An nSetugou of 0 to 11 shows nR3, and 12 to 19 shows dashes. Any other value
                ' leaves lblMuZone3 with its designer text.
                Select Case iH.inH.nSetugou
                    Case 0 To 11
                        lblMuZone3.Text = "領域Ⅲ：" & Format$(iH.inH.nR3, "0.00")
                    Case 12 To 19
                        lblMuZone3.Text = "領域Ⅲ：---"
                End Select
                If iH.inH.fHanch = 1 Then
                    lblMuHanch.Text = "ﾊﾝﾁ考慮：する"
                Else
                    lblMuHanch.Text = "ﾊﾝﾁ考慮：しない"
                End If
            Else
                gbxMuhokyou.Visible = False
                .Columns(10).Visible = False  '/* Ru */
                .Columns(12).Visible = False  '/* H/L */
                .Columns(13).Visible = False  '/* H/L */
                .Columns(14).Visible = False  '/* L' */
                gbxMuhokyou.Enabled = False
                lblMuType.Text = "補強タイプ：---"
                lblMuZone1.Text = "領域Ⅰ：---"
                lblMuZone2.Text = "領域Ⅱ：---"
                lblMuZone3.Text = "領域Ⅲ：---"
                lblMuHanch.Text = "ﾊﾝﾁ考慮：---"
            End If

            If mKankyou.nchkSType = 1 Then
                ' Reads the width that FormClosed saved under the same key, passing 96 (S type) or
                ' 156 as the fallback argument.
                .Columns(8).Width = GetPrivateProfileDbl("dgvRing", "WIDTH8_S", 96, sInifileName)
            Else
                .Columns(8).Width = GetPrivateProfileDbl("dgvRing", "WIDTH8", 156, sInifileName)
            End If

            .Rows.Clear()
        End With

        ' Controls holds only the form's direct children, so controls nested inside group boxes do
        ' not get this KeyPress handler.
        For Each j In Controls
            AddHandler j.KeyPress, AddressOf Ctl_KeyPress_InpHari
        Next j

        Call Set_Ctr()
        fChange = 1

        Get_Hari()
        Set_Syubetu() '/* 種別を使って分覧をセット */
        Set_KajuuState() '/* 荷重状態をセット */

        ' Show_dgvRing_All runs here in EDIT mode and also runs inside Set_Ctr in that mode, so
        ' EDIT fills the grid twice.
        If sInpHariMode = "EDIT" Or mKAP.fLoadKAP <> 0 Then
            Call Show_dgvRing_All()
        End If

        ' The handler is called directly so that chkSoutai's loaded state is applied once, even if
        ' no change event fired.
        Call chkSoutai_CheckedChanged(sender, e)
        fCellValueChanged = 1

    End Sub

    Private Sub cmbSizeType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' iH0 comes from iH.inH in EDIT mode and from mINP.inH in ADD mode. Any other mode leaves iH0
    ''' uninitialised. Several controls read iH.inH directly whatever the mode.
    ''' </summary>
    Public Sub Set_Ctr()
        Dim iH0 As inpH
        Select Case sInpHariMode
            Case "EDIT"
                iH0 = iH.inH
                Call Show_dgvRing_All()
            Case "ADD"
                iH0 = mINP.inH
        End Select

        With cmbSyubetu
            .Items.Clear()
            .Items.Add("大梁")
            .Items.Add("小梁")
            .Items.Add("片持ち梁")
        End With
        With cmbLTan
            .Items.Clear()
            .Items.Add("柱")
            .Items.Add("梁")
        End With
        With cmbRTan
            .Items.Clear()
            .Items.Add("柱")
            .Items.Add("梁")
        End With

        With cmbMFw
            .Items.Clear()
            .Items.Add("235")
            .Items.Add("325")
            .Items.Add("355")
            .Items.Add("385")
            .Items.Add("440")
            .Items.Add("345")
            ' Text is set instead of SelectedIndex, so the value is matched as a string. The list
            ' order (345 last) does not matter here.
            .Text = iH0.MFw
        End With

        With cmbLFw
            .Items.Clear()
            .Items.Add("235")
            .Items.Add("325")
            .Items.Add("355")
            .Items.Add("385")
            .Items.Add("440")
            .Items.Add("345")
            .Text = iH0.LFw
        End With

        With cmbRFw
            .Items.Clear()
            .Items.Add("235")
            .Items.Add("325")
            .Items.Add("355")
            .Items.Add("385")
            .Items.Add("440")
            .Items.Add("345")
            .Text = iH0.RFw
        End With

        With cmbMFf
            .Items.Clear()
            .Items.Add("235")
            .Items.Add("325")
            .Items.Add("355")
            .Items.Add("385")
            .Items.Add("440")
            .Items.Add("345")
            .Text = iH0.MFf
        End With
        With cmbLFf
            .Items.Clear()
            .Items.Add("235")
            .Items.Add("325")
            .Items.Add("355")
            .Items.Add("385")
            .Items.Add("440")
            .Items.Add("345")
            .Text = iH0.LFf
        End With
        With cmbRFf
            .Items.Clear()
            .Items.Add("235")
            .Items.Add("325")
            .Items.Add("355")
            .Items.Add("385")
            .Items.Add("440")
            .Items.Add("345")
            .Text = iH0.RFf
        End With

        ' From here to the L/R Tan indices, the values come from iH.inH rather than iH0.
        chkHybrid.CheckState = iH.inH.nchkHybrid

        Call Set_Ctrl_F()

        chkJikuForce.CheckState = iH.inH.nchkJikuForce

        ' nudJikuForce is editable only when the check value is exactly 1.
        If iH.inH.nchkJikuForce = 1 Then
            nudJikuForce.Enabled = True
        Else
            nudJikuForce.Enabled = False
        End If
        ' NumericUpDown.Value throws ArgumentOutOfRangeException if the stored value lies outside
        ' the control's Minimum/Maximum. This applies to every Value assignment below.
        nudJikuForce.Value = iH.inH.dJikuForce

        Dim iSetugou As Int16
        Dim iLTan As Int16
        Dim iRTan As Int16

        ' The order matters. The Syubetu index selects which Setugou items exist, the Setugou
        ' index is mapped from nSetugou within those items, then the Tan items are built from
        ' both, and only then can the L/R Tan indices be selected.
        cmbSyubetu.SelectedIndex = iH.inH.indexSyubetu
        Call Set_cmbSetugou_Items(iH.inH.indexSyubetu)
        iSetugou = Get_indexSetugou(iH.inH.indexSyubetu, iH.inH.nSetugou)
        cmbSetugou.SelectedIndex = iSetugou
        Call Set_cmbTan_Items(iH.inH.indexSyubetu, iSetugou)
        Call Get_indexTan(iH.inH.nSetugou, iLTan, iRTan)
        cmbLTan.SelectedIndex = iLTan
        cmbRTan.SelectedIndex = iRTan

        lblMHHariSize.Text = iH.inH.sMHariSize & "|" & iH.inH.sMFillet
        lblLHHariSize.Text = iH.inH.sLHariSize & "|" & iH.inH.sLFillet
        lblRHHariSize.Text = iH.inH.sRHariSize & "|" & iH.inH.sRFillet
        chkLTan.CheckState = iH.inH.nchkLTan
        chkRTan.CheckState = iH.inH.nchkRTan

        ' These lines overwrite the iH0 strength texts set in the lists above with iH.inH values.
        ' In ADD mode the two sources can differ.
        cmbMFw.Text = iH.inH.MFw
        cmbLFw.Text = iH.inH.LFw
        cmbRFw.Text = iH.inH.RFw
        cmbMFf.Text = iH.inH.MFf
        cmbLFf.Text = iH.inH.LFf
        cmbRFf.Text = iH.inH.RFf

        txtFL.Text = iH0.sFL
        txtX.Text = iH0.stX
        txtY.Text = iH0.stY
        txtSign.Text = iH0.sSign
        ' This overwrites the Syubetu index set from iH.inH above with iH0's index, after the
        ' Setugou and Tan lists were already built.
        cmbSyubetu.SelectedIndex = iH0.indexSyubetu
        nudSpanL.Value = iH0.iLS
        nudL1.Value = iH0.iL1
        nudL2.Value = iH0.iL2
        nudL3.Value = iH0.iL3
        nudL4.Value = iH0.iL4
        nudL5.Value = iH0.iL5
        nudL6.Value = iH0.iL6
        nudL7.Value = iH0.iL7
        nudL8.Value = iH0.iL8
        nudW.Value = iH0.dW0
        lblW1.Text = Format(iH0.dW1, "0.0")
        chkW1.CheckState = iH0.nchkW1
        ' The stored values are scaled by 1000 for display; for example, 0.5 shows as 500.
        nudW1_1.Value = iH0.dW1_Yukakajyuu * 1000
        nudW1_2.Value = iH0.dW1_Futanhaba * 1000
        lblW2.Text = Format(iH0.dW2, "0.0")
        chkW2.CheckState = iH0.nchkW2
        nudW2_1.Value = iH0.dW2_Tairyoku
        lblW3.Text = Format(iH0.dW3, "0.0")
        chkW3.CheckState = iH0.nchkW3
        nudW3_1.Value = iH0.dW3_Tawami
        lblW4.Text = Format(iH0.dW4, "0.0")
        chkW4.CheckState = iH0.nchkW4
        nudW4_1.Value = iH0.dW4_LQL
        nudW4_2.Value = iH0.dW4_RQL
        lblW5.Text = Format(iH0.dW5, "0.0")
        chkW5.CheckState = iH0.nchkW5
        chkLNotSosei.CheckState = iH0.nchkLNotSosei
        chkRNotSosei.CheckState = iH0.nchkRNotSosei
        chkSoutai.CheckState = iH0.nchkSoutai

        '/* 荷重計算中ボタンはEnableにしない */
        Select Case mKAP.fLoadKAP
            ' An fLoadKAP of 0 enables adding rings. Values 1 and 2 disable both buttons, and any
            ' other value leaves the designer settings. The delete button is never enabled here.
            Case 0
                '/* 通常時 */
                btnAddRing.Enabled = True
                btnDelRing.Enabled = False '/* 削除ボタンは押せないままに */
            Case 1
                btnAddRing.Enabled = False
                btnDelRing.Enabled = False
            Case 2
                btnAddRing.Enabled = False
                btnDelRing.Enabled = False '/* 削除ボタンは押せないままに */
        End Select

    End Sub

    Private Sub cmbSeries_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Get_Hari and Do_Kentou run before the comparison, so Comp_H sees their results.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Get_Hari()
        Do_Kentou()
        If Not tfEdit Then
            ' The comparison runs only if the document was not already edited. A return of 1
            ' counts as changed; any other value leaves tfEdit False.
            If Comp_H(mHari(nowHari), iH) = 1 Then
                tfEdit = True
            End If
        End If
        ' mDoc.fEdit is only ever set to True here, never cleared.
        If tfEdit Then
            mDoc.fEdit = True
        End If
        ' iH is stored whether or not a change was detected.
        mHari(nowHari) = iH
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
