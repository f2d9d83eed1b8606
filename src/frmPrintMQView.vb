' A print-preview window that restores its position, size, window state and two-page layout flag
' from the "frmKentouView" section of the INI file on load, then lets the user choose a page grid
' for ExPrintPreviewControlMQ. The up and down buttons move through pages by parsing the "current
' / total" text in tstPageMQ and write the new page back to mPDoc.nNowPageMQ, which the Activated
' handler shows again. Printing sets the shared mPDoc flags and page total first, then hands
' frmMain.PrintDocument1 to PagePrintController.Print_Pages, shows a completion message and closes
' the form.
Imports System.Drawing.Printing
Public Class frmPrintMQView
    ''' <summary>
    ''' Two-page layout flag: 0 puts two pages side by side (2 columns, 1 row), 1 stacks them (1
    ''' column, 2 rows); only Set_MQButton reads it.
    ''' </summary>
    Private fTateYoko As Short

    '------------------------------------------------------------
    '   アクティブとき
    '------------------------------------------------------------
    Private Sub frmPrintMQView_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' Refreshed on every activation from the shared counters, e.g. "1 / 4"; the paging
        ' handlers later parse this same text.
        tstPageMQ.Text = mPDoc.nNowPageMQ & " / " & mPDoc.nTotalMQ
        ToolStrip1.Refresh()
    End Sub

    '------------------------------------------------------------
    '   画面が開いた時の処理
    '------------------------------------------------------------
    Private Sub frmMQView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Posit As Point
        ' Missing keys fall back to position 0,0 and a size of 800 by 600.
        Posit.X = GetPrivateProfileInt("frmKentouView", "LOCATION_X", 0, sIniFilename)
        Posit.Y = GetPrivateProfileInt("frmKentouView", "LOCATION_Y", 0, sIniFilename)
        Dim sz As Point
        sz.X = GetPrivateProfileInt("frmKentouView", "SIZE_WIDTH", 800, sIniFilename)
        sz.Y = GetPrivateProfileInt("frmKentouView", "SIZE_HEIGHT", 600, sIniFilename)

        Me.Location = Posit
        Me.Size = sz
        ' The stored number is used as the FormWindowState, so 0 opens the window in the normal
        ' state.
        Me.WindowState = CShort(GetPrivateProfileInt("frmKentouView", "WINDOWSTATE", 0, sIniFilename))
        fTateYoko = CShort(GetPrivateProfileInt("frmKentouView", "f_TATEYOKO", 0, sIniFilename))

        ' Scales the previewed pages to fit the control.
        ExPrintPreviewControlMQ.AutoZoom = True

        tslPrinterName.Text = "[ " & frmMain.PrintDocument1.PrinterSettings.PrinterName & " ]"

    End Sub

    ''' <summary>
    ''' With n = 0 every layout and paging control is disabled and one page is shown; any other n
    ''' enables the layout buttons, leaves paging disabled and picks the grid from fTateYoko, and an
    ''' fTateYoko other than 0 or 1 leaves the grid as it was.
    ''' </summary>
    Private Sub Set_MQButton(ByVal n As Short)
        Select Case n
            Case 0 ' 資料なし
                tsbP1MQ.Enabled = False
                tsbP2YMQ.Enabled = False
                tsbP2TMQ.Enabled = False
                tstPageMQ.Text = ""
                tsbDNMQ.Enabled = False
                tstPageMQ.Enabled = False
                tsbUPMQ.Enabled = False
                ExPrintPreviewControlMQ.Columns = 1
                ExPrintPreviewControlMQ.Rows = 1
            Case Else
                tsbP1MQ.Enabled = True
                tsbP2YMQ.Enabled = True
                tsbP2TMQ.Enabled = True
                tstPageMQ.Text = ""
                tsbDNMQ.Enabled = False
                tstPageMQ.Enabled = False
                tsbUPMQ.Enabled = False

                Select Case fTateYoko
                    Case 0 ' 横2
                        ExPrintPreviewControlMQ.Columns = 2
                        ExPrintPreviewControlMQ.Rows = 1
                    Case 1 ' 縦2
                        ExPrintPreviewControlMQ.Columns = 1
                        ExPrintPreviewControlMQ.Rows = 2
                End Select
        End Select
    End Sub

    '-------------------------------------------------------------------------------
    '   標準設定ボタンの処理
    '-------------------------------------------------------------------------------
    Private Sub tsbP1MQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbP1MQ.Click
        ' Does not change fTateYoko, so Set_MQButton still restores the last two-page choice.
        With ExPrintPreviewControlMQ
            .Columns = 1
            .Rows = 1
            .Refresh()
        End With
    End Sub

    Private Sub ExPrintPreviewControlK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExPrintPreviewControlMQ.Click

    End Sub

    Private Sub tsbAutoZoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAutoZoom.Click
        ExPrintPreviewControlMQ.AutoZoom = True
    End Sub

    Private Sub tsbP2YMQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbP2YMQ.Click
        With ExPrintPreviewControlMQ
            ' Recorded so that Set_MQButton rebuilds the same side-by-side layout.
            fTateYoko = 0
            .Columns = 2
            .Rows = 1
            .Refresh()
        End With
    End Sub

    Private Sub tsbP2TMQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbP2TMQ.Click
        With ExPrintPreviewControlMQ
            ' Recorded so that Set_MQButton rebuilds the same stacked layout.
            fTateYoko = 1
            .Columns = 1
            .Rows = 2
            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' The four-, six- and nine-page grids leave fTateYoko unchanged.
    ''' </summary>
    Private Sub tsbP4MQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbP4MQ.Click
        With ExPrintPreviewControlMQ
            .Columns = 2
            .Rows = 2
            .Refresh()
        End With
    End Sub

    Private Sub tsbP6MQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbP6MQ.Click
        With ExPrintPreviewControlMQ
            .Columns = 3
            .Rows = 2
            .Refresh()
        End With
    End Sub

    Private Sub tsbP9MQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbP9MQ.Click
        With ExPrintPreviewControlMQ
            .Columns = 3
            .Rows = 3
            .Refresh()
        End With
    End Sub

    '-------------------------------------------------------------------------------
    '   印刷ボタンの処理
    '-------------------------------------------------------------------------------
    Private Sub tsbPrintMQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintMQ.Click
        ' These shared values must be set before Print_Pages, because the print-page handler reads
        ' them to decide what to draw.
        mPDoc.npMQ = 1 ' 印刷中フラグＯＮ
        mPDoc.nStartMQ = 1 ' 印刷開始
        mPDoc.nViewType = 2 ' 検討状態を印刷(リング検討結果印字)
        mPDoc.nNowPageMQ = 1
        ' Three items fit on a page, so the total is rounded up: 7 items give Ceiling(2.33) = 3
        ' pages, and 0 items give 0.
        mPDoc.nTotalMQ = CShort(Math.Ceiling(mPDoc.nCheckNum / 3))
        frmMain.PrintDocument1.DocumentName = mINP.sProject

        PagePrintController.Print_Pages(frmMain.PrintDocument1)  ' イベントProc PrintDocum1_PrintPageが起動する

        Dim S As String
        S = "印刷が終了しました。"
        ' The OK/Cancel result is ignored; either choice closes the form.
        MsgBox(S, MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "リング検討結果の印刷")

        Me.Close()
    End Sub

    '-------------------------------------------------------------------------------
    '   閉じるボタン
    '-------------------------------------------------------------------------------
    Private Sub tsbCloseMQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCloseMQ.Click
        Me.Close()  ' フォームを閉じる
    End Sub

    '------------------------------------------------------------
    '   現在表示しているページから1ページ 前へ
    '------------------------------------------------------------
    Private Sub tsbUPK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUPMQ.Click
        Dim nowPage As Short
        ' Val reads only the leading number, so "2 / 4" gives 2; an empty box gives 0, and the
        ' next page becomes 1.
        nowPage = CShort(Val(tstPageMQ.Text))
        If nowPage < mPDoc.nTotalMQ Then
            nowPage = nowPage + 1
            tstPageMQ.Text = nowPage & " / " & mPDoc.nTotalMQ
            ' StartPage is zero-based, so page 3 sets StartPage to 2.
            ExPrintPreviewControlMQ.StartPage = nowPage - 1
            mPDoc.nNowPageMQ = nowPage
            tsbDNMQ.Enabled = True
            ' Down is re-enabled on every step, but Up is disabled only on reaching the last page,
            ' e.g. going from "3 / 4" to 4.
            If nowPage = mPDoc.nTotalMQ Then
                tsbUPMQ.Enabled = False
            End If
        End If
    End Sub

    '------------------------------------------------------------
    '   現在表示しているページから1ページ 後へ
    '------------------------------------------------------------
    Private Sub tsbDNMQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDNMQ.Click
        Dim nowPage As Short
        ' Parsed the same way as the forward handler: "3 / 4" becomes 2 with StartPage 1, and Down
        ' is disabled once page 1 is reached.
        nowPage = CShort(Val(tstPageMQ.Text))
        If nowPage > 1 Then
            nowPage = nowPage - 1
            tstPageMQ.Text = nowPage & " / " & mPDoc.nTotalMQ
            ExPrintPreviewControlMQ.StartPage = nowPage - 1
            tsbUPMQ.Enabled = True
            If nowPage = 1 Then
                tsbDNMQ.Enabled = False
            End If
            mPDoc.nNowPageMQ = nowPage
        End If
    End Sub

    Private Sub tsbPrintSetMQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintSetMQ.Click
        ' The label is rebuilt from PrintDocument1's printer settings only when the dialog returns
        ' OK; on cancel it keeps the previous name.
        If dlgSelectPrinter.ShowDialog() = DialogResult.OK Then
            tslPrinterName.Text = "[ " & frmMain.PrintDocument1.PrinterSettings.PrinterName & " ]"
        End If

    End Sub

End Class
