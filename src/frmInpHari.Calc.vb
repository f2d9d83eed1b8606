' Runs the check sequence for the current iH record and keeps the form's combo boxes, picture and
' enable states in step with what the user picks. Calc_Hari, Do_Kentou and Do_Kentou2 follow one
' pattern. Each sets iH.sAllHantei to "OK", then calls Check_LHK_P, then Check_Ring for each ring
' from 1 to iH.nRing, then Check_PP. The verdict drops to "NG" when any ring's sHantei is not
' "OK", and the results are then shown. The combo handlers cascade: cmbSyubetu rebuilds
' cmbSetugou, which rebuilds cmbLTan and cmbRTan, and each resets its selection to 0. Set_Syubetu
' decodes the three positions into iH.inH.nSetugou (0 to 19), which drives the picture, the end
' input modes and the chkW4/chkW5 states.
Partial Public Class frmInpHari
    Inherits System.Windows.Forms.Form

    '梁への追加 20110118

#Region " 計算処理系 "
    ''' <summary>
    ''' Reads the form into iH through Get_Hari and reruns the whole check sequence. It only does so
    ''' when iH.nRing is above zero.
    ''' </summary>
    Private Sub Calc_Hari()
        Dim i As Int16

        Call Get_Hari()
        'すべての結果
        iH.sAllHantei = "-"
        ' With no rings, sAllHantei stays "-" and neither the checks nor the result grid run. This
        ' is how Calc_Hari differs from Do_Kentou2, which has no such gate.
        If (iH.nRing > 0) Then

            'すべての結果
            iH.sAllHantei = "OK"
            'LHK結果
            Call Check_LHK_P()

            'Ring計算と結果出力
            For i = 1 To iH.nRing
                ' Rings are indexed from 1 to nRing, so mRing(0) is never checked by these loops.
                Call Check_Ring(i)
            Next i

            ' Check_PP runs only after every ring has been checked, and before the overall verdict
            ' is taken from the rings.
            Call Check_PP()

            'すべての結果
            For i = 1 To iH.nRing
                ' The verdict starts as "OK". The first ring whose sHantei is anything other than
                ' exactly "OK" flips it to "NG" and stops the scan. For example, rings judged
                ' "OK", "NG", "OK" give "NG" after looking at ring 2.
                If (iH.mRing(i).sHantei <> "OK") Then
                    iH.sAllHantei = "NG"
                    Exit For
                End If
            Next i

            ' The result grid is refreshed only after the overall verdict is final, so it shows
            ' the same state that sAllHantei holds.
            Call Show_dgvRing_Kekka()
        End If
    End Sub
    ''' <summary>
    ''' Show_dgvRing_All runs whatever Do_Kentou returns, so the full ring grid is redrawn even when
    ''' Get_Ring reports failure.
    ''' </summary>
    Private Sub btnConsider_Click(sender As Object, e As EventArgs) Handles btnConsider.Click
        Call Do_Kentou()
        Call Show_dgvRing_All()
    End Sub
    ''' <summary>
    ''' Gates on Get_Ring(-1) returning 0 rather than on nRing, as Calc_Hari does. It returns -1
    ''' when Get_Ring fails. The success path has no Return, so the function yields the Int16
    ''' default of 0.
    ''' </summary>
    Private Function Do_Kentou() As Int16
        Dim i As Int16
        Call Get_Hari()

        'すべての結果
        iH.sAllHantei = "-"
        'Ring結果
        If (Get_Ring(-1) = 0) Then
            ' When fSetMuhokyou is True, the freshly read iH is stored into mHari(nowHari) before
            ' Calc_Muhokyou2 is called with nowHari as both arguments. Keeping the store first
            ' means the array slot already holds the values Get_Hari just read.
            If (mMuhokyou.fSetMuhokyou = True) Then
                mHari(nowHari) = iH
                Call Calc_Muhokyou2(nowHari, nowHari)
            End If
            'すべての結果
            iH.sAllHantei = "OK"
            'LHK結果
            Call Check_LHK_P()

            'Ring計算と結果出力
            For i = 1 To iH.nRing
                Call Check_Ring(i)
            Next i

            Call Check_PP()

            'すべての結果
            For i = 1 To iH.nRing
                If (iH.mRing(i).sHantei <> "OK") Then
                    iH.sAllHantei = "NG"
                    Exit For
                End If
            Next i

            Call Show_dgvRing_Kekka()

            ' Calc_Zone runs on the success path and again on the failure path, so the zone result
            ' is recalculated whether or not Get_Ring succeeded.
            Call Calc_Zone()
        Else
            Call Calc_Zone()
            ' Callers can tell a Get_Ring failure by this -1; the success path falls through with
            ' 0.
            Return (-1)
        End If
    End Function
    ''' <summary>
    ''' Repeats the check sequence without calling Get_Hari or Get_Ring, so it works on whatever iH
    ''' already holds. The caller must have filled iH and its rings first. The "-" set first is
    ''' overwritten at once by "OK". When nRing is 0 the loops do nothing and the verdict stays
    ''' "OK". There is no Return, so the result is 0.
    ''' </summary>
    Private Function Do_Kentou2() As Int16
        Dim i As Int16

        'すべての結果
        iH.sAllHantei = "-"
        'Ring結果
        'すべての結果
        iH.sAllHantei = "OK"
        'LHK結果
        Call Check_LHK_P()

        'Ring計算と結果出力
        For i = 1 To iH.nRing
            ' Same per-ring pass as in Calc_Hari, indexed 1 to nRing.
            Call Check_Ring(i)
        Next i

        Call Check_PP()

        'すべての結果
        For i = 1 To iH.nRing
            ' Same first-failure rule: any ring not exactly "OK" makes the overall verdict "NG".
            If (iH.mRing(i).sHantei <> "OK") Then
                iH.sAllHantei = "NG"
                Exit For
            End If
        Next i

        Call Show_dgvRing_Kekka()

        ' As in Do_Kentou, Calc_Zone is refreshed last, after the ring grid has been shown.
        Call Calc_Zone()
    End Function

#End Region
#Region " メソッド等 "
    ''' <summary>
    ''' Double-clicking the size label opens the section dialog in mode 0. This pairs it with
    ''' lblMHHariSize, which that mode updates on OK.
    ''' </summary>
    Private Sub lblMHHariSize_DoubleClick(sender As Object, e As EventArgs) Handles lblMHHariSize.DoubleClick
        Call Sub_Show_dlgSizeH(0)
    End Sub
    Private Sub lblMHHariSize_TextChanged(sender As Object, e As EventArgs) Handles lblMHHariSize.TextChanged

    End Sub
    Private Sub nudW_ValueChanged(sender As Object, e As EventArgs) Handles nudW.ValueChanged

    End Sub
#End Region

#Region " TextBox系 "

    ''' <summary>
    ''' Typed commas and vertical bars are swallowed before they reach txtFL. '|' is the separator
    ''' this class uses when it joins a size and a fillet string for display.
    ''' </summary>
    Private Sub txtFL_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFL.KeyPress
        If (e.KeyChar = ",") Or (e.KeyChar = "|") Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtFL_TextChanged(sender As Object, e As EventArgs) Handles txtFL.TextChanged

    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub

#End Region
    Private Sub cmbSijijoken_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub
#Region " ソースサブルーチン "
    ''' <summary>
    ''' n selects one of three modes, 0, 1 or 2. The mode sets the dialog title and dlg.nIti, and on
    ''' OK it chooses which label to rebuild. Any other n leaves the title and nIti at the dialog's
    ''' defaults and updates no label, though Calc_Hari still runs on OK.
    ''' </summary>
    Private Sub Sub_Show_dlgSizeH(ByVal n As Int16)
        Dim dlg As New dlgSizeH       '2009/04/21 

        Select Case n
            Case 0
                dlg.Text = "中央断面の設定"
                dlg.nIti = 0
            Case 1
                dlg.Text = "左端断面の設定"
                dlg.nIti = 1
            Case 2
                dlg.Text = "右端断面の設定"
                dlg.nIti = 2
        End Select


        ' The dialog is shown with this form as owner. Only an OK result touches the labels and
        ' recalculates; any other result just closes it.
        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

            'H断面リスト
            Select Case n
                Case 0
                    ' The label is built from iH.inH after the dialog closes, joined with "|". A
                    ' size "A" and fillet "B" would display as "A|B".
                    lblMHHariSize.Text = iH.inH.sMHariSize + "|" + iH.inH.sMFillet
                Case 1
                    lblLHHariSize.Text = iH.inH.sLHariSize + "|" + iH.inH.sLFillet
                Case 2
                    lblRHHariSize.Text = iH.inH.sRHariSize + "|" + iH.inH.sRFillet
            End Select

            ' Recalculates straight away so the checks reflect the new section. Calc_Hari rereads
            ' the form through Get_Hari first.
            Call Calc_Hari()
        Else

        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here on
        ' both the OK and the cancel paths.
        dlg.Dispose()

    End Sub

#End Region

#Region " 梁種類等設定用 "

#Region "コンボボックスの設定"
    ''' <summary>
    ''' Does nothing while fChange is 0, so the cascade below only runs when that flag allows it.
    ''' </summary>
    Private Sub cmbSyubetu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSyubetu.SelectedIndexChanged
        If (fChange = 0) Then Return

        'H鋼種類選択
        iH.inH.indexSyubetu = cmbSyubetu.SelectedIndex
        ' The new index is stored before the list is rebuilt. cmbSetugou_SelectedIndexChanged and
        ' Set_Syubetu read indexSyubetu rather than cmbSyubetu itself. If nothing is selected,
        ' SelectedIndex is -1, which matches no case in Set_cmbSetugou_Items, so the old list
        ' stays.
        Call Set_cmbSetugou_Items(iH.inH.indexSyubetu)
        ' After Items.Clear the selection is -1, so setting 0 counts as a change. This raises
        ' cmbSetugou_SelectedIndexChanged, which in turn rebuilds the end combos.
        cmbSetugou.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Fills cmbSetugou for kind n. Case 1 lists the same four pairs as case 0 in reverse order,
    ''' and case 2 has only two one-sided entries. The same SelectedIndex therefore means a
    ''' different pair per kind, and Set_Syubetu decodes it by kind. Any n outside 0 to 2 leaves the
    ''' list untouched.
    ''' </summary>
    Private Sub Set_cmbSetugou_Items(ByVal n As Int16)
        Dim i As Int16
        Select Case n
            Case 0
                With cmbSetugou
                    .Items.Clear()
                    .Items.Add("剛-剛")
                    .Items.Add("剛-ピン")
                    .Items.Add("ピン-剛")
                    .Items.Add("ピン-ピン")
                End With
            Case 1
                With cmbSetugou
                    .Items.Clear()
                    .Items.Add("ピン-ピン")
                    .Items.Add("ピン-剛")
                    .Items.Add("剛-ピン")
                    .Items.Add("剛-剛")
                End With
            Case 2
                With cmbSetugou
                    .Items.Clear()
                    .Items.Add("片持ち（左支持）")
                    .Items.Add("片持ち（右支持）")
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds both end combos for the stored kind and the chosen pair. It then refreshes the
    ''' load-related state through Set_KajuuState, and is skipped while fChange is 0.
    ''' </summary>
    Private Sub cmbSetugou_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSetugou.SelectedIndexChanged
        If (fChange = 0) Then Return

        Call Set_cmbTan_Items(iH.inH.indexSyubetu, cmbSetugou.SelectedIndex)
        ' Both ends go back to their first entry. Which member that is depends on the list order
        ' just chosen in Set_cmbTan_Items.
        cmbLTan.SelectedIndex = 0
        cmbRTan.SelectedIndex = 0

        Call Set_KajuuState()

    End Sub
    ''' <summary>
    ''' Fills cmbLTan and cmbRTan with "[柱]" and "[梁]" in an order that varies with kind and pair.
    ''' Set_Syubetu decodes these lists by position, so any change to an order here must be matched
    ''' by the nSetugou mapping there. Under kind 2 one side is disabled: case 0 disables the right
    ''' end and case 1 the left end.
    ''' </summary>
    Private Sub Set_cmbTan_Items(indexSyubetu As Int16, indexSetugou As Int16)
        Dim j, k, i As Int16
        Select Case indexSyubetu
            Case 0
                Select Case indexSetugou
                    Case 0
                        'Left 柱(0)，梁(1)
                        With cmbLTan
                            .Items.Clear()
                            .Items.Add("[柱]")
                            .Items.Add("[梁]")
                            .Enabled = True
                        End With

                        With cmbRTan
                            .Items.Clear()
                            .Items.Add("[柱]")
                            .Items.Add("[梁]")
                            .Enabled = True
                        End With
                    Case 1
                        'Left 柱(0)，梁(1)
                        With cmbLTan
                            .Items.Clear()
                            .Items.Add("[柱]")
                            .Items.Add("[梁]")
                            .Enabled = True
                        End With

                        ' Here the right list starts with "[梁]". Under kind 0 and pair 1, right
                        ' index 0 therefore decodes to nSetugou 4, which Set_Syubetu shows as
                        ' ("GC", "PB").
                        With cmbRTan
                            .Items.Clear()
                            .Items.Add("[梁]")
                            .Items.Add("[柱]")
                            .Enabled = True

                        End With
                    Case 2
                        With cmbLTan
                            .Items.Clear()
                            .Items.Add("[梁]")
                            .Items.Add("[柱]")
                            .Enabled = True
                        End With

                        With cmbRTan
                            .Items.Clear()
                            .Items.Add("[柱]")
                            .Items.Add("[梁]")
                            .Enabled = True
                        End With
                    Case 3
                        With cmbLTan
                            .Items.Clear()
                            .Items.Add("[梁]")
                            .Items.Add("[柱]")
                            .Enabled = True
                        End With

                        With cmbRTan
                            .Items.Clear()
                            .Items.Add("[梁]")
                            .Items.Add("[柱]")
                            .Enabled = True
                        End With
                End Select
            Case 1
                Select Case indexSetugou
                    ' Kind 1 lists the pairs in reverse, so these orders correspond to kind 0's
                    ' pair 3 lists, and both decode to nSetugou 12 to 15.
                    Case 0
                        'Left 梁(1)，柱(0)
                        With cmbLTan
                            .Items.Clear()
                            .Items.Add("[梁]")
                            .Items.Add("[柱]")
                            .Enabled = True
                        End With
                        'Right 梁(1)，柱(0)
                        With cmbRTan
                            .Items.Clear()
                            .Items.Add("[梁]")
                            .Items.Add("[柱]")
                            .Enabled = True
                        End With
                    Case 1
                        'Left 梁(1)，柱(0)
                        With cmbLTan
                            .Items.Clear()
                            .Items.Add("[梁]")
                            .Items.Add("[柱]")
                            .Enabled = True
                        End With
                        'Right 柱(0)，梁(1)
                        With cmbRTan
                            .Items.Clear()
                            .Items.Add("[柱]")
                            .Items.Add("[梁]")
                            .Enabled = True
                        End With
                    Case 2

                        'Left 柱(0)，梁(1)
                        With cmbLTan
                            .Items.Clear()
                            .Items.Add("[柱]")
                            .Items.Add("[梁]")
                            .Enabled = True
                        End With

                        'Right 梁(1)，柱(0)
                        'Right 0. Pin2, Gus1（初期値）
                        With cmbRTan
                            .Items.Clear()
                            .Items.Add("[梁]")
                            .Items.Add("[柱]")
                        End With

                    Case 3
                        'Left 柱(0)，梁(1)
                        With cmbLTan
                            .Items.Clear()
                            .Items.Add("[柱]")
                            .Items.Add("[梁]")
                            .Enabled = True
                        End With
                        'Right 0. Pin2, Gus1（初期値）
                        With cmbRTan
                            .Items.Clear()
                            .Items.Add("[柱]")
                            .Items.Add("[梁]")
                            .Enabled = True
                        End With
                End Select
            Case 2
                Select Case indexSetugou

                    ' Kind 2 with the left-supported entry: the right end is disabled. Set_Syubetu
                    ' reads only cmbLTan for this case.
                    Case 0
                        'Left 柱(0)，梁(1)
                        With cmbLTan
                            .Items.Clear()
                            .Items.Add("[柱]")
                            .Items.Add("[梁]")
                            .Enabled = True
                        End With
                        'Right 梁(1)，柱(0)
                        With cmbRTan
                            .Items.Clear()
                            .Items.Add("[柱]")
                            .Items.Add("[梁]")
                            .Enabled = False
                        End With
                    ' Right-supported entry: the left end is disabled. Set_Syubetu reads only
                    ' cmbRTan for this case.
                    Case 1
                        'Left 柱(0)，梁(1)
                        With cmbLTan
                            .Items.Clear()
                            .Items.Add("[柱]")
                            .Items.Add("[梁]")
                            .Enabled = False
                        End With
                        'Right 梁(1)，柱(0)
                        With cmbRTan
                            .Items.Clear()
                            .Items.Add("[柱]")
                            .Items.Add("[梁]")
                            .Enabled = True
                        End With
                End Select
        End Select
    End Sub

#End Region
    'コンボボックスから入力データへ
    Private Sub Set_Syubetu()
        Dim i As Int16
        Dim i1 As Integer, i2 As Integer, i3 As Integer, i4 As Int16, i5 As Int16, i6 As Int16
        Dim i7, i8, i9 As Int16, i10 As Int16, i11 As Int16, i12 As Int16, i13 As Int16

        Dim ii, j As Int16

        ' Decodes kind, pair and the two end positions into iH.inH.nSetugou, from 0 to 19. It then
        ' applies the picture and the input modes for that value. For example, kind 0, pair 0,
        ' left 1, right 0 gives 2, which shows img_GB_GC. If any index matches no case, nSetugou
        ' keeps its previous value and everything below follows that older value.
        i = iH.inH.indexSyubetu
        Select Case i
            Case 0
                'cmbSetugou
                'cmbLTan
                'cmbRTan
                Select Case cmbSetugou.SelectedIndex
                    ' Kind 0, first pair: the left index picks the first pair of codes and the
                    ' right index the second, giving 0 to 3.
                    Case 0
                        '柱・柱/柱・梁/梁・柱/梁・梁
                        Select Case cmbLTan.SelectedIndex
                            Case 0
                                'Left 柱(0)，梁(1)
                                'Right 柱(0)，梁(1)
                                Select Case cmbRTan.SelectedIndex
                                    Case 0
                                        iH.inH.nSetugou = 0
                                    Case 1
                                        iH.inH.nSetugou = 1
                                End Select
                            Case 1
                                'Left 柱(0)，梁(1)
                                'Right 柱(0)，梁(1)
                                Select Case cmbRTan.SelectedIndex
                                    Case 0
                                        iH.inH.nSetugou = 2
                                    Case 1
                                        iH.inH.nSetugou = 3
                                End Select
                        End Select
                    Case 1
                        '柱・梁/梁・柱
                        Select Case cmbLTan.SelectedIndex
                            Case 0
                                'Left 柱(0)，梁(1)
                                'Right 梁(1)，柱(0)
                                'Right 0. Pin2, Gus1（初期値）
                                Select Case cmbRTan.SelectedIndex
                                    Case 0
                                        iH.inH.nSetugou = 4
                                    Case 1
                                        iH.inH.nSetugou = 5
                                End Select
                            Case 1
                                'Left 梁(1)，柱(0)
                                'Right 梁(1)，柱(0)
                                'Right 0. Pin2, Gus1（初期値）
                                Select Case cmbRTan.SelectedIndex
                                    Case 0
                                        iH.inH.nSetugou = 6
                                    Case 1
                                        iH.inH.nSetugou = 7
                                End Select
                        End Select
                    ' In this group the right index steps by 2 and the left by 1. Left 0 with
                    ' right 1 gives 10, and left 1 with right 0 gives 9. This matches the codes
                    ' below, where the first code follows the left end: 9 is ("PC", "GC") and 10
                    ' is ("PB", "GB").
                    Case 2
                        '柱・梁/梁・柱
                        Select Case cmbLTan.SelectedIndex
                            Case 0
                                'Left 柱(0)，梁(1)
                                'Right 梁(1)，柱(0)
                                Select Case cmbRTan.SelectedIndex
                                    Case 0
                                        iH.inH.nSetugou = 8
                                    Case 1
                                        iH.inH.nSetugou = 10
                                End Select
                            Case 1
                                'Left 梁(1)，柱(0)
                                'Right 柱(0)，梁(1)
                                Select Case cmbRTan.SelectedIndex
                                    Case 0
                                        iH.inH.nSetugou = 9
                                    Case 1
                                        iH.inH.nSetugou = 11
                                End Select
                        End Select
                    Case 3
                        '・/・・柱/柱・梁/梁
                        Select Case cmbLTan.SelectedIndex
                            Case 0
                                'Left 柱(0)，梁(1)
                                'Right 柱(0)，梁(1)
                                Select Case cmbRTan.SelectedIndex
                                    Case 0
                                        iH.inH.nSetugou = 12
                                    Case 1
                                        iH.inH.nSetugou = 13
                                End Select
                            Case 1
                                'Left 柱(0)，梁(1)
                                'Right 柱(0)，梁(1)
                                Select Case cmbRTan.SelectedIndex
                                    Case 0
                                        iH.inH.nSetugou = 14
                                    Case 1
                                        iH.inH.nSetugou = 15
                                End Select
                        End Select
                End Select

            ' Kind 1 mirrors kind 0 with the pair list reversed. Index 0 here reaches 12 to 15
            ' exactly as index 3 does under kind 0, and index 3 here reaches 0 to 3.
            Case 1
                Select Case cmbSetugou.SelectedIndex
                    Case 0
                        '・ピ/ピ・・柱/柱・梁/梁
                        Select Case cmbLTan.SelectedIndex
                            Case 0
                                'Left 柱(0)，梁(1)
                                'Right 柱(0)，梁(1)
                                Select Case cmbRTan.SelectedIndex
                                    Case 0
                                        iH.inH.nSetugou = 12
                                    Case 1
                                        iH.inH.nSetugou = 13
                                End Select
                            Case 1
                                'Left 柱(0)，梁(1)
                                'Right 柱(0)，梁(1)
                                Select Case cmbRTan.SelectedIndex
                                    Case 0
                                        iH.inH.nSetugou = 14
                                    Case 1
                                        iH.inH.nSetugou = 15
                                End Select
                        End Select
                    Case 1
                        'ピ・梁/梁・柱
                        i1 = cmbLTan.SelectedIndex
                        ' An If chain is used instead of Select, with the same result. Any left
                        ' index other than 0 or 1, such as -1, leaves nSetugou unchanged.
                        If (i1 = 0) Then
                            'Left 柱(0)，梁(1)
                            'Right 梁(1)，柱(0)
                            'Right 0. Pin2, Gus1（初期値）
                            Select Case cmbRTan.SelectedIndex
                                Case 0
                                    iH.inH.nSetugou = 8
                                Case 1
                                    iH.inH.nSetugou = 10
                            End Select
                        ElseIf (i1 = 1) Then
                            Select Case cmbRTan.SelectedIndex
                                Case 0
                                    iH.inH.nSetugou = 9
                                Case 1
                                    iH.inH.nSetugou = 11
                            End Select
                        End If
                    Case 2
                        'ピ・梁/梁・柱
                        Select Case cmbLTan.SelectedIndex
                            Case 0
                                'Left 柱(0)，梁(1)
                                'Right 梁(1)，柱(0)
                                'Right 0. Pin2, Gus1（初期値）
                                i2 = cmbRTan.SelectedIndex
                                ' Same mapping as kind 0 pair 1, reached through pair index 2
                                ' because the list order is reversed: right 0 gives 4 and right 1
                                ' gives 5.
                                If (i2 = 0) Then iH.inH.nSetugou = 4
                                If (i2 = 1) Then iH.inH.nSetugou = 5
                            Case 1
                                'Left 梁(1)，柱(0)
                                'Right 梁(1)，柱(0)
                                'Right 0. Pin2, Gus1（初期値）
                                i3 = cmbRTan.SelectedIndex
                                If (i3 = 0) Then iH.inH.nSetugou = 6
                                If (i3 = 1) Then iH.inH.nSetugou = 7
                        End Select
                    Case 3
                        'ピ・・/・梁・柱
                        'ピ・ピ
                        Select Case cmbLTan.SelectedIndex
                            Case 0
                                'Left 柱(0)，梁(1)
                                'Right 柱(0)，梁(1)
                                Select Case cmbRTan.SelectedIndex
                                    Case 0
                                        iH.inH.nSetugou = 0
                                    Case 1
                                        iH.inH.nSetugou = 1
                                End Select
                            Case 1
                                'Left 柱(0)，梁(1)
                                'Right 柱(0)，梁(1)
                                Select Case cmbRTan.SelectedIndex
                                    Case 0
                                        iH.inH.nSetugou = 2
                                    Case 1
                                        iH.inH.nSetugou = 3
                                End Select
                        End Select
                End Select
            ' One-sided kind: pair 0 reads only the left end and gives 16 or 17, and pair 1 reads
            ' only the right end and gives 18 or 19. In each case the combo read is the one
            ' Set_cmbTan_Items left enabled.
            Case 2
                '片持ち（左支持）
                Select Case cmbSetugou.SelectedIndex
                    Case 0
                        Select Case cmbLTan.SelectedIndex
                            Case 0
                                iH.inH.nSetugou = 16
                            Case 1
                                iH.inH.nSetugou = 17
                        End Select
                    Case 1
                        Select Case cmbRTan.SelectedIndex
                            Case 0
                                iH.inH.nSetugou = 18
                            Case 1
                                iH.inH.nSetugou = 19
                        End Select
                End Select
        End Select

        'Picture
        'PictureBoxに画像を表示します。
        i = iH.inH.nSetugou
        ' Each nSetugou copies the Image of the matching img_ control into picHariSyubetu. It also
        ' passes Set_InpOnOff the left and right end codes in that order. "F" appears only for 16
        ' to 19, on the side opposite the support.
        Select Case i
            Case 0
                picHariSyubetu.Image = img_GC_GC.Image
                Call Set_InpOnOff("GC", "GC")
            Case 1
                picHariSyubetu.Image = img_GC_GB.Image
                Call Set_InpOnOff("GC", "GB")
            Case 2
                picHariSyubetu.Image = img_GB_GC.Image
                Call Set_InpOnOff("GB", "GC")
            Case 3
                picHariSyubetu.Image = img_GB_GB.Image
                Call Set_InpOnOff("GB", "GB")
            Case 4
                picHariSyubetu.Image = img_GC_PB.Image
                Call Set_InpOnOff("GC", "PB")
            Case 5
                picHariSyubetu.Image = img_GC_PC.Image
                Call Set_InpOnOff("GC", "PC")
            Case 6
                picHariSyubetu.Image = img_GB_PB.Image
                Call Set_InpOnOff("GB", "PB")
            Case 7
                picHariSyubetu.Image = img_GB_PC.Image
                Call Set_InpOnOff("GB", "PC")
            Case 8
                picHariSyubetu.Image = img_PB_GC.Image
                Call Set_InpOnOff("PB", "GC")
            Case 9
                picHariSyubetu.Image = img_PC_GC.Image
                Call Set_InpOnOff("PC", "GC")
            Case 10
                picHariSyubetu.Image = img_PB_GB.Image
                Call Set_InpOnOff("PB", "GB")
            Case 11
                picHariSyubetu.Image = img_PC_GB.Image
                Call Set_InpOnOff("PC", "GB")
            Case 12
                picHariSyubetu.Image = img_PB_PB.Image
                Call Set_InpOnOff("PB", "PB")
            Case 13
                picHariSyubetu.Image = img_PB_PC.Image
                Call Set_InpOnOff("PB", "PC")
            Case 14
                picHariSyubetu.Image = img_PC_PB.Image
                Call Set_InpOnOff("PC", "PB")
            Case 15
                picHariSyubetu.Image = img_PC_PC.Image
                Call Set_InpOnOff("PC", "PC")
            Case 16
                picHariSyubetu.Image = img_GC_F.Image
                Call Set_InpOnOff("GC", "F")
            Case 17
                picHariSyubetu.Image = img_GB_F.Image
                Call Set_InpOnOff("GB", "F")
            Case 18
                picHariSyubetu.Image = img_F_GC.Image
                Call Set_InpOnOff("F", "GC")
            Case 19
                picHariSyubetu.Image = img_F_GB.Image
                Call Set_InpOnOff("F", "GB")
        End Select

        'W中間・W両端
        '梁選択
        '中間・W両端
        Select Case iH.inH.indexSyubetu
            ' Sets which of chkW4 and chkW5 may be used for the kind and nSetugou. Wherever a box
            ' is disabled it is unchecked first, so a disabled box is never left checked. Enabling
            ' a box leaves its current check state as it was.
            Case 1
                '中間　あり
                'W両端　なし
                chkW4.Enabled = True
                ' Under kind 1, chkW5 is always cleared and disabled, whatever nSetugou is, while
                ' chkW4 stays available.
                chkW5.CheckState = CheckState.Unchecked
                chkW5.Enabled = False
            Case 0
                '中間・W両端があり
                'nSetugou
                Select Case iH.inH.nSetugou
                    Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                        '+
                        '+-
                        '+==-
                        chkW4.Enabled = True
                        chkW5.Enabled = True
                    ' Under kind 0, codes 12 to 15 keep chkW4 but lose chkW5. Any code outside 0
                    ' to 15 loses both.
                    Case 12, 13, 14, 15
                        '-
                        chkW4.Enabled = True
                        chkW5.CheckState = CheckState.Unchecked
                        chkW5.Enabled = False
                    Case Else
                        chkW4.CheckState = CheckState.Unchecked
                        chkW4.Enabled = False
                        chkW5.CheckState = CheckState.Unchecked
                        chkW5.Enabled = False
                End Select
            Case 2
                'nSetugou
                Select Case iH.inH.nSetugou
                    Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                        '| + -
                        '| + =-
                        '| + -=
                        chkW4.Enabled = True
                        chkW5.Enabled = True
                    Case Else
                        chkW4.CheckState = CheckState.Unchecked
                        chkW4.Enabled = False
                        chkW5.CheckState = CheckState.Unchecked
                        chkW5.Enabled = False
                End Select
        End Select

    End Sub
#End Region

#Region " 継手記入欄設定"

    ''' <summary>
    ''' Sets the left-end controls to match sOnOff. "OFF" disables every left control, and "ON"
    ''' enables chkLTan and the length controls. Any other string changes nothing, since neither
    ''' case matches.
    ''' </summary>
    Private Sub Set_LHari(ByVal sOnOff As String, sHARI As String)

        Select Case sOnOff
            Case "OFF"
                'チェックLH梁
                chkLTan.Enabled = False
                'LH梁選択
                'LH梁エラー前
                'LH梁エラー後
                '余り長さ
                btnLEqu.Enabled = False
                btnLEquR.Enabled = False
                btnLSel.Enabled = False
                'LH断面リスト
                lblLHHariSize.Enabled = False
                lblLHHariSize.BackColor = System.Drawing.SystemColors.ButtonFace
                'LH接合部
                lblLHF1.Enabled = False
                lblLHF2.Enabled = False
                lblLHF3.Enabled = False
                'LHF下フランジ・ウエブ
                cmbLFf.Enabled = False
                cmbLFf.BackColor = System.Drawing.SystemColors.ButtonFace
                cmbLFw.Enabled = False
                cmbLFw.BackColor = System.Drawing.SystemColors.ButtonFace

                'LH部材長
                lblL1.Enabled = False
                lblL3.Enabled = False
                lblL5.Enabled = False
                lblL7.Enabled = False
                btnL3.Enabled = False
                btnL5.Enabled = False
                btnL7.Enabled = False
                nudL1.Enabled = False
                nudL3.Enabled = False
                nudL5.Enabled = False
                nudL7.Enabled = False

                ' On the "OFF" path both branches disable chkLNotSosei, so the kind makes no
                ' difference here. On the "ON" path only kind 0 enables it.
                Select Case cmbSyubetu.SelectedIndex
                    Case 0
                        'LH梁固定度(ON)
                        chkLNotSosei.Enabled = False
                    Case 1, 2
                        'LH梁固定度(OFF)
                        chkLNotSosei.Enabled = False
                End Select
            Case "ON"
                'チェックLH梁
                chkLTan.Enabled = True
                '呼び出し関連
                Call Set_ChkLHasi(chkLTan.CheckState)
                'LH部材長
                lblL1.Enabled = True
                lblL3.Enabled = True
                lblL5.Enabled = True
                lblL7.Enabled = True
                btnL3.Enabled = True
                btnL5.Enabled = True
                btnL7.Enabled = True
                nudL1.Enabled = True
                nudL3.Enabled = True
                nudL5.Enabled = True
                nudL7.Enabled = True
                Select Case cmbSyubetu.SelectedIndex
                    Case 0
                        'LH梁固定度(ON)
                        chkLNotSosei.Enabled = True
                    Case 1, 2
                        'LH梁固定度(OFF)
                        chkLNotSosei.Enabled = False
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Converts the check state to Int16: Unchecked is 0, Checked is 1 and Indeterminate is 2. Only
    ''' 1 enables the left selection, size and joint controls and paints their backgrounds white.
    ''' Every other value disables them with ButtonFace.
    ''' </summary>
    Private Sub Set_ChkLHasi(ByVal n As Int16)
        Dim d As Drawing.Color

        Select Case n
            Case 1
                'LH梁選択
                btnLEqu.Enabled = True
                btnLEquR.Enabled = True
                btnLSel.Enabled = True
                'LH断面リスト
                lblLHHariSize.Enabled = True
                lblLHHariSize.BackColor = Color.White
                'LH接合部
                lblLHF1.Enabled = True
                lblLHF2.Enabled = True
                lblLHF3.Enabled = True
                'LHF下フランジ・ウエブ
                cmbLFf.Enabled = True
                cmbLFf.BackColor = Color.White
                cmbLFw.Enabled = True
                cmbLFw.BackColor = Color.White
            Case Else
                'LH梁選択
                btnLEqu.Enabled = False
                btnLEquR.Enabled = False
                btnLSel.Enabled = False
                'LH断面リスト
                lblLHHariSize.Enabled = False
                lblLHHariSize.BackColor = System.Drawing.SystemColors.ButtonFace
                'LH接合部
                lblLHF1.Enabled = False
                lblLHF2.Enabled = False
                lblLHF3.Enabled = False
                'LHF下フランジ・ウエブ
                cmbLFf.Enabled = False
                cmbLFf.BackColor = System.Drawing.SystemColors.ButtonFace
                cmbLFw.Enabled = False
                cmbLFw.BackColor = System.Drawing.SystemColors.ButtonFace

        End Select
    End Sub
    ''' <summary>
    ''' Right-end counterpart of Set_ChkLHasi for the R controls. Only a value of 1 (Checked)
    ''' enables them, and any other value disables them and sets ButtonFace backgrounds.
    ''' </summary>
    Private Sub Set_ChkRHasi(ByVal n As Int16)
        Dim d As Drawing.Color

        Select Case n
            Case 1
                'RH梁選択
                btnREqu.Enabled = True
                btnREquL.Enabled = True
                btnRSel.Enabled = True
                'RH断面リスト
                lblRHHariSize.Enabled = True
                lblRHHariSize.BackColor = Color.White
                'RH接合部
                lblRHF1.Enabled = True
                lblRHF2.Enabled = True
                lblRHF3.Enabled = True
                'RHF下フランジ・ウエブ
                cmbRFf.Enabled = True
                cmbRFf.BackColor = Color.White
                cmbRFw.Enabled = True
                cmbRFw.BackColor = Color.White
            Case Else
                'RH梁選択
                btnREqu.Enabled = False
                btnREquL.Enabled = False
                btnRSel.Enabled = False
                'RH断面リスト
                lblRHHariSize.Enabled = False
                lblRHHariSize.BackColor = System.Drawing.SystemColors.ButtonFace
                'RH接合部
                lblRHF1.Enabled = False
                lblRHF2.Enabled = False
                lblRHF3.Enabled = False
                'RHF下フランジ・ウエブ
                cmbRFf.Enabled = False
                cmbRFf.BackColor = System.Drawing.SystemColors.ButtonFace
                cmbRFw.Enabled = False
                cmbRFw.BackColor = System.Drawing.SystemColors.ButtonFace
        End Select
    End Sub

#End Region

End Class
