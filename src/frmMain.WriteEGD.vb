' Serializes the form's current design data to a Shift_JIS text file made of bracketed sections
' holding KEY=value lines, with pipe-separated fields in each value. Write_EGD reads the in-memory
' records in a fixed order: a header with the creation time, project and applicability settings,
' every HARI entry each followed by its RING entries, an optional M_KUBUN block, and an [END]
' marker. Only after all of that has been written does it mark the document unedited, record the
' path and refresh the title.
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The file is overwritten rather than appended to, because the second StreamWriter argument is
    ''' False. The writer is constructed before Try, so a bad path throws before there is anything
    ''' to close. With no Catch, an exception during writing leaves fEdit, the stored path and the
    ''' title unchanged.
    ''' </summary>
    Private Sub Write_EGD(ByVal sEGDFilaname As String)

        Dim dt As DateTime = DateTime.Now

        ' The loop counters are Short, so nHari, nMu and each nRing must stay within 32767 for the
        ' loops to run without overflow.
        Dim Ii As Short
        Dim Jj As Short
        ' Shift_JIS is named explicitly so that Japanese text in string fields, and the full-width
        ' dash label of HOKYOU type 0, are written in that code page rather than the writer's
        ' default UTF-8.
        Dim writer As New System.IO.StreamWriter(sEGDFilaname, False, System.Text.Encoding.GetEncoding("shift_jis"))
        Try

        '
        writer.Write("[HEADER]" + vbCrLf)
        writer.Write("VERSION=2.0.0.2" + vbCrLf)
        ' dt.ToString uses the current culture, so the CREATED_DATE text format depends on the
        ' machine's regional settings.
        writer.Write("CREATED_DATE=" + dt.ToString + vbCrLf)
        '
        writer.Write("[MAIN]" + vbCrLf)
        writer.Write("PROJECT=" + mINP.sProject + vbCrLf)
        ' The picker's displayed text is saved, so its format follows the control's format setting
        ' and culture rather than a fixed pattern.
        writer.Write("DATA_DATE=" + DateTimePicker1.Text + vbCrLf)
        ' TEKIYOU holds 25 fields: the 20 values in the order listed, then five empty fields from
        ' the trailing "|||||". CStr formats numbers with the current culture, so decimal values
        ' such as dD_1500 use the machine's decimal separator.
        writer.Write("TEKIYOU=" + CStr(mTeki.nchkFA) + "|" +
                                CStr(mTeki.nchkFB) + "|" +
                                CStr(mTeki.nchkFC) + "|" +
                                CStr(mTeki.nchkFD) + "|" +
                                CStr(mTeki.dD_1500) + "|" +
                                CStr(mTeki.nindexd100) + "|" +
                                CStr(mTeki.nindexd750) + "|" +
                                CStr(mTeki.n2D) + "|" +
                                CStr(mTeki.nD3) + "|" +
                                CStr(mTeki.dP_075) + "|" +
                                CStr(mTeki.dPP_30) + "|" +
                                CStr(mTeki.nSoseiN) + "|" +
                                CStr(mTeki.nchkSoseiL) + "|" +
                                CStr(mTeki.dSoseiL_01) + "|" +
                                CStr(mTeki.nchkSoseiD) + "|" +
                                CStr(mTeki.dSoseiD_2) + "|" +
                                CStr(mTeki.dWarimasiMp) + "|" +
                                CStr(mTeki.nchkNoMp) + "|" +
                                CStr(mTeki.nchkNoWeb) + "|" +
                                CStr(mTeki.nchkP075) + "|||||" + vbCrLf)

        ' Also 25 fields. nchkKAP, nchkSType and nchkPinHari are fields 1 to 3, fields 4 to 11
        ' are empty, nOptionRingF is field 12, and fields 13 to 25 are empty.
        writer.Write("KANKYOU=" + CStr(mKankyou.nchkKAP) + "|" +
                                    CStr(mKankyou.nchkSType) + "|" + CStr(mKankyou.nchkPinHari) + "||" +
                                    "|||||||" + CStr(mKankyou.nOptionRingF) + "|||||||||||||" + vbCrLf)

        '
        writer.Write("[HARI]" + vbCrLf)
        ' The count comes before the entries, and the loop below emits exactly this many HARI_
        ' lines.
        writer.Write("N=" + CStr(nHari) + vbCrLf)

        ' mHari is read from index 1 to nHari, so slot 0 is never saved. With nHari = 0 the body
        ' does not run, and the section holds only N=0.
        For Ii = 1 To nHari
            With mHari(Ii)
                ' The key is zero-padded to four digits, so Ii = 3 gives HARI_0003. The value has
                ' 61 fields: 39 values up to nchkW5, two empty fields from "|||", eleven values
                ' from MFf to dJikuForce, and eleven trailing empty fields. Field 1, nRing, always
                ' equals the number of RING_ lines written right after this one, because the inner
                ' loop runs to the same value.
                writer.Write("HARI_" + Format(Ii, "0000") + "=" +
                                        CStr(.nRing) + "|" +
                                        .inH.sIDNO + "|" +
                                        .inH.sFL + "|" +
                                        .inH.stX + "|" +
                                        .inH.stY + "|" +
                                        .inH.sSign + "|" +
                                        CStr(.inH.nSetugou) + "|" +
                                        CStr(.inH.nchkW1) + "|" +
                                        CStr(.inH.dW1_Yukakajyuu) + "|" +
                                        CStr(.inH.dW1_Futanhaba) + "|" +
                                        CStr(.inH.nchkW2) + "|" +
                                        CStr(.inH.dW2_Tairyoku) + "|" +
                                        CStr(.inH.nchkW3) + "|" +
                                        CStr(.inH.dW3_Tawami) + "|" +
                                        CStr(.inH.nchkW4) + "|" +
                                        CStr(.inH.dW4_LQL) + "|" +
                                        CStr(.inH.dW4_RQL) + "|" +
                                        .inH.sMHariSize + "|" +
                                        CStr(.inH.MFw) + "|" +
                                        CStr(.inH.nchkLTan) + "|" +
                                        .inH.sLHariSize + "|" +
                                        CStr(.inH.LFw) + "|" +
                                        CStr(.inH.nchkRTan) + "|" +
                                        .inH.sRHariSize + "|" +
                                        CStr(.inH.RFw) + "|" +
                                        CStr(.inH.iLS) + "|" +
                                        CStr(.inH.iL1) + "|" +
                                        CStr(.inH.iL2) + "|" +
                                        CStr(.inH.iL3) + "|" +
                                        CStr(.inH.iL4) + "|" +
                                        CStr(.inH.iL5) + "|" +
                                        CStr(.inH.iL6) + "|" +
                                        CStr(.inH.iL7) + "|" +
                                        CStr(.inH.iL8) + "|" +
                                        CStr(.inH.nchkLNotSosei) + "|" +
                                        CStr(.inH.nchkRNotSosei) + "|" +
                                        CStr(.inH.indexSyubetu) + "|" +
                                        CStr(.inH.dW0) + "|" +
                                        CStr(.inH.nchkW5) + "|||" +
                                        CStr(.inH.MFf) + "|" +
                                        CStr(.inH.LFf) + "|" +
                                        CStr(.inH.RFf) + "|" +
                                        .inH.sMFillet + "|" +
                                        .inH.sLFillet + "|" +
                                        .inH.sRFillet + "|" +
                                        CStr(.inH.nchkHybrid) + "|" +
                                        CStr(.inH.nchkJikuForce) + "|" +
                                        CStr(.inH.dJikuForce) + "|||||||||||" + vbCrLf)

                ' Rings are read from index 1 to .nRing of the current member, so a member with
                ' nRing = 0 writes no RING_ lines.
                For Jj = 1 To .nRing

                    ' The key combines the member and ring indexes, so Ii = 3 and Jj = 12 give
                    ' RING_0003_012. The value has 31 fields: six values, two empty fields, four
                    ' values, two empty fields, eleven values, and six trailing empty fields.
                    writer.Write("RING_" + Format(Ii, "0000") + "_" + Format(Jj, "000") + "=" +
                                            .mRing(Jj).sRingNo + "|" +
                                            CStr(.mRing(Jj).d) + "|" +
                                            CStr(.mRing(Jj).Lh) + "|" +
                                            CStr(.mRing(Jj).E) + "|" +
                                            CStr(.mRing(Jj).fSType) + "|" +
                                            CStr(.mRing(Jj).fFusaiyou) + "|||" +
                                            CStr(.mRing(Jj).F_DefN) + "|" +
                                            CStr(.mRing(Jj).F_DefS) + "|" +
                                            CStr(.mRing(Jj).n_OpN) + "|" +
                                            CStr(.mRing(Jj).n_OpS) + "|||" +
                                            CStr(.mRing(Jj).nInpStress) + "|" +
                                            CStr(.mRing(Jj).inpMhl) + "|" +
                                            CStr(.mRing(Jj).inpQhl) + "|" +
                                            CStr(.mRing(Jj).inpMhy1) + "|" +
                                            CStr(.mRing(Jj).inpMhy2) + "|" +
                                            CStr(.mRing(Jj).inpQhy1) + "|" +
                                            CStr(.mRing(Jj).inpQhy2) + "|" +
                                            CStr(.mRing(Jj).inpMhp1) + "|" +
                                            CStr(.mRing(Jj).inpMhp2) + "|" +
                                            CStr(.mRing(Jj).inpQhp1) + "|" +
                                            CStr(.mRing(Jj).inpQhp2) + "||||||" + vbCrLf)

                Next
            End With
        Next

        ' The section is written only when fLogin is -1 and fSetMuhokyou is True. Otherwise the
        ' file goes straight from the last RING_ line to [END], and none of the mMuhokyou data
        ' below is saved.
        If mMuhokyou.fLogin = -1 And mMuhokyou.fSetMuhokyou = True Then

            writer.Write("[M_KUBUN]" + vbCrLf)
            ' MUHOKYOU has 17 fields: the two flags, each passed through Val, followed by fifteen
            ' empty fields from the trailing separators.
            writer.Write("MUHOKYOU=" + CStr(Val(mMuhokyou.fLogin)) + "|" +
                                       CStr(Val(mMuhokyou.fSetMuhokyou)) + "|||" +
                                       "||||||||||||" + vbCrLf)

            With mMuhokyou.mHokyouType(0)
                ' One HOKYOU_TYPE line is written for each mHokyouType index from 0 to 11, keyed
                ' -, A to K. Each line has 12 fields: a label, its index, the six member values or
                ' literals, and four empty fields. Rows 0 and 1 write a literal 1 in the eighth
                ' field instead of reading fOnOff.
                writer.Write("HOKYOU_TYPE_-=" + "－|0|" +
                                            .sHoSetugou_6 + "|" +
                                            CStr(.nHoSetugou_6) + "|" +
                                            .sHoType_1 + "|" +
                                            .sHoType_2 + "|" +
                                            .sHoType_3 + "|1||||" + vbCrLf)
            End With

            With mMuhokyou.mHokyouType(1)
                ' As with row 0, the eighth field is the constant 1, so whatever .fOnOff holds for
                ' index 1 is not saved.
                writer.Write("HOKYOU_TYPE_A=" + "A|1|" +
                                            .sHoSetugou_6 + "|" +
                                            CStr(.nHoSetugou_6) + "|" +
                                            .sHoType_1 + "|" +
                                            .sHoType_2 + "|" +
                                            .sHoType_3 + "|1||||" + vbCrLf)
            End With

            With mMuhokyou.mHokyouType(2)
                ' From B onward the eighth field comes from .fOnOff. The fixed label and index
                ' pair in the first two fields is the only other difference between these rows.
                writer.Write("HOKYOU_TYPE_B=" + "B|2|" +
                                            .sHoSetugou_6 + "|" +
                                            CStr(.nHoSetugou_6) + "|" +
                                            .sHoType_1 + "|" +
                                            .sHoType_2 + "|" +
                                            .sHoType_3 + "|" +
                                            CStr(.fOnOff) + "||||" + vbCrLf)
            End With

            With mMuhokyou.mHokyouType(3)
                writer.Write("HOKYOU_TYPE_C=" + "C|3|" +
                                            .sHoSetugou_6 + "|" +
                                            CStr(.nHoSetugou_6) + "|" +
                                            .sHoType_1 + "|" +
                                            .sHoType_2 + "|" +
                                            .sHoType_3 + "|" +
                                            CStr(.fOnOff) + "||||" + vbCrLf)
            End With

            With mMuhokyou.mHokyouType(4)
                writer.Write("HOKYOU_TYPE_D=" + "D|4|" +
                                            .sHoSetugou_6 + "|" +
                                            CStr(.nHoSetugou_6) + "|" +
                                            .sHoType_1 + "|" +
                                            .sHoType_2 + "|" +
                                            .sHoType_3 + "|" +
                                            CStr(.fOnOff) + "||||" + vbCrLf)
            End With

            With mMuhokyou.mHokyouType(5)
                writer.Write("HOKYOU_TYPE_E=" + "E|5|" +
                                            .sHoSetugou_6 + "|" +
                                            CStr(.nHoSetugou_6) + "|" +
                                            .sHoType_1 + "|" +
                                            .sHoType_2 + "|" +
                                            .sHoType_3 + "|" +
                                            CStr(.fOnOff) + "||||" + vbCrLf)
            End With

            With mMuhokyou.mHokyouType(6)
                writer.Write("HOKYOU_TYPE_F=" + "F|6|" +
                                            .sHoSetugou_6 + "|" +
                                            CStr(.nHoSetugou_6) + "|" +
                                            .sHoType_1 + "|" +
                                            .sHoType_2 + "|" +
                                            .sHoType_3 + "|" +
                                            CStr(.fOnOff) + "||||" + vbCrLf)
            End With

            With mMuhokyou.mHokyouType(7)
                writer.Write("HOKYOU_TYPE_G=" + "G|7|" +
                                            .sHoSetugou_6 + "|" +
                                            CStr(.nHoSetugou_6) + "|" +
                                            .sHoType_1 + "|" +
                                            .sHoType_2 + "|" +
                                            .sHoType_3 + "|" +
                                            CStr(.fOnOff) + "||||" + vbCrLf)
            End With

            With mMuhokyou.mHokyouType(8)
                writer.Write("HOKYOU_TYPE_H=" + "H|8|" +
                                            .sHoSetugou_6 + "|" +
                                            CStr(.nHoSetugou_6) + "|" +
                                            .sHoType_1 + "|" +
                                            .sHoType_2 + "|" +
                                            .sHoType_3 + "|" +
                                            CStr(.fOnOff) + "||||" + vbCrLf)
            End With

            With mMuhokyou.mHokyouType(9)
                writer.Write("HOKYOU_TYPE_I=" + "I|9|" +
                                            .sHoSetugou_6 + "|" +
                                            CStr(.nHoSetugou_6) + "|" +
                                            .sHoType_1 + "|" +
                                            .sHoType_2 + "|" +
                                            .sHoType_3 + "|" +
                                            CStr(.fOnOff) + "||||" + vbCrLf)
            End With

            With mMuhokyou.mHokyouType(10)
                writer.Write("HOKYOU_TYPE_J=" + "J|10|" +
                                            .sHoSetugou_6 + "|" +
                                            CStr(.nHoSetugou_6) + "|" +
                                            .sHoType_1 + "|" +
                                            .sHoType_2 + "|" +
                                            .sHoType_3 + "|" +
                                            CStr(.fOnOff) + "||||" + vbCrLf)
            End With

            With mMuhokyou.mHokyouType(11)
                ' Index 11 is the highest slot read, so mHokyouType must have at least twelve
                ' elements (0 to 11) for this block to run without an index error.
                writer.Write("HOKYOU_TYPE_K=" + "K|11|" +
                                            .sHoSetugou_6 + "|" +
                                            CStr(.nHoSetugou_6) + "|" +
                                            .sHoType_1 + "|" +
                                            .sHoType_2 + "|" +
                                            .sHoType_3 + "|" +
                                            CStr(.fOnOff) + "||||" + vbCrLf)
            End With

            ' Each of these lines holds a single value. The P150 and PD doubles are formatted by
            ' CStr with the current culture, like the decimals above.
            writer.Write("IDXMIN_D1=" + CStr(mMuhokyou.nIndex_D1) + vbCrLf)
            writer.Write("IDXMIN_D2=" + CStr(mMuhokyou.nIndex_D2) + vbCrLf)
            writer.Write("IDXMIN_D3=" + CStr(mMuhokyou.nIndex_D3) + vbCrLf)
            writer.Write("IDXMIN_D4=" + CStr(mMuhokyou.nIndex_D4) + vbCrLf)
            writer.Write("IDXMIN_D5=" + CStr(mMuhokyou.nIndex_D5) + vbCrLf)
            writer.Write("IDXMIN_D6=" + CStr(mMuhokyou.nIndex_D6) + vbCrLf)
            writer.Write("P150=" + CStr(mMuhokyou.dP_150) + vbCrLf)
            writer.Write("PD=" + CStr(mMuhokyou.dP_D) + vbCrLf)
            ' This N= reuses the key from [HARI]. A reader can tell the two counts apart only by
            ' the section they sit under.
            writer.Write("N=" + CStr(mMuhokyou.nMu) + vbCrLf)

            ' mMuList is read from 1 to nMu, so a zero count writes no MULIST_ lines.
            For Ii = 1 To mMuhokyou.nMu
                With mMuhokyou.mMuList(Ii)
                    ' The key is padded like HARI_, so Ii = 7 gives MULIST_0007. The value has 20
                    ' fields: thirteen values followed by seven empty ones.
                    writer.Write("MULIST_" + Format(Ii, "0000") + "=" +
                                                .sMuSign + "|" +
                                                .sMuFL + "|" +
                                                .sMuSetugou_19 + "|" +
                                                CStr(.nMuSetugou_19) + "|" +
                                                CStr(.nMuSyubetu_3) + "|" +
                                                CStr(.ret_Setugou_6) + "|" +
                                                .sMuHokyouType_AK + "|" +
                                                CStr(.nMuHokyouType) + "|" +
                                                CStr(.nR1) + "|" +
                                                CStr(.nR2) + "|" +
                                                CStr(.nR3) + "|" +
                                                CStr(.fHanch) + "|" +
                                                CStr(.fNotMatch) + "|||||||" + vbCrLf)
                End With
            Next Ii

        End If

        ' No CrLf follows this marker, so the file ends exactly at the closing bracket.
        writer.Write("[END]")


        ' This is reached only when every write above has succeeded. Clearing the flag marks the
        ' in-memory data as matching the file just written.
        mDoc.fEdit = False
        ' The path is stored before Set_Title runs, so that call comes after both the edit flag
        ' and the path have been updated.
        Set_DocPath(sEGDFilaname)

        Call Set_Title()
        Finally
        ' Close flushes buffered text and releases the file on every exit from the Try, including
        ' a failed write. The exception still propagates afterward.
        writer.Close()
        End Try

    End Sub

End Class
