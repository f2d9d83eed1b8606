' Copies settings from the shared table mMuhokyou.mMuList onto each mHari entry whose sign and FL
' match, and converts end restraint codes between their numeric and text forms. Set_HariMuhokyou
' walks mHari(1..nHari) and takes the first mMuList row, counted from 1, whose Get_Sign result and
' FL text are equal to the entry's. It then stores that row's index and values in inH. The entry's
' nSetugou_6 comes from fn_nMuSetugou_6, which folds connection codes 0–19 into codes 0–6, and
' fn_sHoSetugou_6 and fn_nHoSetugou_6 translate those 0–6 codes to and from their labels.
Option Explicit On

Module mdlMuhokyou

    Public Sub Set_HariMuhokyou()

        Dim n, m, ht As Short

        For n = 1 To nHari
            Dim strHariSign As String = Get_Sign(mHari(n).inH.sSign)
            Dim strHariFL As String = mHari(n).inH.sFL
            Dim nSetugou_8 As Short = mHari(n).inH.nSetugou
            Dim nSyubetu_4 As Short = mHari(n).inH.indexSyubetu

            ' ht is reset for each entry, and 0 means no row matched because table rows start at
            ' index 1.
            ht = 0
            For m = 1 To mMuhokyou.nMu
                If strHariSign = mMuhokyou.mMuList(m).sMuSign AndAlso strHariFL = mMuhokyou.mMuList(m).sMuFL Then
                    ht = m
                    Exit For
                End If
            Next

            ' When nothing matches, the entry's inH fields keep whatever values they already held.
            If ht > 0 Then
                'データがあった場合
                mHari(n).inH.nHokyouType = ht
                mHari(n).inH.sHokyouType_AK = mMuhokyou.mMuList(ht).sMuHokyouType_AK
                mHari(n).inH.nR1 = mMuhokyou.mMuList(ht).nR1
                mHari(n).inH.nR2 = mMuhokyou.mMuList(ht).nR2
                mHari(n).inH.nR3 = mMuhokyou.mMuList(ht).nR3
                mHari(n).inH.fHanch = mMuhokyou.mMuList(ht).fHanch

                ' The comparison uses the full-width dash character, so an ASCII hyphen does not
                ' count as this case.
                If mMuhokyou.mMuList(ht).sMuHokyouType_AK <> "－" Then

                    ' The result ranges from -1 to 6, so the conversion to Short cannot overflow.
                    mHari(n).inH.nSetugou_6 = CShort(fn_nMuSetugou_6(nSyubetu_4, nSetugou_8))

                Else
                    '－の場合nSetugou_6番号が入っていない。
                    mHari(n).inH.nSetugou_6 = -1
                End If

            End If

        Next

    End Sub

    '------------------------------------------
    '無補強柱接合文字列6←数値
    '------------------------------------------
    Public Function fn_sHoSetugou_6(ByVal tnHoSetugou_6 As Integer) As String

        ' A code outside 0–6 assigns nothing, so the function returns Nothing.
        Select Case tnHoSetugou_6
            Case 0
                fn_sHoSetugou_6 = "大梁/剛-剛"
            Case 1
                fn_sHoSetugou_6 = "大梁/剛-ピン"
            Case 2
                fn_sHoSetugou_6 = "大梁/ピン-ピン"
            Case 3
                fn_sHoSetugou_6 = "小梁/剛-剛"
            Case 4
                fn_sHoSetugou_6 = "小梁/剛-ピン"
            Case 5
                fn_sHoSetugou_6 = "小梁/ピン-ピン"
            Case 6
                fn_sHoSetugou_6 = "片持ち梁/片持ち"
        End Select

    End Function

    '------------------------------------------
    '無補強柱接合文字列6→数値
    '------------------------------------------
    Public Function fn_nHoSetugou_6(ByVal tsHoSetugou_6 As String) As Integer
        ' Text that matches no label leaves the Integer result at 0, the same value returned for
        ' the first label.
        Select Case tsHoSetugou_6
            Case "大梁/剛-剛"
                fn_nHoSetugou_6 = 0
            Case "大梁/剛-ピン"
                fn_nHoSetugou_6 = 1
            Case "大梁/ピン-ピン"
                fn_nHoSetugou_6 = 2
            Case "小梁/剛-剛"
                fn_nHoSetugou_6 = 3
            Case "小梁/剛-ピン"
                fn_nHoSetugou_6 = 4
            Case "小梁/ピン-ピン"
                fn_nHoSetugou_6 = 5
            Case "片持ち梁/片持ち"
                fn_nHoSetugou_6 = 6

        End Select

    End Function

    '端部拘束番号への変換（数値→数値）
    Public Function fn_nMuSetugou_6(ByVal tnMuSyubetu_3 As Integer, ByVal tMuSetugou_19 As Integer) As Integer
        ' The -1 preset is what a connection code outside 0–19 returns.
        fn_nMuSetugou_6 = -1

        ' For example, type 2 with code 2 falls to Case Else and gives 0, while type 2 with code
        ' 13 gives 5.
        Select Case tMuSetugou_19
            Case 0, 1, 2, 3
                Select Case tnMuSyubetu_3
                    Case 1 '小梁
                        fn_nMuSetugou_6 = 3 '小梁/剛-剛
                    Case Else
                        fn_nMuSetugou_6 = 0 '大梁/剛-剛
                End Select

            Case 4, 5, 6, 7
                Select Case tnMuSyubetu_3
                    Case 1 '小梁
                        fn_nMuSetugou_6 = 4 '小梁/剛-ピン
                    Case Else
                        fn_nMuSetugou_6 = 1 '大梁/剛-ピン
                End Select

            Case 8, 9, 10, 11
                Select Case tnMuSyubetu_3
                    Case 1 '小梁
                        fn_nMuSetugou_6 = 4 '小梁/剛-ピン
                    Case Else
                        fn_nMuSetugou_6 = 1 '大梁/剛-ピン
                End Select

            Case 12, 13, 14, 15
                Select Case tnMuSyubetu_3
                    ' Only this group tests for type 0; the other groups test for type 1, so a
                    ' type such as 2 gets the 大梁 result there but the 小梁 result here.
                    Case 0 '大梁
                        fn_nMuSetugou_6 = 2 '大梁/ピン-ピン
                    Case Else
                        fn_nMuSetugou_6 = 5 '小梁/ピン-ピン
                End Select

            ' Codes 16–19 give 6 regardless of the type argument.
            Case 16, 17 '片持梁
                fn_nMuSetugou_6 = 6 '片持梁

            Case 18, 19 '片持ち梁
                fn_nMuSetugou_6 = 6 '片持梁

        End Select

    End Function

End Module
