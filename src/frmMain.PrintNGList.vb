' Draws one page of the NG detail sheet onto the print page graphics. It draws a header band with
' the project name, a centred title and an optional date. Below that it draws a three-column table
' of the NG entries whose nFlag is 1, then an optional note, version text and page number.
' Set_NGList is called before mNGList is read. The row count gathered while drawing the entries is
' then used to size the grid lines, so the grid can only be drawn after the entry loop. The page
' counters in mPrin are updated on every call.
Option Explicit On
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' NG項目印刷
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Print_NGList(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim MyFontL As Font
        Dim MyFontM As Font
        Dim MyFontS As Font
        Dim MyfontSS As Font

        Dim x As Single             'X座標（ポイント）
        Dim y As Single             'Y座標（ポイント）
        Dim w As Single             '幅（ポイント）
        Dim strOutput As String     '印字する文字列
        Dim sSize As SizeF          '印字する文字列のサイズ
        Dim SPos As Single          'サイズ
        Dim left As Integer         '左マージン
        Dim top As Integer          '上マージン
        Dim width As Integer        '幅
        Dim height As Integer       '高さ
        Dim scale As Double         '拡大率
        Dim ItemX(3) As Single      '印刷X位置
        Dim sf As StringFormat      '中央表示のための設定

        Dim LineH As Integer        '1行の高さ

        Dim xTemp As Single
        Dim yTemp As Single
        Dim LineH_M As Single        '1行の高さ
        Dim LineH_S As Single        '1行の高さ
        Dim LineH_SS As Single       '1行の高さ
        Dim yPosM As Single          '文字のY座標
        Dim yPosS As Single          '文字のY座標
        Dim yPosSS As Single         '文字のY座標

        Dim wi As Single             '幅（ポイント）
        Dim TemY As Single

        Dim i As Short
        Dim cntRow As Short

        '印刷X位置
        ItemX(0) = 0
        ' Column offsets run 0, 20, 50 and 270; each is passed through Pmm before use, so column 1
        ' starts at left + Pmm(20) and column 2 at left + Pmm(50).
        ItemX(1) = ItemX(0) + 20
        ItemX(2) = ItemX(1) + 30
        ItemX(3) = ItemX(2) + 220

        '左マージンと上マージンを取得
        left = e.MarginBounds.Left
        top = e.MarginBounds.Top

        '印刷可能幅の取得
        width = e.MarginBounds.Width
        height = e.MarginBounds.Height
        scale = 1.0#

        'フォントとペンとブラシの設定
        MyFontL = New Font("MS UI Gothic", 9) '文字サイズ
        MyFontM = New Font("MS UI Gothic", 8) '文字サイズ
        MyFontS = New Font("MS UI Gothic", 7) '文字サイズ
        MyfontSS = New Font("MS UI Gothic", 6) '文字サイズ

        'フォーマット
        sf = New StringFormat

        'ペンの設定
        Dim pn As System.Drawing.Pen
        Dim pnB As System.Drawing.Pen
        Dim pnS As System.Drawing.Pen

        pn = New Pen(Color.Black, 0.75)
        pnB = New Pen(Color.Black, 1.5)
        pnS = New Pen(Color.Black, 0.5)

        '行の中心を設定
        LineH = MyFontL.GetHeight(e.Graphics)
        LineH_M = MyFontM.GetHeight(e.Graphics)
        LineH_S = MyFontS.GetHeight(e.Graphics)
        LineH_SS = MyfontSS.GetHeight(e.Graphics)
        ' wi is the height of one table row. Each yPos value centres its font inside a row: the
        ' row top plus half of the spare height (wi minus the font height).
        wi = LineH + Pmm(1)
        yTemp = top
        ' TemY is the underline position shared by all three header texts, one large-font line
        ' below the top margin.
        TemY = top + LineH
        y = yTemp
        yPosM = y + (wi - LineH_M) / 2
        yPosS = y + (wi - LineH_S) / 2
        yPosSS = y + (wi - LineH_SS) / 2

        '物件名
        '-----------------------------------------------------
        strOutput = "物件名：" & mINP.sProject
        'X座標
        xTemp = left
        ' The project name underline has a fixed length from the left margin, whatever the length
        ' of the text.
        w = CSng(left + 354.33070866141736#)
        e.Graphics.DrawLine(pn, xTemp, TemY, w, TemY)
        'タイトル表示
        x = xTemp
        e.Graphics.DrawString(strOutput, MyFontL, Brushes.Black, x, y)

        'タイトル
        '―――――――――――――――――――――――――――――――――――――――――――――――――――
        strOutput = "EGリング　NG詳細"
        sSize = e.Graphics.MeasureString((strOutput), MyFontL, 1000, sf)
        ' Centring example: with a width of 500 and a text width of 100, the underline runs from
        ' left + 200 to left + 300.
        xTemp = left + width / 2 - (sSize.Width / 2)
        w = left + width / 2 + (sSize.Width / 2)
        e.Graphics.DrawLine(pn, xTemp, TemY, w, TemY)
        x = xTemp
        e.Graphics.DrawString(strOutput, MyFontL, Brushes.Black, x, y)

        If mPrintList.n_chkDate = 1 Then
            '日付
            '―――――――――――――――――――――――――――――――――――――――――――――――――――
            strOutput = "日付：" & DateTimePicker1.Text
            'X座標
            sSize = e.Graphics.MeasureString((strOutput), MyFontL, 1000, sf)
            ' The date is right-aligned so that its right edge, and its underline, end exactly at
            ' the right margin.
            w = left + width
            xTemp = w - sSize.Width
            e.Graphics.DrawLine(pn, xTemp, TemY, w, TemY)
            x = xTemp
            e.Graphics.DrawString(strOutput, MyFontL, Brushes.Black, x, y)
        End If

        '項目タイトル
        'NG記号    : NG種類     : 対応方法
        '-----------------------------------------------------
        cntRow = 0
        '開始位置
        y = top + Pmm(10)
        ' Row 0 of the table (the header) starts Pmm(10) below the top margin. Data row n starts n
        ' * wi lower.
        yTemp = top + Pmm(10)
        yPosM = yTemp + (wi - LineH_M) / 2
        yPosS = yTemp + (wi - LineH_S) / 2
        yPosSS = yTemp + (wi - LineH_SS) / 2
        'NG記号
        strOutput = "NG記号"
        SPos = 20
        sSize = e.Graphics.MeasureString((strOutput), MyFontS, 1000, sf)
        ' Each heading is centred in its column: the column start plus half the SPos width, minus
        ' half the text width. NG種類 centres on Pmm(35) and 対応方法 on Pmm(100).
        x = left + Pmm(SPos / 2) - (sSize.Width / 2)
        e.Graphics.DrawString(strOutput, MyFontS, Brushes.Black, x, yPosS)
        'NG項目
        strOutput = "NG種類"
        SPos = 30
        sSize = e.Graphics.MeasureString((strOutput), MyFontS, 1000, sf)
        x = left + Pmm(ItemX(1) + (SPos / 2)) - (sSize.Width / 2)
        e.Graphics.DrawString(strOutput, MyFontS, Brushes.Black, x, yPosS)
        '対応方法
        strOutput = "対応方法"
        SPos = 100
        sSize = e.Graphics.MeasureString((strOutput), MyFontS, 1000, sf)
        x = left + Pmm(ItemX(2) + (SPos / 2)) - (sSize.Width / 2)
        e.Graphics.DrawString(strOutput, MyFontS, Brushes.Black, x, yPosS)

        'NG項目
        '-----------------------------------------------------
        Call Set_NGList()
        ' Only entries with nFlag = 1 take a row, so cntRow can be smaller than nNGList. If no
        ' entry is flagged, only the header row is drawn.
        For i = 1 To nNGList
            With mNGList(i)
                If .nFlag = 1 Then
                    cntRow = cntRow + 1

                    'Y座標
                    y += wi
                    ' The row position comes from cntRow, not from i, so skipped entries leave no
                    ' gaps.
                    yTemp = top + Pmm(10) + wi * cntRow
                    yPosM = yTemp + (wi - LineH_M) / 2
                    yPosS = yTemp + (wi - LineH_S) / 2
                    yPosSS = yTemp + (wi - LineH_SS) / 2

                    'NG記号
                    strOutput = .sNG_Sign
                    SPos = 30
                    sSize = e.Graphics.MeasureString((strOutput), MyFontM, 1000, sf)
                    x = left + Pmm(2)
                    e.Graphics.DrawString(strOutput, MyFontM, Brushes.Black, x, yPosM)
                    'NG項目
                    strOutput = .sNG_Type
                    SPos = 30
                    sSize = e.Graphics.MeasureString((strOutput), MyFontM, 1000, sf)
                    x = left + Pmm(ItemX(1) + 2)
                    e.Graphics.DrawString(strOutput, MyFontM, Brushes.Black, x, yPosM)
                    '推奨値
                    strOutput = .sNG
                    ' The &N1& and &N2& placeholders in the text are replaced per sign. For LHK_NG
                    ' with nSoseiN = 3 they become 3 and 4. PP_NG and JJ_NG both fill &N1& from
                    ' dPP_30. Any other sign prints its text unchanged.
                    Select Case .sNG_Sign
                        Case "LHK_NG"
                            '変数宣言
                            Dim mString = New System.Text.StringBuilder(strOutput)
                            mString.Replace("&N1&", CStr(mTeki.nSoseiN))
                            mString.Replace("&N2&", CStr(mTeki.nSoseiN + 1))
                            strOutput = mString.ToString
                        Case "PP_NG"
                            '変数宣言
                            Dim mString = New System.Text.StringBuilder(strOutput)
                            mString.Replace("&N1&", CStr(mTeki.dPP_30))
                            strOutput = mString.ToString
                        Case "JJ_NG"
                            '変数宣言
                            Dim mString = New System.Text.StringBuilder(strOutput)
                            mString.Replace("&N1&", CStr(mTeki.dPP_30))
                            strOutput = mString.ToString
                        Case Else
                    End Select
                    SPos = 30
                    sSize = e.Graphics.MeasureString((strOutput), MyFontM, 1000, sf)
                    x = left + Pmm(ItemX(2) + 2)
                    e.Graphics.DrawString(strOutput, MyFontM, Brushes.Black, x, yPosM)
                End If
            End With
        Next

        'カラム（左から）
        '-----------------------------------------------------
        xTemp = left   'X座標
        w = left + width 'X座標
        ' The line at i * wi is the top edge of data row i. It divides the header from row 1 and
        ' each row from the next. The bottom of the last row is left to the rectangle below.
        For i = 1 To cntRow
            yTemp = top + Pmm(10) + wi * i
            e.Graphics.DrawLine(pn, xTemp, yTemp, w, yTemp)
        Next
        yTemp = top + Pmm(10)
        ' The vertical dividers span cntRow + 1 rows, the header included.
        TemY = top + Pmm(10) + (cntRow + 1) * wi
        xTemp = left + Pmm(ItemX(1))
        e.Graphics.DrawLine(pn, xTemp, yTemp, xTemp, TemY)
        xTemp = left + Pmm(ItemX(2))
        e.Graphics.DrawLine(pn, xTemp, yTemp, xTemp, TemY)
        xTemp = left
        ' DrawRectangle takes a width and a height, not a second corner. That is why w and TemY
        ' hold sizes here rather than absolute coordinates.
        w = width
        yTemp = top + Pmm(10)
        TemY = (cntRow + 1) * wi
        e.Graphics.DrawRectangle(pnB, xTemp, yTemp, w, TemY)

        ' The note is skipped only when nOptionON is 1 and nchkProviso is 0. Every other
        ' combination prints it right-aligned two large lines below the top margin.
        If mKankyou.nOptionON = 1 And mKankyou.nchkProviso = 0 Then
            GoTo Foot
        End If
        y = top + LineH * 2
        strOutput = "※検討書結果の採用は設計者にご確認下さい。"
        sSize = e.Graphics.MeasureString((strOutput), MyFontM, 1000, sf)
        x = (left + width) - sSize.Width
        e.Graphics.DrawString(strOutput, MyFontM, Brushes.Black, x, y)
Foot:
        'バージョン
        '-----------------------------------------------------
        If mPrintList.n_chkVersion = 1 Then
            ' The version text sits at the bottom-left of the margin area, with its bottom edge on
            ' the bottom margin.
            strOutput = String.Format("Ver. {0}", Application.ProductVersion.ToString)
            sSize = e.Graphics.MeasureString((strOutput), MyFontM, 1000, sf)
            x = left
            y = (top + height) - sSize.Height
            e.Graphics.DrawString(strOutput, MyFontM, Brushes.Black, x, y)
        End If

        ' MaxPageNo grows on every call. NowPrintPage grows only when page numbers are printed, so
        ' the two counters can differ.
        mPrin.MaxPageNo += 1
        '印刷ページ通番を印字「- 1 -」の様な表示
        '―――――――――――――――――――――――――――――――――――――――――――――――――――
        If mPrintList.n_chkPageNo = 1 Then
            mPrin.NowPrintPage += 1
            ' When NowPrintPage was 2 before this call, the page prints "- 3 -", centred on the
            ' bottom margin.
            strOutput = "- " & CStr(mPrin.NowPrintPage) & " -"
            sSize = e.Graphics.MeasureString((strOutput), MyFontL, 1000, sf)
            x = left + width / 2 - (sSize.Width / 2)
            y = (top + height) - sSize.Height
            e.Graphics.DrawString(strOutput, MyFontL, Brushes.Black, x, y)
        End If

        '使用したオブジェクトを破棄
        pn.Dispose()
        pnB.Dispose()
        pnS.Dispose()
        MyFontL.Dispose()
        MyFontM.Dispose()
        MyFontS.Dispose()
        MyfontSS.Dispose()
        sf.Dispose()

        ' NowNo is reset to -1 once the page has been drawn.
        mPrin.NowNo = -1
    End Sub

End Class
