' Scans a search range along a member, point by point, to find the stretches where a set of
' strength checks passes, and writes their bounds back into iH.mZone(n). Check_Zone holds the
' search logic and calls Check_MQ at each trial position (passed as a whole-number position
' divided by 1000). Check_MQ works out capacity values from section and reinforcement data, works
' out load effects at that position from formulas chosen by iH.inH.nSetugou, and passes both to
' Calc_MQ. All three read the shared iH, mKankyou and mTeki state, and the caller must load dLh1
' and dLh2 with the search range first, because Check_Zone reads them and then overwrites them.
' GetPrivateProfileDbl reads one number from an INI-style profile file.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports System.Text

Partial Module mdlEGRing

    ''' <summary>
    ''' Returns 0 when at least one passing position is found and -1 when none is. For nSetugou 0 to
    ''' 3 it walks upward and records up to three passing stretches as dLh1-dLh2, dLh3-dLh4 and
    ''' dLh5-dLh6, with fDev counting the extra stretches. For other nSetugou values it narrows
    ''' dLh1-dLh2 to the outermost passing points and then splits that range at any failing gap.
    ''' </summary>
    Function Check_Zone(n As Short, tLh0 As Double, isZsF As Short, ZsF As Double, ZpF As Double, fSuperLong As Short) As Short
        Dim Flag As Short
        Dim LhS As Double
        Dim LhE As Double
        Dim DumLh As Double
        Dim OKLh As Double
        Dim iCtr As Double
        Dim iCtr2 As Double
        Dim tDevLh4 As Double
        Dim tDevLh4s As Double
        tLh0 = CInt(tLh0 * 1000)
        ' Bounds are kept as integer thousandths so the For loops can step by the zone pitch and
        ' then by 1. Ceiling and Floor keep both ends inside the range given by the caller. For
        ' example, dLh1 = 1.2345 becomes 1235.
        LhS = Math.Ceiling(iH.mZone(n).dLh1 * 1000) ' ピッチ考慮
        LhE = Math.Floor(iH.mZone(n).dLh2 * 1000) ' ピッチ考慮
        ' fDev is set to 1 once a second passing stretch is found and to 2 once a third is found.
        ' A failed search leaves it at 0.
        iH.mZone(n).fDev = 0
        Select Case iH.inH.nSetugou
            Case 0 To 3
                ' When fSuperLong is neither 0 nor 1, no case matches, the zone keeps its incoming
                ' bounds and the function returns 0.
                Select Case fSuperLong
                    Case 0, 1
                        '----- Lh0 を含む領域を設定(Mpのみ)
                        iH.mZone(n).fDev = 0
                        ' Coarse pass: tests every nZonePitch units from LhS and stops at the
                        ' first position where Check_MQ returns 0, meaning every check passed.
                        For DumLh = LhS To LhE Step mKankyou.nZonePitch
                            If Check_MQ(n, DumLh / 1000, isZsF, ZsF, ZpF, fSuperLong) = 0 Then Flag = 1 : OKLh = DumLh : Exit For
                        Next DumLh
                        If Flag = 1 Then
                            '----- NGであればセットバック、OKならLh1にする
                            If LhS < OKLh Then
                                '----- セットバック
                                For DumLh = (OKLh - mKankyou.nZonePitch) To OKLh
                                    ' Setback: the coarse hit OKLh is at least one pitch above
                                    ' LhS, and the previous grid point failed, so the first pass
                                    ' lies in that last pitch. It is stepped in single units.
                                    ' Example with pitch 10: tests at 1000 and 1010 fail and 1020
                                    ' passes, so units 1010 to 1020 are tried and the first pass,
                                    ' say 1014, becomes dLh1 = 1.014.
                                    If Check_MQ(n, DumLh / 1000, isZsF, ZsF, ZpF, fSuperLong) = 0 Then
                                        iH.mZone(n).dLh1 = (DumLh) / 1000
                                        LhS = DumLh
                                        Exit For
                                    End If
                                Next DumLh
                            Else
                                ' When the very first grid point passes, no setback is needed and
                                ' LhS itself is the start.
                                iH.mZone(n).dLh1 = OKLh / 1000
                                LhS = OKLh
                            End If
                            '----- LhEまで同じようにLh2を決定
                            '       (Lh1がOKだった場合、Lh2もOK)
                            For DumLh = LhS To LhE Step mKankyou.nZonePitch
                                ' Scanning now starts at a passing point, so the first failure
                                ' found here ends the first stretch.
                                If Check_MQ(n, DumLh / 1000, isZsF, ZsF, ZpF, fSuperLong) <> 0 Then Flag = 2 : OKLh = DumLh : Exit For
                            Next DumLh
                            If Flag = 2 Then
                                '----- Lh2がOKになったらセットバック
                                If LhS < OKLh Then
                                    For DumLh = (OKLh - mKankyou.nZonePitch) To OKLh
                                        If Check_MQ(n, DumLh / 1000, isZsF, ZsF, ZpF, fSuperLong) <> 0 Then
                                            ' The end is one unit below the first failing unit.
                                            ' Example: passes up to 1056, coarse fail at 1064,
                                            ' unit scan from 1054 finds 1057, so dLh2 = 1.056. LhS
                                            ' moves to the failing unit so the next search starts
                                            ' in the failing gap.
                                            iH.mZone(n).dLh2 = (DumLh - 1) / 1000
                                            LhS = DumLh
                                            Exit For
                                        End If
                                    Next DumLh
                                Else
                                    iH.mZone(n).dLh2 = (OKLh - 1) / 1000
                                    LhS = OKLh
                                End If

                                '----- LhEまで同じようにLh3を決定
                                For DumLh = LhS To LhE Step mKankyou.nZonePitch
                                    ' A pass after the failing gap opens a second stretch, which
                                    ' fDev = 1 records.
                                    If Check_MQ(n, DumLh / 1000, isZsF, ZsF, ZpF, fSuperLong) = 0 Then
                                        Flag = 3 : iH.mZone(n).fDev = 1
                                        OKLh = DumLh
                                        Exit For
                                    End If
                                Next DumLh

                                If Flag = 3 Then
                                    '----- NGであればセットバック、OKならLh3にする
                                    If LhS < OKLh Then
                                        ' Same unit setback as for dLh1. It finds where the second
                                        ' stretch starts inside the last coarse pitch.
                                        For DumLh = (OKLh - mKankyou.nZonePitch) To OKLh
                                            If Check_MQ(n, DumLh / 1000, isZsF, ZsF, ZpF, fSuperLong) = 0 Then
                                                iH.mZone(n).dLh3 = DumLh / 1000
                                                LhS = DumLh
                                                Exit For
                                            End If
                                        Next DumLh
                                    Else
                                        iH.mZone(n).dLh3 = OKLh / 1000
                                        LhS = OKLh
                                    End If
                                    '----- LhEまで同じようにLh4を決定
                                    '       (Lh3がOKだった場合、Lh4もOK)
                                    For DumLh = LhS To LhE Step mKankyou.nZonePitch
                                        ' Looks for the failure that ends the second stretch,
                                        ' starting from its first passing unit.
                                        If Check_MQ(n, DumLh / 1000, isZsF, ZsF, ZpF, fSuperLong) <> 0 Then
                                            Flag = 4 : OKLh = DumLh : Exit For
                                        End If
                                    Next DumLh
                                    If Flag = 4 Then
                                        '----- Lh4がOKになったらセットバック
                                        If LhS < OKLh Then
                                            For DumLh = (OKLh - mKankyou.nZonePitch) To OKLh
                                                If Check_MQ(n, DumLh / 1000, isZsF, ZsF, ZpF, fSuperLong) <> 0 Then
                                                    ' Same as the dLh2 rule: one unit below the first
                                                    ' failing unit.
                                                    iH.mZone(n).dLh4 = (DumLh - 1) / 1000
                                                    LhS = DumLh
                                                    Exit For
                                                End If
                                            Next DumLh
                                        Else
                                            iH.mZone(n).dLh4 = (OKLh - 1) / 1000
                                            LhS = OKLh
                                        End If
                                        '----- LhEまで同じようにLh5を決定
                                        For DumLh = LhS To LhE Step mKankyou.nZonePitch
                                            If Check_MQ(n, DumLh / 1000, isZsF, ZsF, ZpF, fSuperLong) = 0 Then
                                                ' A third passing stretch sets fDev = 2. Only three
                                                ' stretches are tracked; failures or passes past
                                                ' dLh6 are not looked for.
                                                Flag = 5 : iH.mZone(n).fDev = 2 : OKLh = DumLh : Exit For
                                            End If
                                        Next DumLh
                                        If Flag = 5 Then
                                            '----- NGであればセットバック、OKならLh5にする
                                            If LhS < OKLh Then
                                                For DumLh = (OKLh - mKankyou.nZonePitch) To OKLh
                                                    If Check_MQ(n, DumLh / 1000, isZsF, ZsF, ZpF, fSuperLong) = 0 Then
                                                        iH.mZone(n).dLh5 = DumLh / 1000
                                                        LhS = DumLh
                                                        Exit For
                                                    End If
                                                Next DumLh
                                            Else
                                                iH.mZone(n).dLh5 = OKLh / 1000
                                                LhS = OKLh
                                            End If

                                            '----- LhEまで同じようにLh6を決定
                                            '       (Lh5がOKだった場合、Lh6もOK)
                                            For DumLh = LhS To LhE Step mKankyou.nZonePitch
                                                If Check_MQ(n, DumLh / 1000, isZsF, ZsF, ZpF, fSuperLong) <> 0 Then
                                                    Flag = 6 : OKLh = DumLh : Exit For
                                                End If
                                            Next DumLh
                                            If Flag = 6 Then
                                                '----- Lh6がOKになったらセットバック
                                                If LhS < OKLh Then
                                                    For DumLh = (OKLh - mKankyou.nZonePitch) To OKLh
                                                        ' The last stretch end, found the same way as dLh2
                                                        ' and dLh4. LhS is not advanced here because no
                                                        ' further search follows.
                                                        If Check_MQ(n, DumLh / 1000, isZsF, ZsF, ZpF, fSuperLong) <> 0 Then
                                                            iH.mZone(n).dLh6 = (DumLh - 1) / 1000
                                                            Exit For
                                                        End If
                                                    Next DumLh
                                                Else
                                                    iH.mZone(n).dLh6 = (OKLh - 1) / 1000
                                                End If
                                            Else
                                                ' If nothing fails after the third stretch starts,
                                                ' the stretch runs to the end of the range. The same
                                                ' rule sets dLh4 and dLh2 below.
                                                iH.mZone(n).dLh6 = LhE / 1000
                                            End If
                                        End If
                                    Else
                                        iH.mZone(n).dLh4 = LhE / 1000
                                    End If
                                End If
                            Else
                                iH.mZone(n).dLh2 = LhE / 1000
                            End If
                        Else
                            Return -1
                        End If
                End Select
            ' Other joint types: dLh1 is set to the lowest passing point and dLh2 to the highest.
            ' Then a failing gap between them, if any, is looked for.
            Case Else

                '--------------------------
                '----- 標準セットカラー(1-3,9-11)
                '----- Lh0 を含む領域を設定(Mpのみ)
                Flag = 0
                For DumLh = LhS To LhE Step mKankyou.nZonePitch
                    ' Flag is cleared just above because the 0 to 3 branch never ran. Without
                    ' that, a stale value could not be told from a real hit.
                    If Check_MQ(n, DumLh / 1000, isZsF, ZsF, ZpF, fSuperLong) = 0 Then Flag = 1 : OKLh = DumLh : Exit For
                Next DumLh
                If Flag = 1 Then
                    iH.mZone(n).dLh1 = OKLh / 1000        'iH.inH.nZonePitchは含まれない
                    ' 下限側の走査
                    If LhS < OKLh Then   'iH.inH.nZonePitch未満で見つかった場合のみ実行
                        ' The unit setback runs only when the hit is past LhS. The grid point
                        ' before it failed, so the true start lies within that pitch.
                        For DumLh = OKLh - mKankyou.nZonePitch To OKLh
                            If Check_MQ(n, DumLh / 1000, isZsF, ZsF, ZpF, fSuperLong) = 0 Then
                                iH.mZone(n).dLh1 = DumLh / 1000
                                Exit For
                            End If
                        Next
                    End If

                    '----- LhEまで同じようにLh2を決定
                    '       (Lh1がOKだった場合、Lh2もOK)
                    Flag = 0
                    ' The upper bound is found from the top down, so dLh2 is the highest passing
                    ' grid point. Failures between dLh1 and dLh2 are ignored at this stage.
                    For DumLh = LhE To LhS Step -mKankyou.nZonePitch
                        If Check_MQ(n, DumLh / 1000, isZsF, ZsF, ZpF, fSuperLong) = 0 Then Flag = 1 : OKLh = DumLh : Exit For
                    Next DumLh
                    If Flag = 1 Then
                        iH.mZone(n).dLh2 = OKLh / 1000
                        ' 上限側の走査
                        If OKLh < LhE Then   'iH.inH.nZonePitch未満で見つかった場合のみ実行
                            ' OKLh sits whole pitches below LhE, so OKLh + pitch never passes LhE.
                            ' Example with pitch 10 and LhE 1100: the grid passes at 1080 and
                            ' fails at 1090, so units 1090 down to 1080 are tried and the first
                            ' pass from the top, say 1086, becomes dLh2.
                            For DumLh = OKLh + mKankyou.nZonePitch To OKLh Step -1
                                If Check_MQ(n, DumLh / 1000, isZsF, ZsF, ZpF, fSuperLong) = 0 Then
                                    iH.mZone(n).dLh2 = DumLh / 1000
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                Else
                    ' No passing grid point between the bounds: the zone keeps its old limits and
                    ' -1 is returned.
                    Return -1 ' 最大最小に納まらない為、エラー
                End If
                '----- (ここまで　標準セットカラー(1-3,9-11))
                '--------------------------

                '-----(以下、1-3のみ2-2追加)
                LhS = Math.Ceiling(iH.mZone(n).dLh1 * 1000)
                ' The following gap search works inside the newly narrowed dLh1 to dLh2, not the
                ' caller's original range.
                LhE = Math.Floor(iH.mZone(n).dLh2 * 1000)

                ' 1-3 突き合わせ式　拡管開始部位Laのチェック  
                Flag = 0
                For DumLh = LhS To LhE Step mKankyou.nZonePitch
                    ' The first failing grid point inside the range marks a gap. Without one, the
                    ' zone stays a single stretch and fDev stays 0.
                    If Check_MQ(n, DumLh / 1000, isZsF, ZsF, ZpF, fSuperLong) <> 0 Then Flag = 1 : OKLh = DumLh : Exit For
                Next DumLh
                If Flag = 1 Then
                    iH.mZone(n).fDev = 1
                    ' The outer upper bound is saved as dLh4 before dLh2 is overwritten, so the
                    ' upper stretch can end there. tDevLh4s keeps it as an integer limit.
                    iH.mZone(n).dLh4 = iH.mZone(n).dLh2
                    tDevLh4s = Math.Floor(iH.mZone(n).dLh4 * 1000)
                    LhE = OKLh
                    tDevLh4 = OKLh

                    ' 1-3 突き合わせ式 OK点を拡管開始部位Laとする　ただし、Lh2で取得される最大値はLa
                    Flag = 0
                    ' Preset to the failing point so dLh2 has a value even if the downward scan
                    ' finds nothing.
                    iH.mZone(n).dLh2 = OKLh / 1000
                    ' Single-unit steps down from the failing point to LhS. The first pass met is
                    ' the top of the lower stretch.
                    For iCtr = LhE To LhS Step -1
                        If Check_MQ(n, iCtr / 1000, isZsF, ZsF, ZpF, fSuperLong) = 0 Then
                            Flag = 1
                            iH.mZone(n).dLh2 = iCtr / 1000
                            Exit For
                        End If
                    Next iCtr

                    ' 1-3 突き合わせ式 ピース取り付け位置Laの選定
                    Flag = 0
                    ' Single-unit steps up from the failing point to the saved outer bound. The
                    ' first pass is the start of the upper stretch, stored as dLh3. If none is
                    ' found, dLh3 keeps its earlier value.
                    For iCtr2 = tDevLh4 To tDevLh4s
                        If Check_MQ(n, iCtr2 / 1000, isZsF, ZsF, ZpF, fSuperLong) = 0 Then
                            Flag = 1
                            iH.mZone(n).dLh3 = iCtr2 / 1000
                            Exit For
                        End If
                    Next iCtr2
                End If     'If 1-3 突き合わせ式　拡管開始部位Laのチェック = OK

                '1-3 突き合わせ式 t < Ttのため、突き合わせ式とレデューサー式の同時選定
                If iH.mZone(n).fDev = 1 Then
                    ' Only one stretch is kept for some joint types. For 4 to 7 the upper stretch
                    ' becomes dLh1-dLh2. For 8 to 11 the lower stretch stays. Both clear fDev;
                    ' other types keep fDev = 1 and both stretches.
                    Select Case iH.inH.nSetugou
                        Case 4 To 7
                            '------------------------------------------------------------------------------
                            '1-3 突き合わせ式 ここで区域を分割し、LhSとLhTを求める
                            iH.mZone(n).dLh1 = iH.mZone(n).dLh3
                            iH.mZone(n).dLh2 = iH.mZone(n).dLh4
                            iH.mZone(n).fDev = 0
                            '------------------------------------------------------------------------------
                        Case 8 To 11
                            iH.mZone(n).fDev = 0
                    End Select
                End If 'If iH.mZone(n).fDev = 1 Then

        End Select

        ' Reached by every path that did not return -1 above, including fSuperLong values that
        ' matched no case.
        Return 0 ' エラーナシ
    End Function
    ''' <summary>
    ''' Returns -1 if any Calc_MQ call reports a nonzero result, and otherwise leaves the function
    ''' result at its default of 0. Every check runs even after one has failed, because the failing
    ''' branches only set the result.
    ''' </summary>
    Function Check_MQ(n As Short, tLh As Double, isZsF As Short, ZsF As Double, ZpF As Double, fSuperLong As Short) As Short
        Dim Zsma As Double
        Dim Zsmi As Double
        Dim Zp As Double
        Dim ZpA As Double
        Dim ZpW As Double
        Dim ZsA As Double
        Dim ZsW As Double

        Dim SHt As Double
        Dim SLo As Double
        Dim SSt As Double
        Dim SIgma_Htn As Double
        Dim SIgma_Lon As Double
        Dim SIgma_Stn As Double

        Dim dCoefA As Double
        Dim dCoefB As Double
        Dim dPf As Double
        Dim cc As Double
        Dim dShape As Double
        Dim cb As Double
        Dim dJs1 As Double
        Dim dI0 As Double
        Dim dK As Double

        Dim dFm As Double
        Dim dFl As Double
        Dim dFr As Double
        Dim dFh As Double
        Dim Ft As Double
        Dim D0 As Double
        Dim Bi As Double
        Dim Be As Double
        Dim hh As Double
        Dim tph As Double
        Dim tKh As Double
        Dim rh0 As Double
        Dim Rh1 As Double
        Dim dCW As Double
        Dim dTd As Double
        Dim dPr As Double
        Dim Lt As Double
        Dim sRingName As String

        Dim nCheck As Integer

        Dim sKatasikiName As String
        Dim sInput As New StringBuilder(1024)

        ' The hybrid option takes the widths used as Ft (and as dFm, dFl, dFr) from the F fields
        ' instead of the W fields. dFh further down always uses the W fields.
        If iH.inH.nchkHybrid = 1 Then
            dFm = iH.inH.MFf
            dFl = iH.inH.LFf ' 周長補強板幅 Inputにて入力
            dFr = iH.inH.RFf ' 周長補強板幅 Inputにて入力
        Else
            dFm = iH.inH.MFw
            dFl = iH.inH.LFw ' 周長補強板幅 Inputにて入力
            dFr = iH.inH.RFw ' 周長補強板幅 Inputにて入力
        End If

        sKatasikiName = sKatasiki(n)
        Zp = iH.iL0 '<=適正なものを入れること

        ' Lt is the trial position measured from offL0. It becomes dX, the position used in every
        ' load formula below.
        Lt = tLh - iH.inH.offL0

        '--------------------------------------------------------------------
        '-------------------------------------------------------------------- 上記本追従判定算式
        Dim nZone As Short

        nZone = 0

        '----------------------------------------------------------
        '----------------------------------------------------------
        ' 追従は一点であるため、フィレット継手タイプを考慮するとエラー
        Select Case iH.inH.nSetugou
            ' The left end zone applies only to the listed joint types with the left option on,
            ' and only at positions up to iL5 / 1000.
            Case 0 To 7, 16, 17
                If iH.inH.nchkLTan = 1 Then
                    If tLh <= iH.inH.iL5 / 1000 Then nZone = 1
                End If
        End Select
        Select Case iH.inH.nSetugou
            ' The right end zone covers positions from iLS - iL6 (both / 1000) onward. This test
            ' runs second, so when both end zones match, nZone ends as 2.
            Case 0 To 3, 8 To 11, 18, 19
                If iH.inH.nchkRTan = 1 Then
                    If iH.inH.iLS / 1000 - iH.inH.iL6 / 1000 <= tLh Then nZone = 2
                End If
        End Select
        '----------------------------------------------------------
        '----------------------------------------------------------
        Dim fDia As Double

        ' nZone picks which section and flange set, main, left or right, feeds the capacity
        ' formulas. For nZone 0 the unprefixed fields are used.
        Select Case nZone
            Case 0
                ' The width value 235 selects the second gFs entry as the ring dimension fDia. Any
                ' other width uses the first.
                If iH.inH.MFw = 235 Then
                    sRingName = sEG_RING400203_Name
                    fDia = gFs(1)
                Else
                    sRingName = sEG_RING203_Name
                    fDia = gFs(0)
                End If
                D0 = iH.D
                Bi = iH.B
                Be = iH.Be
                hh = iH.h
                tph = iH.tw
                tKh = iH.tf

                dFh = iH.inH.MFw

                Ft = dFm
            Case 1
                If iH.inH.LFw = 235 Then
                    sRingName = sEG_RING400203_Name
                    fDia = gFs(1)
                Else
                    sRingName = sEG_RING203_Name
                    fDia = gFs(0)
                End If
                D0 = iH.LD
                Bi = iH.LB
                Be = iH.LBe
                hh = iH.Lh
                tph = iH.Ltw
                tKh = iH.Ltf

                dFh = iH.inH.LFw
                Ft = dFl
            Case 2
                If iH.inH.RFw = 235 Then
                    sRingName = sEG_RING400203_Name
                    fDia = gFs(1)
                Else
                    sRingName = sEG_RING203_Name
                    fDia = gFs(0)
                End If
                D0 = iH.RD
                Bi = iH.RB
                Be = iH.RBe
                hh = iH.Rh
                tph = iH.Rtw
                tKh = iH.Rtf

                dFh = iH.inH.RFw
                Ft = dFr

        End Select

        ' 拡管荷重
        rh0 = Val(sKatasikiName) / 1000#

        dCW = fDia
        dTd = gR_dTd
        dPr = gR_dPr
        ' --------------------------------------------------------

        Rh1 = rh0 / 2#


        Dim v1, v2, v3, v4 As Double
        ' rh0 is the leading number of the sKatasiki(n) text, divided by 1000, and Rh1 is half of
        ' it. v1 and v2 are ratios to hh, so hh must be nonzero.
        v1 = Rh1 / hh
        v2 = tKh / hh
        v3 = dTd / tph
        ' The ratio is capped at 5.5 before it is used in v4. For example, dTd = 12 and tph = 2
        ' would give 6, which becomes 5.5.
        If v3 > 5.5 Then
            v3 = 5.5
        End If
        v4 = dCW / dFh * v3

        ' dPf, dCoefA, cc and dCoefB are fitted polynomials in v1 and v4. dCoefB feeds Zsma, and
        ' cc with dPf feeds cb.
        dPf = 2 * dPr / Rh1 + 0.15 * v1
        dCoefA = 3.9 * v1 * (dPr / Rh1 - 0.5) + 1
        cc = 12.98 * v1 ^ 3 - 2.788 * v1 ^ 2 + 1.754 * v1 - 0.033
        dCoefB = dCoefA * ((0.59 * v4 - 0.93) * ((2 * v1) ^ 3) + (-0.16 * v4 + 0.25) * (2 * v1) ^ 2 + (0.026 * v4 + 0.26) * 2 * v1)

        '小孔補強係数
        Dim ff1 As Double
        ff1 = (1 - 0.93 * v2) * v1
        '穴あけ円筒胴の形状係数
        dShape = 1 - 0.334 * ff1 - 0.064 * ff1 ^ 2 - 2.336 * ff1 ^ 3
        cb = cc * dPf * (v4 - 1) + dShape       '円筒胴の長手応力

        ' dK corrects for the ratio of rh0 to D0. At rh0 = 0 it is 1, and the correction grows
        ' with the square of the ratio.
        dK = 1 + 0.0319 * (rh0 / D0) - 0.489 * (rh0 / D0) ^ 2
        dJs1 = 1 / Math.Sqrt(3) * hh * tph * dFh
        dI0 = Be * tKh * (hh + tKh) * Ft

        ' Abs keeps both capacities non-negative whatever the sign of the coefficient products, so
        ' Calc_MQ always gets magnitudes.
        Zsmi = Math.Abs(dK * cb * (1 - 2 * v1) * dJs1)
        Zsma = Math.Abs((1 - dCoefB * hh * tph / (2 * Bi * tKh)) * dI0)

        ZsW = Be * tKh * (hh + tKh) * Ft
        ZpA = 0.25 * (Math.Pow(hh, 2) - 4 * Math.Pow(Rh1 + dPr, 2)) * tph * dFh
        ZsA = dTd * dPr * (2 * Rh1 + dPr) * dCW
        ' ZpW sums three parts: the flange term ZsW, the web term ZpA and the ring term ZsA. ZpA
        ' can be negative when 2(Rh1 + dPr) exceeds hh, which lowers the total before Abs.
        ZpW = Math.Abs(ZsW + ZpA + ZsA)

        ' The SIgma values are reduced capacities: 0.87 of ZpW and Zsma, and 0.8 of Zsmi.
        SIgma_Htn = 0.87 * ZpW
        SIgma_Lon = 0.87 * Zsma
        SIgma_Stn = 0.8 * Zsmi

        ' Two thirds of each reduced capacity is used only for the first Calc_MQ check. The others
        ' use the SIgma values or the raw capacities.
        SHt = 0.6666666666666666 * SIgma_Htn
        SLo = 0.6666666666666666 * SIgma_Lon
        SSt = 0.6666666666666666 * SIgma_Stn

        Dim dW As Double
        Dim dX As Double
        Dim dL0 As Double
        Dim dHQ, dMQB1, dMQB2, dML1, dML2, dMQ1, dMQ2, dQ1 As Double
        Dim dMQB2_low, dMQ2_low As Double
        Dim dMQB1_low, dMQ1_low As Double
        dW = iH.w
        dX = Lt
        dL0 = Zp
        ' dHQ is the squared position. Every moment formula below is a quadratic in dX with dW,
        ' dL0 and ZsF or ZpF as coefficients.
        dHQ = dX ^ 2
        ' fSuperLongの値に応じた掛け算をしている
        Select Case iH.inH.nSetugou

            Case 0 To 3
                ' Each load keeps one decimal place of its absolute value, cut down, and is then
                ' scaled by 1/1000. For example, 1234.56 gives 12345.6, which is floored to 12345
                ' and divided to 1.2345.
                dMQB2 = Math.Floor(Math.Abs(0.5 * dW * dHQ - 0.5 * dW * dL0 * dX + 0.08333333333333333 * dW * dL0 ^ 2) * 10) / 10000
                dMQ1 = Math.Floor(Math.Abs(dW * dX - 0.5 * dW * dL0) * 10) / 10000

                dML2 = Math.Floor(Math.Abs(0.5 * dW * dHQ - 0.3333333333333333 * dW * dL0 * dX - 2 / dL0 * ZsF * dX + ZsF) * 10) / 10000
                dMQ2 = Math.Floor(Math.Abs(dW * dX - 0.3333333333333333 * dW * dL0 - 2 / dL0 * ZsF) * 10) / 10000

                dML1 = Math.Floor(Math.Abs(0.5 * dW * dHQ - 0.6666666666666666 * dW * dL0 * dX + 2 / dL0 * ZsF * dX + 0.16666666666666666 * dW * dL0 ^ 2 - ZsF) * 10) / 10000
                dQ1 = Math.Floor(Math.Abs(dW * dX - 0.6666666666666666 * dW * dL0 + 2 / dL0 * ZsF) * 10) / 10000

                ' fSuperLong = 1 switches the _low loads to formulas that use Sqrt(ZpF * dW), so
                ' ZpF * dW must not be negative. Otherwise the formulas use 2 / dL0 * ZpF, which
                ' needs a nonzero dL0.
                If fSuperLong = 1 Then
                    ' dWarimasiMp scales only the moment-type _low values. The matching shear
                    ' values (dMQ2_low, dMQ1_low) are not scaled.
                    dMQB2_low = Math.Floor(mTeki.dWarimasiMp * Math.Abs(dW / 2 * dHQ - dW * dL0 * dX + 2 * Math.Sqrt(ZpF * dW) * dX + ZpF - 2 * Math.Sqrt(ZpF * dW) * dL0 + dW * dL0 ^ 2 / 2) * 10) / 10000
                    dMQ2_low = Math.Floor(Math.Abs(dW * dX - dW * dL0 + 2 * Math.Sqrt(ZpF * dW)) * 10) / 10000
                    dMQB1_low = Math.Floor(mTeki.dWarimasiMp * Math.Abs(dW / 2 * dHQ - 2 * Math.Sqrt(ZpF * dW) * dX + ZpF) * 10) / 10000
                    dMQ1_low = Math.Floor(Math.Abs(dW * dX - 2 * Math.Sqrt(ZpF * dW)) * 10) / 10000
                Else
                    dMQB2_low = Math.Floor(mTeki.dWarimasiMp * Math.Abs(0.5 * dW * dHQ - 0.5 * dW * dL0 * dX + 2 / dL0 * ZpF * dX - ZpF) * 10) / 10000
                    dMQ2_low = Math.Floor(Math.Abs(dW * dX - 0.5 * dW * dL0 + 2 / dL0 * ZpF) * 10) / 10000
                    dMQB1_low = Math.Floor(mTeki.dWarimasiMp * Math.Abs(0.5 * dW * dHQ - 0.5 * dW * dL0 * dX - 2 / dL0 * ZpF * dX + ZpF) * 10) / 10000
                    dMQ1_low = Math.Floor(Math.Abs(dW * dX - 0.5 * dW * dL0 - 2 / dL0 * ZpF) * 10) / 10000
                End If

            Case 4 To 7
                dMQB2 = Math.Floor(Math.Abs(0.5 * dW * dHQ - 0.625 * dW * dL0 * dX + 0.125 * dW * dL0 ^ 2) * 10) / 10000
                dMQ1 = Math.Floor(Math.Abs(dW * dX - 0.625 * dW * dL0) * 10) / 10000

                dML2 = Math.Floor(Math.Abs(0.5 * dW * dHQ - 0.5 * dW * dL0 * dX - 1 / dL0 * ZsF * dX + ZsF) * 10) / 10000
                dMQ2 = Math.Floor(Math.Abs(dW * dX - 0.5 * dW * dL0 - 1 / dL0 * ZsF) * 10) / 10000

                dML1 = Math.Floor(Math.Abs(0.5 * dW * dHQ - 0.5 * dW * dL0 * dX + 1 / dL0 * ZsF * dX - ZsF) * 10) / 10000
                dQ1 = Math.Floor(Math.Abs(dW * dX - 0.5 * dW * dL0 + 1 / dL0 * ZsF) * 10) / 10000

                dMQB2_low = Math.Floor(mTeki.dWarimasiMp * Math.Abs(0.5 * dW * dHQ - 0.5 * dW * dL0 * dX - 1 / dL0 * ZpF * dX + ZpF) * 10) / 10000
                dMQ2_low = Math.Floor(Math.Abs(dW * dX - 0.5 * dW * dL0 - 1 / dL0 * ZpF) * 10) / 10000
                ' This compares Sqrt(2 * ZpF * dW) / dW with dL0 to pick the _low formula pair.
                ' Every other ZpF term in this case divides by dL0. A zero dW makes the test
                ' itself divide by zero.
                If Math.Sqrt(2 * ZpF * dW) / dW < dL0 Then
                    dMQB1_low = Math.Floor(mTeki.dWarimasiMp * Math.Abs(0.5 * dW * dHQ - dW * dL0 * dX + Math.Sqrt(2 * ZpF * dW) * dX + 0.5 * dW * dL0 ^ 2 - Math.Sqrt(2 * ZpF * dW) * dL0) * 10) / 10000
                    dMQ1_low = Math.Floor(Math.Abs(dW * dX - dW * dL0 + Math.Sqrt(2 * ZpF * dW)) * 10) / 10000
                Else
                    dMQB1_low = Math.Floor(mTeki.dWarimasiMp * Math.Abs(0.5 * dW * dHQ - 0.5 * dW * dL0 * dX + 1 / dL0 * ZpF * dX - ZpF) * 10) / 10000
                    dMQ1_low = Math.Floor(Math.Abs(dW * dX - 0.5 * dW * dL0 + 1 / dL0 * ZpF) * 10) / 10000
                End If

            Case 8 To 11
                dMQB2 = Math.Floor(Math.Abs(0.5 * dW * dHQ - 0.375 * dW * dL0 * dX) * 10) / 10000
                dMQ1 = Math.Floor(Math.Abs(dW * dX - 0.375 * dW * dL0) * 10) / 10000

                dML2 = Math.Floor(Math.Abs(0.5 * dW * dHQ - 0.5 * dW * dL0 * dX + 1 / dL0 * ZsF * dX) * 10) / 10000
                dMQ2 = Math.Floor(Math.Abs(dW * dX - 0.5 * dW * dL0 + 1 / dL0 * ZsF) * 10) / 10000

                dML1 = Math.Floor(Math.Abs(0.5 * dW * dHQ - 0.5 * dW * dL0 * dX - 1 / dL0 * ZsF * dX) * 10) / 10000
                dQ1 = Math.Floor(Math.Abs(dW * dX - 0.5 * dW * dL0 - 1 / dL0 * ZsF) * 10) / 10000

                dMQB2_low = Math.Floor(mTeki.dWarimasiMp * Math.Abs(0.5 * dW * dHQ - 0.5 * dW * dL0 * dX + 1 / dL0 * ZpF * dX) * 10) / 10000
                dMQ2_low = Math.Floor(Math.Abs(dW * dX - 0.5 * dW * dL0 + 1 / dL0 * ZpF) * 10) / 10000
                If Math.Sqrt(2 * ZpF * dW) / dW < dL0 Then
                    dMQB1_low = Math.Floor(mTeki.dWarimasiMp * Math.Abs(0.5 * dW * dHQ - Math.Sqrt(2 * ZpF * dW) * dX) * 10) / 10000
                    dMQ1_low = Math.Floor(Math.Abs(dW * dX - Math.Sqrt(2 * ZpF * dW)) * 10) / 10000
                Else
                    dMQB1_low = Math.Floor(mTeki.dWarimasiMp * Math.Abs(0.5 * dW * dHQ - 0.5 * dW * dL0 * dX - 1 / dL0 * ZpF * dX) * 10) / 10000
                    dMQ1_low = Math.Floor(Math.Abs(dW * dX - 0.5 * dW * dL0 - 1 / dL0 * ZpF) * 10) / 10000
                End If

            Case 12 To 15
                dMQB2 = Math.Floor(Math.Abs(0.5 * dW * dHQ - 0.5 * dW * dL0 * dX) * 10) / 10000
                dMQ1 = Math.Floor(Math.Abs(dW * dX - 0.5 * dW * dL0) * 10) / 10000

                ' For types 12 to 19 only dMQ1 and dMQB2 are set. The zeroed values are never
                ' checked, because the later checks run only for types 0 to 11.
                dML2 = 0
                dMQ2 = 0
                dML1 = 0
                dQ1 = 0

                dMQB2_low = 0
                dMQ2_low = 0
                dMQB1_low = 0
                dMQ1_low = 0

            Case 16 To 17
                dMQB2 = Math.Floor(Math.Abs(0.5 * dW * dHQ - dW * dL0 * dX + 0.5 * dW * dL0 ^ 2) * 10) / 10000
                dMQ1 = Math.Floor(Math.Abs(dW * dX - dW * dL0) * 10) / 10000

                dML2 = 0
                dMQ2 = 0
                dML1 = 0
                dQ1 = 0

                dMQB2_low = 0
                dMQ2_low = 0
                dMQB1_low = 0
                dMQ1_low = 0

            Case 18 To 19
                dMQB2 = Math.Floor(Math.Abs(0.5 * dW * dHQ) * 10) / 10000
                dMQ1 = Math.Floor(Math.Abs(dW * dX) * 10) / 10000
                dML2 = 0
                dMQ2 = 0
                dML1 = 0
                dQ1 = 0

                dMQB2_low = 0
                dMQ2_low = 0
                dMQB1_low = 0
                dMQ1_low = 0
        End Select

        ' Every joint type gets this check, which sets the result to -1 on a nonzero return.
        nCheck = Calc_MQ(SHt, SLo, SSt, dMQ1, dMQB2)

        If nCheck = 0 Then
        Else
            Check_MQ = -1 ' エラー発生
        End If

        ' For types 0 to 11 the ZsF-based load pairs (dMQ2 with dML2, then dQ1 with dML1) are
        ' checked against the SIgma values. The second check runs only if the first passes.
        Select Case iH.inH.nSetugou
            Case 0 To 11
                nCheck = Calc_MQ(SIgma_Htn, SIgma_Lon, SIgma_Stn, dMQ2, dML2)
                If nCheck = 0 Then
                    nCheck = Calc_MQ(SIgma_Htn, SIgma_Lon, SIgma_Stn, dQ1, dML1)
                    If nCheck = 0 Then
                    Else
                        Check_MQ = -1 ' エラー発生
                    End If
                Else
                    Check_MQ = -1 ' エラー発生
                End If

        End Select

        ' When nchkNoMp is 0, the ZpF-based _low pairs are also checked, against the raw
        ' capacities ZpW, Zsma and Zsmi, again for types 0 to 11 only.
        If mTeki.nchkNoMp = 0 Then
            '18-19 低速(MPに対応する部分がない)
            Select Case iH.inH.nSetugou
                Case 0 To 11
                    nCheck = Calc_MQ(ZpW, Zsma, Zsmi, dMQ2_low, dMQB2_low)
                    If nCheck = 0 Then
                        nCheck = Calc_MQ(ZpW, Zsma, Zsmi, dMQ1_low, dMQB1_low)
                        If nCheck = 0 Then
                        Else
                            Check_MQ = -1 ' エラー発生
                        End If
                    Else
                        Check_MQ = -1 ' エラー発生
                    End If
            End Select
        End If

    End Function
    ''' <summary>
    ''' Reads a value as text through the Windows GetPrivateProfileString API and converts it to a
    ''' Double, using a 1024-character buffer.
    ''' </summary>
    Function GetPrivateProfileDbl(ByVal lpAppName As String, _
                            ByVal lpKeyName As String, _
                            ByVal nDefault As Double, _
                            ByVal lpFileName As String) As Double
        Dim rc As Integer
        Dim dblRtn As Double
        Dim sRtn As New StringBuilder(1024)


        ' nDefault is passed where the API expects text, so Option Strict Off converts it to a
        ' string. That string is what comes back when the key is absent.
        rc = GetPrivateProfileString(lpAppName, lpKeyName, nDefault, _
            sRtn, sRtn.Capacity, lpFileName)
        ' Val reads only the leading number in the returned text and ignores what follows. It
        ' yields 0 if the text does not start with a number.
        dblRtn = Val(sRtn.ToString())
        GetPrivateProfileDbl = dblRtn
    End Function
End Module
