''' <summary>
''' 容量計算書: for the chosen beam and ring size sKatasiki(n), the values the zone calculation
''' (Calc_Zone / Calc_Zone_One / Check_MQ) uses and its zone result, computed each time the sheet
''' is shown or a choice changes. Shown modally through the default instance (Show_CalcSheet).
''' </summary>
Public Class frmCalcSheet

    ' True while the combos are being filled, so that their events do not calculate.
    Private fSet As Boolean

    ' The default instance is shown again and again, so the choices are refilled whenever it
    ' becomes visible (Load runs only once).
    Private Sub frmCalcSheet_VisibleChanged(sender As Object, e As System.EventArgs) Handles MyBase.VisibleChanged
        Dim i As Integer
        Dim n As Integer

        If Not Me.Visible Then Exit Sub

        fSet = True
        cmbHari.Items.Clear()
        For i = 1 To nHari
            With mHari(i).inH
                cmbHari.Items.Add(i & ": " & .sFL & " " & .sSign & " (" & .stX & "|" & .stY & ")  " & .sMHariSize)
            End With
        Next
        cmbKatasiki.Items.Clear()
        For n = 1 To 32
            cmbKatasiki.Items.Add(sKatasiki(n))
        Next
        dgvSheet.Rows.Clear()

        If nHari > 0 Then
            If nowHari >= 1 And nowHari <= nHari Then
                i = nowHari
            Else
                i = 1
            End If
            cmbHari.SelectedIndex = i - 1
            ' The first size that the beam's zone list accepts, else the first one.
            cmbKatasiki.SelectedIndex = 0
            If mHari(i).mZone IsNot Nothing Then
                For n = 1 To 32
                    If n <= UBound(mHari(i).mZone) AndAlso mHari(i).mZone(n).nNG = 0 Then
                        cmbKatasiki.SelectedIndex = n - 1
                        Exit For
                    End If
                Next
            End If
        End If
        fSet = False

        Call Show_Sheet()
    End Sub

    Private Sub cmbHari_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbHari.SelectedIndexChanged, cmbKatasiki.SelectedIndexChanged
        Call Show_Sheet()
    End Sub

    Private Function F(ByVal d As Double) As String
        Return CStr(Math.Round(d, 3))
    End Function

    Private Function F_mm(ByVal d As Double) As String
        If d = 0 Then Return "-"
        Return CStr(Math.Round(d * 1000, 2))
    End Function

    Private Sub Add_Row(ByVal sItem As String, ByVal sValue As String)
        dgvSheet.Rows.Add(sItem, sValue)
    End Sub

    Private Sub Show_Sheet()
        Dim nH As Integer
        Dim n As Integer
        Dim k As Integer
        Dim saveH As typeH
        Dim saveK() As String
        Dim tH As typeH
        Dim z As typeZ
        Dim t As Integer

        If fSet Then Exit Sub
        If cmbHari.SelectedIndex < 0 Or cmbKatasiki.SelectedIndex < 0 Then Exit Sub
        nH = cmbHari.SelectedIndex + 1
        n = cmbKatasiki.SelectedIndex + 1

        ' Calc_Zone works on the global iH and goes through all 32 sizes; the values it keeps for
        ' the sheet (gR_dTd, gR_dPr, gOutSize, gN1, gN2, gFs) are those of the last size it reads.
        ' Every size but n is made too large for the beam for this one run, so Calc_Zone rejects
        ' them before any table read, and what it keeps belongs to size n. iH and sKatasiki are
        ' put back afterwards; mHari is not changed.
        saveH = iH
        saveK = CType(sKatasiki.Clone(), String())
        Try
            iH = mHari(nH)
            iH.mZone = New typeZ(32) {}
            For k = 1 To 32
                If k <> n Then sKatasiki(k) = "99999"
            Next
            gR_dTd = 0 : gR_dPr = 0
            For t = 0 To 1
                gOutSize(t) = 0 : gN1(t) = 0 : gN2(t) = 0 : gFs(t) = 0
            Next
            Call Calc_Zone()
            tH = iH
            z = iH.mZone(n)
        Finally
            For k = 1 To 32
                sKatasiki(k) = saveK(k)
            Next
            iH = saveH
        End Try

        ' The ring table of the main section: EG_RING400203 for a web strength of 235.
        If tH.inH.MFw = 235 Then t = 1 Else t = 0

        dgvSheet.Rows.Clear()
        With tH.inH
            Add_Row("梁", .sFL & " " & .sSign & " (" & .stX & "|" & .stY & ")")
            Add_Row("接合部", .sSetugou)
            Add_Row("梁サイズ", .sMHariSize)
            Add_Row("D × B × tw × tf [mm]", F_mm(tH.D) & " × " & F_mm(tH.B) & " × " & F_mm(tH.tw) & " × " & F_mm(tH.tf))
            Add_Row("Fw / Ff [N/mm2]", .MFw & " / " & .MFf)
            If .nchkLTan = 1 Then
                Add_Row("左端 梁サイズ", .sLHariSize)
                Add_Row("左端 Fw / Ff [N/mm2]", .LFw & " / " & .LFf)
            End If
            If .nchkRTan = 1 Then
                Add_Row("右端 梁サイズ", .sRHariSize)
                Add_Row("右端 Fw / Ff [N/mm2]", .RFw & " / " & .RFf)
            End If
        End With
        Add_Row("w", F(tH.w))
        Add_Row("L0 [mm]", F_mm(tH.iL0))
        Add_Row("2√(Zp/w) [mm]", F_mm(tH.Mpx))

        Add_Row("リングサイズ", sKatasiki(n))
        Add_Row("外径 [mm]", F_mm(gOutSize(t)))
        Add_Row("適用ウェブ厚 [mm]", gN1(t) & " ～ " & gN2(t))
        Add_Row("リング強度 [N/mm2]", CStr(gFs(t)))
        Add_Row("Td [mm]", F_mm(gR_dTd))
        Add_Row("Pr [mm]", F_mm(gR_dPr))

        If z.nNG = 0 Then
            Add_Row("判定", "可")
            ' The same text as the zone list (Show_Zone).
            Dim sLh As String = frmMain.Get_ZoneLh(z)
            If sLh IsNot Nothing Then Add_Row("Lh 範囲 [mm]", sLh)
            Add_Row("E 範囲 [mm]", frmMain.Get_ZoneE(z))
        Else
            Add_Row("判定", "不可")
        End If
    End Sub

End Class
