Partial Public Class frmMain

    '＜梁情報の印刷＞
    ''' <summary>
    ''' 梁情報の行を印刷する（Get_InfoHari の内容）。
    ''' nMode 0: header of the beam block of the correction and M-Q pages (2 rows, 208 mm wide);
    ''' 1: the beam mHari(mPrin_NowNo) under it (3 rows: left, middle, right).
    ''' nMode 2: header of the check list (2 rows, 277 mm wide, beam and ring columns);
    ''' 3: the beam mHari(mPrin_NowNo) with one row per ring, at least 3 rows.
    ''' fMark becomes True when a ring with its own stress input (★) is printed; it is never cleared
    ''' here, so a caller can collect it over several beams.
    ''' </summary>
    Public Sub Print_Syuusei_Hari(ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                                  ByVal mPrin_NowNo As Short, _
                                  ByVal p1 As System.Drawing.Pen, _
                                  ByVal p2 As System.Drawing.Pen, _
                                  ByVal orgX As Single, _
                                  ByVal orgY As Single, _
                                  ByVal tRowPitch As Single, _
                                  ByVal nMode As Short, _
                                  ByRef fMark As Boolean)

        Dim aW() As Single              '列幅(mm)
        Dim aH1() As String             '見出し１行目
        Dim aH2() As String             '見出し２行目
        Dim nBeamCol As Short           '梁情報の列数（以降はリング情報）
        Dim nRows As Short              '行数
        Dim sCell(,) As String          '表の文字列(列,行)
        Dim i, j As Short

        Select Case nMode
            Case 0, 1
                aW = New Single() {8, 12, 14, 24, 36, 10, 10, 14, 11, 11, 11, 11, 11, 11, 14}
                aH1 = New String() {"階", "通り", "梁符号", "種別", "梁断面", "F値", "F値", "L", "L3", "L5", "LL1", "L7", "QL左", "床荷重", "W"}
                aH2 = New String() {"", "X・Y", "", "接合部", "左・中央・右", "ｳｪﾌﾞ", "ﾌﾗﾝｼﾞ", "L0", "L4", "L6", "LL2", "L8", "QL右", "負担幅", "要因"}
                nBeamCol = aW.Length
            Case Else
                aW = New Single() {8, 12, 16, 26, 38, 10, 10, 14, 14, 12, 12, 14, 10, 13, 13, 13, 10, 32}
                aH1 = New String() {"階", "通り", "梁符号", "種別", "梁断面", "F値", "F値", "L", "W", "総合", "No.", "型式", "孔径", "Lh'", "Lh", "E", "F値", "判定"}
                aH2 = New String() {"", "X・Y", "", "接合部", "左・中央・右", "ｳｪﾌﾞ", "ﾌﾗﾝｼﾞ", "L0", "要因", "判定", "", "", "", "", "", "", "", ""}
                nBeamCol = 10
        End Select

        Select Case nMode
            Case 0, 2
                '見出し
                nRows = 2
                ReDim sCell(aW.Length - 1, 1)
                For i = 0 To aW.Length - 1
                    sCell(i, 0) = aH1(i)
                    sCell(i, 1) = aH2(i)
                Next
            Case Else
                '梁の内容
                nRows = 3
                If nMode = 3 AndAlso mHari(mPrin_NowNo).nRing > 3 Then nRows = mHari(mPrin_NowNo).nRing
                ReDim sCell(aW.Length - 1, nRows - 1)
                For i = 0 To aW.Length - 1
                    For j = 0 To nRows - 1
                        sCell(i, j) = ""
                    Next
                Next

                Get_InfoHari(mPrin_NowNo)
                With mInfoHari
                    sCell(0, 0) = .s01_FL
                    sCell(1, 0) = .s02_tX
                    sCell(1, 1) = .s02_tY
                    sCell(2, 0) = .s03_Sign
                    sCell(3, 0) = .s04_Syubetu
                    sCell(3, 1) = .s04_Setugou
                    sCell(4, 0) = "左:" & .s06_LHariSize
                    sCell(4, 1) = "中:" & .s06_MHariSize
                    sCell(4, 2) = "右:" & .s06_RHariSize
                    sCell(5, 0) = .s07_LFw
                    sCell(5, 1) = .s07_MFw
                    sCell(5, 2) = .s07_RFw
                    ' Get_InfoHari sets the flange values only for hybrid beams.
                    If mHari(mPrin_NowNo).inH.nchkHybrid = 1 Then
                        sCell(6, 0) = .s08_LFf
                        sCell(6, 1) = .s08_MFf
                        sCell(6, 2) = .s08_RFf
                    Else
                        sCell(6, 0) = "-"
                        sCell(6, 1) = "-"
                        sCell(6, 2) = "-"
                    End If
                    sCell(7, 0) = .s09_iLS
                    sCell(7, 1) = .s09_iL0
                    If nMode = 1 Then
                        sCell(8, 0) = .s10_iL3
                        sCell(8, 1) = .s10_iL4
                        sCell(9, 0) = .s11_iL5
                        sCell(9, 1) = .s11_iL6
                        sCell(10, 0) = .s12_iLL1
                        sCell(10, 1) = .s12_iLL2
                        sCell(11, 0) = .s13_iL7
                        sCell(11, 1) = .s13_iL8
                        sCell(12, 0) = .s14_dW4_LQL
                        sCell(12, 1) = .s14_dW4_RQL
                        sCell(13, 0) = .s15_dW1_Yukakajyuu
                        sCell(13, 1) = .s15_dW1_Futanhaba
                        sCell(14, 0) = .s16_W
                        sCell(14, 1) = .s16_Youin
                    Else
                        sCell(8, 0) = .s16_W
                        sCell(8, 1) = .s16_Youin
                    End If
                End With

                If nMode = 3 Then
                    With mHari(mPrin_NowNo)
                        sCell(9, 0) = .sAllHantei
                        For j = 1 To .nRing
                            With .mRing(j)
                                sCell(10, j - 1) = .sRingNo
                                ' As on the correction page, ★ marks a ring with its own stress
                                ' input while the option is on.
                                If mKankyou.nOptionON = 1 And .nInpStress = 1 Then
                                    sCell(10, j - 1) = "★" & .sRingNo
                                    fMark = True
                                End If
                                sCell(11, j - 1) = .sDSizeNSF
                                sCell(12, j - 1) = CStr(.d * 1000)
                                sCell(13, j - 1) = Format(.pLh * 1000, "#,##0.#")
                                sCell(14, j - 1) = Format(.Lh * 1000, "#,##0.#")
                                sCell(15, j - 1) = Format(.E * 1000, "#,##0.#")
                                sCell(16, j - 1) = CStr(.F_w)
                                sCell(17, j - 1) = .sHantei
                                If Check_D_OK(.d) = 0 Then
                                    sCell(17, j - 1) = .sHantei & " (孔径=" & .d * 1000 & ")"
                                End If
                            End With
                        Next j
                    End With
                End If
        End Select

        '文字
        Dim Font7 As New System.Drawing.Font("MS UI Gothic", 7)
        Dim font6 As New System.Drawing.Font("MS UI Gothic", 6)
        Dim tFormat As New System.Drawing.StringFormat
        Dim fnt As System.Drawing.Font
        Dim sizef As SizeF
        Dim xL As Single                '列の左端(mm)
        Dim x, y As Single

        xL = 0
        For i = 0 To aW.Length - 1
            For j = 0 To nRows - 1
                If sCell(i, j) <> "" Then
                    ' A text wider than its column is printed one point smaller.
                    fnt = Font7
                    sizef = e.Graphics.MeasureString(sCell(i, j), fnt, 1000, tFormat)
                    If sizef.Width > Pmm(aW(i) - 0.5) Then
                        fnt = font6
                        sizef = e.Graphics.MeasureString(sCell(i, j), fnt, 1000, tFormat)
                    End If
                    If (nMode = 1 Or nMode = 3) And (i = 4 Or (nMode = 3 And i = aW.Length - 1)) Then
                        '断面・判定は左寄せ
                        x = orgX + Pmm(xL + 0.5)
                    Else
                        x = orgX + Pmm(xL + aW(i) / 2) - sizef.Width / 2
                    End If
                    y = orgY + tRowPitch * j + (tRowPitch - fnt.GetHeight(e.Graphics)) / 2
                    e.Graphics.DrawString(sCell(i, j), fnt, Brushes.Black, x, y)
                End If
            Next j
            xL = xL + aW(i)
        Next i

        '罫線
        Dim xR As Single = orgX + Pmm(xL)   '右端
        Dim yB As Single = orgY + tRowPitch * nRows   '下端
        xL = 0
        For i = 0 To aW.Length - 2
            xL = xL + aW(i)
            If i = nBeamCol - 1 Then
                '梁情報とリング情報の区切り
                e.Graphics.DrawLine(p2, orgX + Pmm(xL), orgY, orgX + Pmm(xL), yB)
            Else
                e.Graphics.DrawLine(p1, orgX + Pmm(xL), orgY, orgX + Pmm(xL), yB)
            End If
        Next i
        If nMode = 3 Then
            'リング行の区切り
            xL = 0
            For i = 0 To nBeamCol - 1
                xL = xL + aW(i)
            Next
            For j = 1 To nRows - 1
                e.Graphics.DrawLine(p1, orgX + Pmm(xL), orgY + tRowPitch * j, xR, orgY + tRowPitch * j)
            Next
        End If
        e.Graphics.DrawRectangle(p2, orgX, orgY, xR - orgX, yB - orgY)

        Font7.Dispose()
        font6.Dispose()
        tFormat.Dispose()
    End Sub

    ''' <summary>
    ''' Mono's preview draws each page on a bitmap of PaperSize and ignores Landscape, which cuts
    ''' off the right of the landscape pages. For a preview, or the pages PagePrintController draws
    ''' (any controller but the standard one), the page therefore gets the landscape size itself;
    ''' MarginBounds stay the same.
    ''' </summary>
    Private Sub PrintDocument1_QueryPageSettings(sender As Object, e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument1.QueryPageSettings
        If e.PageSettings.Landscape AndAlso Not TypeOf PrintDocument1.PrintController Is System.Drawing.Printing.StandardPrintController Then
            Dim p As System.Drawing.Printing.PaperSize = e.PageSettings.PaperSize
            e.PageSettings.PaperSize = New System.Drawing.Printing.PaperSize(p.PaperName, p.Height, p.Width)
            e.PageSettings.Landscape = False
        End If
    End Sub

End Class
