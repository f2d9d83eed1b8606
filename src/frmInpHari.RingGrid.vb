' Fills and maintains the dgvRing grid from the ring array iH.mRing. The array is used from index
' 1 to iH.nRing while grid rows start at 0, so grid row i-1 always shows ring i. Show_dgvRing_Inp
' writes input values and blanks the result cells, Show_dgvRing_Kekka rewrites only result columns
' 7 to 10, and Show_dgvRing_All writes every column, including the option columns. Adding a ring,
' deleting a ring or editing one through dlgOption changes iH.mRing first and then calls
' Show_dgvRing_All; add and option edits also rerun Do_Kentou2 or Do_Kentou before that redraw.
' Every display routine ends by setting btnDelRing and btnRingDetail from mKAP.fLoadKAP and the
' ring count.
Option Strict On

Partial Public Class frmInpHari
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Never sets dgvRing.RowCount, so the grid must already hold at least iH.nRing rows from
    ''' Show_dgvRing_All or Show_dgvRing_Inp before this runs; otherwise Rows(i - 1) goes past the
    ''' last row.
    ''' </summary>
    Private Sub Show_dgvRing_Kekka()
        'リング検討結果を表示（のみ）するサブルーチン
        Dim i As Integer
        Dim S_DSizeNSF As String

        For i = 1 To iH.nRing
            With iH.mRing(i)
                ' Both flags must be True. The last character of sDSizeNSF is then replaced by
                ' "Φ": a 4-character value keeps its first 3 characters and gets Φ appended.
                ' Because Remove starts at Length - 1, this branch needs sDSizeNSF to hold at
                ' least one character.
                If mMuhokyou.fSetMuhokyou = True And .fFusaiyou = True Then
                    '縦縞付柱脚の場合はカラム名からΦを抜く
                    S_DSizeNSF = .sDSizeNSF
                    S_DSizeNSF = S_DSizeNSF.Remove(S_DSizeNSF.Length - 1, 1)
                    S_DSizeNSF += "Φ"
                Else
                    S_DSizeNSF = .sDSizeNSF
                End If
                ' Column 7 shows the size text, column 8 the judgement and column 9 fSType. Column
                ' 10 keeps fFusaiyou in a column the user does not see.
                dgvRing.Rows(i - 1).Cells(7).Value = S_DSizeNSF
                dgvRing.Rows(i - 1).Cells(8).Value = .sHantei
                dgvRing.Rows(i - 1).Cells(9).Value = .fSType
                ' 非表示カラムに設定
                dgvRing.Rows(i - 1).Cells(10).Value = .fFusaiyou
                ' Only the exact string "OK" paints columns 7 to 9 light green (192,255,192). Any
                ' other judgement, including an empty string, paints them light red (255,192,192).
                Select Case .sHantei
                    Case "OK"
                        dgvRing.Rows(i - 1).Cells(7).Style.BackColor = Color.FromArgb(192, 255, 192)
                        dgvRing.Rows(i - 1).Cells(8).Style.BackColor = Color.FromArgb(192, 255, 192)
                        dgvRing.Rows(i - 1).Cells(9).Style.BackColor = Color.FromArgb(192, 255, 192)
                    Case Else
                        dgvRing.Rows(i - 1).Cells(7).Style.BackColor = Color.FromArgb(255, 192, 192)
                        dgvRing.Rows(i - 1).Cells(8).Style.BackColor = Color.FromArgb(255, 192, 192)
                        dgvRing.Rows(i - 1).Cells(9).Style.BackColor = Color.FromArgb(255, 192, 192)
                End Select
            End With
        Next i

        ' With fLoadKAP 0, btnRingDetail is on whenever rings exist, and btnDelRing is forced off
        ' only with zero rings; otherwise btnDelRing is left as dgvRing_CellClick set it. With 1
        ' or 2, delete is always off. Any other fLoadKAP value leaves both buttons unchanged.
        Select Case mKAP.fLoadKAP
            Case 0
                If iH.nRing = 0 Then
                    btnDelRing.Enabled = False
                    btnRingDetail.Enabled = False
                Else
                    btnRingDetail.Enabled = True
                End If
            Case 1, 2
                If iH.nRing = 0 Then
                    btnDelRing.Enabled = False
                    btnRingDetail.Enabled = False
                Else
                    btnDelRing.Enabled = False
                    btnRingDetail.Enabled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Sets RowCount to iH.nRing first, so rows are added or dropped to match the array. It then
    ''' writes every column in one pass and, in option mode, the stress columns in a second pass.
    ''' </summary>
    Public Sub Show_dgvRing_All()
        'リング検討結果を表示（のみ）するサブルーチン
        Dim i As Integer
        Dim S_DSizeNSF As String

        dgvRing.RowCount = iH.nRing
        For i = 1 To iH.nRing
            With iH.mRing(i)
                dgvRing.Rows(i - 1).Cells(0).Value = .sRingNo
                ' d is stored scaled by 1/1000, so 0.25 shows as "250". When Check_D_OK does not
                ' return 1, column 1 shows "適応外" instead. Column 15 receives d_KAP in the same
                ' scale in both cases, but option mode overwrites it further down.
                If Check_D_OK(.d) = 1 Then
                    '125～750の間の寸法
                    dgvRing.Rows(i - 1).Cells(1).Value = CStr(.d * 1000)
                    dgvRing.Rows(i - 1).Cells(15).Value = CStr(.d_KAP * 1000)     '印刷データ用
                Else
                    dgvRing.Rows(i - 1).Cells(1).Value = "適応外"
                    dgvRing.Rows(i - 1).Cells(15).Value = CStr(.d_KAP * 1000)     '印刷データ用
                End If
                ' These cells receive numbers, not text, scaled the same way as d.
                dgvRing.Rows(i - 1).Cells(2).Value = .pLh * 1000
                dgvRing.Rows(i - 1).Cells(3).Value = .Lh * 1000
                dgvRing.Rows(i - 1).Cells(4).Value = .E * 1000
                dgvRing.Rows(i - 1).Cells(5).Value = .F_w

                ' Only in option mode: the tooltip shows n_OpN and n_OpS joined by "|". The cell
                ' shows "*" when the option value for the active side differs from its default,
                ' and "..." when it matches. sSignNS "S" selects the S-side fields; any other
                ' value, including an empty string, uses the N side.
                If mKankyou.nOptionON = 1 Then
                    dgvRing.Rows(i - 1).Cells(6).ToolTipText = CType(.n_OpN, String) + "|" + CType(.n_OpS, String)
                    Select Case .sSignNS
                        Case "S"
                            If .F_DefS <> .F_OpS Then
                                dgvRing.Rows(i - 1).Cells(6).Value = "*"
                            Else
                                dgvRing.Rows(i - 1).Cells(6).Value = "..."
                            End If
                        Case Else
                            If .F_DefN <> .F_OpN Then
                                dgvRing.Rows(i - 1).Cells(6).Value = "*"
                            Else
                                dgvRing.Rows(i - 1).Cells(6).Value = "..."
                            End If
                    End Select
                End If

                ' Same size-text rule as in Show_dgvRing_Kekka: the last character becomes "Φ".
                If mMuhokyou.fSetMuhokyou = True And .fFusaiyou = True Then
                    '縦縞付柱脚の場合はカラム名からΦを抜く
                    S_DSizeNSF = .sDSizeNSF
                    S_DSizeNSF = S_DSizeNSF.Remove(S_DSizeNSF.Length - 1, 1)
                    S_DSizeNSF += "Φ"
                Else
                    S_DSizeNSF = .sDSizeNSF
                End If
                dgvRing.Rows(i - 1).Cells(7).Value = S_DSizeNSF
                dgvRing.Rows(i - 1).Cells(8).Value = .sHantei
                dgvRing.Rows(i - 1).Cells(9).Value = .fSType
                '非表示カラムに設定
                dgvRing.Rows(i - 1).Cells(10).Value = .fFusaiyou
                Select Case .sHantei
                    Case "OK"
                        dgvRing.Rows(i - 1).Cells(7).Style.BackColor = Color.FromArgb(192, 255, 192)
                        dgvRing.Rows(i - 1).Cells(8).Style.BackColor = Color.FromArgb(192, 255, 192)
                        dgvRing.Rows(i - 1).Cells(9).Style.BackColor = Color.FromArgb(192, 255, 192)
                    Case Else
                        dgvRing.Rows(i - 1).Cells(7).Style.BackColor = Color.FromArgb(255, 192, 192)
                        dgvRing.Rows(i - 1).Cells(8).Style.BackColor = Color.FromArgb(255, 192, 192)
                        dgvRing.Rows(i - 1).Cells(9).Style.BackColor = Color.FromArgb(255, 192, 192)
                End Select
                ' Columns 11 to 14 are written only when fSetMuhokyou is set and nSetugou_6 is not
                ' negative. Column 13 gets a label for each nMuhoType from 0 to 4. Any other value
                ' leaves columns 13 and 14 with whatever the row held before.
                If mMuhokyou.fSetMuhokyou = True And iH.inH.nSetugou_6 >= 0 Then
                    dgvRing.Rows(i - 1).Cells(10).Value = .fFusaiyou
                    dgvRing.Rows(i - 1).Cells(11).Value = .nMuhoType
                    dgvRing.Rows(i - 1).Cells(12).Value = .sMuhoZone
                    Select Case .nMuhoType
                        Case 0 '無縞
                            dgvRing.Rows(i - 1).Cells(13).Value = "無し"
                            ' VB compares Nothing as equal to "", so a Nothing sMuho_NG is written
                            ' as an empty string and never as Nothing.
                            If .sMuho_NG <> "" Then
                                dgvRing.Rows(i - 1).Cells(14).Value = .sMuho_NG
                            Else
                                dgvRing.Rows(i - 1).Cells(14).Value = ""
                            End If
                        Case 1 '縞対策
                            ' Type 1 has two labels: fFusaiyou False gives "EG" and True gives
                            ' "在来". Column 14 carries sMuho_NG for types 1 to 4 alike.
                            If .fFusaiyou = False Then
                                dgvRing.Rows(i - 1).Cells(13).Value = "EG"
                            Else
                                dgvRing.Rows(i - 1).Cells(13).Value = "在来"
                            End If
                            dgvRing.Rows(i - 1).Cells(14).Value = .sMuho_NG
                        Case 2 '採用不可
                            dgvRing.Rows(i - 1).Cells(13).Value = "不可"
                            dgvRing.Rows(i - 1).Cells(14).Value = .sMuho_NG
                        Case 3 '強度不足
                            dgvRing.Rows(i - 1).Cells(13).Value = "※"
                            dgvRing.Rows(i - 1).Cells(14).Value = .sMuho_NG
                        Case 4 '検討対象外
                            dgvRing.Rows(i - 1).Cells(13).Value = "－"
                            dgvRing.Rows(i - 1).Cells(14).Value = .sMuho_NG
                    End Select
                End If

            End With
        Next i

        ' Second pass, option mode only. A ring with nInpStress = 1 gets "★" in column 15,
        ' replacing the print value written above, and its ten input stresses scaled by 1000 and
        ' formatted to one decimal, so 0.01234 becomes "12.3". Any other ring gets "-" in all
        ' eleven columns.
        If mKankyou.nOptionON = 1 Then
            ' Starts False on each call. It turns True if at least one ring has input stress, and
            ' that decides whether btnInpStressRelease is enabled. The button is visible only in
            ' option mode.
            Dim exist_flag As Boolean
            For i = 1 To iH.nRing
                With iH.mRing(i)
                    If .nInpStress = 1 Then        '応力が入力されていればデータを表示する
                        dgvRing.Rows(i - 1).Cells(15).Value = "★"
                        dgvRing.Rows(i - 1).Cells(16).Value = Format(.inpMhl * 1000, "0.0")
                        dgvRing.Rows(i - 1).Cells(17).Value = Format(.inpQhl * 1000, "0.0")
                        dgvRing.Rows(i - 1).Cells(18).Value = Format(.inpMhy1 * 1000, "0.0")
                        dgvRing.Rows(i - 1).Cells(19).Value = Format(.inpQhy1 * 1000, "0.0")
                        dgvRing.Rows(i - 1).Cells(20).Value = Format(.inpMhy2 * 1000, "0.0")
                        dgvRing.Rows(i - 1).Cells(21).Value = Format(.inpQhy2 * 1000, "0.0")
                        dgvRing.Rows(i - 1).Cells(22).Value = Format(.inpMhp1 * 1000, "0.0")
                        dgvRing.Rows(i - 1).Cells(23).Value = Format(.inpQhp1 * 1000, "0.0")
                        dgvRing.Rows(i - 1).Cells(24).Value = Format(.inpMhp2 * 1000, "0.0")
                        dgvRing.Rows(i - 1).Cells(25).Value = Format(.inpQhp2 * 1000, "0.0")
                        exist_flag = True
                    Else
                        dgvRing.Rows(i - 1).Cells(15).Value = "-"
                        dgvRing.Rows(i - 1).Cells(16).Value = "-"
                        dgvRing.Rows(i - 1).Cells(17).Value = "-"
                        dgvRing.Rows(i - 1).Cells(18).Value = "-"
                        dgvRing.Rows(i - 1).Cells(19).Value = "-"
                        dgvRing.Rows(i - 1).Cells(20).Value = "-"
                        dgvRing.Rows(i - 1).Cells(21).Value = "-"
                        dgvRing.Rows(i - 1).Cells(22).Value = "-"
                        dgvRing.Rows(i - 1).Cells(23).Value = "-"
                        dgvRing.Rows(i - 1).Cells(24).Value = "-"
                        dgvRing.Rows(i - 1).Cells(25).Value = "-"
                    End If
                End With
            Next i
            btnInpStressRelease.Visible = True
            If exist_flag Then
                btnInpStressRelease.Enabled = True
            Else
                btnInpStressRelease.Enabled = False
            End If
        Else
            btnInpStressRelease.Visible = False
        End If

        ' Forces a repaint once all the cell values and colours have been written.
        dgvRing.Refresh()


        Select Case mKAP.fLoadKAP
            Case 0
                If iH.nRing = 0 Then
                    btnDelRing.Enabled = False
                    btnRingDetail.Enabled = False
                Else
                    btnRingDetail.Enabled = True
                End If
            Case 1, 2
                If iH.nRing = 0 Then
                    btnDelRing.Enabled = False
                    btnRingDetail.Enabled = False
                Else
                    btnDelRing.Enabled = False
                    btnRingDetail.Enabled = True
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the rows from the input values alone. Columns 5, 7 and 8 are set to Nothing, column
    ''' 6 shows "...", and columns 7 to 9 are painted light red, so every row looks unjudged until a
    ''' check runs. Columns 11 to 14 and 16 to 25 are not touched.
    ''' </summary>
    Public Sub Show_dgvRing_Inp()
        'リングデータ入力グリッドを表示（のみ）するサブルーチン
        Dim i As Integer

        dgvRing.RowCount = iH.nRing

        For i = 1 To iH.nRing
            With iH.mRing(i)
                dgvRing.Rows(i - 1).Cells(0).Value = .sRingNo
                If Check_D_OK(.d) = 1 Then
                    '125～750の間の寸法
                    dgvRing.Rows(i - 1).Cells(1).Value = CStr(.d * 1000)
                    dgvRing.Rows(i - 1).Cells(15).Value = CStr(.d_KAP * 1000)     '印刷データ用
                Else
                    dgvRing.Rows(i - 1).Cells(1).Value = "適応外"
                    dgvRing.Rows(i - 1).Cells(15).Value = CStr(.d_KAP * 1000)     '印刷データ用
                End If
                dgvRing.Rows(i - 1).Cells(2).Value = .pLh * 1000
                dgvRing.Rows(i - 1).Cells(3).Value = .Lh * 1000
                dgvRing.Rows(i - 1).Cells(4).Value = .E * 1000
                dgvRing.Rows(i - 1).Cells(5).Value = Nothing
                dgvRing.Rows(i - 1).Cells(6).Value = "..."
                dgvRing.Rows(i - 1).Cells(7).Value = Nothing
                dgvRing.Rows(i - 1).Cells(8).Value = Nothing
                dgvRing.Rows(i - 1).Cells(9).Value = .fSType
                '非表示カラムに設定
                dgvRing.Rows(i - 1).Cells(10).Value = .fFusaiyou

                dgvRing.Rows(i - 1).Cells(7).Style.BackColor = Color.FromArgb(255, 192, 192)
                dgvRing.Rows(i - 1).Cells(8).Style.BackColor = Color.FromArgb(255, 192, 192)
                dgvRing.Rows(i - 1).Cells(9).Style.BackColor = Color.FromArgb(255, 192, 192)
            End With
        Next i

        Select Case mKAP.fLoadKAP
            Case 0
                If iH.nRing = 0 Then
                    btnDelRing.Enabled = False
                    btnRingDetail.Enabled = False
                Else
                    btnRingDetail.Enabled = True
                End If
            Case 1, 2
                If iH.nRing = 0 Then
                    btnDelRing.Enabled = False
                    btnRingDetail.Enabled = False
                Else
                    btnDelRing.Enabled = False
                    btnRingDetail.Enabled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Converts d back to millimetres and returns its 1-based position in the fixed size list from
    ''' 125 to 750; for example 0.25 gives 250, which gives 5. The Double match must be exact, so
    ''' any other product, including one off by floating-point rounding, returns 0.
    ''' </summary>
    Private Function Get_Index(d As Double) As Short
        '選択されているコンボボックスの選択インデックスを返す関数

        Get_Index = 0
        Select Case d * 1000
            Case 125
                Get_Index = 1
            Case 150
                Get_Index = 2
            Case 175
                Get_Index = 3
            Case 200
                Get_Index = 4
            Case 250
                Get_Index = 5
            Case 300
                Get_Index = 6
            Case 350
                Get_Index = 7
            Case 400
                Get_Index = 8
            Case 450
                Get_Index = 9
            Case 500
                Get_Index = 10
            Case 550
                Get_Index = 11
            Case 600
                Get_Index = 12
            Case 650
                Get_Index = 13
            Case 700
                Get_Index = 14
            Case 750
                Get_Index = 15
            Case Else
                Get_Index = 0
        End Select
    End Function

    ''' <summary>
    ''' Each loop keeps only the last item the selection collection yields. With several cells
    ''' selected, the source row is whichever cell comes last; with none selected it stays -1. Grid
    ''' rows are converted to 1-based ring numbers.
    ''' </summary>
    Private Sub Add_Ring()
        Dim selRowNo, selColumnNo, selCellRowNo As Integer
        'リングの追加ボタンが押された時の処理
        selRowNo = -1
        selColumnNo = -1
        selCellRowNo = -1
        For Each s_row As DataGridViewRow In dgvRing.SelectedRows
            selRowNo = s_row.Index + 1
        Next
        For Each s_cell As DataGridViewCell In dgvRing.SelectedCells
            selColumnNo = s_cell.ColumnIndex + 1
            selCellRowNo = s_cell.RowIndex + 1
        Next

        ' With no selected cell, a fresh ring is built with defaults. d comes from mTeki.dd_100,
        ' both Lh and pLh start at 1, and E is half of iH.D. The N- and S-side default F values
        ' are looked up through Get_DNS with the millimetre size text plus "N" or "S". They come
        ' from the F235 table when MFw is 235 and from F_DefF otherwise.
        Select Case selCellRowNo
            Case -1     '選択されていない
                iH.nRing += 1S
                ' ReDim Preserve grows the array up to index nRing and keeps the existing rings.
                ' The new ring is therefore always the last one.
                ReDim Preserve iH.mRing(iH.nRing)
                With iH.mRing(iH.nRing)
                    .sRingNo = "追加" & iH.nRing
                    .d = mTeki.dd_100 / 1000
                    .d_KAP = .d
                    .Lh = 1 '数値を初期化
                    .pLh = 1 '数値を初期化
                    .E = iH.D / 2
                    If iH.inH.MFw = 235 Then
                        '235材の時
                        .F_DefN = mD.F235_DefF(Get_DNS(CType(.d * 1000, String) + "N"))
                    Else
                        .F_DefN = mD.F_DefF(Get_DNS(CType(.d * 1000, String) + "N"))
                    End If
                    .n_OpN = 0
                    If iH.inH.MFw = 235 Then
                        '235材の時
                        .F_DefS = mD.F235_DefF(Get_DNS(CType(.d * 1000, String) + "S"))
                    Else
                        .F_DefS = mD.F_DefF(Get_DNS(CType(.d * 1000, String) + "S"))
                    End If
                    .n_OpS = 0
                End With
            ' With a selected cell, the new ring starts as a copy of the ring on that row and is
            ' renamed. Its Lh is then set to the previous last ring's Lh plus the copied pLh: a
            ' last Lh of 2.0 and a pLh of 0.5 give 2.5. The previous last ring need not be the one
            ' copied.
            Case Else
                iH.nRing += 1S
                ReDim Preserve iH.mRing(iH.nRing)
                Copy_mRing(iH.mRing(iH.nRing), iH.mRing(selCellRowNo))
                With iH.mRing(iH.nRing)
                    .sRingNo = "追加" & iH.nRing
                    .Lh = iH.mRing(iH.nRing - 1).Lh + .pLh
                End With
        End Select

        ' Adds a grid row at once. Do_Kentou2 then recomputes, and Show_dgvRing_All resets
        ' RowCount to iH.nRing anyway. tfEdit marks the data as changed.
        dgvRing.RowCount = dgvRing.RowCount + 1

        '検討のし直し
        Do_Kentou2()

        Show_dgvRing_All()
        tfEdit = True
    End Sub

    ''' <summary>
    ''' Runs Do_Kentou on the existing rings first, but only when there are any. Add_Ring then
    ''' appends the new ring and runs Do_Kentou2 itself.
    ''' </summary>
    Private Sub btnAddRing_Click(sender As System.Object, e As System.EventArgs) Handles btnAddRing.Click
        If iH.nRing > 0 Then
            '検討実行
            Do_Kentou()
        End If

        Add_Ring()
    End Sub

    ''' <summary>
    ''' The order matters. The check runs first, and iH is stored into mHari(nowHari) before
    ''' Calc_Zone. After Calc_Zone, that entry is read back into iH, so Show_Check(0) works from it.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        '検討実行
        Do_Kentou()

        '結果を戻し
        mHari(nowHari) = iH

        '組数計算
        Calc_Zone()

        iH = mHari(nowHari)
        Show_Check(0)
    End Sub

    ''' <summary>
    ''' Does nothing while fChange is 0. Otherwise it records the choice in nchkSoutai and makes
    ''' columns 2 and 3 mutually exclusive. The editable one is white and the other is read-only and
    ''' grey, so only one of pLh or Lh can be typed at a time.
    ''' </summary>
    Private Sub chkSoutai_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSoutai.CheckedChanged
        '総ねじ式の場合、「総ねじ長さ」と「設計終点間隔」は同じ値にする必要がある。
        Dim dgv As System.Windows.Forms.DataGridView

        If fChange = 0 Then
            Exit Sub
        End If
        dgv = dgvRing
        If chkSoutai.CheckState = CheckState.Checked Then
            iH.inH.nchkSoutai = 1
            '総ねじ式採用（図形入力グリッドは「総ねじ長さ」で入力確認メッセージは出さない）
            dgv.Columns(2).ReadOnly = False
            dgv.Columns(2).DefaultCellStyle.BackColor = Color.White
            dgv.Columns(3).ReadOnly = True
            dgv.Columns(3).DefaultCellStyle.BackColor = Color.FromArgb(224, 224, 224)
        Else
            iH.inH.nchkSoutai = 0
            '総ねじ式不採用（図形入力グリッドは「設計終点間隔」で入力確認メッセージは出す）
            dgv.Columns(2).ReadOnly = True
            dgv.Columns(2).DefaultCellStyle.BackColor = Color.FromArgb(224, 224, 224)
            dgv.Columns(3).ReadOnly = False
            dgv.Columns(3).DefaultCellStyle.BackColor = Color.White
        End If
        dgv = Nothing
    End Sub


    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub gbxHSize_Enter(sender As System.Object, e As System.EventArgs) Handles gbxHSize.Enter

    End Sub

    ''' <summary>
    ''' Each size button passes its own selector to Sub_Show_dlgSizeH: 0 here, 1 for the left button
    ''' and the label double-click, 2 for the right button.
    ''' </summary>
    Private Sub btnSelM_Click(sender As System.Object, e As System.EventArgs) Handles btnSelM.Click
        Sub_Show_dlgSizeH(0)
    End Sub

    Private Sub lblLHHariSize_DoubleClick(sender As Object, e As System.EventArgs) Handles lblLHHariSize.DoubleClick
        Sub_Show_dlgSizeH(1)
    End Sub

    Private Sub btnLSel_Click(sender As System.Object, e As System.EventArgs) Handles btnLSel.Click
        Sub_Show_dlgSizeH(1)
    End Sub

    Private Sub btnRSel_Click(sender As System.Object, e As System.EventArgs) Handles btnRSel.Click
        Sub_Show_dlgSizeH(2)
    End Sub


    ''' <summary>
    ''' selRowNo stays 0 unless a whole row is selected. So with fLoadKAP 0, delete is enabled only
    ''' for a full-row selection; with 1 or 2 it is always disabled. The detail button is enabled in
    ''' both cases.
    ''' </summary>
    Private Sub dgvRing_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRing.CellClick
        Dim selRowNo As Short
        Dim selColumnNo As Short
        Dim s_row As DataGridViewRow
        Dim s_cell As DataGridViewCell
        For Each s_row In dgvRing.SelectedRows
            selRowNo = CType(s_row.Index + 1, Short)
        Next
        For Each s_cell In dgvRing.SelectedCells
            selColumnNo = CType(s_cell.ColumnIndex, Short)
        Next

        Select Case mKAP.fLoadKAP
            Case 0
                If selRowNo > 0 Then
                    btnDelRing.Enabled = True
                Else
                    btnDelRing.Enabled = False
                End If
                btnRingDetail.Enabled = True
            Case 1, 2
                btnDelRing.Enabled = False
                btnRingDetail.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Only column 6 reacts. The ring for that row, shifted by one to match the array, is copied
    ''' into iR for dlgOption. On OK, iR is written back, and the tooltip and marker are set by the
    ''' same rule as in Show_dgvRing_All. The check then reruns and the grid is redrawn; Cancel
    ''' leaves the ring and grid untouched.
    ''' </summary>
    Private Sub dgvRing_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRing.CellContentClick
        Dim dgv As System.Windows.Forms.DataGridView
        dgv = DirectCast(sender, System.Windows.Forms.DataGridView)
        If e.ColumnIndex = 6 Then
            ' ボタンセル
            iR = iH.mRing(e.RowIndex + 1)
            dlgOption.StartPosition = FormStartPosition.CenterParent
            If dlgOption.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                iH.mRing(e.RowIndex + 1) = iR
                dgvRing(e.ColumnIndex, e.RowIndex).ToolTipText = CType(iR.n_OpN, String) + "|" + CType(iR.n_OpS, String)
                With dgv.CurrentCell
                    Select Case iH.mRing(e.RowIndex + 1).sSignNS
                        Case "S"
                            If iH.mRing(e.RowIndex + 1).F_DefS <> iH.mRing(e.RowIndex + 1).F_OpS Then
                                dgvRing(e.ColumnIndex, e.RowIndex).Value = "*"
                            Else
                                dgvRing(e.ColumnIndex, e.RowIndex).Value = "..."
                            End If
                        Case Else
                            If iH.mRing(e.RowIndex + 1).F_DefN <> iH.mRing(e.RowIndex + 1).F_OpN Then
                                dgvRing(e.ColumnIndex, e.RowIndex).Value = "*"
                            Else
                                dgvRing(e.ColumnIndex, e.RowIndex).Value = "..."
                            End If
                    End Select
                End With
                Do_Kentou()

                Show_dgvRing_All()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns at once when there are no rings. Only the full-row selection is passed to Get_Ring,
    ''' as a 1-based number, or -1 when no row is selected. The grid is rebuilt and tfEdit set only
    ''' when Get_Ring returns 0.
    ''' </summary>
    Private Sub btnDelRing_Click(sender As Object, e As System.EventArgs) Handles btnDelRing.Click
        'リングの削除ボタンが押された時の処理
        Dim selRowNo, selColumnNo, selCellRowNo As Integer
        selRowNo = -1
        selColumnNo = -1
        selCellRowNo = -1

        If iH.nRing = 0 Then
            Exit Sub
        End If
        For Each s_row As DataGridViewRow In dgvRing.SelectedRows
            selRowNo = s_row.Index + 1
        Next
        For Each s_cell As DataGridViewCell In dgvRing.SelectedCells
            selColumnNo = s_cell.ColumnIndex + 1
            selCellRowNo = s_cell.RowIndex + 1
        Next

        If Get_Ring(selRowNo) = 0 Then
            Show_dgvRing_All()
            tfEdit = True
        End If
    End Sub

    Private Sub lblLo_Click(sender As Object, e As System.EventArgs) Handles lblL0.Click

    End Sub

    ''' <summary>
    ''' These eight check-box and numeric handlers send every haunch or joint change to Set_Syubetu.
    ''' None has a Handles clause, so each runs only when attached with AddHandler.
    ''' </summary>
    Private Sub chkLHaunch_CheckedChanged(sender As Object, e As System.EventArgs)
        Call Set_Syubetu()
    End Sub

    Private Sub chkLTugite_CheckedChanged(sender As Object, e As System.EventArgs)
        Call Set_Syubetu()
    End Sub

    Private Sub chkRHaunch_CheckedChanged(sender As Object, e As System.EventArgs)
        Call Set_Syubetu()
    End Sub

    Private Sub chkRTugite_CheckedChanged(sender As Object, e As System.EventArgs)
        Call Set_Syubetu()
    End Sub

    Private Sub nudLTugite_ValueChanged(sender As Object, e As System.EventArgs)
        Call Set_Syubetu()
    End Sub

    Private Sub nudLHaunch_ValueChanged(sender As Object, e As System.EventArgs)
        Call Set_Syubetu()
    End Sub

    Private Sub nudRTugite_ValueChanged(sender As Object, e As System.EventArgs)
        Call Set_Syubetu()
    End Sub

    Private Sub nudRHaunch_ValueChanged(sender As Object, e As System.EventArgs)
        Call Set_Syubetu()
    End Sub


End Class
