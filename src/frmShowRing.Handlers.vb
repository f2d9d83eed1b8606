' Code-behind handlers for a ring results form. They copy the displayed values to the clipboard as
' tab-separated text, capture GroupBox3 as an image, and bulk-check or uncheck rings in
' clstRingNo. They also redraw the selected ring's graph into picM_Q and start a landscape A4
' print preview of the checked rings, three per page. Several handlers share the form-level iH and
' iR: a ring is read from iH.mRing into iR for display, and iR is written back after the stress
' dialog before every ring is recomputed.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Partial Public Class frmShowRing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is wired up somewhere else.
    ''' </summary>
    Private Sub lstRingNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lblL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblL.Click

    End Sub

    ''' <summary>
    ''' lblL copies on double-click, while lblY and lblP copy on a single click.
    ''' </summary>
    Private Sub lblL_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblL.DoubleClick

        'クリップボードにコピー
        Check_Copy()

    End Sub

    Private Sub lblY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblY.Click

        'クリップボードにコピー
        Check_Copy()

    End Sub

    Private Sub lblP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblP.Click

        'クリップボードにコピー
        Check_Copy()

    End Sub

    ''' <summary>
    ''' Builds five CRLF-separated rows of tab-separated label texts, headed 長期, 短期＋, 短期－, 終局＋ and
    ''' 終局－. Both 短期 rows share the Mhy, Mhfy and Qhy columns and differ only in the dQ and dM
    ''' labels ending in 1 or 2. The two 終局 rows pair up the same way with the p labels. The string
    ''' goes on the clipboard and a confirmation box is shown.
    ''' </summary>
    Private Sub Check_Copy()
        Dim dataObjA As New DataObject()
        Dim clipStr As String
        Dim clipOut As Integer
        Dim nLine(9) As String
        nLine(0) = "長期" & vbTab
        nLine(1) = lbl_Mhl.Text
        nLine(2) = vbTab
        nLine(3) = lbl_Mhfl.Text
        nLine(4) = vbTab
        nLine(5) = lbl_Qhl.Text
        nLine(6) = vbTab
        nLine(7) = lbl_dQhl.Text
        nLine(8) = vbTab
        nLine(9) = lbl_dMhl.Text

        clipStr = nLine(0) & nLine(1) & nLine(2) & nLine(3) & nLine(4) & nLine(5) & _
        nLine(6) & nLine(7) & nLine(8) & nLine(9)

        ' ReDim without Preserve clears the array, so the text built so far is carried forward in
        ' nLine(0) and each block adds one row after a leading vbCrLf.
        ReDim nLine(10)
        nLine(0) = clipStr
        nLine(1) = vbCrLf & "短期＋" & vbTab
        nLine(2) = lbl_Mhy.Text
        nLine(3) = vbTab
        nLine(4) = lbl_Mhfy.Text
        nLine(5) = vbTab
        nLine(6) = lbl_Qhy.Text
        nLine(7) = vbTab
        nLine(8) = lbl_dQhy1.Text
        nLine(9) = vbTab
        nLine(10) = lbl_dMhy1.Text

        clipStr = nLine(0) & nLine(1) & nLine(2) & nLine(3) & nLine(4) & nLine(5) & _
        nLine(6) & nLine(7) & nLine(8) & nLine(9) & nLine(10)

        ReDim nLine(10)
        nLine(0) = clipStr
        nLine(1) = vbCrLf & "短期－" & vbTab
        nLine(2) = lbl_Mhy.Text
        nLine(3) = vbTab
        nLine(4) = lbl_Mhfy.Text
        nLine(5) = vbTab
        nLine(6) = lbl_Qhy.Text
        nLine(7) = vbTab
        nLine(8) = lbl_dQhy2.Text
        nLine(9) = vbTab
        nLine(10) = lbl_dMhy2.Text

        clipStr = nLine(0) & nLine(1) & nLine(2) & nLine(3) & nLine(4) & nLine(5) & _
        nLine(6) & nLine(7) & nLine(8) & nLine(9) & nLine(10)

        ReDim nLine(10)
        nLine(0) = clipStr
        nLine(1) = vbCrLf & "終局＋" & vbTab
        nLine(2) = lbl_Mhp.Text
        nLine(3) = vbTab
        nLine(4) = lbl_Mhfp.Text
        nLine(5) = vbTab
        nLine(6) = lbl_Qhp.Text
        nLine(7) = vbTab
        nLine(8) = lbl_dQhp1.Text
        nLine(9) = vbTab
        nLine(10) = lbl_dMhp1.Text

        clipStr = nLine(0) & nLine(1) & nLine(2) & nLine(3) & nLine(4) & nLine(5) & _
        nLine(6) & nLine(7) & nLine(8) & nLine(9) & nLine(10)

        ReDim nLine(10)
        nLine(0) = clipStr
        nLine(1) = vbCrLf & "終局－" & vbTab
        nLine(2) = lbl_Mhp.Text
        nLine(3) = vbTab
        nLine(4) = lbl_Mhfp.Text
        nLine(5) = vbTab
        nLine(6) = lbl_Qhp.Text
        nLine(7) = vbTab
        nLine(8) = lbl_dQhp2.Text
        nLine(9) = vbTab
        nLine(10) = lbl_dMhp2.Text

        clipStr = nLine(0) & nLine(1) & nLine(2) & nLine(3) & nLine(4) & nLine(5) & _
        nLine(6) & nLine(7) & nLine(8) & nLine(9) & nLine(10)

        ' The clipboard is cleared first, so only this text remains on it.
        Clipboard.Clear()
        dataObjA.SetData(clipStr)

        ' Passing True keeps the text on the clipboard after the application exits.
        Clipboard.SetDataObject(dataObjA, True)

        '変数にメッセージを代入
        Dim s As String = "クリップボードにコピーしました。"
        'メッセージボックスを表示する
        clipOut = MsgBox(s, vbInformation, "コピー")

    End Sub
    Private Sub Label16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label16.Click

    End Sub

    ''' <summary>
    ''' Copies the on-screen pixels of GroupBox3 to the clipboard as a bitmap. The size comes from
    ''' the group box bounds plus 2 pixels, and the copy starts at the box's client origin converted
    ''' to screen coordinates. For example, a 300×200 box yields a 302×202 image.
    ''' </summary>
    Private Sub btnCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCapture.Click
        Dim bmp As Bitmap
        Dim rc As RECT
        Dim points As POINTAPI
        Dim cx As Integer
        Dim cy As Integer

        'GroupBoxの領域を取得
        Dim r As Rectangle = RectangleToScreen(GroupBox3.Bounds)
        '少し大きめにする
        r.Width += 2
        ' Only r.Size is used later; r's location is not the capture origin.
        r.Height += 2

        'GroupBox3のクライアント座標を取得する
        GetClientRect(GroupBox3.Handle.ToInt32, rc)
        '座標をPOINTAPIに渡す
        points.x = rc.Left
        ' The client rectangle's top-left is normally 0,0, so ClientToScreen then gives the screen
        ' position of the box's own origin.
        points.y = rc.Top
        'クライアント座標をスクリーン座標に変換
        ClientToScreen(GroupBox3.Handle.ToInt32, points)
        cx = CInt(points.x)
        cy = CInt(points.y)

        'Bitmapの作成
        bmp = New Bitmap(r.Width, r.Height, Imaging.PixelFormat.Format32bppArgb)
        'Graphicsの作成
        Dim g As Graphics = Graphics.FromImage(bmp)
        ' The Graphics is disposed in Finally even if CopyFromScreen throws. The bitmap is
        ' disposed after SetImage.
        Try
            'Graphicsのコンテキストにコントロールのサイズ(切り取られ)を描画する()
            g.CopyFromScreen(cx, cy, 0, 0, r.Size, CopyPixelOperation.SourceCopy)
        Finally
            'リソースを解放
            If g IsNot Nothing Then g.Dispose()
        End Try
        'クリップボードにCopy
        Clipboard.SetImage(bmp)
        'Bitmapリソースの解放
        bmp.Dispose()

    End Sub

    ''' <summary>
    ''' Does nothing when nHari is zero or negative. Otherwise the order matters: paper settings
    ''' first, then the preview binding, then showing frm_MQView owned by this form.
    ''' </summary>
    Public Sub Print_MQView()

        If nHari <= 0 Then Exit Sub

        '用紙横予約済
        Set_PaperMQ()

        Print_MQPreview()
        frm_MQView.Show(Me)

    End Sub
    Private Sub Print_MQPreview()
        ' Stores iH into mHari at nowHari before the shared PrintDocument1 is rendered into the
        ' preview.
        mHari(nowHari) = iH
        '既定のプリンタ設定を記録【用紙の大きさ】を取得
        frmMain.PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController()
        '画面に設定印刷
        frm_MQView.ExPrintPreviewControlMQ.Document = frmMain.PrintDocument1
        ' Forces the preview control to regenerate its pages from PrintDocument1.
        frm_MQView.ExPrintPreviewControlMQ.InvalidatePreview()
    End Sub

    '3列チェック時の印刷

    Private Sub btnRingPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRingPrint.Click
        'チェックが入っているリング数を計算
        mPDoc.nCheckNum = 0
        ' Collects the 1-based numbers of checked rings into nCheckNo starting at index 1, growing
        ' the array by one per checked item, so index 0 is left empty.
        For i As Short = 0 To CShort(clstRingNo.Items.Count - 1)
            If clstRingNo.GetItemChecked(i) Then
                mPDoc.nCheckNum += 1
                ReDim Preserve mPDoc.nCheckNo(mPDoc.nCheckNum)
                mPDoc.nCheckNo(mPDoc.nCheckNum) = i + 1
            End If
        Next i
        'チェックが入っているものがないとき
        If mPDoc.nCheckNum = 0 Then
            'チェックが入っているものがないとき
            Dim str As String = "チェックが付いたリングがありません。"
            'メッセージボックスを表示する
            MsgBox((str), MsgBoxStyle.Exclamation, "リング検討結果の印刷")

            ' Stops before any preview form is created when no ring is checked.
            Exit Sub
        End If

        'DG,ED印刷

        frm_MQView = New frmPrintMQView

        fPrintDocumentK = 2
        mPDoc.npMQ = 1
        mPDoc.nStartMQ = 1
        mPDoc.nNowPageMQ = 1
        ' Three rings go on each page. For example, 7 checked rings give Ceiling(7/3) = 3 pages.
        mPDoc.nTotalMQ = CShort(Math.Ceiling(mPDoc.nCheckNum / 3))
        mPDoc.nViewType = 2
        ' A new frmPrintMQView is created on each click, and Print_MQView then shows it.
        Print_MQView()

    End Sub
    ''' <summary>
    ''' Sets PrintDocument1 to landscape with fixed margins, which PageSettings measures in
    ''' hundredths of an inch, then picks A4 from the printer's paper sizes.
    ''' </summary>
    Public Sub Set_PaperMQ()
        '印刷用紙横設定
        Dim psize As System.Drawing.Printing.PaperSize   '用紙
        Dim pKind As System.Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.A4
        Dim bFlag As Boolean = False

        '用紙横予約済
        With frmMain.PrintDocument1
            .DefaultPageSettings.Landscape = True
            .DefaultPageSettings.Margins.Top = 31
            .DefaultPageSettings.Margins.Left = 31
            .DefaultPageSettings.Margins.Right = 47     '204-x    list=129
            .DefaultPageSettings.Margins.Bottom = 47    '294-y
            ' With OriginAtMargins False, drawing coordinates are not shifted by the margins.
            .OriginAtMargins = False
        End With

        '初期のサイズをA4で選択
        For Each psize In frmMain.PrintDocument1.PrinterSettings.PaperSizes
            ' If the printer lists several A4 entries, the last one wins; if it lists none, the
            ' paper size stays unchanged.
            If psize.Kind = pKind Then
                frmMain.PrintDocument1.DefaultPageSettings.PaperSize = psize
                bFlag = True
            End If
        Next

    End Sub
  
    Private Sub clstRingNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clstRingNo.SelectedIndexChanged
        Dim iRingNow As Short
        Dim bMQ As Drawing.Bitmap
        Dim gMQ As Drawing.Graphics

        iRingNow = CShort(clstRingNo.SelectedIndex)
        ' List indexes are 0-based while mRing is used 1-based here, so item 0 maps to mRing(1).
        iR = iH.mRing(iRingNow + 1)

        lblRingNo.Text = iR.sRingNo

        bMQ = New Bitmap(picM_Q.Width, picM_Q.Height)
        gMQ = Graphics.FromImage(bMQ)
        gMQ.Clear(Color.White)

        ' The graph is drawn off-screen with style argument 0 when J05_RT_NG is "OK" and 1 for any
        ' other value.
        If iR.J05_RT_NG = "OK" Then
            Call Draw_MQ_Graph2(gMQ, 0, 0, picM_Q.Width, picM_Q.Height, 0, "IMG")
        Else
            Call Draw_MQ_Graph2(gMQ, 0, 0, picM_Q.Width, picM_Q.Height, 1, "IMG")
        End If

        gMQ.Dispose()
        ' The old image is disposed only after the new one is assigned, so picM_Q never shows a
        ' disposed bitmap.
        Dim oldImg As Image = picM_Q.Image
        picM_Q.Image = bMQ
        If oldImg IsNot Nothing Then oldImg.Dispose()


        'レーダーチャート、ラインチャート表示
        Call Show_Ring(iH.inH.nSetugou, iH.inH.indexSyubetu)


    End Sub

    ''' <summary>
    ''' These bulk buttons loop over 1 to iH.nRing and address item i - 1, which assumes the list
    ''' holds exactly nRing items in ring order.
    ''' </summary>
    Private Sub BbtnClstAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BbtnClstAllOn.Click
        Dim i As Short
        With clstRingNo

            For i = 1 To iH.nRing
                .SetItemChecked(i - 1, True)
            Next i

        End With
    End Sub

    ''' <summary>
    ''' Flips each item's checked state individually.
    ''' </summary>
    Private Sub BbtnClstRev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BbtnClstRev.Click
        Dim i As Short
        With clstRingNo

            For i = 1 To iH.nRing
                If .GetItemChecked(i - 1) = False Then
                    .SetItemChecked(i - 1, True)
                Else
                    .SetItemChecked(i - 1, False)
                End If

            Next i
        End With

    End Sub

    Private Sub BbtnClstAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BbtnClstAllOff.Click
        Dim i As Short
        With clstRingNo
            For i = 1 To iH.nRing
                .SetItemChecked(i - 1, False)
            Next i

        End With
    End Sub

    ''' <summary>
    ''' Checks every ring whose sHantei is anything other than "OK" and unchecks the rest.
    ''' </summary>
    Private Sub btnClstNGOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClstNGOn.Click
        Dim i As Short
        With clstRingNo
            For i = 1 To iH.nRing

                If iH.mRing(i).sHantei = "OK" Then
                    .SetItemChecked(i - 1, False)
                Else
                    .SetItemChecked(i - 1, True)
                End If

            Next i
        End With
    End Sub


    ''' <summary>
    ''' When the stress dialog returns OK, iR is stored back into the selected ring's slot and every
    ''' ring is recomputed. The overall result and the selected ring's graph and charts are then
    ''' refreshed.
    ''' </summary>
    Private Sub btnInpStress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInpStress.Click
        dlgInpStress.StartPosition = FormStartPosition.CenterParent
        Dim iRingNow As Short
        Dim bMQ As Drawing.Bitmap
        Dim gMQ As Drawing.Graphics
        Dim i As Integer
        Dim j As Integer

        If dlgInpStress.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            iRingNow = CShort(clstRingNo.SelectedIndex)
            ' The write-back must come before Check_Ring, otherwise the recomputation would use
            ' the ring data as it was before the dialog.
            iH.mRing(iRingNow + 1) = iR

            'リング計算
            iH.sAllHantei = "OK"
            ' Check_LHK_P runs before the per-ring checks, and Check_PP runs after all of them.
            Check_LHK_P()    'LHKPの変換
            For i = 1 To iH.nRing
                Call Check_Ring(CShort(i))
            Next i

            Call Check_PP()
            For j = 1 To iH.nRing
                If iH.mRing(j).sHantei <> "OK" Then
                    iH.sAllHantei = "NG"
                    Exit For
                End If
            Next j

            '表示
            iR = iH.mRing(iRingNow + 1)
            bMQ = New Bitmap(picM_Q.Width, picM_Q.Height)
            gMQ = Graphics.FromImage(bMQ)
            gMQ.Clear(Color.White)

            If iR.J05_RT_NG = "OK" Then
                Call Draw_MQ_Graph2(gMQ, 0, 0, picM_Q.Width, picM_Q.Height, 0, "IMG")
            Else
                Call Draw_MQ_Graph2(gMQ, 0, 0, picM_Q.Width, picM_Q.Height, 1, "IMG")
            End If

            gMQ.Dispose()
            picM_Q.Image = bMQ


            'レーダーチャート、ラインチャート表示
            Call Show_Ring(iH.inH.nSetugou, iH.inH.indexSyubetu)

            ' Stores iR back into the selected slot after display, keeping the array and iR in
            ' step.
            iH.mRing(iRingNow + 1) = iR

        End If
    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

End Class
