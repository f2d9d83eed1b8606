' Switches the dimension inputs of a beam's left and right ends on or off to match each end's type
' code and the kind chosen in cmbSyubetu, and reads, validates, orders and writes back the ring
' rows of dgvRing into iH. Set_InpOnOff handles both ends from type codes, while Set_RHari toggles
' only the right end by an ON/OFF switch. Both pass the state of chkLTan/chkRTan, or 0 when that
' box is locked, to Set_ChkLHasi/Set_ChkRHasi. Get_Ring rebuilds iH.nRing and iH.mRing from the
' grid on every call, so the grid is the source and iH is rewritten rather than merged. When given
' a row to delete, it also reruns the ring checks and the overall judgment after the grid is
' re-sorted.
Partial Public Class frmInpHari
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each end is handled by its own Select Case on its code. GC and GB open the end's dimension
    ''' inputs, PB and PC leave only the first size or width input, and F closes them all. A code
    ''' outside these five leaves that end's controls exactly as they were. A cmbSyubetu index
    ''' outside 0 to 2, such as -1 with nothing selected, leaves chkLNotSosei/chkRNotSosei
    ''' untouched.
    ''' </summary>
    Private Sub Set_InpOnOff(ByVal sLInp As String,
                             ByVal sRInp As String)
        Select Case sLInp
            Case "GC", "GB"
                '=== Ｌ測の入力可 ===
                chkLTan.Enabled = True
                ' Passes the box's current state so the dependent setting follows what the user
                ' already ticked instead of being reset.
                Call Set_ChkLHasi(chkLTan.CheckState)

                ' GC labels L1 as a column size and allows L7; GB labels it as a beam width and
                ' switches L7 off.
                Select Case sLInp
                    Case "GC"
                        lblL1.Text = "柱サイズ L1："
                        lblL7.Enabled = True
                        nudL7.Enabled = True
                        btnL7.Enabled = True
                    Case "GB"
                        lblL1.Text = "梁幅 L1："
                        lblL7.Enabled = False
                        nudL7.Enabled = False
                        btnL7.Enabled = False
                End Select

                lblL1.Enabled = True
                nudL1.Enabled = True
                ' picL1 is shown only in the PB case with nchkPinHari = 1; every other left-side
                ' path hides it.
                picL1.Visible = False

                lblL3.Enabled = True
                nudL3.Enabled = True
                btnL3.Enabled = True

                lblL5.Enabled = True
                nudL5.Enabled = True
                btnL5.Enabled = True

                ' Only index 0 enables chkLNotSosei for a GC/GB end; indexes 1 and 2 lock it.
                Select Case cmbSyubetu.SelectedIndex
                    Case 0
                        '=== 横打ちで梁の構造方向ON（L側）===
                        chkLNotSosei.Enabled = True
                    Case 1, 2
                        '=== 横打ちで梁の構造方向OFF（L側）===
                        chkLNotSosei.Enabled = False

                End Select
            Case "PB", "PC"
                '=== Ｌ測の針梁入力 ===
                chkLTan.Enabled = False
                ' Passing 0, the unchecked state, matches chkLTan being disabled just above.
                Call Set_ChkLHasi(0)

                Select Case sLInp
                    Case "PC"
                        '=== 柱サイズ入力（L側）===
                        lblL1.Text = "柱サイズ L1："
                        lblL1.Enabled = True
                        nudL1.Enabled = True
                        picL1.Visible = False
                    Case "PB"
                        '=== 梁幅入力（L側）===
                        lblL1.Text = "梁幅 L1："

                        ' The environment flag mKankyou.nchkPinHari decides whether a PB end still
                        ' accepts L1 and shows picL1; with any value other than 1 the whole L1
                        ' input is locked.
                        If mKankyou.nchkPinHari = 1 Then
                            '=== 設定：L1梁幅入力時はL1は入力可 ===
                            lblL1.Enabled = True
                            nudL1.Enabled = True
                            picL1.Visible = True
                        Else
                            '=== 有効桁のみ入力可===
                            lblL1.Enabled = False
                            nudL1.Enabled = False
                            picL1.Visible = False
                        End If

                End Select

                ' PB and PC ends take no L3, L5 or L7 values, whatever happens to L1.
                lblL3.Enabled = False
                nudL3.Enabled = False
                btnL3.Enabled = False

                lblL5.Enabled = False
                nudL5.Enabled = False
                btnL5.Enabled = False

                lblL7.Enabled = False
                nudL7.Enabled = False
                btnL7.Enabled = False

                ' All three known kinds disable chkLNotSosei here; unlike the GC/GB branch, index
                ' 0 does not enable it.
                Select Case cmbSyubetu.SelectedIndex
                    Case 0, 1, 2
                        '=== 針梁タイプでは構造・非構造方向の指定無し(L側）===
                        chkLNotSosei.Enabled = False
                End Select

            ' An F end takes no dimensions at all, so every left input is locked and picL1 hidden.
            Case "F"

                '=== Ｌは入力なし ===
                chkLTan.Enabled = False
                Call Set_ChkLHasi(0)
                lblL1.Enabled = False
                nudL1.Enabled = False
                picL1.Visible = False

                lblL3.Enabled = False
                nudL3.Enabled = False
                btnL3.Enabled = False

                lblL5.Enabled = False
                nudL5.Enabled = False
                btnL5.Enabled = False

                lblL7.Enabled = False
                nudL7.Enabled = False
                btnL7.Enabled = False

                Select Case cmbSyubetu.SelectedIndex
                    Case 0
                        '=== 横打ちタイプでは構造・非構造方向の指定なし(L側）===
                        chkLNotSosei.Enabled = False
                    Case 1, 2
                        '=== 針打ちでは構造方向のみの計算（L側）===
                        chkLNotSosei.Enabled = False
                End Select

                ' The L1 label is reset to the column-size wording so it does not keep the
                ' beam-width text left by an earlier GB or PB state.
                lblL1.Text = "柱サイズ L1："

        End Select


        ' The right end mirrors the left, with L2, L4, L6 and L8 in place of L1, L3, L5 and L7,
        ' chkRTan and chkRNotSosei in place of the left boxes, and the same nchkPinHari rule for a
        ' PB end.
        Select Case sRInp
            Case "GC", "GB"
                '=== Ｒ測の入力可（R端が一般） ===
                chkRTan.Enabled = True
                Call Set_ChkRHasi(chkRTan.CheckState)

                lblL2.Enabled = True
                nudL2.Enabled = True
                picL2.Visible = False

                lblL4.Enabled = True
                nudL4.Enabled = True
                btnL4.Enabled = True

                lblL6.Enabled = True
                nudL6.Enabled = True
                btnL6.Enabled = True

                Select Case cmbSyubetu.SelectedIndex
                    Case 0
                        '=== 横打ちで梁の構造方向ON（R側）===
                        chkRNotSosei.Enabled = True
                    Case 1, 2
                        '=== 横打ちで梁の構造方向OFF( R側）===
                        chkRNotSosei.Enabled = False
                End Select

                ' Here the label and L8 are set after the direction check, the reverse of the left
                ' side's order; the outcome is the same because the two steps touch different
                ' controls.
                Select Case sRInp
                    Case "GC"
                        lblL2.Text = "柱サイズ L2："
                        lblL8.Enabled = True
                        nudL8.Enabled = True
                        btnL8.Enabled = True
                    Case "GB"
                        lblL2.Text = "梁幅 L2："
                        lblL8.Enabled = False
                        nudL8.Enabled = False
                        btnL8.Enabled = False

                End Select

            Case "PB", "PC"
                '=== Ｒ測の針梁入力 ===
                chkRTan.Enabled = False
                Call Set_ChkRHasi(0)

                Select Case sRInp
                    Case "PC"
                        lblL2.Text = "柱サイズ L2："
                        lblL2.Enabled = True
                        nudL2.Enabled = True
                        picL2.Visible = False
                    Case "PB"
                        lblL2.Text = "梁幅 L2："
                        '=== 設定：L2梁幅入力時はL2は入力可 ===
                        If mKankyou.nchkPinHari = 1 Then
                            '=== L2梁幅入力時はL2は入力可 ===
                            lblL2.Enabled = True
                            nudL2.Enabled = True
                            picL2.Visible = True
                        Else
                            lblL2.Enabled = False
                            nudL2.Enabled = False
                            picL2.Visible = False
                        End If
                End Select

                lblL4.Enabled = False
                nudL4.Enabled = False
                btnL4.Enabled = False

                lblL6.Enabled = False
                nudL6.Enabled = False
                btnL6.Enabled = False

                lblL8.Enabled = False
                nudL8.Enabled = False
                btnL8.Enabled = False


                Select Case cmbSyubetu.SelectedIndex
                    Case 0, 1, 2
                        '=== 針梁タイプでは構造・非構造方向の指定無し(R側）===
                        chkRNotSosei.Enabled = False
                End Select

            ' Same full lock as the left F case, ending with the L2 label reset to the column-size
            ' wording.
            Case "F"
                '=== Ｒは入力なし ===
                chkRTan.Enabled = False
                Call Set_ChkRHasi(0)

                lblL2.Enabled = False
                nudL2.Enabled = False
                picL2.Visible = False

                lblL4.Enabled = False
                nudL4.Enabled = False
                btnL4.Enabled = False

                lblL6.Enabled = False
                nudL6.Enabled = False
                btnL6.Enabled = False

                lblL8.Enabled = False
                nudL8.Enabled = False
                btnL8.Enabled = False

                Select Case cmbSyubetu.SelectedIndex
                    Case 0, 1, 2
                        '=== 横打ちタイプでは構造・非構造方向の指定なし(R側）===
                        chkRNotSosei.Enabled = False
                End Select

                lblL2.Text = "柱サイズ L2："

        End Select

    End Sub

    ''' <summary>
    ''' OFF turns the right end into a plain end and ON gives it full dimension input; any other
    ''' sOnOff value changes nothing. OFF also locks btnREqu, btnREquL, btnRSel, lblRHHariSize,
    ''' lblRHF1 to lblRHF3 and cmbRFf/cmbRFw, and greys the label and combo backgrounds. ON does not
    ''' touch any of those controls, so they keep whatever state they had.
    ''' </summary>
    Private Sub Set_RHari(ByVal sOnOff As String,
                          ByVal sHARI As String)

        Select Case sOnOff
            Case "OFF"
                '=== 端が針梁以外の時 ===
                chkRTan.Enabled = False
                btnREqu.Enabled = False
                btnREquL.Enabled = False
                btnRSel.Enabled = False
                lblRHHariSize.Enabled = False
                lblRHHariSize.BackColor = System.Drawing.SystemColors.ButtonFace
                lblRHF1.Enabled = False
                lblRHF2.Enabled = False
                lblRHF3.Enabled = False
                cmbRFf.Enabled = False
                cmbRFf.BackColor = System.Drawing.SystemColors.ButtonFace
                cmbRFw.Enabled = False
                cmbRFw.BackColor = System.Drawing.SystemColors.ButtonFace


                ' With sHARI = "HARI" the right end still takes L2 as a beam width; any other
                ' value locks L2 under the column-size label. picL2 is not changed in either case.
                Select Case sHARI
                    Case "HARI"
                        '=== 梁幅幅入力時はL2は入力可 ===
                        lblL2.Text = "梁幅 L2："
                        lblL2.Enabled = True
                        nudL2.Enabled = True
                    Case Else
                        lblL2.Text = "柱サイズ L2："
                        lblL2.Enabled = False
                        nudL2.Enabled = False
                 End Select

                lblL4.Enabled = False
                nudL4.Enabled = False
                btnL4.Enabled = False

                lblL6.Enabled = False
                nudL6.Enabled = False
                btnL6.Enabled = False

                lblL8.Enabled = False
                nudL8.Enabled = False
                btnL8.Enabled = False

                ' Every known kind disables chkRNotSosei when the end is OFF; the two branches
                ' differ only in their comments.
                Select Case cmbSyubetu.SelectedIndex
                    Case 0
                        '=== 横打で梁の構造方向OFF(R側）===
                        chkRNotSosei.Enabled = False
                    Case 1, 2
                        '=== 針打ちで梁の構造方向OFF(R側） ===
                        chkRNotSosei.Enabled = False
                End Select


            ' ON enables L2 under the column-size label, together with L4, L6 and L8 and their
            ' buttons, whatever the right end's previous type.
            Case "ON"
                '=== 端が針梁ON  ここに入る時はL1端も入力ON‐ ===
                chkRTan.Enabled = True
                ' As in the GC/GB path of Set_InpOnOff, the current chkRTan state is passed so the
                ' user's choice survives.
                Call Set_ChkRHasi(chkRTan.CheckState)

                lblL2.Text = "柱サイズ L2："
                lblL2.Enabled = True

                lblL4.Enabled = True
                lblL6.Enabled = True
                lblL8.Enabled = True

                btnL4.Enabled = True
                btnL6.Enabled = True
                btnL8.Enabled = True

                nudL2.Enabled = True
                nudL4.Enabled = True
                nudL6.Enabled = True
                nudL8.Enabled = True

                Select Case cmbSyubetu.SelectedIndex
                    Case 0
                        '=== 横打ちで梁の構造方向ON(R側）===
                        chkRNotSosei.Enabled = True
                    Case 1, 2
                        '=== 針打ちで梁の構造方向OFF(R側）===
                        chkRNotSosei.Enabled = False

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Returns 0 on success, or -1 after showing a message when any row is incomplete or no ring
    ''' was entered. nDelRows is a 1-based grid row to remove first; 0 or less means no removal.
    ''' Only a positive value also triggers the evaluation at the end. Lengths, diameters and
    ''' pitches are read from the grid divided by 1000 and written back multiplied by 1000.
    ''' </summary>
    Private Function Get_Ring(ByVal nDelRows As Single) As Integer

        '--- OK=0 NG=-1 ---
        Dim tH As typeH
        Dim arg_str As String()

        Dim i As Int16
        Dim j As Int16
        Dim nn As Int16

        Dim nInp1 As Int16
        Dim nInp2 As Int16
        Dim nInp3 As Int16
        Dim nInp4 As Int16
        Dim sMsg As String
        Dim sError1 As String

        Dim sRingNo As String

        Dim nStress As Int16

        Dim mhl As Double       '部材角変形が1/100rad時の曲げモーメント
        Dim qhl As Double       '部材角変形が1/100rad時のせん断力
        Dim mhy1 As Double      '降伏モーメント1
        Dim qhy1 As Double      '降伏せん断力1
        Dim mhy2 As Double      '降伏モーメント2
        Dim qhy2 As Double      '降伏せん断力2
        Dim mhp1 As Double      '終局モーメント1
        Dim qhp1 As Double      '終局せん断力1
        Dim mhp2 As Double      '終局モーメント2
        Dim qhp2 As Double      '終局せん断力2

        Dim sTemp5 As String

        Dim bTemp1 As Boolean
        Dim bTemp2 As Boolean
        Dim nTemp3 As Integer

        Dim d As Double                         '【重要】リング径
        Dim E As Double                         'リングピッチ
        Dim sMuhoZone As String

        Dim nOpN As Int16            'リング間の開口巾（左）
        Dim nOpS As Int16            'リング間の開口巾（右）
        ' Maps each accepted ring index, counted from 1, to the grid row it was read from, so ring
        ' data and grid rows can be matched again after sorting.
        Dim nSrcRow(0) As Integer    'リングの元の行

        If nDelRows > 0 Then
            ' For example nDelRows = 3 removes grid row index 2; removing it before the read keeps
            ' the deleted row out of iH.
            dgvRing.Rows.RemoveAt(CInt(nDelRows - 1))
        End If

        '=== リングの入力数 ===
        iH.nRing = 0
        sError1 = ""

        '=== 状態入力をクリア ===
        ReDim iH.mRing(0)
        ' iH.mRing is cut back to slot 0 alone and iH.mZone reset to 33 slots, so rings from an
        ' earlier call never survive; rings are stored from index 1.
        ReDim iH.mZone(32)

        '=== リングのシート上にあるデータを配列へコピーする ===
        With dgvRing
            ' Each row gets four missing-input flags: ring number, diameter, length and pitch.
            ' Their sum decides below whether the row is skipped, stored or reported.
            For i = 0 To .RowCount - 1

                ' Flags are reset per row so one incomplete row cannot mark the next.
                nInp1 = 0
                nInp2 = 0
                nInp3 = 0
                nInp4 = 0
                sMsg = ""

                If .Rows(i).Cells(0).Value Is Nothing Then
                    nInp1 = 1                           'ﾘﾝｸﾞNo.が入力されていない
                    sRingNo = ""
                Else
                    sRingNo = .Rows(i).Cells(0).Value.ToString
                End If

                '＊＊＊ 部材径(d) ＊＊＊
                If .Rows(i).Cells(1).Value Is Nothing Then
                    d = -1
                    nInp2 = 1
                Else
                    '＊＊＊ 異形式による社外規格   2010.02.04. START

                    If .Rows(i).Cells(1).Value = "適応外" Then
                        ' When cell 1 holds the marker "適応外", the diameter is taken from cell 15
                        ' instead.
                        d = Val(.Rows(i).Cells(15).Value.ToString) / 1000
                    Else
                        d = Val(.Rows(i).Cells(1).Value.ToString) / 1000
                    End If


                    '＊＊＊           2010.02.04.  END

                End If

                '＊＊＊ 部材長さ(L) ＊＊＊

                Dim Lh As Double

                ' With nchkSoutai = 1 the length comes from cell 2 as a spacing from the previous
                ' ring and is stored in pLh. Otherwise it comes from cell 3 as an absolute
                ' position and is stored in Lh. Steps after the loop derive the other value.
                If iH.inH.nchkSoutai = 1 Then
                    If .Rows(i).Cells(2).Value Is Nothing Then
                        nInp3 = 1               'ﾘﾝｸﾞ長さ L が入力されていない
                        Lh = -1
                    Else
                        Lh = Val(.Rows(i).Cells(2).Value.ToString) / 1000
                    End If
                Else
                    If .Rows(i).Cells(3).Value Is Nothing Then
                        nInp3 = 1
                        Lh = -1
                    Else
                        Lh = Val(.Rows(i).Cells(3).Value.ToString) / 1000
                    End If
                End If

                '＊＊＊ リングピッチ(E) ＊＊＊
                If .Rows(i).Cells(4).Value Is Nothing Then
                    nInp4 = 1
                    E = -1
                Else
                    E = Val(.Rows(i).Cells(4).Value.ToString) / 1000
                End If

                ' The opening widths come from the tooltip of cell 6, not its value. A missing
                ' value or the tooltip "..." gives 0 on both sides. Otherwise the first and last
                ' characters are read as single digits, so a tooltip "2-3" gives nOpN = 2 and nOpS
                ' = 3.
                If .Rows(i).Cells(6).Value Is Nothing Then
                    nOpN = 0
                    nOpS = 0
                Else
                    '==== 開口巾の条件説明 =======   12/1/21

                    If .Rows(i).Cells(6).ToolTipText = "..." Then
                        nOpN = 0
                        nOpS = 0
                    Else
                        nOpN = CInt(Val(Strings.Left(.Rows(i).Cells(6).ToolTipText, 1)))
                        nOpS = CInt(Val(Strings.Right(.Rows(i).Cells(6).ToolTipText, 1)))
                    End If

                End If

                '=== リングの構造方向は必要なし === 
                '=== 単トラスのON OFF ===
                bTemp1 = .Rows(i).Cells(9).Value

                '=== 非構造方向 ===
                bTemp2 = .Rows(i).Cells(10).Value

                '=== 腐食代の範囲(パスのサブルーチンで使うこと ===
                nTemp3 = .Rows(i).Cells(11).Value

                ' Like cells 9 to 11 above, cells 12 and 14 are taken without any check; under
                ' implicit conversion an empty cell gives False, 0 or Nothing.
                sMuhoZone = .Rows(i).Cells(12).Value

                '=== 備考入力 ===
                sTemp5 = .Rows(i).Cells(14).Value

                '応力入力がONならば
                If .Rows(i).Cells(15).Value = "★" Then

                    ' A "★" in cell 15 marks directly entered stress values: the ten values in
                    ' cells 16 to 25 are each divided by 1000 and passed through Round_6mm. The
                    ' same cell 15 also feeds the diameter for "適応外" rows.
                    nStress = 1

                    mhl = Round_6mm(.Rows(i).Cells(16).Value / 1000)
                    qhl = Round_6mm(.Rows(i).Cells(17).Value / 1000)
                    mhy1 = Round_6mm(.Rows(i).Cells(18).Value / 1000)
                    qhy1 = Round_6mm(.Rows(i).Cells(19).Value / 1000)
                    mhy2 = Round_6mm(.Rows(i).Cells(20).Value / 1000)
                    qhy2 = Round_6mm(.Rows(i).Cells(21).Value / 1000)
                    mhp1 = Round_6mm(.Rows(i).Cells(22).Value / 1000)
                    qhp1 = Round_6mm(.Rows(i).Cells(23).Value / 1000)
                    mhp2 = Round_6mm(.Rows(i).Cells(24).Value / 1000)
                    qhp2 = Round_6mm(.Rows(i).Cells(25).Value / 1000)

                Else
                    ' Without the marker the ten stress variables keep values from an earlier row,
                    ' but they are copied into a ring only when nStress = 1.
                    nStress = 0
                End If

                ' A sum of 4 is a wholly blank row and is skipped silently. A sum of 0 stores the
                ' ring. A sum of 1 to 3 records the 1-based row number: a third row missing only
                ' its pitch adds "3行 ".
                Select Case nInp1 + nInp2 + nInp3 + nInp4
                    Case 4      '=== すべて未入力 ===
                        Exit Select
                    Case 0      '=== すべて入力済み ===

                        iH.nRing += 1

                        '=== リング数分の配列の拡張 ===
                        ReDim Preserve iH.mRing(iH.nRing)
                        ' Preserve keeps the rings already stored while the arrays grow by one
                        ' slot; nSrcRow grows in step so index nRing always names this grid row.
                        ReDim Preserve nSrcRow(iH.nRing)
                        nSrcRow(iH.nRing) = i

                        With iH.mRing(iH.nRing)
                            .sRingNo = sRingNo
                            .n_OpN = nOpN                   '開口巾の入力号（左）
                            .n_OpS = nOpS                   '開口巾の入力号（右）

                            ' d_KAP starts equal to d; the write-back later shows d_KAP in cell
                            ' 15.
                            .d = d                          '異形対応 
                            .d_KAP = .d                     '異形対応

                            ' Only the length field chosen by nchkSoutai is filled here; the other
                            ' is derived after the loop.
                            Select Case iH.inH.nchkSoutai
                                Case 1
                                    .pLh = Round_2M(CDbl(Lh))
                                Case Else
                                    .Lh = Round_2M(CDbl(Lh))
                            End Select
                            .E = Round_2M(E)
                            .fSType = bTemp1
                            .fFusaiyou = bTemp2
                            .sMuhoZone = sMuhoZone
                            .nMuhoType = nTemp3

                            .nInpStress = nStress
                            If .nInpStress = 1 Then
                                .inpMhl = mhl
                                .inpQhl = qhl
                                .inpMhy1 = mhy1
                                .inpQhy1 = qhy1
                                .inpMhy2 = mhy2
                                .inpQhy2 = qhy2
                                .inpMhp1 = mhp1
                                .inpQhp1 = qhp1
                                .inpMhp2 = mhp2
                                .inpQhp2 = qhp2

                            End If

                            ' The N- and S-side strengths are looked up with a key made from the
                            ' diameter times 1000 plus the side letter and passed through Get_DNS,
                            ' so d = 0.25 gives "250N" and "250S". MFw = 235 selects F235_DefF;
                            ' any other value selects F_DefF.
                            Select Case iH.inH.MFw
                                Case 235
                                    .F_DefN = mD.F235_DefF(Get_DNS(.d * 1000 & "N")) 'N側の終局強さ
                                Case Else
                                    .F_DefN = mD.F_DefF(Get_DNS(.d * 1000 & "N")) 'N側の終局強さ
                            End Select

                            Select Case iH.inH.MFw
                                Case 235
                                    .F_DefS = mD.F235_DefF(Get_DNS(.d * 1000 & "S"))  'S側の終局強さ 
                                Case Else
                                    .F_DefS = mD.F_DefF(Get_DNS(.d * 1000 & "S"))  'S側の終局強さ 
                            End Select


                        End With
                    Case Else
                        '=== 入力不備がある時スルー ===
                        sError1 = sError1 & i + 1 & "行 "
                End Select
            Next

        End With

        '=== エラー時の戻り処理 ===
        If sError1 <> "" Then
            ' Any incomplete row fails the whole call before sorting or checks. By then iH.nRing
            ' and iH.mRing already hold the complete rows read in the loop.
            sError1 = sError1 & vbCr & "リング情報が未入力です。 "
            MessageBox.Show(sError1)
            Return -1
        End If

        ' Reached only when no row was incomplete, so this catches a grid whose rows were all
        ' blank.
        If iH.nRing = 0 Then
            '=== リング未入力時 ===
            sMsg = "リングが入力されていません。"
            MessageBox.Show(sMsg)
            Return -1
        End If

        '=== リングL1の設定 ===
        If iH.inH.nchkSoutai = 1 Then
            Dim lTemp As Double
            lTemp = 0
            ' A running sum turns spacings into positions: pLh 0.5 and 0.3 give Lh 0.5 and 0.8.
            ' Grid rows are not reordered in this branch, so cell 3 is written back through
            ' nSrcRow.
            For i = 1 To iH.nRing
                With iH.mRing(i)
                    lTemp = lTemp + .pLh
                    .Lh = Round_2M(lTemp)
                End With
            Next
            For i = 1 To iH.nRing
                dgvRing.Rows(nSrcRow(i)).Cells(3).Value = iH.mRing(i).Lh * 1000
            Next
        Else

            '=== データの並び換え ===
            '=== フェーズ１：  sortの作成 ===
            With lstSort
                .Items.Clear()
                ' Each key is Lh times 1000 padded to six digits, then the ring index padded to
                ' three: Lh 1.2 as ring 2 gives "001200_002". The padding makes text order match
                ' numeric order, and equal positions fall back to input order. The copy below
                ' takes the items as ascending, so it depends on lstSort keeping them sorted.
                For i = 1 To iH.nRing
                    .Items.Add(
                    Format(iH.mRing(i).Lh * 1000, "000000") &
                    "_" &
                    Format(i, "000")
                               )
                Next i
            End With


            '=== フェーズ２：  lstSortに入っているテキストに基づいてコピーする ===
            '=== 一旦iH.mRingをtH.mRingにコピー ===
            ReDim tH.mRing(iH.nRing)

            For i = 1 To iH.nRing
                ' A full snapshot in tH is needed because the copy back overwrites iH.mRing
                ' entries that later positions may still have to read.
                Copy_mRing(tH.mRing(i), iH.mRing(i))
            Next i

            '=== 再度iH.mRingにコピー ===
            For i = 1 To iH.nRing
                '=== lstSortには昇順に入っている ===
                sTemp5 = CStr(lstSort.Items(i - 1))
                ' The number after the underscore is the ring's position in tH before sorting.
                arg_str = sTemp5.Split("_"c)
                '=== iH.nRingから昇順にコピー ===
                nn = CInt(Val(arg_str(1)))
                Copy_mRing(iH.mRing(i), tH.mRing(nn))
            Next i

            '-------------------------------------
            iH.mRing(1).pLh = Round_2M(iH.mRing(1).Lh)

            ' Spacings are recomputed from the sorted positions: Lh 0.5 and 0.8 give pLh 0.5 and
            ' 0.3. The first spacing equals the first position.
            For i = 2 To iH.nRing
                iH.mRing(i).pLh = Round_2M(iH.mRing(i).Lh - iH.mRing(i - 1).Lh)
            Next

            ' All cells and the cell 6 tooltip of every source row are saved before any write,
            ' because target rows 0 to nRing-1 can be source rows of rings still to be moved.
            Dim oCells(iH.nRing, dgvRing.ColumnCount - 1) As Object
            Dim sTips(iH.nRing) As String
            For i = 1 To iH.nRing
                For j = 0 To dgvRing.ColumnCount - 1
                    oCells(i, j) = dgvRing.Rows(nSrcRow(i)).Cells(j).Value
                Next
                sTips(i) = dgvRing.Rows(nSrcRow(i)).Cells(6).ToolTipText
            Next

            For i = 1 To iH.nRing
                ' Sorted ring i goes to grid row i-1 with the saved cells of its original ring nn,
                ' so the first nRing grid rows end up in ascending Lh order.
                nn = CInt(Val(CStr(lstSort.Items(i - 1)).Split("_"c)(1)))
                For j = 0 To dgvRing.ColumnCount - 1
                    dgvRing.Rows(i - 1).Cells(j).Value = oCells(nn, j)
                Next
                dgvRing.Rows(i - 1).Cells(6).ToolTipText = sTips(nn)
                With iH.mRing(i)
                    ' The ring number and the diameter, length and pitch cells are then rewritten
                    ' from the rounded values in iH.mRing.
                    dgvRing.Rows(i - 1).Cells(0).Value = .sRingNo

                    '＊＊＊ 社外規格の有無     2010.02.04.  START ＊＊＊
                    If Check_D_OK(.d) = 1 Then
                        ' When Check_D_OK accepts d, cell 1 shows d times 1000 and cell 15 shows
                        ' d_KAP unless it holds the "★" stress marker. Otherwise cell 1 gets the
                        ' "適応外" marker and cell 15 gets d_KAP, the cell the next read takes the
                        ' diameter from.
                        dgvRing.Rows(i - 1).Cells(1).Value = CStr(.d * 1000)
                        If dgvRing.Rows(i - 1).Cells(15).Value <> "★" Then
                            dgvRing.Rows(i - 1).Cells(15).Value = CStr(.d_KAP * 1000) '異形対応
                        End If
                    Else
                        dgvRing.Rows(i - 1).Cells(1).Value = "適応外"
                        dgvRing.Rows(i - 1).Cells(15).Value = CStr(.d_KAP * 1000) '異形対応
                    End If
                    '＊＊＊  2010.02.04.  END ＊＊＊

                    dgvRing.Rows(i - 1).Cells(2).Value = .pLh * 1000
                    dgvRing.Rows(i - 1).Cells(3).Value = .Lh * 1000

                    dgvRing.Rows(i - 1).Cells(4).Value = .E * 1000
                End With
            Next

        End If

        ' Only a call that deleted a row reruns the evaluation: Check_LHK_P, Check_Ring for each
        ' ring, Check_PP, the overall result, Do_Kentou and the grid refresh, in that order.
        If nDelRows > 0 Then
            iH.sAllHantei = "-"
            If iH.nRing > 0 Then
                iH.sAllHantei = "OK"

                'リングチェック　P算定
                Call Check_LHK_P()

                For j = 1 To iH.nRing
                    Call Check_Ring(j)
                Next

                Call Check_PP()

                ' sAllHantei stays "OK" only if every ring's sHantei is exactly "OK"; the first
                ' other value sets "NG" and ends the scan.
                For j = 1 To iH.nRing
                    If iH.mRing(j).sHantei <> "OK" Then
                        iH.sAllHantei = "NG" : Exit For
                    End If
                Next

                Call Do_Kentou()

                Call Show_dgvRing_All()

            End If

        End If

        ' Success is returned whether or not the evaluation block ran.
        Return 0

    End Function

End Class
