' Draws one printed page of the EG ring design-policy sheet onto the print Graphics, then moves
' the shared page state in mPrin on to the next page. The header holds the underlined project
' name, a centred title and an optional date. Below it, an EMF picture is chosen by mPrin.NowNo,
' and only on page 1 a two-column list of labels and mTeki values is laid over it. The footer
' optionally shows the version and a page number. Each call bumps MaxPageNo, may bump
' NowPrintPage, and steps NowNo up to 4 and then to -1, so the caller must invoke it once per page
' in order.
Option Strict Off
Option Explicit On
Partial Public Class frmMain
    Inherits Form

    Private f As Integer

#Region "EGリング設計方針をプリントアウト"
    '---------------------------------------------------------------------------------------
    '   Purpose : EGリング設計方針をプリントアウト
    '
    '   Inputs  : e            ：PrintPageEventArgs
    '
    '    Date   : 2016.11.04
    '---------------------------------------------------------------------------------------
    Private Sub Print_Housin(e As System.Drawing.Printing.PrintPageEventArgs)

        Dim pFont As Font
        Dim pFontBold As Font
        Dim pFont8 As Font
        Dim pImage As Image
        Dim n_XOFF_mm As Double
        Dim pPen As Pen
        Dim pStrFormat As StringFormat
        Dim sBuff As String
        Dim Siz As SizeF
        Dim nHeight As Integer
        Dim f_HeightN As Single
        Dim f_Height7 As Single
        Dim f_Height8 As Single
        ' f0–f4 are scratch coordinates reused by every block, as line endpoints in the header and
        ' as text origins in the list, so each block sets all of them before it draws.
        Dim f1 As Single
        Dim f2 As Single
        Dim f3 As Single
        Dim f4 As Single
        Dim f0 As Single
        Dim tWidth As Integer

        ' MarginBounds is in hundredths of an inch, and every position below is measured from
        ' these margins.
        Dim leftMargin As Integer = e.MarginBounds.Left
        Dim TopMargin As Integer = e.MarginBounds.Top


        tWidth = e.MarginBounds.Width
        nHeight = e.MarginBounds.Height
        n_XOFF_mm = 1
        pFont = New Font("MS UI Gothic", 9)
        pFont8 = New Font("MS UI Gothic", 8)
        pFontBold = New Font("MS UI Gothic", 8.5)
        pStrFormat = New StringFormat()
        pPen = New Pen(Color.Black, 1)

        ' These font heights are the row pitch: the header underlines use f_Height7 (from the
        ' 9-point font), and the list rows use f_HeightN plus Pmm(1).
        f_Height7 = pFont.GetHeight(e.Graphics)
        f_Height8 = pFont8.GetHeight(e.Graphics)
        f_HeightN = pFontBold.GetHeight(e.Graphics)

        '-- wing
        '物件名(固定)
        sBuff = "物件名：" + mINP.sProject

        f1 = leftMargin
        f2 = TopMargin
        ' The underline under the project name has a fixed length, while the title and date
        ' underlines are sized from their measured text.
        f3 = leftMargin + 354.33070866141736

        ' The text is drawn at the top margin and the line one font height lower, so the line sits
        ' under the text.
        f4 = TopMargin + f_Height7
        e.Graphics.DrawLine(pPen, f1, f4, f3, f4)

        f0 = f1
        f4 = f2
        e.Graphics.DrawString(sBuff, pFont, Brushes.Black, f0, f4)

        sBuff = "EGリング　設計方針"
        ' The measured width centres the title: with tWidth 1000 and a width of 200, the underline
        ' runs from leftMargin+400 to leftMargin+600, and the text starts at its left end.
        Siz = e.Graphics.MeasureString(sBuff, pFont, 1000, pStrFormat)

        '中央上化粧罫線
        '左の罫線
        f1 = leftMargin + tWidth / 2 - Siz.Width / 2
        f2 = TopMargin
        '右の罫線(下)
        f3 = leftMargin + tWidth / 2 + Siz.Width / 2

        f4 = TopMargin + f_Height7
        e.Graphics.DrawLine(pPen, f1, f4, f3, f4)

        '表題
        f0 = f1
        f4 = f2
        e.Graphics.DrawString(sBuff, pFont, Brushes.Black, f0, f4)
        '日付
        If mPrintList.n_chkDate = 1 Then
            ' The date is right-aligned: its right edge is the right margin, and its start is that
            ' edge minus the measured width.
            sBuff = "日付：" + DateTimePicker1.Text
            Siz = e.Graphics.MeasureString(sBuff, pFont, 1000, pStrFormat)

            f3 = leftMargin + tWidth
            f1 = f3 - Siz.Width
            f2 = TopMargin
            f4 = TopMargin + f_Height7
            e.Graphics.DrawLine(pPen, f1, f4, f3, f4)

            f0 = f1
            f4 = f2
            e.Graphics.DrawString(sBuff, pFont, Brushes.Black, f0, f4)
        End If


        '-- vMap
        pImage = Drawing.Image.FromFile(System.IO.Path.Combine(sAppPath, "Include", "Z" & mPrin.NowNo & ".emf"))

        ' Image.FromFile throws if the Z<NowNo>.emf file is absent, so every page number reached
        ' needs a matching file under Include.
        e.Graphics.DrawImage(pImage, New Rectangle(leftMargin + Pmm(10), TopMargin + Pmm(10), Pmm(260), Pmm(195)))

        ' The list appears only on the page where NowNo is 1; other pages carry just the picture,
        ' header and footer.
        If mPrin.NowNo = 1 Then
            '適用範囲
            sBuff = "【本工事での適用範囲】"
            ' The left column starts below the picture's top edge, and every row moves down by one
            ' bold-font height plus Pmm(1).
            f0 = leftMargin + Pmm(20)
            f1 = TopMargin + Pmm(128)

            e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            f0 += Pmm(3)
            sBuff = "・ウエブ幅厚比"
            f1 += f_HeightN + Pmm(1)
            e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            sBuff = "・最大梁せい"
            f1 += f_HeightN + Pmm(1)
            e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            sBuff = "・貫通孔径"
            f1 += f_HeightN + Pmm(1)
            e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            sBuff = "・孔の最小ピッチ"
            f1 += f_HeightN + Pmm(1)
            e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            sBuff = "・リング間隔距離"
            ' When nchkP075 is 1, the right column prints an extra continuation row under the
            ' pitch value, so the ring-spacing label skips a row to stay level with its own value.
            If mTeki.nchkP075 = 1 Then
                f1 += (f_HeightN + Pmm(1)) * 2
            Else
                f1 += f_HeightN + Pmm(1)
            End If
            e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            sBuff = "・塑性化領域への貫通孔設置数"
            f1 += f_HeightN + Pmm(1)
            e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            sBuff = "・塑性化領域の範囲"
            f1 += f_HeightN + Pmm(1)
            e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            ' When both the L0 and D range rows print on the right, the range takes two rows, and
            ' the left column skips one to keep later labels aligned.
            If mTeki.nchkSoseiL = 1 And mTeki.nchkSoseiD = 1 Then
                f1 += f_HeightN + Pmm(1)
            End If

            If mTeki.nchkG_7D18_D2 = 1 Then
                sBuff = "・塑性化領域外の偏心量 "
                f1 += f_HeightN + Pmm(1)
                e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            End If

            If mTeki.nchkB_7D18_D2 = 1 Then
                sBuff = "・小梁の偏心量"
                f1 += f_HeightN + Pmm(1)
                e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            End If

            ' With nchkNoMp set, this row becomes a note instead of a label, and the right column
            ' prints no Mp value for it.
            If mTeki.nchkNoMp = 0 Then
                sBuff = "・Mp割増"
            Else
                sBuff = "※終局応力を検討しない"
            End If
            f1 += f_HeightN + Pmm(1)
            e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            If mTeki.nchkNoWeb = 1 Then
                sBuff = "※短期検討で曲げ設計時のウェブを考慮しない"
                f1 += f_HeightN + Pmm(1)
                e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            End If

            ' The right column is offset from the indented labels and restarts at the header's y.
            ' It advances before its first draw, so its first value lines up with the first label,
            ' not the header.
            f0 += Pmm(43)
            f1 = TopMargin + Pmm(128)

            sBuff = "ランク"
            ' Ranks are prepended in reverse order so they read in ascending order; with FA and FC
            ' set, the result is "FA FC ランク".
            If mTeki.nchkFD = 1 Then sBuff = "FD " + sBuff
            If mTeki.nchkFC = 1 Then sBuff = "FC " + sBuff
            If mTeki.nchkFB = 1 Then sBuff = "FB " + sBuff
            If mTeki.nchkFA = 1 Then sBuff = "FA " + sBuff

            sBuff = ": " + sBuff
            f1 += f_HeightN + Pmm(1)
            e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)

            ' With "#,###.#", 1234.5 prints as "1,234.5".
            sBuff = ": " + Format(mTeki.dD_1500, "#,###.#") + " mm 以下"
            f1 += f_HeightN + Pmm(1)
            e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)

            sBuff = ": " + Format(mTeki.dd_100, "###") + " ≦ d ≦ " + Format(mTeki.dd_750, "###") + " かつ d ≦ " _
                     & mTeki.n2D & "D / " & mTeki.nD3
            f1 += f_HeightN + Pmm(1)
            e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)

            sBuff = ": " & mTeki.dP_075 & " ×(d1 + d2 ) 以上"
            f1 += f_HeightN + Pmm(1)
            e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            If mTeki.nchkP075 = 1 Then
                sBuff = "  かつ D の小さい方以上"
                f1 += f_HeightN + Pmm(1)
                e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            End If

            sBuff = ": " & mTeki.dPP_30 & " mm 以上"
            f1 += f_HeightN + Pmm(1)
            e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)

            If mTeki.nchkNoMp = 0 Then
                ' The hole count applies only when Mp is checked; otherwise a dash keeps the row
                ' aligned with its label.
                sBuff = ": " & mTeki.nSoseiN & " 箇所以内"
            Else
                sBuff = ": -"
            End If
            f1 += f_HeightN + Pmm(1)
            e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)

            If mTeki.nchkSoseiL = 1 Then
                sBuff = ": " + Format(mTeki.dSoseiL_01, "0.00") + " × L0"
                f1 += f_HeightN + Pmm(1)
                e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            End If

            If mTeki.nchkSoseiD = 1 Then
                ' When the L0 row is already printed, the D row is its continuation and has no
                ' leading colon.
                If mTeki.nchkSoseiL = 1 Then
                    sBuff = "  " + Format(mTeki.dSoseiD_2, "0.00") + " × D"
                Else
                    sBuff = ": " + Format(mTeki.dSoseiD_2, "0.00") + " × D"
                End If
                f1 += f_HeightN + Pmm(1)
                e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            End If


            If mTeki.nchkG_7D18_D2 = 1 Then
                sBuff = ": e ≦ 7D / 18 - d / 2"
                f1 += f_HeightN + Pmm(1)
                e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            End If
            If mTeki.nchkB_7D18_D2 = 1 Then
                sBuff = ": e ≦ 7D / 18 - d / 2"
                f1 += f_HeightN + Pmm(1)
                e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            End If

            If mTeki.nchkNoMp = 0 Then
                sBuff = ": " + Format(mTeki.dWarimasiMp, "0.0") + " × Mp"
                f1 += f_HeightN + Pmm(1)
                e.Graphics.DrawString(sBuff, pFontBold, Brushes.Black, f0, f1)
            End If
        End If

        ' MaxPageNo grows on every call, whether or not page numbers are printed.
        mPrin.MaxPageNo = mPrin.MaxPageNo + 1
        '*******************************
        'バージョン（固定）
        If mPrintList.n_chkVersion = 1 Then
            ' The version sits at the bottom-left, with its bottom edge on the bottom margin.
            sBuff = String.Format("Ver. {0}", Application.ProductVersion.ToString)

            Siz = e.Graphics.MeasureString(sBuff, pFont8, 1000, pStrFormat)
            f0 = leftMargin
            f1 = TopMargin + nHeight - Siz.Height
            e.Graphics.DrawString(sBuff, pFont8, Brushes.Black, f0, f1)
        End If
        'ページNo（可印刷なし）
        If mPrintList.n_chkPageNo = 1 Then
            ' NowPrintPage grows only while page numbering is on, so numbering counts only pages
            ' printed with it enabled.
            mPrin.NowPrintPage = mPrin.NowPrintPage + 1
            sBuff = "- " & mPrin.NowPrintPage & " -"
            Siz = e.Graphics.MeasureString(sBuff, pFont, 1000, pStrFormat)
            f0 = leftMargin + tWidth / 2 - Siz.Width / 2
            f1 = TopMargin + nHeight - Siz.Height
            e.Graphics.DrawString(sBuff, pFont, Brushes.Black, f0, f1)
        End If

        ' The pen, fonts, format and image were created here and are released here; Brushes.Black
        ' is a shared stock brush and is not disposed.
        pPen.Dispose()
        pFont.Dispose()
        pFont8.Dispose()
        pFontBold.Dispose()
        pStrFormat.Dispose()
        pImage.Dispose()
        ' NowNo rises by one per page up to 4, and after the page drawn with NowNo 4 it becomes
        ' -1.
        If mPrin.NowNo < 4 Then
            mPrin.NowNo += 1
        Else
            mPrin.NowNo = -1
        End If

    End Sub

#End Region

End Class
