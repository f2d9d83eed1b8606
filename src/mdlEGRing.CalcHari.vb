' Computes beam length offsets and section widths, and runs the per-beam calculation and check
' pass over the module-level array mHari. Calc_iL0 and Calc_iSL use the same nSetugou table to
' fill iLL1, iLL2, hL1 and hL2 on the passed record, then return either the length left after both
' offsets or the two offsets summed. Get_HariSize parses a size string into iH fields and then
' calls Calc_Be, which reads those fields back. Calc_AllHari and Calc_AllHari2 load each mHari(i)
' into the shared variable iH, run the routines that work on iH, and store iH back into mHari(i).
' cal_Ring and cal_PNG add comma-separated codes to a ring's sMuho_NG.
Partial Module mdlEGRing
    '
    '>>> Global Variable
    '

    Public Function Calc_iL0(ByRef tinH As inpH) As Double
        ' Each case sets iLL1 and iLL2 from iL1 and iL2, and sets each of hL1 and hL2 either to
        ' half of that side's iLL plus some of iL3 and iL7 (side 1) or iL4 and iL8 (side 2), or to
        ' 0. Because tinH is ByRef, these fields stay written for the caller. A value of nSetugou
        ' outside 0 to 19 matches no case, so whatever iLL1, iLL2, hL1 and hL2 already held is
        ' used.
        Select Case tinH.nSetugou
            Case 0
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3 + tinH.iL7
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4 + tinH.iL8
            Case 1
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3 + tinH.iL7
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4
            Case 2
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4 + tinH.iL8
            Case 3
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4
            Case 4
                ' In this case hL2 is always 0, so the nchkPinHari switch only decides whether
                ' iLL2 keeps iL2 or becomes 0. Cases 6, 8, 10, 12, 13 and 14 follow the same
                ' pattern, and in each of them the side that can be zeroed also has an offset of
                ' 0.
                tinH.iLL1 = tinH.iL1

                '20230213 Mod-------
                If mKankyou.nchkPinHari = 0 Then
                    tinH.iLL2 = 0
                Else
                    tinH.iLL2 = tinH.iL2
                End If
                '-------------------

                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3 + tinH.iL7
                tinH.hL2 = 0
            Case 5
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3 + tinH.iL7
                tinH.hL2 = tinH.iLL2 / 2
            Case 6
                tinH.iLL1 = tinH.iL1

                '20230213 Mod-------
                If mKankyou.nchkPinHari = 0 Then
                    tinH.iLL2 = 0
                Else
                    tinH.iLL2 = tinH.iL2
                End If
                '-------------------

                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3
                tinH.hL2 = 0
            Case 7
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3 + tinH.iL7
                tinH.hL2 = tinH.iLL2 / 2
            Case 8

                '20230213 Mod-------
                If mKankyou.nchkPinHari = 0 Then
                    tinH.iLL1 = 0
                Else
                    tinH.iLL1 = tinH.iL1
                End If
                '-------------------

                tinH.iLL2 = tinH.iL2
                tinH.hL1 = 0
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4 + tinH.iL8
            Case 9
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4 + tinH.iL8
            Case 10

                '20230213 Mod-------
                If mKankyou.nchkPinHari = 0 Then
                    tinH.iLL1 = 0
                Else
                    tinH.iLL1 = tinH.iL1
                End If
                '-------------------

                tinH.iLL2 = tinH.iL2
                tinH.hL1 = 0
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4
            Case 11
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4
            Case 12

                '20230213 Mod-------
                If mKankyou.nchkPinHari = 0 Then
                    tinH.iLL1 = 0
                    tinH.iLL2 = 0
                Else
                    tinH.iLL1 = tinH.iL1
                    tinH.iLL2 = tinH.iL2
                End If
                '-------------------

                tinH.hL1 = 0
                tinH.hL2 = 0
            Case 13

                '20230213 Mod-------
                If mKankyou.nchkPinHari = 0 Then
                    tinH.iLL1 = 0
                Else
                    tinH.iLL1 = tinH.iL1
                End If
                '-------------------

                tinH.iLL2 = tinH.iL2
                tinH.hL1 = 0
                tinH.hL2 = tinH.iLL2 / 2
            Case 14
                tinH.iLL1 = tinH.iL1

                '20230213 Mod-------
                If mKankyou.nchkPinHari = 0 Then
                    tinH.iLL2 = 0
                Else
                    tinH.iLL2 = tinH.iL2
                End If
                '-------------------

                tinH.hL1 = tinH.iLL1 / 2
                tinH.hL2 = 0
            Case 15
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2
                tinH.hL2 = tinH.iLL2 / 2
            Case 16
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3 + tinH.iL7
                tinH.hL2 = 0
            Case 17
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3
                tinH.hL2 = 0
            Case 18
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = 0
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4 + tinH.iL8
            Case 19
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = 0
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4
        End Select

        ' Example: iLS 6000, case 3, iL1 400, iL3 50, iL2 300, iL4 0. Then hL1 = 250 and hL2 =
        ' 150, so the result is (6000 - 400) / 1000 = 5.6.
        Calc_iL0 = (tinH.iLS - tinH.hL1 - tinH.hL2) / 1000

        ' offL0 is hL1 scaled the same way, and it reaches the caller through the ByRef record.
        ' With the example above it is 0.25.
        tinH.offL0 = tinH.hL1 / 1000
    End Function

    ''' <summary>
    ''' Uses the same nSetugou table as Calc_iL0, so the two functions agree only while their cases
    ''' match. Instead of the remaining length, it returns (hL1 + hL2) / 1000, which is 0.4 for the
    ''' case-3 example, and it sets offL0 the same way.
    ''' </summary>
    Public Function Calc_iSL(ByRef tinH As inpH) As Double
        Select Case tinH.nSetugou
            Case 0
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3 + tinH.iL7
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4 + tinH.iL8
            Case 1
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3 + tinH.iL7
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4
            Case 2
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4 + tinH.iL8
            Case 3
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4
            Case 4
                tinH.iLL1 = tinH.iL1

                '20230213 Mod-------
                If mKankyou.nchkPinHari = 0 Then
                    tinH.iLL2 = 0
                Else
                    tinH.iLL2 = tinH.iL2
                End If
                '-------------------

                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3 + tinH.iL7
                tinH.hL2 = 0

            Case 5
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3 + tinH.iL7
                tinH.hL2 = tinH.iLL2 / 2
            Case 6
                tinH.iLL1 = tinH.iL1

                '20230213 Mod-------
                If mKankyou.nchkPinHari = 0 Then
                    tinH.iLL2 = 0
                Else
                    tinH.iLL2 = tinH.iL2
                End If
                '-------------------

                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3
                tinH.hL2 = 0
            Case 7
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3 + tinH.iL7
                tinH.hL2 = tinH.iLL2 / 2
            Case 8

                '20230213 Mod-------
                If mKankyou.nchkPinHari = 0 Then
                    tinH.iLL1 = 0
                Else
                    tinH.iLL1 = tinH.iL1
                End If
                '-------------------

                tinH.iLL2 = tinH.iL2
                tinH.hL1 = 0
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4 + tinH.iL8
            Case 9
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4 + tinH.iL8
            Case 10

                '20230213 Mod-------
                If mKankyou.nchkPinHari = 0 Then
                    tinH.iLL1 = 0
                Else
                    tinH.iLL1 = tinH.iL1
                End If
                '-------------------

                tinH.iLL2 = tinH.iL2
                tinH.hL1 = 0
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4
            Case 11
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4
            Case 12

                '20230213 Mod-------
                If mKankyou.nchkPinHari = 0 Then
                    tinH.iLL1 = 0
                    tinH.iLL2 = 0
                Else
                    tinH.iLL1 = tinH.iL1
                    tinH.iLL2 = tinH.iL2
                End If
                '-------------------

                tinH.hL1 = 0
                tinH.hL2 = 0
            Case 13

                '20230213 Mod-------
                If mKankyou.nchkPinHari = 0 Then
                    tinH.iLL1 = 0
                Else
                    tinH.iLL1 = tinH.iL1
                End If
                '-------------------

                tinH.iLL2 = tinH.iL2
                tinH.hL1 = 0
                tinH.hL2 = tinH.iLL2 / 2
            Case 14
                tinH.iLL1 = tinH.iL1

                '20230213 Mod-------
                If mKankyou.nchkPinHari = 0 Then
                    tinH.iLL2 = 0
                Else
                    tinH.iLL2 = tinH.iL2
                End If
                '-------------------

                tinH.hL1 = tinH.iLL1 / 2
                tinH.hL2 = 0
            Case 15
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2
                tinH.hL2 = tinH.iLL2 / 2
            Case 16
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3 + tinH.iL7
                tinH.hL2 = 0
            Case 17
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = tinH.iLL1 / 2 + tinH.iL3
                tinH.hL2 = 0
            Case 18
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = 0
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4 + tinH.iL8
            Case 19
                tinH.iLL1 = tinH.iL1
                tinH.iLL2 = tinH.iL2
                tinH.hL1 = 0
                tinH.hL2 = tinH.iLL2 / 2 + tinH.iL4
        End Select

        '20100729
        Calc_iSL = (tinH.hL1 + tinH.hL2) / 1000

        tinH.offL0 = tinH.hL1 / 1000

    End Function

    '>>>20110929
    Public Function Calc_Be(ByVal nMLR As Short) As Double
        Dim dH As Double
        Dim dBt As Double

        ' nMLR values 0, 1 and 2 read the unprefixed, L-prefixed and R-prefixed fields of iH. Any
        ' other value matches no case and returns 0. If B / 2 / tf exceeds 15.5 * Sqrt(235 / Fw),
        ' the width is capped at that limit times 2 * tf. Example: Fw 235 gives a limit of 15.5;
        ' with B 0.4 and tf 0.01 the ratio is 20, so the result is 15.5 * 2 * 0.01 = 0.31.
        Select Case nMLR
            Case 0
                dH = 15.5 * Math.Sqrt(235 / iH.inH.MFw)
                dBt = iH.B / 2 / iH.tf
                If dBt > dH Then
                    Calc_Be = dH * 2 * iH.tf
                Else
                    Calc_Be = iH.B
                End If
            Case 1
                dH = 15.5 * Math.Sqrt(235 / iH.inH.LFw)
                dBt = iH.LB / 2 / iH.Ltf
                If dBt > dH Then
                    Calc_Be = dH * 2 * iH.Ltf
                Else
                    Calc_Be = iH.LB
                End If
            Case 2
                dH = 15.5 * Math.Sqrt(235 / iH.inH.RFw)
                dBt = iH.RB / 2 / iH.Rtf
                If dBt > dH Then
                    Calc_Be = dH * 2 * iH.Rtf
                Else
                    Calc_Be = iH.RB
                End If
        End Select
        '<<<20110929

    End Function

    '>>>20110929
    Public Sub Get_HariSize(ByVal n As Short, ByVal inHariSize As String)
        Dim A() As String, B() As String
        ' A blank end size (a KAP csv without one) means no separate beam there: the main size.
        If inHariSize = "" Then inHariSize = iH.inH.sMHariSize
        ' The part after the first "-" is split on "x", and its first four numbers are taken as D,
        ' B, tw and tf, each divided by 1000. For example, "H-400x200x8x13" gives 0.4, 0.2, 0.008
        ' and 0.013. A string with no "-" or fewer than four "x" parts throws an index error, and
        ' Val turns non-numeric text into 0.
        B = inHariSize.Split("-"c)
        A = B(1).Split("x"c)

        ' n picks which field set receives the values. Any other n parses the string but stores
        ' nothing.
        Select Case n
            Case 0
                iH.D = Val(A(0)) / 1000
                iH.B = Val(A(1)) / 1000
                iH.tw = Val(A(2)) / 1000
                iH.tf = Val(A(3)) / 1000
                ' Calc_Be reads B and tf, so it has to run after they are assigned. h is D less
                ' both flanges: 0.4 - 2 * 0.013 = 0.374.
                iH.Be = mdlEGRing.Calc_Be(0)
                iH.h = iH.D - iH.tf * 2
            Case 1
                iH.LD = Val(A(0)) / 1000
                iH.LB = Val(A(1)) / 1000
                iH.Ltw = Val(A(2)) / 1000
                iH.Ltf = Val(A(3)) / 1000
                iH.LBe = mdlEGRing.Calc_Be(1)
                iH.Lh = iH.LD - iH.Ltf * 2
            Case 2
                iH.RD = Val(A(0)) / 1000
                iH.RB = Val(A(1)) / 1000
                iH.Rtw = Val(A(2)) / 1000
                iH.Rtf = Val(A(3)) / 1000
                iH.RBe = mdlEGRing.Calc_Be(2)
                iH.Rh = iH.RD - iH.Rtf * 2
        End Select
    End Sub
    '<<<20110929

    Public Sub Calc_AllHari(ByVal Str As String)
        Dim i As Short, j As Short
        Dim nRing As Short = nHari

        '20140512
        For i = 1 To nHari
            If mHari(i).nRing > 0 Then
                nRing = nRing + mHari(i).nRing
            End If
        Next

        ' Shows the status text, a wait cursor and a progress bar from 0 to nHari. The refresh
        ' makes these appear before the long loop starts.
        With frmMain
            .stlInfo.Text = Str
            .Cursor = Cursors.WaitCursor
            .ProgressBar1.Visible = True
            .ProgressBar1.Minimum = 0
            .ProgressBar1.Maximum = CInt(nHari)
            .ProgressBar1.Value = 0

            .StatusStrip.Refresh()
        End With

        '無補強(20171102)
        If mMuhokyou.fSetMuhokyou = True Then
            ' In this routine the no-reinforcement marking and Calc_Muhokyou2 run before the
            ' per-beam loop. Calc_AllHari2 runs Calc_Muhokyou2 after its loop instead.
            Call Set_HariMuhokyou() '無補強区分指定
            Call Calc_Muhokyou2(1, nHari)
        End If

        For i = 1 To nHari
            With frmMain
                .ProgressBar1.Value = i
                .tslHariN.Text = i & " / " & nHari
                .StatusStrip.Refresh()
            End With
            ' Lets the form repaint the progress values while each beam is processed.
            Application.DoEvents()

            ' Calc_iH, the check routines and Calc_Zone all work on iH. The assignment back to
            ' mHari(i) at the end of the loop body is what stores their results for this index.
            iH = mHari(i)
            ' A fresh 33-element zone array (indexes 0 to 32) keeps zone data from an earlier run
            ' out of this one.
            iH.mZone = New typeZ(32) {}
            Call mdlEGRing.Calc_iH()
            ' sAllHantei stays "-" for a beam without rings. Otherwise it starts as "OK" and
            ' becomes "NG" at the first ring whose sHantei is not "OK". Check_PP runs only after
            ' every ring has gone through Check_Ring.
            iH.sAllHantei = "-"
            If 0 < iH.nRing Then
                iH.sAllHantei = "OK" : Call mdlEGRing.Check_LHK_P() '１，２Ｒ用
                For j = 1 To iH.nRing
                    Call mdlEGRing.Check_Ring(j)
                Next j
                Call mdlEGRing.Check_PP()
                For j = 1 To iH.nRing
                    If iH.mRing(j).sHantei <> "OK" Then iH.sAllHantei = "NG" : Exit For
                Next j
            End If

            '>>>20130121
            Call Calc_Zone()
            '<<<20130121

            mHari(i) = iH
        Next i
        ' Puts the progress bar, labels and cursor back to their idle state.
        With frmMain
            .ProgressBar1.Visible = False
            .ProgressBar1.Value = 0
            .tslHariN.Text = ""
            .stlInfo.Text = ""
            .Cursor = Cursors.Default
        End With

    End Sub

    Public Sub Calc_AllHari2()
        Dim i As Short, j As Short
        Dim nRing As Short = nHari

        '20140512
        For i = 1 To nHari
            If mHari(i).nRing > 0 Then
                nRing = nRing + mHari(i).nRing
            End If
        Next

        ' Runs the same per-beam pass as Calc_AllHari but without any progress display.
        For i = 1 To nHari
            iH = mHari(i)
            iH.mZone = New typeZ(32) {}
            Call mdlEGRing.Calc_iH()
            iH.sAllHantei = "-"
            If 0 < iH.nRing Then
                iH.sAllHantei = "OK" : Call mdlEGRing.Check_LHK_P() '１，２Ｒ用
                For j = 1 To iH.nRing
                    Call mdlEGRing.Check_Ring(j)
                    ' Clears each ring's sMuho_NG right after its check, so the no-reinforcement
                    ' codes are left to Calc_Muhokyou2.
                    iH.mRing(j).sMuho_NG = ""
                Next j
                Call mdlEGRing.Check_PP()
                For j = 1 To iH.nRing
                    If iH.mRing(j).sHantei <> "OK" Then iH.sAllHantei = "NG" : Exit For
                Next j
            End If

            '>>>20130121
            Call Calc_Zone()
            '<<<20130121

            mHari(i) = iH
        Next i

        '無補強(20171102)
        If mMuhokyou.fSetMuhokyou = True Then
            ' Runs after every beam has been stored back into mHari, so it sees the results of
            ' this pass.
            Call Calc_Muhokyou2(1, nHari)
        End If
    End Sub

#Region "無補強算出処理Ver2.1(090321)"

    ''' <summary>
    ''' Replaces sMuho_NG with the result of Check_DNG, then may append "E_NA". A code is joined
    ''' with a comma only when the field is not empty.
    ''' </summary>
    Private Sub cal_Ring(ByRef tRing As typeR, ByVal tH As Double, ByVal tD As Double, ByVal tE As Double)

        '無補強コメント(090122)
        tRing.sMuho_NG = Check_DNG(tH, tD)

        ' When tD is at most tH / 3, tE must lie between 100 + tD / 2 and tH - 100 - tD / 2.
        ' Example: tH 600 and tD 150 give the range 175 to 425, so a tE of 150 adds E_NA. When tD
        ' is above tH / 3 and at most tH / 2, only tE exactly equal to tH / 2 passes. A tD above
        ' tH / 2 adds nothing here.
        If tD <= tH / 3 Then
            If tE < 100 + tD / 2 Or tH - 100 - tD / 2 < tE Then
                If tRing.sMuho_NG = "" Then
                    tRing.sMuho_NG = "E_NA"
                Else
                    tRing.sMuho_NG = tRing.sMuho_NG & "," & "E_NA" '無補強リングではない時(090216)
                End If
            End If
        ElseIf tH / 3 < tD And tD <= tH / 2 Then
            If tE <> tH / 2 Then
                If tRing.sMuho_NG = "" Then
                    tRing.sMuho_NG = "E_NA"
                Else
                    tRing.sMuho_NG = tRing.sMuho_NG & "," & "E_NA" '無補強リングではない時(090216)
                End If
            End If
        End If

    End Sub

    Private Sub cal_PNG(ByRef tHati As typeH)
        Dim P() As Integer
        ' P has one flag per ring index 1 to nRing, and every flag starts at 0. With fewer than
        ' two rings the pair loop does not run, so no ring is flagged.
        ReDim P(tHati.nRing)

        Dim EE As Double, E1 As Double, E2 As Double
        Dim dPh As Double
        Dim dd1 As Double, dd2 As Double, dP_4 As Double
        Dim ii As Integer

        EE = tHati.D * 1000

        ' For each pair of rings next to each other by index, the gap is the difference of their
        ' Lh values times 1000. The allowed minimum is dP_150 * (d1 + d2), capped at D * 1000 *
        ' dP_D. Example: with dP_150 1.5, both d 100, D 0.5 and dP_D 0.5, the minimum is min(300,
        ' 250) = 250. Rings at Lh 1.0 and 1.2 have a gap of 200, so both are flagged.
        For ii = 1 To tHati.nRing - 1
            dPh = tHati.mRing(ii + 1).Lh * 1000 - tHati.mRing(ii).Lh * 1000
            dd1 = tHati.mRing(ii).d * 1000
            dd2 = tHati.mRing(ii + 1).d * 1000
            dP_4 = mMuhokyou.dP_150 * (dd1 + dd2)
            If dP_4 > EE * mMuhokyou.dP_D Then dP_4 = EE * mMuhokyou.dP_D
            If dPh < dP_4 Then
                P(ii) = 1 : P(ii + 1) = 1 '無補強リングではない時(090216)
            End If
        Next ii

        ' Only flagged rings with nMuhoType 0 receive "P_NA". It is appended with a comma when
        ' sMuho_NG already holds a code.
        For ii = 1 To tHati.nRing
            If P(ii) = 1 Then
                With tHati.mRing(ii)
                    If tHati.mRing(ii).nMuhoType = 0 Then '無補強リングではない時(090216)
                        If .sMuho_NG = "" Then
                            .sMuho_NG = "P_NA" '無補強リングではない時(090216)
                        Else
                            .sMuho_NG = .sMuho_NG & "," & "P_NA" '無補強リングではない時(090216)
                        End If
                    End If
                End With
            End If
        Next ii

    End Sub

#End Region

End Module
