' Lets the user pick which report sections and print options to produce, keeping the choice in the
' shared mPrintList record. Load copies mPrintList into the check boxes. The OK and Preview
' buttons both call Set_PrintList, which writes the boxes back into mPrintList and then checks the
' selection against frmMain's data. A refused choice shows its message and leaves the dialog open.
' An accepted one closes it with OK for printing or Yes for preview, so the caller can tell the
' two apart.
Imports EGRing2.mdlEGRing

Public Class dlgPrintList

#Region "オブジェクトのイベント処理"
    '「Cancel」ボタンのクリックイベント処理
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    '「OK」ボタンのクリックイベント処理
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Dim sMsg As String = ""

        Select Case Set_PrintList(sMsg)

            Case -4, -3, -2, -1
                ' The OK/Cancel answer is ignored; either way the dialog stays open for the user
                ' to correct the selection.
                MsgBox(sMsg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "印刷指定")
            Case Else       ' OK
                Me.DialogResult = DialogResult.OK
                Me.Close()
        End Select

    End Sub

    '印刷指定のリスト設定
    Private Function Set_PrintList(ByRef sMsg As String) As Short

        Dim sCNTS As Short = 0

        ' Returns 0 when the selection is accepted, or -1 to -4 with sMsg set.
        Set_PrintList = 0

        'チェックボックスから印刷リストの作成
        sCNTS = sCNTS + chkPHyousi.CheckState
        ' Section boxes are weighted so the sum shows a single-section choice: plain boxes add
        ' their CheckState (1 when checked), while the three special sections add 100, 200 or 400.
        ' For example, cover plus quantity table gives 101 and passes, but the quantity table
        ' alone gives exactly 100.
        sCNTS = sCNTS + chkPHousin.CheckState
        ' The section box only counts while enabled, which Load ties to mMuhokyou.fSetMuhokyou,
        ' but its state is still saved below.
        If chkPKubun.Enabled Then sCNTS = sCNTS + chkPKubun.CheckState
        sCNTS = sCNTS + chkPSuuryou.CheckState * 100
        sCNTS = sCNTS + chkPKentou.CheckState
        sCNTS = sCNTS + chkPNGList.CheckState
        sCNTS = sCNTS + chkPTeian.CheckState * 200
        sCNTS = sCNTS + chkPKeisan.CheckState * 400

        ' States are stored before validation, so a refused selection is still kept in mPrintList.
        mPrintList.n_chkHyousi = chkPHyousi.CheckState
        mPrintList.n_chkHousin = chkPHousin.CheckState
        mPrintList.n_chkKubun = chkPKubun.CheckState
        mPrintList.n_chkSuuryou = chkPSuuryou.CheckState
        mPrintList.n_chkKentou = chkPKentou.CheckState
        mPrintList.n_chkNGList = chkPNGList.CheckState
        mPrintList.n_chkTeian = chkPTeian.CheckState
        mPrintList.n_chkKeisan = chkPKeisan.CheckState

        mPrintList.n_chkDate = chkDate.CheckState
        mPrintList.n_chkPageNo = chkPageNo.CheckState
        mPrintList.n_chkVersion = chkVersion.CheckState
        mPrintList.n_chkPrintOK = chkPrintOK.CheckState

        ' A total of 0 means no section is checked, and the selection is refused.
        If sCNTS = 0 Then
            Set_PrintList = -1
            sMsg = "印刷対象は１つ以上にチェックを付けてください。"
            Exit Function
        End If

        '数量表のみは不可とする
        If sCNTS = 100 Then
            ' The quantity table alone is refused only when frmMain reports no rings; otherwise it
            ' is accepted with 0.
            If frmMain.Is_Ring() = 0 Then
                Set_PrintList = -2
                sMsg = "リングの個数が0なので数量表のみの印刷はできません。"
            End If
            Exit Function
        End If
        If sCNTS = 200 Then
            If frmMain.Get_PrintSyuuseiPage(1) = 0 Then               '「全ての判定が「OK」」で
                ' The proposal-only print is still allowed if the box at chkPrintOK is checked or
                ' Get_NoRingPage(1) is positive.
                If mPrintList.n_chkPrintOK = 0 And frmMain.Get_NoRingPage(1) <= 0 Then      'OK梁も出力のチェックしていない
                    Set_PrintList = -3
                    sMsg = "全ての判定が「OK」なので修正提案のみの印刷はできません。"
                End If
            End If
            Exit Function
        End If

        If sCNTS = 400 Then
            If frmMain.Is_Ring() = 0 Then
                Set_PrintList = -4
                sMsg = "リングの個数が0なので計算書のみの印刷はできません。"
            End If
            Exit Function
        End If

        Exit Function

    End Function
#End Region

    Private Sub dlgPrintList_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

    End Sub


    '「印刷指定」のロード処理
    Private Sub dlgPrintList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim cl As Control

        TopMost = True

        chkPHyousi.CheckState = mPrintList.n_chkHyousi
        chkPHousin.CheckState = mPrintList.n_chkHousin
        chkPKubun.CheckState = mPrintList.n_chkKubun
        chkPSuuryou.CheckState = mPrintList.n_chkSuuryou
        chkPKentou.CheckState = mPrintList.n_chkKentou
        chkPNGList.CheckState = mPrintList.n_chkNGList
        chkPTeian.CheckState = mPrintList.n_chkTeian
        chkPrintOK.CheckState = mPrintList.n_chkPrintOK
        ' chkPrintOK is usable only while the proposal section is checked;
        ' chkPTeian_CheckedChanged keeps this in step afterwards.
        If chkPTeian.CheckState = CheckState.Unchecked Then
            chkPrintOK.Enabled = False
        Else
            chkPrintOK.Enabled = True
        End If
        chkPKeisan.CheckState = mPrintList.n_chkKeisan

        chkDate.CheckState = mPrintList.n_chkDate
        chkPageNo.CheckState = mPrintList.n_chkPageNo
        chkVersion.CheckState = mPrintList.n_chkVersion
        chkPrintOK.CheckState = mPrintList.n_chkPrintOK

        If mMuhokyou.fSetMuhokyou = True Then
            chkPKubun.Enabled = True
        Else
            chkPKubun.Enabled = False
        End If

        ' Only the form's direct child controls get the Enter handler.
        For Each cl In Me.Controls
            AddHandler cl.KeyPress, AddressOf Ctl_KeyPress_PrintList
        Next

    End Sub

    Private Sub Preview_Button_Click(sender As Object, e As EventArgs) Handles Preview_Button.Click

        Dim sMsg As String = ""

        Select Case Set_PrintList(sMsg)

            Case -4, -3, -2, -1
                MsgBox(sMsg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "印刷指定")
            Case Else       ' OK
                Me.DialogResult = DialogResult.Yes
                Me.Close()
        End Select

    End Sub

    '印刷指定でＥｎｔｅｒキーが押された時の処理
    Private Sub Ctl_KeyPress_PrintList(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Enter is turned into Tab so it moves focus to the next control instead of triggering a
        ' button, and the original key is suppressed.
        If e.KeyChar = ControlChars.Cr Then
            SendKeys.SendWait("{Tab}")
            e.Handled = True
        End If

    End Sub

    Private Sub chkPTeian_CheckedChanged(sender As Object, e As EventArgs) Handles chkPTeian.CheckedChanged

        If chkPTeian.CheckState = CheckState.Checked Then
            chkPrintOK.Enabled = True
        Else
            chkPrintOK.Enabled = False
        End If

    End Sub

    Private Sub chkPNGList_CheckedChanged(sender As Object, e As EventArgs) Handles chkPNGList.CheckedChanged

    End Sub
End Class
