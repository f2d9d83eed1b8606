' Prints one page of a ring-hole check report for the beam mHari(mPrin_NowNo) onto the
' PrintPageEventArgs graphics. The page holds a header and two beam rows drawn by
' Print_Syuusei_Hari, a ring table, zone and section blocks from Print_Syuusei_Zone and
' Print_Syuusei_Sec, a side view from Draw_Hari, and footer text. The shared value mPDoc.npType
' works as page state: this method changes it to a split type when the listed rings pass 12 or the
' zone lines pass 32, and reads it to choose which rings and zones this page shows. At the end,
' for the IDO and Tomari Syuusei types, it moves mPrin_NowNo on with Get_PrintSyuuseiPage. For all
' other types it leaves mPrin_NowNo as it was. Every table rule and every centred cell is placed
' from the same running column edges in Label_L, so changing one width moves all of them together.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one page for beam mPrin_NowNo. nKentouType -1 picks the corrected-proposal titles,
    ''' enum values and optional OK-ring filtering, and any other value lists every ring.
    ''' mPrin_NowNo is ByRef because the closing Select can replace it with the next beam to print,
    ''' or with -1.
    ''' </summary>
    Public Sub Print_Syuusei(ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                           ByRef mPrin_NowNo As Short, _
                           ByVal nKentouType As Short)

        '======================================================
        '　印刷処理
        '	【　規　　　約　】
        '１、点線表示、直線表示は後半に集約
        '２、データのある場所「以外」に検討情報を表示する時には折れ線（ジグザグ）マークで表示（L型）
        '３、行間はフォントサイズ以上とする（基本）
        '======================================================
        '1段分の文+空白

        Dim intRing() As Short            'リング番号の一覧
        ' Holds, from index 1, the numbers of the zones whose nNG is not 1, in zone order. The
        ' zone-count loop fills it and Print_Syuusei_Zone receives it. If no zone qualifies, it is
        ' never allocated.
        Dim nZone() As Short              'ゾーン番号の一覧
        ' Reset to 0 before the ring loop and raised only for rows actually drawn. It sets each
        ' row's vertical position, so rings that are skipped leave no blank line.
        Dim intRing2 As Short             '印刷したリングの行数
        ' True when the listed ring count is above 12. In that case nPageLine is 13 and the rings
        ' are split over two pages.
        Dim fPageLast As Boolean          '２ページ目の有無
        Dim fChangeLabel As Boolean       'ラベル名の変更が必要
        ' Latch that lets the over-32-lines test fire only once, so FuhoRealCnt keeps the first
        ' zone that overflowed.
        Dim intOKCnt As Short             'OKのカウント
        ' intP1..intP2 is the nZone index range for the first page and intP3..intP4 the range for
        ' the continuation page. Both are set after the zone count.
        Dim intP1 As Short
        Dim intP2 As Short
        Dim intP3 As Short
        Dim intP4 As Short

        '印刷を開始したかのフラグ
        Dim fChekKeisiki As Boolean = False
        ' Table lines needed by the listed zones. A zone counts 2 when it is nNG 0 with
        ' Deviation_Others, because that case prints three Lh windows, and 1 otherwise.
        Dim intOK_NG As Short

        Dim cntOctaveR As Double   'オクターブ右端
        ' Running edges: each entry is the previous entry plus a width, so LabelSpase(22) is the
        ' sum of all 22 widths, 292.
        Dim LabelSpase(22) As Single
        LabelSpase(0) = 0
        LabelSpase(1) = LabelSpase(0) + 8   'No
        LabelSpase(2) = LabelSpase(1) + 8   '形式
        LabelSpase(3) = LabelSpase(2) + 14   'Lh
        LabelSpase(4) = LabelSpase(3) + 20   'E
        LabelSpase(5) = LabelSpase(4) + 11   'F値
        LabelSpase(6) = LabelSpase(5) + 11  '下孔径
        LabelSpase(7) = LabelSpase(6) + 7 '設置段
        LabelSpase(8) = LabelSpase(7) + 28 '応力
        LabelSpase(9) = LabelSpase(8) + 11 '_sokutei_L
        LabelSpase(10) = LabelSpase(9) + 11  'E
        LabelSpase(11) = LabelSpase(10) + 11  '無補強OK(L)
        LabelSpase(12) = LabelSpase(11) + 11  '無補強OK(E)
        LabelSpase(13) = LabelSpase(12) + 11  '領域1
        LabelSpase(14) = LabelSpase(13) + 11  '領域2
        LabelSpase(15) = LabelSpase(14) + 11 '領域3
        LabelSpase(16) = LabelSpase(15) + 11 '補強L'OK
        LabelSpase(17) = LabelSpase(16) + 11 '補強E'OK
        LabelSpase(18) = LabelSpase(17) + 11 '補強4
        LabelSpase(19) = LabelSpase(18) + 4 '梁幅
        LabelSpase(20) = LabelSpase(19) + 11 '# 備考
        LabelSpase(21) = LabelSpase(20) + 30 '総合判定
        LabelSpase(22) = LabelSpase(21) + 30 'Dif

        Dim fFuhoStress As Boolean
        ' Width of each ring-table column. Entry i is the width of the column that ends at edge
        ' Label_L(i), and entry 0 is the left margin, 0.
        Dim LabelSpase_L(13) As Single
        Dim SpaceFlag As Short

        Dim Label_L(13) As Single
        Dim i As Short

        ' The two width sets both add up to 208. With the option off, column 8 (stress) gets width
        ' 0 and its 6 units go to column 11 (16 becomes 22), so the right edge does not move. Any
        ' other nOptionON leaves every width at 0 and every edge at 0.
        Select Case mKankyou.nOptionON
            Case 1
                LabelSpase_L(0) = 0     'No
                LabelSpase_L(1) = 18      '形式
                LabelSpase_L(2) = 11      'Lh
                LabelSpase_L(3) = 11      'E
                LabelSpase_L(4) = 11      'F値
                LabelSpase_L(5) = 11      '下孔径
                LabelSpase_L(6) = 11      '設置段
                LabelSpase_L(7) = 11      '応力 6
                LabelSpase_L(8) = 6    '設置可能寸法
                LabelSpase_L(9) = 62      'Nuce_sokutei_L  7
                LabelSpase_L(10) = 18      'E     8
                LabelSpase_L(11) = 16      '無補強OK(L)  9
                LabelSpase_L(12) = 11      '無補強OK(E)  10
                LabelSpase_L(13) = 11      '領域1        11
            Case 0
                LabelSpase_L(0) = 0     'No
                LabelSpase_L(1) = 18      '形式
                LabelSpase_L(2) = 11      'Lh
                LabelSpase_L(3) = 11      'E
                LabelSpase_L(4) = 11      'F値
                LabelSpase_L(5) = 11      '下孔径
                LabelSpase_L(6) = 11      '設置段
                LabelSpase_L(7) = 11      '応力 6
                LabelSpase_L(8) = 0    '設置可能寸法
                LabelSpase_L(9) = 62      'Nuce_sokutei_L  7
                LabelSpase_L(10) = 18      'E     8
                LabelSpase_L(11) = 22      '無補強OK(L)  9
                LabelSpase_L(12) = 11      '無補強OK(E)  10
                LabelSpase_L(13) = 11      '領域1        11

        End Select

        ' Turns the widths into cumulative edges. With nOptionON = 1: 0, 18, 29, 40, 51, 62, 73,
        ' 84, 90, 152, 170, 186, 197, 208. With 0, edges 8 to 10 become 84, 146, 164, and the rest
        ' are the same.
        Label_L(0) = 0
        For i = 1 To 13
            Label_L(i) = Label_L(i - 1) + LabelSpase_L(i)
        Next

        ' Right-hand edges 0, 109, 142, 175, 208, built the same way; the last one equals
        ' Label_L(13).
        Dim LabelSpase_R(4) As Single
        Dim Label_R(4) As Single
        LabelSpase_R(0) = 0    '判定情報
        LabelSpase_R(1) = 109       '無補強・補強ﾀｲﾌﾟ　　L＋E
        LabelSpase_R(2) = 33     '領域＋補強　　　　　　L＋E
        LabelSpase_R(3) = 33     '領域＋補強　　　　　　L＋E
        LabelSpase_R(4) = 33     '領域＋補強　　　　　　L＋E
        Label_R(0) = 0
        For i = 1 To 4
            Label_R(i) = Label_R(i - 1) + LabelSpase_R(i)
        Next

        'イロイロな位置決め
        Dim btnX, btnY, btnWidth, btnHeight As Integer

        Dim LineX1, LineX2 As Single
        Dim LineY1, LineY2, LineY3 As Single
        Dim Font_Maejitu As Font
        Dim Font_AsaiHei As Font
        Dim Font_SukiHei As Font
        Dim Font_SmallHei As Font
        Dim H_Maejitu, H_AsaiHei, H_SmallHei, H_SukiHei As Single   '各フォントの高さ

        Dim Pen_Sen1 As Pen           '枠内罫線の線種
        Dim Pen_Ku1 As Pen            '枠外罫線の線種
        Dim Pen_Sen2 As Pen           '枠内罫線の太い線種

        Dim size1 As SizeF        '画面１の文字幅

        Dim LabelSapaceAER As Single

        Dim MojiX, MojiY1, MojiY2, MojiY3 As Single
        Dim RowY As Single            'リング行の文字位置
        Dim BoxW, BoxH As Single      '枠の幅と高さ
        Dim H As Single

        ' Everything on the page is placed relative to the printer margin rectangle, so margin
        ' settings move the whole layout.
        btnX = e.MarginBounds.Left
        btnY = e.MarginBounds.Top
        btnWidth = e.MarginBounds.Width
        btnHeight = e.MarginBounds.Height

        '日付、物件名文字用の大きさ設定
        Font_Maejitu = New Font("MS UI Gothic", 9)
        Font_AsaiHei = New Font("MS UI Gothic", 8)
        Font_SmallHei = New Font("MS UI Gothic", 7)
        Font_SukiHei = New Font("MS UI Gothic", 6)
        ' A 0.75 pen for ordinary rules and a 1.5 pen for the thick dividers and the outer frame.
        Pen_Sen1 = New Pen(Color.Black, 0.75)
        Pen_Sen2 = New Pen(Color.Black, 1.5)
        Pen_Ku1 = New Pen(Color.Black, 0.5)
        Dim stringFormat As New StringFormat()    '文字を置く時の構造体
        Dim sPrint As String

        ' Each font's line height on this Graphics, used to centre smaller text inside a row and
        ' to set the row pitch.
        H_Maejitu = Font_Maejitu.GetHeight(e.Graphics)
        H_AsaiHei = Font_AsaiHei.GetHeight(e.Graphics)
        H_SmallHei = Font_SmallHei.GetHeight(e.Graphics)
        H_SukiHei = Font_SukiHei.GetHeight(e.Graphics)

        ' 枠の上中央にタイトル出力
        H = H_Maejitu + Pmm(1)
        ' H, the table row pitch, is the 9pt line height plus Pmm(1). Each MojiY adds (H -
        ' fontHeight)/2 so that 8, 7 and 6pt text sits centred in a row of height H.
        LineY1 = btnY
        ' Baseline for the underlines, at the bottom of the 9pt header text.
        LineY3 = btnY + H_Maejitu
        LineY2 = LineY1
        MojiY1 = LineY2 + (H - H_AsaiHei) / 2
        MojiY2 = LineY2 + (H - H_SmallHei) / 2
        MojiY3 = LineY2 + (H - H_SukiHei) / 2


        sPrint = "物件名：" & mINP.sProject

        LineX1 = btnX
        ' 90 / 0.254 is 90 mm expressed in hundredths of an inch (about 354.3), the default unit
        ' of printer graphics. It fixes the project-name underline at 90 mm whatever the name's
        ' length.
        LineX2 = btnX + 90 / 0.254
        e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY3, LineX2, LineY3)
        MojiX = LineX1
        e.Graphics.DrawString(sPrint, Font_Maejitu, Brushes.Black, MojiX, LineY2)



        '　------　修整後の検討書として利用　-----
        If nKentouType = -1 Then
            ' Proposal mode picks between two titles depending on whether the beam has any rings
            ' (nRing = 0); the other modes always print the check-information title.
            If mHari(mPrin_NowNo).nRing = 0 Then
                sPrint = "EGリング　設置可否範囲による検討"
            Else
                sPrint = "EGリング　修正提案"
            End If
        Else
            sPrint = "EGリング　検討情報"
        End If

        ' The title is measured with a 1000-unit layout width and centred on the margin midpoint.
        ' Its underline runs exactly across the measured text width.
        size1 = e.Graphics.MeasureString(sPrint, Font_Maejitu, 1000, stringFormat)
        LineX1 = btnX + btnWidth / 2 - (size1.Width / 2)
        LineX2 = btnX + btnWidth / 2 + (size1.Width / 2)
        e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY3, LineX2, LineY3)
        MojiX = LineX1
        e.Graphics.DrawString(sPrint, Font_Maejitu, Brushes.Black, MojiX, LineY2)

        ' Optional date, right-aligned to the right margin and underlined like the title, printed
        ' only when n_chkDate is 1.
        If mPrintList.n_chkDate = 1 Then
            sPrint = "日付：" & DateTimePicker1.Text
            size1 = e.Graphics.MeasureString(sPrint, Font_Maejitu, 1000, stringFormat)
            LineX2 = btnX + btnWidth
            LineX1 = LineX2 - size1.Width
            e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY3, LineX2, LineY3)
            MojiX = LineX1
            e.Graphics.DrawString(sPrint, Font_Maejitu, Brushes.Black, MojiX, LineY2)
        End If

        ' The empty Then means the note about confirming results with the designer is left out
        ' only when the option is on and nchkProviso is 0. Every other combination prints it.
        If mKankyou.nOptionON = 1 And mKankyou.nchkProviso = 0 Then
        Else
            ' The note goes one 9pt line below the header, right-aligned.
            LineY2 = btnY + H_Maejitu * 2
            sPrint = "※検討書結果の採用は設計者にご確認下さい。"
            size1 = e.Graphics.MeasureString(sPrint, Font_AsaiHei, 1000, stringFormat)
            MojiX = btnX + btnWidth - size1.Width
            e.Graphics.DrawString(sPrint, Font_AsaiHei, Brushes.Black, MojiX, LineY2)
        End If

        Dim iRing As Short
        Dim iRing2 As Short
        Dim nPageLine As Short
        Dim iNG As Short
        Dim FuhoRealCnt As Short

        ' Builds intRing, the list of ring numbers this beam's table may show, and decides from
        ' its length whether the table needs a second page.
        If nKentouType = -1 Then
            If mPrintList.n_chkPrintOK = 1 Then
                With mHari(mPrin_NowNo)
                    iRing2 = .nRing
                    ' Identity list 1..nRing. Index 0 is allocated but never used.
                    ReDim intRing(iRing2)
                    For i = 1 To .nRing
                        intRing(i) = i
                    Next i
                    ' Thresholds: more than 24 listed rings gives the BaIsti type and 13 to 24
                    ' gives SBaIsti. Both cases split at row 13, so the first page always shows
                    ' rings 1 to 12.
                    If iRing2 > 24 Then
                        fPageLast = True
                        ' npType changes only while it is still the plain IDO value, so a
                        ' continuation type already set in mPDoc by an earlier page survives this
                        ' call.
                        If mPDoc.npType = eEGRing.EGRing_IDO_Syuusei Then
                            mPDoc.npType = eEGRing.BaIsti_than_Syuusei
                        End If
                        nPageLine = 13
                    Else
                        If .nRing > 12 Then
                            fPageLast = True
                            If mPDoc.npType = eEGRing.EGRing_IDO_Syuusei Then
                                mPDoc.npType = eEGRing.SBaIsti_than_Syuusei
                            End If
                            nPageLine = 13
                        Else
                            fPageLast = False
                            nPageLine = 0
                        End If
                    End If
                End With
            Else
                ' Filtered list: only rings whose sHantei is not "OK" get a position, so iRing2 is
                ' their count and intRing(k) is the real ring number of the k-th listed ring.
                iRing2 = 0
                With mHari(mPrin_NowNo)
                    For i = 1 To .nRing
                        If .mRing(i).sHantei <> "OK" Then
                            iRing2 = iRing2 + 1
                            ' Grows the array by one and keeps earlier entries. When every ring is
                            ' OK the array is never allocated, but nRingE is later capped at
                            ' iRing2 = 0, so the loop does not run and never indexes it.
                            ReDim Preserve intRing(iRing2)
                            intRing(iRing2) = i
                        End If
                    Next i
                End With
                ' The same thresholds are applied to the filtered count. For example, 30 rings
                ' with 15 not OK gives iRing2 = 15, so SBaIsti with nPageLine 13.
                If iRing2 > 24 Then
                    fPageLast = True
                    If mPDoc.npType = eEGRing.EGRing_IDO_Syuusei Then
                        mPDoc.npType = eEGRing.BaIsti_than_Syuusei
                    End If
                    nPageLine = 13
                Else
                    If iRing2 > 12 Then
                        fPageLast = True
                        If mPDoc.npType = eEGRing.EGRing_IDO_Syuusei Then
                            mPDoc.npType = eEGRing.SBaIsti_than_Syuusei
                        End If
                        nPageLine = 13
                    Else
                        fPageLast = False
                        nPageLine = 0
                    End If
                End If
            End If
        Else
            ' Non-proposal modes list all rings and use the non-Syuusei enum values, so the later
            ' Select Cases must name both families.
            With mHari(mPrin_NowNo)
                iRing2 = .nRing
                ReDim intRing(iRing2)
                For i = 1 To .nRing
                    intRing(i) = i
                Next i
                If iRing2 > 24 Then
                    fPageLast = True
                    If mPDoc.npType = eEGRing.EGRing_IDO Then
                        mPDoc.npType = eEGRing.BaIsti_than
                    End If
                    nPageLine = 13
                Else
                    If .nRing > 12 Then
                        fPageLast = True
                        If mPDoc.npType = eEGRing.EGRing_IDO Then
                            mPDoc.npType = eEGRing.SBaIsti_than
                        End If
                        nPageLine = 13
                    Else
                        fPageLast = False
                        nPageLine = 0
                    End If
                End If
            End With
        End If

        ' Counts the zones shown in the zone block and how many table lines they need. Past 32
        ' lines the zone block is split across two pages.
        intOK_NG = 0
        ' NG総数、OK総数カウント
        ' ３２行を過ぎる場合はページを２つにする。
        intOKCnt = 0
        iNG = 0
        For i = 1 To 32
            ' Zones with nNG = 1 are left out completely. Any other nNG is listed and its line
            ' cost added.
            If mHari(mPrin_NowNo).mZone(i).nNG <> 1 Then
                iNG = iNG + 1
                ReDim Preserve nZone(iNG)
                nZone(iNG) = i
                '
                If mHari(mPrin_NowNo).mZone(i).nNG = 0 Then
                    If mHari(mPrin_NowNo).mZone(i).fDev = eDev.Deviation_Others Then
                        intOK_NG = intOK_NG + 2 '枠外許容の場合は	2行必要
                    Else
                        intOK_NG = intOK_NG + 1
                    End If
                Else
                    intOK_NG = intOK_NG + 1
                End If
            End If
            ' Runs only until the first overflow. Later zones still go into nZone and iNG, but do
            ' not move the split point.
            If intOKCnt = 0 Then
                '
                If intOK_NG > 32 Then
                    FuhoRealCnt = iNG
                    fChekKeisiki = True
                    ' A zone overflow alone turns an IDO page into an SBaIsti page even when the
                    ' rings fit. BaIsti types set by the ring split are left unchanged.
                    If mPDoc.npType = eEGRing.EGRing_IDO_Syuusei Then
                        mPDoc.npType = eEGRing.SBaIsti_than_Syuusei
                    ElseIf mPDoc.npType = eEGRing.EGRing_IDO Then
                        mPDoc.npType = eEGRing.SBaIsti_than
                    End If
                    intOKCnt = 1
                End If
            End If
        Next i

        ' Without a zone split, the first page gets 1..iNG and the continuation range is 1..0,
        ' which is empty.
        If fChekKeisiki = True Then
            intP1 = 1
            intP2 = FuhoRealCnt - 1
            intP3 = FuhoRealCnt
            intP4 = iNG
        Else
            intP1 = 1
            intP2 = iNG
            intP3 = 1
            intP4 = 0
        End If

        '----------------------------梁------------------------------
        Print_Syuusei_Hari(e,
                   mPrin_NowNo,
                   Pen_Sen1,
                   Pen_Sen2,
                   btnX,
                   btnY + Pmm(10),
                   H,
                   0,
                   fChangeLabel)

        ' The second beam row block sits two row pitches below the first one. The argument that
        ' differs between the calls (0, then 1) selects which block Print_Syuusei_Hari draws.
        Print_Syuusei_Hari(e,
                          mPrin_NowNo,
                          Pen_Sen1,
                          Pen_Sen2,
                          btnX,
                          btnY + Pmm(10) + H * 2,
                          H,
                          1,
                          fChangeLabel)

        ' Top edge of the ring table, three rows under the start of the second beam block. The
        ' rules, the frame and RowY are all measured from here.
        LineY1 = btnY + Pmm(10) + H * 5
        Dim Hari_j As Short
        Dim nRingS As Short
        Dim nRingE As Short
        With mHari(mPrin_NowNo)
            Hari_j = 0

            ' The header baseline is half a Pmm lower than the table top. Here the MojiY values
            ' are centred within a 9pt line height, not within H.
            LineY2 = btnY + Pmm(10) + Pmm(0.5) + H * 5
            MojiY1 = LineY2 + (H_Maejitu - H_AsaiHei) / 2
            MojiY2 = LineY2 + (H_Maejitu - H_SmallHei) / 2
            MojiY3 = LineY2 + (H_Maejitu - H_SukiHei) / 2
            ' リング情報
            sPrint = "リング情報"
            ' The group caption spans columns 1 to 8, whose widths add up to Label_L(8). With the
            ' option on that is 90, so the caption is centred at 45.
            LabelSapaceAER = LabelSpase_L(1) + LabelSpase_L(2) + LabelSpase_L(3) + LabelSpase_L(4) + LabelSpase_L(5) + LabelSpase_L(6) + LabelSpase_L(7) + LabelSpase_L(8)
            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
            MojiX = btnX + Pmm(Label_L(0) + LabelSapaceAER / 2) - (size1.Width / 2)
            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2)
            ' Page-part tag shown only when the rings are split. Split first-page types get (その1)
            ' and Tomari continuation types get (その2). For any other npType, sPrint keeps the
            ' caption text.
            If fPageLast = True Then
                Select Case mPDoc.npType
                    Case eEGRing.SBaIsti_than_Syuusei, eEGRing.BaIsti_than_Syuusei,
                          eEGRing.SBaIsti_than, eEGRing.BaIsti_than
                        sPrint = "（その1）"
                    Case eEGRing.Ring_Tomari_Syuusei, eEGRing.Ring_TomariL_Syuusei,
                          eEGRing.Ring_Tomari, eEGRing.Ring_TomariL
                        sPrint = "（その2）"
                End Select
                LabelSapaceAER = 11
                size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                ' Right-aligned so that the tag ends 5 units left of edge Label_L(6).
                MojiX = btnX + Pmm(Label_L(6) - 5) - size1.Width
                e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2)
            End If


            ' Every column header uses the same placement: left edge + width/2 gives the column
            ' centre, and half the measured text width is subtracted. Adding + H puts the text in
            ' the second header row.
            sPrint = "No."
            LabelSapaceAER = LabelSpase_L(1)
            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
            MojiX = btnX + Pmm(Label_L(0) + LabelSapaceAER / 2) - (size1.Width / 2)
            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2 + H)

            sPrint = "型式"
            LabelSapaceAER = LabelSpase_L(2)
            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
            MojiX = btnX + Pmm(Label_L(1) + (LabelSapaceAER / 2)) - (size1.Width / 2)
            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2 + H)

            sPrint = "Lh'"
            LabelSapaceAER = LabelSpase_L(3)
            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
            MojiX = btnX + Pmm(Label_L(2) + (LabelSapaceAER / 2)) - (size1.Width / 2)
            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY3 + H)

            sPrint = "E"
            LabelSapaceAER = LabelSpase_L(4)
            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
            MojiX = btnX + Pmm(Label_L(3) + (LabelSapaceAER / 2)) - (size1.Width / 2)
            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2 + H)

            sPrint = "F値"
            LabelSapaceAER = LabelSpase_L(5)
            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
            MojiX = btnX + Pmm(Label_L(4) + (LabelSapaceAER / 2)) - (size1.Width / 2)
            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2 + H)

            sPrint = "下孔径"
            LabelSapaceAER = LabelSpase_L(6)
            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
            MojiX = btnX + Pmm(Label_L(5) + (LabelSapaceAER / 2)) - (size1.Width / 2)
            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2 + H)

            sPrint = "設置段"
            LabelSapaceAER = LabelSpase_L(7)
            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
            MojiX = btnX + Pmm(Label_L(6) + (LabelSapaceAER / 2)) - (size1.Width / 2)
            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2 + H)

            ' The stress header appears only with the option on, which matches column 8 having
            ' width 0 otherwise.
            If mKankyou.nOptionON = 1 Then
                sPrint = "応力"
                LabelSapaceAER = LabelSpase_L(8)
                size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                MojiX = btnX + Pmm(Label_L(7) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2 + H)

            End If


            ' Spanning caption in the first header row over columns 9 and 10. The Lh' and E
            ' sub-headers below it sit in the second row.
            sPrint = "設置可能寸法（孔芯）"
            LabelSapaceAER = LabelSpase_L(9) + LabelSpase_L(10)
            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
            MojiX = btnX + Pmm(Label_L(8) + (LabelSapaceAER / 2)) - (size1.Width / 2)
            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2)

            sPrint = "Lh'"
            LabelSapaceAER = LabelSpase_L(9)
            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
            MojiX = btnX + Pmm(Label_L(8) + (LabelSapaceAER / 2)) - (size1.Width / 2)
            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2 + H)

            sPrint = "E"
            LabelSapaceAER = LabelSpase_L(10)
            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
            MojiX = btnX + Pmm(Label_L(9) + (LabelSapaceAER / 2)) - (size1.Width / 2)
            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2 + H)

            ' Judgement-column headers depend on both the report mode and fSetMuhokyou. Only the
            ' fSetMuhokyou layouts split columns 12 and 13 into two sub-columns.
            If nKentouType = -1 Then

                If mMuhokyou.fSetMuhokyou = False Then
                    sPrint = "NG情報"
                    ' In this case "NG情報" spans columns 11 to 13 and sits half a row down, so it
                    ' is centred across both header rows.
                    LabelSapaceAER = LabelSpase_L(11) + LabelSpase_L(12) + LabelSpase_L(13)
                    size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                    MojiX = btnX + Pmm(Label_L(10) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                    e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2 + H / 2)

                Else
                    sPrint = "判定情報"
                    LabelSapaceAER = LabelSpase_L(11)
                    size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                    MojiX = btnX + Pmm(Label_L(10) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                    e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2 + H / 2)


                    ' The reinforcement-type caption includes the beam's sHokyouType_AK and spans
                    ' columns 12 and 13 in the first header row. 領域 and 補強 are printed under it.
                    sPrint = "無補強・補強ﾀｲﾌﾟ" & .inH.sHokyouType_AK
                    LabelSapaceAER = LabelSpase_L(12) + LabelSpase_L(13)
                    size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                    MojiX = btnX + Pmm(Label_L(11) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                    e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2)

                    sPrint = "領域"
                    LabelSapaceAER = LabelSpase_L(12)
                    size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                    MojiX = btnX + Pmm(Label_L(11) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                    e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2 + H)

                    sPrint = "補強"
                    LabelSapaceAER = LabelSpase_L(13)
                    size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                    MojiX = btnX + Pmm(Label_L(12) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                    e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2 + H)

                    ' Horizontal rule under the spanning caption, from edge 11 to edge 13, one row
                    ' below the table top.
                    LineX1 = btnX + Pmm(Label_L(11))
                    LineX2 = btnX + Pmm(Label_L(13))
                    LineY3 = LineY1 + H
                    e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY3, LineX2, LineY3)

                    LineX1 = btnX + Pmm(Label_L(11))
                    LineY3 = LineY1 + H * 2
                    ' Vertical divider between 領域 and 補強 at edge 12, only one row tall because the
                    ' caption above spans both columns.
                    LineX1 = btnX + Pmm(Label_L(12))
                    LineY3 = LineY1 + H
                    e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY3, LineX1, LineY3 + H)

                End If

            Else  'If nKentouType <> KENTOU_SYUUSEI は検討書用

                ' In check-report mode "NG情報" stays within column 11 whatever fSetMuhokyou is.
                ' Only the fSetMuhokyou case adds the type and area sub-headers.
                If mMuhokyou.fSetMuhokyou = False Then
                    sPrint = "NG情報"
                    LabelSapaceAER = LabelSpase_L(11)
                    size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                    MojiX = btnX + Pmm(Label_L(10) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                    e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2 + H / 2)

                Else
                    sPrint = "NG情報"
                    LabelSapaceAER = LabelSpase_L(11)
                    size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                    MojiX = btnX + Pmm(Label_L(10) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                    e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2 + H / 2)


                    sPrint = "無補強・補強ﾀｲﾌﾟ" & .inH.sHokyouType_AK
                    LabelSapaceAER = LabelSpase_L(12) + LabelSpase_L(13)
                    size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                    MojiX = btnX + Pmm(Label_L(11) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                    e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2)

                    sPrint = "領域"
                    LabelSapaceAER = LabelSpase_L(12)
                    size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                    MojiX = btnX + Pmm(Label_L(11) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                    e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2 + H)

                    sPrint = "補強"
                    LabelSapaceAER = LabelSpase_L(13)
                    size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                    MojiX = btnX + Pmm(Label_L(12) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                    e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, MojiY2 + H)

                    LineX1 = btnX + Pmm(Label_L(11))
                    LineX2 = btnX + Pmm(Label_L(13))
                    LineY3 = LineY1 + H
                    e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY3, LineX2, LineY3)

                    LineX1 = btnX + Pmm(Label_L(11))
                    LineY3 = LineY1 + H * 2
                    LineX1 = btnX + Pmm(Label_L(12))
                    LineY3 = LineY1 + H
                    e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY3, LineX1, LineY3 + H)

                End If
            End If

            ' Picks which positions of intRing this page shows, based on the page type set above
            ' or by earlier pages.
            Select Case (mPDoc.npType)
                Case eEGRing.EGRing_IDO_Syuusei, eEGRing.EGRing_IDO
                    nRingS = 1
                    nRingE = .nRing

                Case eEGRing.SBaIsti_than_Syuusei, eEGRing.SBaIsti_than      '段ｲﾗｽﾄ 検討書 その1
                    If fPageLast = True Then
                        nRingS = 1
                        ' Split first page: positions 1 to nPageLine-1, that is 1 to 12.
                        nRingE = nPageLine - 1
                    Else
                        nRingS = 1
                        nRingE = .nRing
                    End If

                Case eEGRing.BaIsti_than_Syuusei, eEGRing.BaIsti_than
                    If fPageLast = True Then
                        nRingS = 1
                        nRingE = nPageLine - 1
                    Else
                        nRingS = 1
                        nRingE = .nRing
                    End If

                Case eEGRing.Ring_Tomari_Syuusei, eEGRing.Ring_Tomari

                    If fPageLast = True Then
                        ' Continuation page: positions 13 to nRing when split. Unsplit, 1 to -1 is
                        ' an empty loop, so the ring table is left blank.
                        nRingS = nPageLine
                        nRingE = .nRing
                    Else
                        nRingS = 1
                        nRingE = -1
                    End If

                Case eEGRing.Ring_TomariL_Syuusei, eEGRing.Ring_TomariL

                    If fPageLast = True Then
                        nRingS = nPageLine
                        nRingE = .nRing
                    Else
                        nRingS = 1
                        nRingE = -1
                    End If

            End Select

            intRing2 = 0
            ' Caps the end at the number of listed rings so that a filtered intRing is never read
            ' past its length. For example, with 30 rings of which 15 are listed, the continuation
            ' page runs 13 to Math.Min(30, 15) = 15.
            nRingE = Math.Min(nRingE, iRing2)

            LineY1 = btnY + Pmm(10) + H * 5
            ' The range runs over positions in intRing, which lists only the rings counted above,
            ' and intRing2 counts only rows actually drawn, so skipped OK rings leave no gap. The
            ' Or operands are all evaluated, so .mRing(intRing(iRing)) is read for every position.
            For iRing = nRingS To nRingE
                ' In proposal mode with n_chkPrintOK 0, intRing already holds only non-OK rings,
                ' so this test passes for each of them. OK rings are left out here only when
                ' nKentouType is some value other than -1, 0 or 1 and OK printing is off.
                If mPrintList.n_chkPrintOK = 1 Or _
                   (.mRing(intRing(iRing)).sHantei <> "OK" Or _
                    nKentouType = 0 Or nKentouType = 1) Then
                    ' RowY uses the drawn-row count, so the first drawn ring lands at LineY1 + 2H,
                    ' directly under the two header rows, and each later one is one H lower.
                    intRing2 = intRing2 + 1
                    '
                    RowY = LineY1 + H * (intRing2 + 1) + Pmm(0.5) + (H_Maejitu - H_SmallHei) / 2

                    With .mRing(intRing(iRing))
                        '記号
                        If mMuhokyou.fSetMuhokyou = True And .fFusaiyou = True Then
                            ' Row for a ring not adopted in the fSetMuhokyou case. It shows the
                            ' number, the diameter, Lh and E, and dashes in the hole-data columns,
                            ' because it has no such data.
                            sPrint = .sRingNo
                            LabelSapaceAER = LabelSpase_L(1)
                            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                            MojiX = btnX + Pmm(Label_L(0) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                            ' .d is scaled by 1000 and joined as text. For example, d = 0.1 prints
                            ' as 100Φ.
                            sPrint = .d * 1000 & "Φ"
                            LabelSapaceAER = LabelSpase_L(2)
                            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                            MojiX = btnX + Pmm(Label_L(1) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                            ' Scaled by 1000 and formatted with grouping and at most one decimal.
                            ' For example, 1.2345 becomes 1234.5 and prints as "1,234.5". A value
                            ' of 0 prints as an empty cell because every digit placeholder is
                            ' optional.
                            sPrint = Format(.Lh * 1000, "#,###.#")
                            LabelSapaceAER = LabelSpase_L(3)
                            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                            MojiX = btnX + Pmm(Label_L(2) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                            sPrint = Format(.E * 1000, "#,###.#")
                            LabelSapaceAER = LabelSpase_L(4)
                            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                            MojiX = btnX + Pmm(Label_L(3) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                            sPrint = "-"
                            LabelSapaceAER = LabelSpase_L(5)
                            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                            MojiX = btnX + Pmm(Label_L(4) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                            sPrint = "-"
                            LabelSapaceAER = LabelSpase_L(6)
                            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                            MojiX = btnX + Pmm(Label_L(5) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                            sPrint = "-"
                            LabelSapaceAER = LabelSpase_L(7)
                            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                            MojiX = btnX + Pmm(Label_L(6) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                            ' Placeholder for the stress column, only when that column has width.
                            If mKankyou.nOptionON = 1 Then
                                sPrint = "-"
                                LabelSapaceAER = LabelSpase_L(8)
                                size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                                MojiX = btnX + Pmm(Label_L(7) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                                e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)
                            End If

                            ' ｙｇｒ
                            SpaceFlag = .fInsosei


                            ' i is reused here as the zone index that Get_Katasiki returns for the
                            ' ring's sDSizeNS. It is used directly as the mZone subscript.
                            i = Get_Katasiki(.sDSizeNS)

                            With mHari(mPrin_NowNo).mZone(i)
                                ' An unadopted ring shows no range: "-" if the zone is nNG 0,
                                ' "----" otherwise, in both dimension columns.
                                If .nNG = 0 Then
                                    sPrint = "-"
                                Else
                                    sPrint = "----"
                                End If

                                LabelSapaceAER = LabelSpase_L(9)
                                size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                                MojiX = btnX + Pmm(Label_L(8) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                                e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                                If .nNG = 0 Then
                                    sPrint = "-"
                                Else
                                    sPrint = "----"
                                End If

                                LabelSapaceAER = LabelSpase_L(10)
                                size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                                MojiX = btnX + Pmm(Label_L(9) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                                e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                            End With

                        Else
                            ' 記号
                            sPrint = .sRingNo
                            ' Row for an adopted ring, or for any ring when fSetMuhokyou is off:
                            ' real data in every column.
                            LabelSapaceAER = LabelSpase_L(1)
                            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                            MojiX = btnX + Pmm(Label_L(0) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                            ' 形式（下孔径）
                            If mMuhokyou.fSetMuhokyou = True And .fFusaiyou = True Then
                                sPrint = .sDSizeNSF
                                sPrint = sPrint.Remove(.sDSizeNSF.Length - 1, 1)
                                sPrint = sPrint & "Φ"
                            Else
                                sPrint = .sDSizeNSF
                            End If
                            LabelSapaceAER = LabelSpase_L(2)
                            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                            MojiX = btnX + Pmm(Label_L(1) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)


                            ' Lh
                            sPrint = Format(.Lh * 1000, "#,###.#")
                            LabelSapaceAER = LabelSpase_L(3)
                            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                            MojiX = btnX + Pmm(Label_L(2) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)


                            ' E
                            sPrint = Format(.E * 1000, "#,###.#")
                            LabelSapaceAER = LabelSpase_L(4)
                            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                            MojiX = btnX + Pmm(Label_L(3) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                            ' F値（幅）
                            sPrint = .F_w
                            ' F_w, dlHole and nsDan are assigned directly to sPrint, so they print
                            ' with default conversion, without the Format used for Lh and E.
                            LabelSapaceAER = LabelSpase_L(5)
                            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                            MojiX = btnX + Pmm(Label_L(4) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                            ' 下孔径　　ALLあき寸法
                            sPrint = .dlHole
                            LabelSapaceAER = LabelSpase_L(6)
                            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                            MojiX = btnX + Pmm(Label_L(5) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                            ' 設置段　　ALL
                            sPrint = .nsDan
                            LabelSapaceAER = LabelSpase_L(7)
                            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                            MojiX = btnX + Pmm(Label_L(6) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)


                            If mKankyou.nOptionON = 1 Then
                                ' A ★ marks individually entered stress. The flag stays True for
                                ' the rest of the call, so the footnote near the page bottom
                                ' prints once if any listed ring has it.
                                If .nInpStress = 1 Then
                                    sPrint = "★"
                                    fFuhoStress = True
                                Else
                                    sPrint = "-"
                                End If

                                LabelSapaceAER = LabelSpase_L(8)
                                size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                                MojiX = btnX + Pmm(Label_L(7) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                                e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                            End If

                            ' ｙｇｒ
                            SpaceFlag = .fInsosei

                            ' The allowable Lh' and E ranges come from the zone that matches this
                            ' ring's size, not from the ring itself.
                            i = Get_Katasiki(.sDSizeNS)
                            With mHari(mPrin_NowNo).mZone(i)
                                If .nNG = 0 Then
                                    Select Case .fDev
                                        ' Ceiling on the lower bound and Floor on the upper bound
                                        ' keep the printed window inside the computed one. For
                                        ' example, dLh1 = 0.1234 gives 124 and dLh2 = 0.5678 gives
                                        ' 567, so the cell prints [124～567].
                                        Case eDev.Deviation_Nomal   '枠内の場合
                                            ' LH
                                            sPrint = "[" & Format(Math.Ceiling(.dLh1 * 1000), "#,###") & "～" _
                                                   & Format(Math.Floor(.dLh2 * 1000), "#,###") & "]"

                                        ' D-hole zones have two separate allowed windows, printed
                                        ' side by side and separated by a space.
                                        Case eDev.Deviation_D     '１、D孔の場合
                                            ' LH

                                            sPrint = "[" & Format(Math.Ceiling(.dLh1 * 1000), "#,###") & "～" _
                                                   & Format(Math.Floor(.dLh2 * 1000), "#,###") & "] " _
                                                   & "[" & Format(Math.Ceiling(.dLh3 * 1000), "#,###") & "～" _
                                                   & Format(Math.Floor(.dLh4 * 1000), "#,###") & "]"

                                        ' These zones print three windows, which is why the zone
                                        ' count charges them two table lines.
                                        Case eDev.Deviation_Others   '２、胴全留の場合
                                            ' LH

                                            sPrint = "[" & Format(Math.Ceiling(.dLh1 * 1000), "#,###") & "～" _
                                                   & Format(Math.Floor(.dLh2 * 1000), "#,###") & "] " _
                                                   & "[" & Format(Math.Ceiling(.dLh3 * 1000), "#,###") & "～" _
                                                   & Format(Math.Floor(.dLh4 * 1000), "#,###") & "] " _
                                                   & "[" & Format(Math.Ceiling(.dLh5 * 1000), "#,###") & "～" _
                                                   & Format(Math.Floor(.dLh6 * 1000), "#,###") & "]"

                                    End Select
                                Else
                                    ' Zones with nNG other than 0 have no allowed range, so the
                                    ' cell shows dashes.
                                    sPrint = "----"
                                End If
                                LabelSapaceAER = LabelSpase_L(9)
                                size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                                MojiX = btnX + Pmm(Label_L(8) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                                e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                                If .nNG = 0 Then

                                    ' The ring's fInsosei value picks the E range. The SKB and
                                    ' SKBB variants use dsE1/dsE2 and every other value uses
                                    ' dE1/dE2.
                                    Select Case SpaceFlag
                                        Case eInsosei.Insosei_SKB, eInsosei.Insosei_SKBB
                                            ' LH
                                            sPrint = "[" & Format(Math.Ceiling(.dsE1 * 1000), "#,###") & "～" _
                                                      & Format(Math.Floor(.dsE2 * 1000), "#,###") & "]"
                                        Case Else
                                            sPrint = "[" & Format(Math.Ceiling(.dE1 * 1000), "#,###") & "～" _
                                                   & Format(Math.Floor(.dE2 * 1000), "#,###") & "]"
                                    End Select

                                Else
                                    sPrint = "----"
                                End If

                                LabelSapaceAER = LabelSpase_L(10)
                                size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                                MojiX = btnX + Pmm(Label_L(9) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                                e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)
                            End With
                        End If


                        ' The detailed judgement layout is used only when fSetMuhokyou is on and
                        ' the beam's nSetugou_6 is 0 or more. Otherwise only sHantei is printed.
                        If mMuhokyou.fSetMuhokyou = True And mHari(mPrin_NowNo).inH.nSetugou_6 >= 0 Then
                            '無補強段２段目の時

                            sPrint = .sMuhoZone
                            ' sMuhoZone is centred in the column between edges 11 and 12, under
                            ' the 領域 header.
                            LabelSapaceAER = LabelSpase_L(12)
                            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                            MojiX = btnX + Pmm(Label_L(11) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                            '無補強OK(E)　または　ヤカンでない無補強範囲NG
                            If .fFusaiyou = True Then
                                ' Maps nMuhoType 0 to 4 to a type word. Any other value leaves
                                ' sPrint unchanged, still holding sMuhoZone.
                                Select Case .nMuhoType
                                    Case 0
                                        sPrint = "無補強"
                                    Case 1
                                        sPrint = "在来"
                                    Case 2
                                        sPrint = "不可"
                                    Case 3
                                        sPrint = "※"
                                    Case 4
                                        sPrint = "－"
                                End Select

                                ' A non-empty sMuho_NG is appended after "・". Otherwise only the
                                ' 無補強 word gets "・OK", so 在来 or 不可 print alone.
                                If .sMuho_NG <> "" Then
                                    sPrint = sPrint & "・" & .sMuho_NG
                                Else
                                    If sPrint = "無補強" Then
                                        sPrint = sPrint & "・OK"
                                    End If
                                End If

                                size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                                ' This text is left-aligned just inside edge 10, not centred, so a
                                ' long result can run into the columns to its right.
                                MojiX = btnX + Pmm(Label_L(10) + 0.5)
                                e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                            Else
                                '無補強OK(L)
                                sPrint = .sHantei
                                ' When Check_D_OK returns 0 for this diameter, the diameter scaled
                                ' by 1000 is appended to the verdict.
                                If Check_D_OK(.d) = 0 Then
                                    sPrint = sPrint & " (孔径=" & .d * 1000 & ")"
                                End If

                                size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                                MojiX = btnX + Pmm(Label_L(10) + 2)
                                e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)
                            End If

                            '領域
                            Select Case .nMuhoType
                                Case 0
                                    sPrint = "無補強"
                                Case 1
                                    sPrint = "在来"
                                Case 2
                                    sPrint = "不可"
                                Case 3
                                    sPrint = "※"
                                Case 4
                                    sPrint = "－"
                            End Select
                            ' Type word for the 補強 column between edges 12 and 13. It uses the
                            ' same 0–4 mapping, and an out-of-range value keeps the previous text.
                            LabelSapaceAER = LabelSpase_L(13)
                            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                            MojiX = btnX + Pmm(Label_L(12) + (LabelSapaceAER / 2)) - (size1.Width / 2)
                            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                        Else
                            '無補強OK(L)
                            sPrint = .sHantei
                            If Check_D_OK(.d) = 0 Then
                                sPrint = sPrint & " (孔径=" & .d * 1000 & ")"
                            End If

                            size1 = e.Graphics.MeasureString(sPrint, Font_SmallHei, 1000, stringFormat)
                            MojiX = btnX + Pmm(Label_L(10) + 2)
                            ' Without the detailed layout, the verdict starts 2 units right of
                            ' edge 10.
                            e.Graphics.DrawString(sPrint, Font_SmallHei, Brushes.Black, MojiX, RowY)

                        End If
                    End With
                End If
            Next iRing
        End With

        ' dOctave is the vertical scale passed to Draw_Hari. It is the smaller of a span-based and
        ' a depth-based limit, so long or deep beams fit the side-view box.
        Dim CenterLabel As Double
        Dim dOctave As Double
        With mHari(mPrin_NowNo)
            ' Spans above 9000 shrink the scale in proportion. For example, iLS = 18000 gives
            ' Pmm(10) * 9000/18000 * 2 = Pmm(10). Spans up to 9000 keep Pmm(10) * 2.
            If .inH.iLS > 9000 Then
                CenterLabel = Pmm(10) * 9000 / .inH.iLS * 2
            Else
                CenterLabel = Pmm(10) * 2
            End If

            ' Depths above 0.9 divide by (5/3·D − 0.5). At D = 0.9 that is exactly 1, so the two
            ' branches meet; D = 1.2 gives 1.5 and a scale of Pmm(10) * 4/3.
            If .D > 0.9 Then
                cntOctaveR = Pmm(10) * 2 / (1.6666666666666667 * .D - 0.5)
            Else
                cntOctaveR = Pmm(10) * 2
            End If

            ' All ten listed page types take the smaller limit, and any other npType uses only the
            ' span-based one.
            Select Case mPDoc.npType
                Case eEGRing.EGRing_IDO_Syuusei, eEGRing.SBaIsti_than_Syuusei,
                        eEGRing.BaIsti_than_Syuusei, eEGRing.Ring_Tomari_Syuusei,
                        eEGRing.Ring_TomariL_Syuusei,
                        eEGRing.EGRing_IDO, eEGRing.SBaIsti_than,
                        eEGRing.BaIsti_than, eEGRing.Ring_Tomari,
                        eEGRing.Ring_TomariL

                    If CenterLabel < cntOctaveR Then
                        dOctave = CenterLabel
                    Else
                        dOctave = cntOctaveR
                    End If
                Case Else
                    dOctave = CenterLabel
            End Select

            BoxH = Pmm(35) + Pmm(20) + .D * dOctave

        End With
        '-----------
        'ヘッダーライン描画
        '-----------
        LineY3 = LineY1 + H
        ' Rule under the first header row, stopping at edge 10 because columns 11 to 13 draw their
        ' own partial rule only in the fSetMuhokyou layout.
        LineX1 = btnX
        LineX2 = btnX + Pmm(Label_L(10))
        e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY3, LineX2, LineY3)
        LineX2 = btnX + Pmm(Label_L(13))

        ' Continuation pages of the TomariL type draw 26 row rules and the others draw 12,
        ' matching the number of ring rows each can hold.
        If mPDoc.npType = eEGRing.Ring_TomariL_Syuusei OrElse mPDoc.npType = eEGRing.Ring_TomariL Then
            For i = 1 To 26
                LineY3 = LineY1 + (2 + i) * H
                e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY3, LineX2, LineY3)
            Next i
        Else
            For i = 1 To 12
                LineY3 = LineY1 + (2 + i) * H
                e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY3, LineX2, LineY3)
            Next i
        End If


        '無補強・補強ライン描画
        LineX1 = btnX
        LineX2 = btnX + Pmm(Label_L(13))
        LineY3 = LineY1 + H * 2
        ' Thick rule dividing the two header rows from the data rows.
        e.Graphics.DrawLine(Pen_Sen2, LineX1, LineY3, LineX2, LineY3)

        '採否、記号
        If mPDoc.npType = eEGRing.Ring_TomariL_Syuusei OrElse mPDoc.npType = eEGRing.Ring_TomariL Then
            ' Bottom of the vertical column rules: 2 header rows plus 27 data rows for TomariL,
            ' otherwise 2 plus 12.
            LineY3 = LineY1 + H * 29
        Else
            LineY3 = LineY1 + H * 14
        End If

        ' Thin column rules start one row down, so the first header row stays open for the
        ' spanning captions.
        LineX1 = btnX + Pmm(Label_L(1))
        e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY1 + H, LineX1, LineY3)
        '形式
        LineX1 = btnX + Pmm(Label_L(2))
        e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY1 + H, LineX1, LineY3)
        'Lh
        LineX1 = btnX + Pmm(Label_L(3))
        e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY1 + H, LineX1, LineY3)
        'E
        LineX1 = btnX + Pmm(Label_L(4))
        e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY1 + H, LineX1, LineY3)

        'F値
        LineX1 = btnX + Pmm(Label_L(5))
        e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY1 + H, LineX1, LineY3)

        '下孔径
        LineX1 = btnX + Pmm(Label_L(6))
        e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY1 + H, LineX1, LineY3)

        ' The rule at edge 7 is drawn only with the option on. With it off, edges 7 and 8 coincide
        ' and the thick rule at edge 8 covers it.
        If mKankyou.nOptionON = 1 Then
            '設置段
            LineX1 = btnX + Pmm(Label_L(7))
            e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY1 + H, LineX1, LineY3)

        End If
        '設置可能寸法（Lh'とEの境）
        LineX1 = btnX + Pmm(Label_L(9))
        e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY1 + H, LineX1, LineY3)

        '設置可能寸法（右端）
        LineX1 = btnX + Pmm(Label_L(10))
        ' Thick rules at edges 8 and 10 frame the allowed-dimension group and run the full height
        ' from the table top.
        e.Graphics.DrawLine(Pen_Sen2, LineX1, LineY1, LineX1, LineY3)

        '設置可能寸法（左端）
        LineX1 = btnX + Pmm(Label_L(8))
        e.Graphics.DrawLine(Pen_Sen2, LineX1, LineY1, LineX1, LineY3)


        'ラインＱ無し、計算枠縦描画
        If mMuhokyou.fSetMuhokyou = True Then

            ' The fSetMuhokyou layout adds a thick rule before column 12 and a thin one between 領域
            ' and 補強, starting below the headers.
            LineX1 = btnX + Pmm(Label_L(11))
            e.Graphics.DrawLine(Pen_Sen2, LineX1, LineY1, LineX1, LineY3)

            'リング本体高さ線
            LineX1 = btnX + Pmm(Label_L(12))
            e.Graphics.DrawLine(Pen_Sen1, LineX1, LineY1 + H * 2, LineX1, LineY3)

        End If

        ' 印の枠作成
        LineX1 = btnX
        ' Outer frame of the whole lower area: Label_L(13) wide and 37 rows tall from the table
        ' top.
        LineY1 = btnY + Pmm(10) + H * 5
        BoxW = Pmm(Label_L(13))
        BoxH = H * 37
        e.Graphics.DrawRectangle(Pen_Sen2, LineX1, LineY1, BoxW, BoxH)

        ' First-page types draw zones intP1..intP2 and always draw the section block. Continuation
        ' types draw intP3..intP4, which is empty when the zones were not split.
        Select Case mPDoc.npType
            Case eEGRing.EGRing_IDO_Syuusei, eEGRing.SBaIsti_than_Syuusei, eEGRing.BaIsti_than_Syuusei,
                       eEGRing.EGRing_IDO, eEGRing.SBaIsti_than, eEGRing.BaIsti_than
                Print_Syuusei_Zone(e,
                                mPrin_NowNo,
                                Pen_Sen1,
                                Pen_Sen2,
                                btnX,
                                btnY,
                                H,
                                nZone,
                                intP1,
                                intP2,
                                fChekKeisiki)
                ' The section block sits right of the table, from edge 13 to 44 Pmm further,
                ' starting 34 rows down and 5 rows tall.
                LineX1 = btnX + Pmm(Label_L(13))
                LineY1 = btnY + Pmm(10) + H * 34
                LineX2 = LineX1 + Pmm(44)
                LineY3 = LineY1 + H * 5
                Print_Syuusei_Sec(e,
                                  mPrin_NowNo,
                                  Pen_Sen1,
                                  Pen_Sen2,
                                  LineX1,
                                  LineY1,
                                  LineX2,
                                  LineY3,
                                  H)

            Case eEGRing.Ring_Tomari_Syuusei, eEGRing.Ring_TomariL_Syuusei,
                        eEGRing.Ring_Tomari, eEGRing.Ring_TomariL
                Print_Syuusei_Zone(e,
                                mPrin_NowNo,
                                Pen_Sen1,
                                Pen_Sen2,
                                btnX,
                                btnY,
                                H,
                                nZone,
                                intP3,
                                intP4,
                                fChekKeisiki)
                ' On a continuation page the section block is redrawn only when the zones were
                ' split.
                If fChekKeisiki = True Then
                    LineX1 = btnX + Pmm(Label_L(13))
                    LineY1 = btnY + Pmm(10) + H * 34
                    LineX2 = LineX1 + Pmm(44)
                    LineY3 = LineY1 + H * 5
                    Print_Syuusei_Sec(e,
                                      mPrin_NowNo,
                                      Pen_Sen1,
                                      Pen_Sen2,
                                      LineX1,
                                      LineY1,
                                      LineX2,
                                      LineY3,
                                      H)
                End If


        End Select


        ' Ｄｆ線、断面図

        ' Ｄ線
        If mPDoc.npType = eEGRing.Ring_TomariL_Syuusei OrElse mPDoc.npType = eEGRing.Ring_TomariL Then
            LineX1 = btnX
            ' TomariL pages have no side view; a single thick line closes the ring rows at row 34.
            LineY1 = btnY + Pmm(10) + H * 19 + H * 15
            LineY3 = LineY1
            e.Graphics.DrawLine(Pen_Sen2, LineX1, LineY3, LineX2, LineY3)
        Else
            LineX1 = btnX

            ' 断面図
            LineX2 = btnX + Pmm(Label_L(13))
            ' Side-view band from row 19 to row 34, the full table width, with its caption in the
            ' top-left corner.
            LineY1 = btnY + Pmm(10) + H * 19
            LineY3 = LineY1
            e.Graphics.DrawLine(Pen_Sen2, LineX1, LineY3, LineX2, LineY3)

            sPrint = "梁側面図"
            size1 = e.Graphics.MeasureString(sPrint, Font_AsaiHei, 1000, stringFormat)
            MojiX = LineX1 + Pmm(0.5)
            e.Graphics.DrawString(sPrint, Font_AsaiHei, Brushes.Black, MojiX, LineY1 + Pmm(0.5))

            LineY1 = btnY + Pmm(10) + H * 19
            BoxH = H * 15
            BoxW = Pmm(Label_L(13))
            ' Draw_Hari gets the band rectangle, the scale dOctave chosen above and the report
            ' mode.
            Draw_Hari(mPrin_NowNo,
                       e,
                       LineX1,
                       LineY1,
                       BoxW,
                       BoxH,
                       dOctave,
                       nKentouType)

            ' Thick line closing the side view. LineY1 now sits at row 34, where the comment area
            ' starts.
            LineY1 = LineY1 + H * 15
            LineY3 = LineY1
            e.Graphics.DrawLine(Pen_Sen2, LineX1, LineY3, LineX2, LineY3)

        End If


        '　コメント欄
        sPrint = "コメント欄"
        ' Both branches leave LineY1 at row 34, so the comment caption starts at the same height
        ' on every page type.
        size1 = e.Graphics.MeasureString(sPrint, Font_AsaiHei, 1000, stringFormat)
        MojiX = LineX1 + Pmm(0.5)
        e.Graphics.DrawString(sPrint, Font_AsaiHei, Brushes.Black, MojiX, LineY1 + Pmm(0.5))

        If fFuhoStress = True Then
            ' Footnote explaining ★, printed bottom-right only when some drawn ring had nInpStress
            ' = 1.
            sPrint = "★付きは個別応力入力リングを示します。"
            size1 = e.Graphics.MeasureString(sPrint, Font_AsaiHei, 1000, stringFormat)
            MojiX = btnX + btnWidth - size1.Width
            LineY2 = btnY + btnHeight - size1.Height
            e.Graphics.DrawString(sPrint, Font_AsaiHei, Brushes.Black, MojiX, LineY2)
        End If

        If mPrintList.n_chkVersion = 1 Then
            ' Application version printed bottom-left when n_chkVersion is 1.
            sPrint = String.Format("Ver. {0}", Application.ProductVersion.ToString())
            size1 = e.Graphics.MeasureString(sPrint, Font_AsaiHei, 1000, stringFormat)
            MojiX = btnX
            LineY2 = btnY + btnHeight - size1.Height
            e.Graphics.DrawString(sPrint, Font_AsaiHei, Brushes.Black, MojiX, LineY2)

        End If


        ' MaxPageNo counts every page printed. NowPrintPage advances only when page numbers are
        ' printed, and the number is centred at the bottom.
        mPrin.MaxPageNo = mPrin.MaxPageNo + 1
        If mPrintList.n_chkPageNo = 1 Then
            mPrin.NowPrintPage = mPrin.NowPrintPage + 1
            sPrint = "- " & mPrin.NowPrintPage & " -"
            size1 = e.Graphics.MeasureString(sPrint, Font_Maejitu, 1000, stringFormat)
            MojiX = btnX + btnWidth / 2 - (size1.Width / 2)
            LineY2 = btnY + btnHeight - size1.Height
            e.Graphics.DrawString(sPrint, Font_Maejitu, Brushes.Black, MojiX, LineY2)
        End If

        ' リソースを解放する
        Pen_Sen1.Dispose()
        Pen_Sen2.Dispose()
        Pen_Ku1.Dispose()
        Font_Maejitu.Dispose()
        Font_AsaiHei.Dispose()
        Font_SmallHei.Dispose()
        Font_SukiHei.Dispose()

        stringFormat.Dispose()
        'ポインタをインクリメント
        Select Case mPDoc.npType
            ' An IDO page moves straight to the next beam that Get_PrintSyuuseiPage returns. A
            ' result of 0 is replaced by -1.
            Case eEGRing.EGRing_IDO_Syuusei
                mPrin_NowNo = Get_PrintSyuuseiPage(mPrin_NowNo + 1)
                If mPrin_NowNo = 0 Then
                    mPrin_NowNo = -1
                End If
            ' First pages of a split keep mPrin_NowNo, so the same beam is still selected for its
            ' continuation page.
            Case eEGRing.SBaIsti_than_Syuusei
            Case eEGRing.BaIsti_than_Syuusei
            Case eEGRing.Ring_Tomari_Syuusei
                ' After a continuation page, the next beam starts from the plain IDO_Syuusei type
                ' so its own split test begins fresh. Without this reset, the next beam would be
                ' treated as a continuation.
                mPrin_NowNo = Get_PrintSyuuseiPage(mPrin_NowNo + 1)
                If mPrin_NowNo = 0 Then
                    mPrin_NowNo = -1
                Else

                    mPDoc.npType = eEGRing.EGRing_IDO_Syuusei

                End If
            Case eEGRing.Ring_TomariL_Syuusei
                mPrin_NowNo = Get_PrintSyuuseiPage(mPrin_NowNo + 1)
                If mPrin_NowNo = 0 Then
                    mPrin_NowNo = -1
                Else
                    mPDoc.npType = eEGRing.EGRing_IDO_Syuusei
                End If

        End Select

    End Sub

End Class
