Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Module mdlEGRing
#Region "無補強必要最小鉄筋量の基本計算書での表の番号を返す"
    '無補強必要最小鉄筋量の基本計算書での表の番号を返す
    Private Function fn_nHokyouType(ByVal tmuZone As String, ByVal tMuHokyouType As String) As Integer

        ' Zones are matched against the single Roman numeral characters Ⅰ, Ⅱ and Ⅲ, not the Latin
        ' letters. A zone of "I" matches nothing. An unmatched zone or category leaves the result
        ' at 0, the same code as 無補強.
        Select Case tmuZone
            ' Each zone selects one column of the same 11-row table: Ⅰ reads sHoType_1, Ⅱ reads
            ' sHoType_2 and Ⅲ reads sHoType_3, so a zone and a category letter together address
            ' one cell.
            Case "Ⅰ"
                ' The category letter picks the row, and only the single letters A to K are
                ' listed, so any other letter or a longer string leaves the result at 0.
                Select Case tMuHokyouType
                    ' Row 1 is A ... row 11 is K, as Load_EGD, Write_EGD and frmRegion number them.
                    Case "A"
                        ' The cell text is read from the shared mMuhokyou table, which is never
                        ' changed here, and converted by fn_sHoType. For example, if row 1 of
                        ' column 1 holds 補強, zone Ⅰ with category A returns 1, and if it holds 不可,
                        ' it returns 2.
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(1).sHoType_1)
                    Case "B"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(2).sHoType_1)
                    Case "C"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(3).sHoType_1)
                    Case "D"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(4).sHoType_1)
                    Case "E"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(5).sHoType_1)
                    Case "F"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(6).sHoType_1)
                    Case "G"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(7).sHoType_1)
                    Case "H"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(8).sHoType_1)
                    Case "I"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(9).sHoType_1)
                    Case "J"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(10).sHoType_1)
                    Case "K"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(11).sHoType_1)
                End Select
            ' Rows are ordered as in zone Ⅰ, but every lookup here reads the second column, so
            ' zone Ⅱ with category C reads row 3 of sHoType_2.
            Case "Ⅱ"
                Select Case tMuHokyouType
                    Case "A"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(1).sHoType_2)
                    Case "B"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(2).sHoType_2)
                    Case "C"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(3).sHoType_2)
                    Case "D"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(4).sHoType_2)
                    Case "E"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(5).sHoType_2)
                    Case "F"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(6).sHoType_2)
                    Case "G"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(7).sHoType_2)
                    Case "H"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(8).sHoType_2)
                    Case "I"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(9).sHoType_2)
                    Case "J"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(10).sHoType_2)
                    Case "K"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(11).sHoType_2)

                End Select
            ' Zone Ⅲ keeps the same row order and reads the third column, so zone Ⅲ with category
            ' K reads row 11 of sHoType_3.
            Case "Ⅲ"
                Select Case tMuHokyouType
                    Case "A"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(1).sHoType_3)
                    Case "B"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(2).sHoType_3)
                    Case "C"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(3).sHoType_3)
                    Case "D"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(4).sHoType_3)
                    Case "E"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(5).sHoType_3)
                    Case "F"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(6).sHoType_3)
                    Case "G"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(7).sHoType_3)
                    Case "H"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(8).sHoType_3)
                    Case "I"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(9).sHoType_3)
                    Case "J"
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(10).sHoType_3)
                    Case "K"
                        ' Row 11 is the highest index read in any zone, and index 0 of mHokyouType
                        ' is never read by this function.
                        fn_nHokyouType = fn_sHoType(mMuhokyou.mHokyouType(11).sHoType_3)
                End Select
        End Select

    End Function
#End Region

#Region "無補強必要最小鉄筋量判定表を返す"
    ''' <summary>
    ''' Turns one judgement cell into its code: 0 無補強, 1 補強, 2 不可, 3 see note, 4 not applicable.
    ''' </summary>
    Private Function fn_sHoType(ByVal tHoType As String) As Integer
        ' The text must match exactly, including the full-width dash and the 【※】 brackets. Any
        ' other text, including an empty cell, returns 0, the same code as 無補強.
        Select Case tHoType
            ' No Case Else is needed for the default, because a VB function's Integer result
            ' starts at 0 and stays 0 when no case assigns it.
            Case "無補強"
                fn_sHoType = 0
            Case "補強"
                fn_sHoType = 1
            Case "不可"
                fn_sHoType = 2
            ' Code 3 carries no judgement of its own. It only marks that the table cell refers to
            ' a separate note.
            Case "下記【※】参照"
                fn_sHoType = 3
            ' A half-width hyphen or a minus sign typed in the table does not match this
            ' full-width dash, so such a cell gives 0, not 4.
            Case "－"
                fn_sHoType = 4
        End Select
    End Function
#End Region

End Module
