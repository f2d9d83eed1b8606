' Builds the display strings for one beam's information block, and draws two parts of a print page
' for the beam chosen by a print index: the installable-range table for each type, and the
' cross-section area with its note. Get_InfoHari reads mHari(n).inH and writes formatted text into
' the shared mInfoHari record. It puts "-" wherever the joint-condition index nSetugou or a check
' flag rules out a left or right value. Print_Syuusei_Zone reads mHari(mPrin_NowNo).mZone through
' the tRingDev index list and lays out rows from ytp downward, counting rows in NG so that a
' two-line entry pushes later rows down. Print_Syuusei_Sec hands the section drawing to Draw_Sec
' and then writes a fixed note beside it, and both print routines create their own fonts and
' string format and dispose of them before returning.
Option Explicit On

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is returned; the result exists only in the shared mInfoHari record, so a call
    ''' replaces the values left by the previous beam, except the s08 fields when the hybrid flag is
    ''' not 1.
    ''' </summary>
    Public Sub Get_InfoHari(ByVal n As Short)
        Dim LFf As Double
        Dim MFf As Double
        Dim RFf As Double

        With mHari(n)
            ' When the hybrid flag is 1 the Ff values are taken, otherwise the Fw values; the
            ' locals are read only inside the later hybrid block.
            If .inH.nchkHybrid = 1 Then
                MFf = .inH.MFf
                LFf = .inH.LFf
                RFf = .inH.RFf
            Else
                MFf = .inH.MFw
                LFf = .inH.LFw
                RFf = .inH.RFw
            End If

            mInfoHari.s01_FL = .inH.sFL           '階情報
            mInfoHari.s02_tX = .inH.stX           '通り情報（Ｘ）
            mInfoHari.s02_tY = .inH.stY           '　　　　（Ｙ）
            mInfoHari.s03_Sign = .inH.sSign       '梁符号
            '梁符号むけ種別
            Select Case .inH.indexSyubetu
                Case 0 : mInfoHari.s04_Syubetu = "［大梁］"
                Case 1 : mInfoHari.s04_Syubetu = "［小梁］"
                Case 2 : mInfoHari.s04_Syubetu = "［片持ち梁］"
            End Select
            '設置位置むけ文言
            Select Case .inH.nSetugou        'index
                Case 16 : mInfoHari.s04_Setugou = "片持ち[左・柱]"
                Case 17 : mInfoHari.s04_Setugou = "片持ち[左・梁]"
                Case 18 : mInfoHari.s04_Setugou = "片持ち[右・柱]"
                Case 19 : mInfoHari.s04_Setugou = "片持ち[右・梁]"
                Case Else : mInfoHari.s04_Setugou = .inH.sSetugou      'そのほか
            End Select
            '　　左断面せい
            Select Case .inH.nSetugou        'index
                Case 8 To 15, 18 To 19
                    mInfoHari.s06_LHariSize = "-"
                Case Else
                    If .inH.nchkLTan = 1 Then
                        mInfoHari.s06_LHariSize = .inH.sLHariSize
                    Else
                        '(単純梁の場合)
                        mInfoHari.s06_LHariSize = "-"
                    End If
            End Select
            '工区諸元への対応
            mInfoHari.s06_MHariSize = .inH.sMHariSize
            '　　右断面せい
            '   片持ち
            Select Case .inH.nSetugou        'index
                Case 4 To 7, 12 To 17
                    mInfoHari.s06_RHariSize = "-"
                Case Else
                    If .inH.nchkRTan = 1 Then
                        mInfoHari.s06_RHariSize = .inH.sRHariSize
                    Else
                        '(単純梁の場合)
                        mInfoHari.s06_RHariSize = "-"
                    End If
            End Select

            '左梁寸法・フランジ幅の比
            Select Case .inH.nSetugou        'index
                Case 8 To 15, 18 To 19
                    mInfoHari.s07_LFw = "-"
                Case Else
                    If .inH.nchkLTan = 1 Then
                        mInfoHari.s07_LFw = .inH.LFw
                    Else
                        '(単純梁の場合)
                        mInfoHari.s07_LFw = "-"
                    End If
            End Select
            '中央梁寸法・フランジ幅の比
            mInfoHari.s07_MFw = .inH.MFw
            '右梁寸法・フランジ幅の比
            Select Case .inH.nSetugou        'index
                Case 4 To 7, 12 To 17
                    mInfoHari.s07_RFw = "-"
                Case Else
                    If .inH.nchkRTan = 1 Then
                        mInfoHari.s07_RFw = .inH.RFw
                    Else
                        '(単純梁の場合)
                        mInfoHari.s07_RFw = "-"
                    End If
            End Select
            '工区諸元
            If .inH.nchkHybrid = 1 Then
                '左梁寸法・フランジ幅の比
                Select Case .inH.nSetugou        'index
                    Case 8 To 15, 18 To 19
                        mInfoHari.s08_LFf = "-"
                    Case Else
                        If .inH.nchkLTan = 1 Then
                            mInfoHari.s08_LFf = LFf
                        Else
                            '(単純梁の場合)
                            mInfoHari.s08_LFf = "-"
                        End If
                End Select
                '中央梁寸法・フランジ幅の比
                mInfoHari.s08_MFf = MFf
                '右梁寸法・フランジ幅の比
                Select Case .inH.nSetugou        'index
                    Case 4 To 7, 12 To 17
                        mInfoHari.s08_RFf = "-"
                    Case Else
                        If .inH.nchkRTan = 1 Then
                            mInfoHari.s08_RFf = RFf
                        Else
                            '(単純梁の場合)
                            mInfoHari.s08_RFf = "-"
                        End If
                End Select
            End If

            '支点間距離
            mInfoHari.s09_iLS = Format(.inH.iLS, "#,###.#")
            '柱幅より面までの距離
            mInfoHari.s09_iL0 = Format(.iL0 * 1000, "#,###.#")
            '垂直補剛材からＣフランジ先端距離(片持ち場合)
            Select Case .inH.nSetugou        'index
                Case 8 To 15, 18 To 19
                    mInfoHari.s10_iL3 = "-"
                Case Else
                    If .inH.iL3 = 0 Then
                        mInfoHari.s10_iL3 = "-"
                    Else
                        mInfoHari.s10_iL3 = Format(.inH.iL3, "#,##0.#")
                    End If
            End Select
            '中央垂直補剛材からＣフランジ先端距離
            Select Case .inH.nSetugou        'index
                Case 4 To 7, 12 To 17
                    mInfoHari.s10_iL4 = "-"
                Case Else
                    If .inH.iL4 = 0 Then
                        mInfoHari.s10_iL4 = "-"
                    Else
                        mInfoHari.s10_iL4 = Format(.inH.iL4, "#,##0.#")
                    End If
            End Select
            '左フランジ幅
            Select Case .inH.nSetugou        'index
                Case 8 To 15, 18 To 19
                    mInfoHari.s11_iL5 = "-"
                Case Else
                    If .inH.iL5 = 0 Then
                        mInfoHari.s11_iL5 = "-"
                    Else
                        mInfoHari.s11_iL5 = Format(.inH.iL5, "#,##0.#")
                    End If
            End Select
            '右フランジ幅
            Select Case .inH.nSetugou        'index
                Case 4 To 7, 12 To 17
                    mInfoHari.s11_iL6 = "-"
                Case Else
                    If .inH.iL6 = 0 Then
                        mInfoHari.s11_iL6 = "-"
                    Else
                        mInfoHari.s11_iL6 = Format(.inH.iL6, "#,##0.#")
                    End If
            End Select
            '左検討範囲長さ
            Select Case .inH.nSetugou        'index
                Case 18 To 19
                    mInfoHari.s12_iLL1 = "-"
                Case Else
                    If .inH.iLL1 = 0 Then
                        mInfoHari.s12_iLL1 = "-"
                    Else
                        mInfoHari.s12_iLL1 = Format(.inH.iLL1, "#,##0.#")
                    End If
            End Select
            '右検討範囲長さ
            Select Case .inH.nSetugou        'index
                Case 16 To 17
                    mInfoHari.s12_iLL2 = "-"
                Case Else
                    If .inH.iLL2 = 0 Then
                        mInfoHari.s12_iLL2 = "-"
                    Else
                        mInfoHari.s12_iLL2 = Format(.inH.iLL2, "#,##0.#")
                    End If
            End Select
            '左垂直補剛材より塑性化領域外縁までの距離
            Select Case .inH.nSetugou        'index
                Case 2 To 3, 6 To 15, 17 To 19
                    mInfoHari.s13_iL7 = "-"
                Case Else
                    If .inH.iL7 = 0 Then
                        mInfoHari.s13_iL7 = "-"
                    Else
                        mInfoHari.s13_iL7 = Format(.inH.iL7, "#,##0.#")
                    End If
            End Select
            '右垂直補剛材より塑性化領域外縁までの距離
            Select Case .inH.nSetugou        'index
                Case 1, 3 To 7, 10 To 17, 19
                    mInfoHari.s13_iL8 = "-"
                Case Else
                    If .inH.iL8 = 0 Then
                        mInfoHari.s13_iL8 = "-"
                    Else
                        mInfoHari.s13_iL8 = Format(.inH.iL8, "#,##0.#")
                    End If
            End Select
            '左側方補剛材位置（柱面より）
            Select Case .inH.nSetugou        'index
                Case 0 To 11
                    If .inH.nchkW4 = 1 Then
                        mInfoHari.s14_dW4_LQL = Format(.inH.dW4_LQL, "#,##0.#")
                    Else
                        mInfoHari.s14_dW4_LQL = "-"
                    End If
                Case Else
                    mInfoHari.s14_dW4_LQL = "-"
            End Select
            '右側方補剛材位置（柱面より）
            Select Case .inH.nSetugou        'index
                Case 0 To 11
                    If .inH.nchkW4 = 1 Then
                        mInfoHari.s14_dW4_RQL = Format(.inH.dW4_RQL, "#,##0.#")
                    Else
                        mInfoHari.s14_dW4_RQL = "-"
                    End If
                Case Else
                    mInfoHari.s14_dW4_RQL = "-"
            End Select
            '床荷重
            If .inH.nchkW1 = 1 Then
                mInfoHari.s15_dW1_Yukakajyuu = Format(.inH.dW1_Yukakajyuu * 1000, "#,##0")
            Else
                mInfoHari.s15_dW1_Yukakajyuu = "-"
            End If
            '負担幅
            If .inH.nchkW1 = 1 Then
                mInfoHari.s15_dW1_Futanhaba = Format(.inH.dW1_Futanhaba * 1000, "#,##0")
            Else
                mInfoHari.s15_dW1_Futanhaba = "-"
            End If

            ' w is read from the beam record itself rather than from inH, and is printed with at
            ' most one decimal.
            mInfoHari.s16_W = Format(.w, "#,##0.#")
            mInfoHari.s16_Youin = .inH.sYouin
        End With
    End Sub


    '　修正ある場合
    '＜設置可能表の印刷・Zone［ｙ方向］＞①
    ''' <summary>
    ''' 設置可能表の印刷処理（ｙ方向）
    ''' </summary>
    ''' <param name="e"></param>
    ''' <param name="mPrin_NowNo"></param>
    ''' <param name="tRingDev"></param>
    ''' <remarks></remarks>
    Public Sub Print_Syuusei_Zone(ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                                        ByVal mPrin_NowNo As Short, _
                                        ByVal p1 As System.Drawing.Pen, _
                                        ByVal p2 As System.Drawing.Pen, _
                                        ByVal orgX As Integer, _
                                        ByVal orgY As Integer, _
                                        ByVal tRowPitch As Single, _
                                        ByVal tRingDev() As Short, _
                                        ByVal n1 As Short, ByVal n2 As Short, _
                                        ByVal fPageZ2 As Boolean)

        ' Rows come from tRingDev(n1) through tRingDev(n2); each entry names a zone of
        ' mHari(mPrin_NowNo) and its type name in sKatasiki. NG counts printed rows, not entries,
        ' because a two-line entry takes two rows.
        Dim i As Short                  '配列数（工区の）
        Dim NG As Short                 '設置可能表の行数

        ' ra holds the column boundaries, before they pass through Pmm: 208, 219, 259 and 277.
        ' This gives column widths of 11, 40 and 18, which reappear below as the sR values used to
        ' centre each cell.
        Dim ra(3) As Single             '表の列幅
        Dim w As String = ""            'Lh'の範囲
        Dim tHari As String             '型式名
        Dim ts As Single                '文字列位置
        Dim sR As Single
        Dim sR2 As Single
        Dim sW As Single                '文字列幅
        Dim x As Single                 '文字列位置
        Dim y As Single                 '文字列位置
        Dim ty As Single                '文字列位置
        Dim ts_Tate As String
        Dim ts_Yoko As String = ""      'Lh'の範囲（２行目）
        Dim tFormat As System.Drawing.StringFormat
        Dim sizef As SizeF

        'メインタイトル用フォント、色宣言
        Dim FontB As System.Drawing.Font   '出力位置タイトル
        Dim Font8 As System.Drawing.Font
        Dim Font7 As System.Drawing.Font
        Dim font6 As System.Drawing.Font

        '表の列位置(左からの位置)
        ra(0) = 208 : ra(1) = ra(0) + 11 : ra(2) = ra(1) + 40 : ra(3) = ra(2) + 18

        ' ytp is the top edge of the table. Row k spans ytp + tRowPitch*k to ytp +
        ' tRowPitch*(k+1); row 0 holds the section title, row 1 the column headings, and data
        ' starts at row 2.
        Dim ytp As Single                       'セクションタイトル位置
        Dim w_th As Short               '２行表示の有無
        Dim ts_th As Single             '文字列の行高
        Dim tN_th As Single             '文字列の行高

        tFormat = New System.Drawing.StringFormat
        FontB = New System.Drawing.Font("MS UI Gothic", 9)
        Font8 = New System.Drawing.Font("MS UI Gothic", 8)
        Font7 = New System.Drawing.Font("MS UI Gothic", 7)
        font6 = New System.Drawing.Font("MS UI Gothic", 6)


        '行送りピッチ
        Dim tFontH_wr As Single
        ' The font heights are used only to centre smaller text vertically in a line sized for the
        ' 9-point font; for example, (tFontH_wr - tFontH_ts)/2 is the top offset for 7-point text.
        tFontH_wr = FontB.GetHeight(e.Graphics)
        Dim tFontH_w As Single
        tFontH_w = Font8.GetHeight(e.Graphics)
        Dim tFontH_ts As Single
        tFontH_ts = Font7.GetHeight(e.Graphics)
        Dim tFontH_tsc As Single
        tFontH_tsc = font6.GetHeight(e.Graphics)

        'タイトル行の文字位置
        ytp = orgY + Pmm(10)
        ' y sits Pmm(0.5) below the table top, and ts is the resulting draw position for 7-point
        ' text in the title row.
        y = ytp + Pmm(0.5)
        ty = y + (tFontH_wr - tFontH_w) / 2
        ts = y + (tFontH_wr - tFontH_ts) / 2
        tN_th = y + (tFontH_wr - tFontH_tsc) / 2

        '-------------------------------------------------------------
        '[1]セクションタイトル記入
        ts_Tate = "型式毎の設置可能一覧表"
        ' The title is centred across the whole table: sR is 69, so x is orgX + Pmm(208 + 34.5)
        ' minus half the measured string width.
        sR = ra(3) - ra(0)
        sizef = e.Graphics.MeasureString(ts_Tate, Font7, 1000, tFormat)        '文字列長を計測
        sW = sizef.Width
        x = orgX + Pmm(ra(0) + sR / 2) - sW / 2
        e.Graphics.DrawString(ts_Tate, Font7, Brushes.Black, x, ts)
        'タイトル行の文字列
        If fPageZ2 = True Then
            Select Case mPDoc.npType
                Case 7, 8, 17, 18 : ts_Tate = "（その1）" '１ページ目
                Case 9, 10, 19, 20 : ts_Tate = "（その2）" '２ページ目
            End Select
            x = orgX + Pmm(ra(2))
            e.Graphics.DrawString(ts_Tate, Font7, Brushes.Black, x, ts)
        End If

        '[1.1.3]タイトル行
        ts_Tate = "型式"
        ' Each heading is centred in its own column in row 1 by one rule: column start plus half
        ' the column width, minus half the measured text width.
        sR = 11
        sizef = e.Graphics.MeasureString(ts_Tate, Font7, 1000, tFormat)        '文字列長を計測
        sW = sizef.Width
        x = orgX + Pmm(ra(0) + sR / 2) - sW / 2
        e.Graphics.DrawString(ts_Tate, Font7, Brushes.Black, x, ts + tRowPitch)
        '２列目
        ts_Tate = "Lh'"
        sR = 40
        sizef = e.Graphics.MeasureString(ts_Tate, Font7, 1000, tFormat)        '文字列長を計測
        sW = sizef.Width
        x = orgX + Pmm(ra(1) + sR / 2) - sW / 2
        e.Graphics.DrawString(ts_Tate, Font7, Brushes.Black, x, ts + tRowPitch)
        '3列目
        ts_Tate = "E"
        sR = 18
        sizef = e.Graphics.MeasureString(ts_Tate, Font7, 1000, tFormat)        '文字列長を計測
        sW = sizef.Width
        x = orgX + Pmm(ra(2) + sR / 2) - sW / 2
        e.Graphics.DrawString(ts_Tate, Font7, Brushes.Black, x, ts + tRowPitch)

        'X軸方向の寸法の表の行（縦線）の位置
        Dim oX As Single
        Dim oX1 As Single
        Dim oX2 As Single
        Dim oX3 As Single
        ' oX to oX3 are the x positions of the four column boundaries, used as end points of the
        ' horizontal rules.
        oX = orgX + Pmm(ra(0))                          '起点
        oX1 = orgX + Pmm(ra(1))                        '行列
        oX2 = orgX + Pmm(ra(2))                        '行列
        oX3 = orgX + Pmm(ra(3))                        '行列
        '
        Dim ty1 As Single
        Dim ty2 As Single
        NG = 0
        Dim ty3 As Single
        Dim ty4 As Single
        Dim ty5 As Single
        For i = n1 To n2
            With mHari(mPrin_NowNo).mZone(tRingDev(i))
                NG = NG + 1     '行数カウント

                ' ty1 is the bottom edge of this entry's first table row: with NG = 1 that row is
                ' table row 2, and ty1 is ytp + 3*tRowPitch.
                ty1 = ytp + tRowPitch * 2 + tRowPitch * NG
                ty2 = ty1      '１桁
                ' ty3 is the text position at the top of that same row, offset by Pmm(0.5) and the
                ' 9-versus-8-point centring amount; ty3 and ty4 start equal, so a one-line entry
                ' puts all three cells on one line.
                ty3 = ytp + tRowPitch * (NG + 1) + Pmm(0.5) + (tFontH_wr - tFontH_w) / 2
                ts_th = ty3
                ty4 = ty3
                ' nNG 0 means the zone has ranges to print; any other value prints "----" in both
                ' range columns.
                If .nNG = 0 Then
                    'Lh'の範囲
                    Select Case .fDev
                        ' fDev 2 has three Lh ranges and takes two rows. NG is bumped so the next
                        ' entry starts one row lower, and ty2 moves to the bottom of the second
                        ' row. The type name and E move down half a row to sit between the two
                        ' rows; range 3–4 goes on the first line at ty4, and ranges 1–2 and 5–6 go
                        ' on the second at ty5.
                        Case 2
                            w_th = 1
                            ty3 = ty3 + tRowPitch / 2
                            ty4 = ytp + tRowPitch * (NG + 1) + Pmm(0.5) + (tFontH_wr - tFontH_w) / 2
                            ty5 = ty4 + tRowPitch
                            NG = NG + 1     '行数カウント
                            ty2 = ytp + tRowPitch * 2 + tRowPitch * NG
                            ' Lower bounds are rounded up and upper bounds down after scaling by
                            ' 1000, which keeps the printed whole numbers inside the stored range:
                            ' dLh1 1.2345 and dLh2 2.0009 print "[1,235～2,000]".
                            w = "[" & Format(Math.Ceiling(.dLh3 * 1000), "#,###") & _
                                 "～" & Format(Math.Floor(.dLh4 * 1000), "#,###") & _
                                 "]"
                            ts_Yoko = "[" & Format(Math.Ceiling(.dLh1 * 1000), "#,###") & _
                                      "～" & Format(Math.Floor(.dLh2 * 1000), "#,###") & _
                                      "] [" & _
                                      Format(Math.Ceiling(.dLh5 * 1000), "#,###") & _
                                      "～" & Format(Math.Floor(.dLh6 * 1000), "#,###") & _
                                       "]"
                        ' fDev 1 fits two ranges, 1–2 and 3–4, on one line; fDev 0 shows only
                        ' range 1–2.
                        Case 1
                            w_th = 0
                            w = "[" & Format(Math.Ceiling(.dLh1 * 1000), "#,###") & _
                                      "～" & Format(Math.Floor(.dLh2 * 1000), "#,###") & _
                                      "] [" & _
                                      Format(Math.Ceiling(.dLh3 * 1000), "#,###") & _
                                      "～" & Format(Math.Floor(.dLh4 * 1000), "#,###") & _
                                       "]"
                        Case 0
                            w_th = 0
                            w = "[" & Format(Math.Ceiling(.dLh1 * 1000), "#,###") & _
                                      "～" & Format(Math.Floor(.dLh2 * 1000), "#,###") & _
                                       "]"
                    End Select

                Else
                    w_th = 0
                    w = "----"

                End If
                '型式名
                tHari = sKatasiki(tRingDev(i))
                ' The type name is centred in the 11-wide first column at ty3, which sits half a
                ' row lower for two-row entries.
                sR = 11
                sizef = e.Graphics.MeasureString(tHari, Font7, 1000, tFormat)        '文字列長を計測
                sW = sizef.Width
                '
                x = orgX + Pmm(ra(0) + sR / 2) - sW / 2
                e.Graphics.DrawString(tHari, Font7, Brushes.Black, x, ty3)

                'Lh'の範囲
                sR = 40
                sizef = e.Graphics.MeasureString(w, Font7, 1000, tFormat)        '文字列長を計測
                sW = sizef.Width
                '
                x = orgX + Pmm(ra(1) + sR / 2) - sW / 2
                e.Graphics.DrawString(w, Font7, Brushes.Black, x, ty4)
                'Lh'の範囲（２行目）
                If w_th = 1 Then
                    sR = 40
                    sizef = e.Graphics.MeasureString(ts_Yoko, Font7, 1000, tFormat)        '文字列長を計測
                    sW = sizef.Width
                    '
                    x = orgX + Pmm(ra(1) + sR / 2) - sW / 2
                    e.Graphics.DrawString(ts_Yoko, Font7, Brushes.Black, x, ty5)
                End If
                'Eの範囲
                If .nNG = 0 Then
                    ts_Tate = "[" & Format(Math.Ceiling(.dE1 * 1000), "#,###") & _
                              "～" & Format(Math.Floor(.dE2 * 1000), "#,###") & _
                               "]"
                Else
                    ts_Tate = "----"
                End If
                sR = 18
                sizef = e.Graphics.MeasureString(ts_Tate, Font7, 1000, tFormat)        '文字列長を計測
                sW = sizef.Width
                '
                x = orgX + Pmm(ra(2) + sR / 2) - sW / 2
                e.Graphics.DrawString(ts_Tate, Font7, Brushes.Black, x, ty3)
                'Lh'の２行の区分線
                If w_th = 1 Then
                    e.Graphics.DrawLine(p1, oX1, ty1, oX2, ty1)
                End If
                '型式毎の区分線
                e.Graphics.DrawLine(p1, oX, ty2, oX3, ty2)

            End With
        Next i

        '１行目（型式・E・Ｌh'）との区分線
        ty2 = ytp + tRowPitch * 1
        ' These are the rules under the title row (pen p1) and under the heading row (the heavier
        ' pen p2).
        e.Graphics.DrawLine(p1, oX, ty2, oX3, ty2)
        ty2 = ytp + tRowPitch * 2
        e.Graphics.DrawLine(p2, oX, ty2, oX3, ty2)
        'X方向表罫線
        '[1]左側
        ty1 = ytp
        ' The body is 34 rows tall from ytp; the two inner vertical lines start at the bottom of
        ' the title row, so the title spans the full width.
        ty2 = ytp + tRowPitch * 34
        oX1 = orgX + Pmm(ra(1))
        e.Graphics.DrawLine(p1, oX1, ty1 + tRowPitch, oX1, ty2)
        oX1 = orgX + Pmm(ra(2))
        e.Graphics.DrawLine(p1, oX1, ty1 + tRowPitch, oX1, ty2)
        '[2]中央側
        oX1 = orgX + Pmm(ra(0))
        sR = Pmm(ra(3) - ra(0))
        sR2 = tRowPitch * 34
        ' p2 frames the 34-row body, then a second 8-row frame directly below it with the same
        ' left edge and width.
        e.Graphics.DrawRectangle(p2, oX1, ty1, sR, sR2)
        '[3]外枠罫線
        ty1 = ytp + tRowPitch * 34
        sR2 = tRowPitch * 8
        e.Graphics.DrawRectangle(p2, oX1, ty1, sR, sR2)

        ' The fonts and format are created on every call and released here; the pens and e belong
        ' to the caller.
        tFormat.Dispose()
        FontB.Dispose()
        Font8.Dispose()
        Font7.Dispose()
        font6.Dispose()

    End Sub


    '＜設置可能表の印刷・梁断面図［ｙ方向］＞
    ''' <summary>
    ''' 梁の断面図を印刷する
    ''' </summary>
    ''' <param name="e">印刷ページのイベントデータ</param>
    ''' <remarks></remarks>
    Public Sub Print_Syuusei_Sec(ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                             ByVal mPrin_NowNo As Short, _
                             ByVal p1 As System.Drawing.Pen, _
                             ByVal p2 As System.Drawing.Pen, _
                             ByVal tX1 As Single, _
                             ByVal tY1 As Single, _
                             ByVal tX2 As Single, _
                             ByVal tY2 As Single, _
                             ByVal tRowPitch As Single)

        'メインタイトル用フォント、色宣言
        Dim FontB As System.Drawing.Font
        Dim Font8 As System.Drawing.Font
        Dim Font7 As System.Drawing.Font
        Dim font6 As System.Drawing.Font

        Dim tFormat As System.Drawing.StringFormat  '文字フォーマット
        Dim ts As String             '文字列処理（作成）バッファー（全文字列の場合）

        Dim tFontH_wr As Single
        Dim tFontH_w As Single
        Dim tFontH_ts As Single
        Dim tFontH_tsc As Single

        Dim x As Single                 '文字列位置
        Dim y As Single                 '文字列位置

        Dim sR As Single                '列方向の幅
        Dim sL As Single                '縦線の長さ

        Dim sizef As SizeF


        '初期処理
        tFormat = New System.Drawing.StringFormat
        FontB = New System.Drawing.Font("MS UI Gothic", 9)
        Font8 = New System.Drawing.Font("MS UI Gothic", 8)
        Font7 = New System.Drawing.Font("MS UI Gothic", 7)
        font6 = New System.Drawing.Font("MS UI Gothic", 6)

        '行送りピッチ
        tFontH_wr = FontB.GetHeight(e.Graphics)
        tFontH_w = Font8.GetHeight(e.Graphics)
        tFontH_ts = Font7.GetHeight(e.Graphics)
        tFontH_tsc = font6.GetHeight(e.Graphics)

        ' The label goes at the top left of the area; Draw_Sec then receives the region starting
        ' one row below tY1, with sL = Pmm(44) and sR = seven rows.
        With mHari(mPrin_NowNo)
            '[1.1.2]梁断面図印字
            '--------------------------
            '梁断面図
            '[1.1.2.1]区分文字"梁断面図"　印刷　　印字座標 
            ts = "梁断面図"
            sizef = e.Graphics.MeasureString(ts, Font8, 1000, tFormat)        '文字列長を計測
            x = tX1 + Pmm(0.5)
            y = tY1
            e.Graphics.DrawString(ts, Font8, Brushes.Black, x, y + Pmm(0.5))

            x = tX1                         '文字列位置
            y = tY1 + tRowPitch           '文字列位置
            sL = Pmm(44)                    '断面形状の区画長
            sR = tRowPitch * 7              '

            '[1.1.2.1]梁断面図印字　　印字座標 
            Draw_Sec(mPrin_NowNo, e, x, y, sL, sR)
            ' fDiffH is written on the shared beam record just before the test, so the note below
            ' prints on each call and the record keeps -1 afterwards.
            .fDiffH = -1


            If .fDiffH < 0 Then
                ' The four note lines start at row 5 of the area, at Pmm(32) right of tX1. The
                ' first line is shifted Pmm(2.1) further left, and each following line is placed
                ' Pmm(2.2) lower.
                ts = "※設置可能一覧表の[E]の範囲は、"
                sizef = e.Graphics.MeasureString(ts, font6, 1000, tFormat)        '文字列長を計測
                x = tX1 + Pmm(32) - Pmm(2.1)
                y = tY1 + tRowPitch * 5
                e.Graphics.DrawString(ts, font6, Brushes.Black, x, y)
                ts = "中央断面、塑性化領域外の場合です。"
                sizef = e.Graphics.MeasureString(ts, font6, 1000, tFormat)        '文字列長を計測
                x = tX1 + Pmm(32)
                y = tY1 + tRowPitch * 5 + Pmm(2.2)
                e.Graphics.DrawString(ts, font6, Brushes.Black, x, y)
                ts = "端部断面および塑性化領域範囲は"
                sizef = e.Graphics.MeasureString(ts, font6, 1000, tFormat)        '文字列長を計測
                x = tX1 + Pmm(32)
                y = tY1 + tRowPitch * 5 + Pmm(2.2) * 2
                e.Graphics.DrawString(ts, font6, Brushes.Black, x, y)
                ts = "別途ご確認下さい。"
                sizef = e.Graphics.MeasureString(ts, font6, 1000, tFormat)        '文字列長を計測
                x = tX1 + Pmm(32)
                y = tY1 + tRowPitch * 5 + Pmm(2.2) * 3
                e.Graphics.DrawString(ts, font6, Brushes.Black, x, y)
            End If
        End With

        ' The objects made at the start are released here; e and the pens stay with the caller.
        tFormat.Dispose()
        FontB.Dispose()
        Font8.Dispose()
        Font7.Dispose()
        font6.Dispose()
    End Sub


End Class
