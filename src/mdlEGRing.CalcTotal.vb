' Tallies rings per group and fills document path fields. Calc_Total walks each mHari entry from 1
' to nHari, finds or adds an mTotal.mKai record keyed by the entry's inH.sFL, and counts each ring
' into that record's N or S array at the slot Get_RingSEQ gives for its size. Slot 0 of both
' arrays is then overwritten with the sum of slots 1 to 16. Set_DocPath and Set_RingCSV_DocPath
' split a full path into mDoc fields, and Get_NewNo hands out successive numbers from mDoc.nNewNo.
Partial Module mdlEGRing

    '計算結果

    Sub Calc_Total()

        Dim n As Short
        Dim i As Short, j As Short, seq As Short
        Dim wk_nKai As Short
        Dim wDgt As String
        Dim find As Boolean
        Dim wRecNo As Short

        '総合計開始
        mTotal.nKai = 0
        ' ReDim drops any earlier totals; index 0 stays unused, so records run from 1 to nKai.
        ReDim mTotal.mKai(0)

        For n = 1 To nHari
            '開始体数が初期値の時
            If mTotal.nKai = 0 Then
                ' The first entry always opens a new record; N and S get slots 0 to 16, with 0
                ' kept for the row total.
                mTotal.nKai = mTotal.nKai + 1
                ReDim Preserve mTotal.mKai(mTotal.nKai)
                ReDim mTotal.mKai(mTotal.nKai).N(16)
                ReDim mTotal.mKai(mTotal.nKai).S(16)
                mTotal.mKai(mTotal.nKai).sKai = mHari(n).inH.sFL
                wk_nKai = mTotal.nKai
            Else
                find = False
                ' Linear search by sFL; the first match wins, so each distinct sFL value gets one
                ' record, in order of first appearance.
                For i = 1 To mTotal.nKai
                    If mTotal.mKai(i).sKai = mHari(n).inH.sFL Then
                        wk_nKai = i
                        find = True
                        Exit For
                    End If
                Next i
                'めっからない場合は　合計体数追加
                If find = False Then
                    mTotal.nKai = mTotal.nKai + 1
                    ' Preserve keeps the earlier records, while N and S are created fresh for the
                    ' new one only.
                    ReDim Preserve mTotal.mKai(mTotal.nKai)
                    ReDim mTotal.mKai(mTotal.nKai).N(16)
                    ReDim mTotal.mKai(mTotal.nKai).S(16)
                    mTotal.mKai(mTotal.nKai).sKai = mHari(n).inH.sFL
                    wk_nKai = mTotal.nKai
                End If

            End If

            '既に集計した内容の不要データはカウントしない
            If mMuhokyou.fSetMuhokyou = False Then
                'data数分
                For j = 1 To mHari(n).nRing
                    '全娘の場合
                    seq = Get_RingSEQ(Val(mHari(n).mRing(j).sDSizeNS))
                    ' Val reads the leading number and the last character picks the column, e.g.
                    ' "150N" gives Val 150, seq 3, and adds one to N(3); a final letter other than
                    ' N or S is not counted.
                    wDgt = Right(mHari(n).mRing(j).sDSizeNS, 1)
                    'N,S分
                    If wDgt = "N" Then
                        mTotal.mKai(wk_nKai).N(seq) = mTotal.mKai(wk_nKai).N(seq) + 1
                    ElseIf wDgt = "S" Then
                        mTotal.mKai(wk_nKai).S(seq) = mTotal.mKai(wk_nKai).S(seq) + 1
                    End If
                Next j
            Else
                'data数分
                For j = 1 To mHari(n).nRing
                    '全娘でなく　不要の場合はカウントしない
                    If mHari(n).mRing(j).fFusaiyou = False Then
                        ' Same counting as above, but only for rings whose fFusaiyou is False.
                        seq = Get_RingSEQ(Val(mHari(n).mRing(j).sDSizeNS))
                        wDgt = Right(mHari(n).mRing(j).sDSizeNS, 1)
                        'N,S分
                        If wDgt = "N" Then
                            mTotal.mKai(wk_nKai).N(seq) = mTotal.mKai(wk_nKai).N(seq) + 1
                        ElseIf wDgt = "S" Then
                            mTotal.mKai(wk_nKai).S(seq) = mTotal.mKai(wk_nKai).S(seq) + 1
                        End If
                    End If
                Next j
            End If
        Next n

        Dim z As Short
        For wRecNo = 1 To mTotal.nKai
            ' A size Get_RingSEQ does not know yields seq 0, so its count lands in slot 0 and is
            ' lost here when the slot is reset to the sum of 1 to 16.
            mTotal.mKai(wRecNo).N(0) = 0
            mTotal.mKai(wRecNo).S(0) = 0
            For z = 1 To 16
                mTotal.mKai(wRecNo).N(0) = mTotal.mKai(wRecNo).N(0) + mTotal.mKai(wRecNo).N(z)
                mTotal.mKai(wRecNo).S(0) = mTotal.mKai(wRecNo).S(0) + mTotal.mKai(wRecNo).S(z)
            Next z

        Next wRecNo
    End Sub

    ''' <summary>
    ''' Maps the sixteen listed sizes, 100 to 200 in steps of 25 then 250 to 750 in steps of 50, to
    ''' 1 to 16; any other value leaves the default 0.
    ''' </summary>
    Public Function Get_RingSEQ(ByVal d As Double) As Short
        'INPUT   :  寸の数値
        'OUTPUTN :　SEQ
        '　　　　　：　ERR時は　0

        Select Case d
            Case 100
                Get_RingSEQ = 1
            Case 125
                Get_RingSEQ = 2
            Case 150
                Get_RingSEQ = 3
            Case 175
                Get_RingSEQ = 4
            Case 200
                Get_RingSEQ = 5
            Case 250
                Get_RingSEQ = 6
            Case 300
                Get_RingSEQ = 7
            Case 350
                Get_RingSEQ = 8
            Case 400
                Get_RingSEQ = 9
            Case 450
                Get_RingSEQ = 10
            Case 500
                Get_RingSEQ = 11
            Case 550
                Get_RingSEQ = 12
            Case 600
                Get_RingSEQ = 13
            Case 650
                Get_RingSEQ = 14
            Case 700
                Get_RingSEQ = 15
            Case 750
                Get_RingSEQ = 16
        End Select

    End Function

    Sub Set_DocPath(ByVal tFullPath As String)

        '設定された全体パスより、その他のデータを設定する
        'INPUT   ：pFullpath "c:\Dirctory\FileName.Ext"
        'OUTPUT  ：pFileName "FileName.Ext"
        '          pDirectoryName "c:\Dirctory"
        '          pExt ".Ext"

        mDoc.sFullPathName = tFullPath
        mDoc.sFileName = System.IO.Path.GetFileName(tFullPath)
        mDoc.sDirectoryName = System.IO.Path.GetDirectoryName(tFullPath)
        ' The extension is lowercased, e.g. "C:\A\B.CSV" gives sFileName "B.CSV", sDirectoryName
        ' "C:\A", sExt ".csv" and sWithourExt "B".
        mDoc.sExt = LCase(System.IO.Path.GetExtension(mDoc.sFileName))
        mDoc.sWithourExt = System.IO.Path.GetFileNameWithoutExtension(mDoc.sFileName)
    End Sub

    Sub Set_RingCSV_DocPath(ByVal tFullPath As String)

        '設定された全体パスより、その他のデータを設定する
        'INPUT   ：pFullpath "c:\Dirctory\FileName.Ext"
        'OUTPUT  ：pFileName "FileName.Ext"
        '          pDirectoryName "c:\Dirctory"
        '          pExt ".Ext"

        mDoc.sRingCSV_FullPathName = tFullPath
        mDoc.sRingCSV_FileName = System.IO.Path.GetFileName(tFullPath)
        mDoc.sRingCSV_DirectoryName = System.IO.Path.GetDirectoryName(tFullPath)
        ' Same split as Set_DocPath, stored in the sRingCSV_ fields so the ring CSV path is kept
        ' apart from the main document path.
        mDoc.sRingCSV_Ext = LCase(System.IO.Path.GetExtension(mDoc.sRingCSV_FileName))
        mDoc.sRingCSV_WithourExt = System.IO.Path.GetFileNameWithoutExtension(mDoc.sRingCSV_FileName)
    End Sub
    '----------------------------------------------------
    Function Get_NewNo()
        'INPUT   ：無し
        'OUTPUT  ：NewNo

        mDoc.nNewNo = mDoc.nNewNo + 1
        ' Increments before returning, so the first call when nNewNo is 0 returns 1, and each call
        ' advances the shared counter.
        Get_NewNo = mDoc.nNewNo
    End Function

End Module
