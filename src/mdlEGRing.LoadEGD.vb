' Reads a project data file in INI form through GetPrivateProfileString and fills the module's
' shared state: the project name, the pipe-separated option strings in mTeki and mKankyou, every
' beam in mHari with its rings, and the reinforcement-type tables in mMuhokyou. A packed version
' number from the HEADER section decides which fields each beam and ring record carries, and what
' older files get as defaults. Each beam is first filled from its record. It is then copied into
' the shared working copy iH, passed through Calc_iH, Get_HariSize and Calc_W1234, and copied back
' before its width is computed. The result stays -1 until the last section has been read and only
' then becomes 0.
Partial Module mdlEGRing

    Function Load_EGD(ByVal sFilename As String) As Short
        Dim ret As Integer
        ' A single 1024-character buffer is reused for every read, so each value is taken with
        ' ToString right after its call, before the next read overwrites it; longer values are cut
        ' to the buffer size by the API.
        Dim sec As New System.Text.StringBuilder(1024)
        Dim ar() As String
        Dim ar2() As String
        Dim ar3() As Char = New Char(2) {}
        ' Holds the file version packed into one number; it is compared against 2000 for beams and
        ' 2002 for rings.
        Dim i2 As Int64
        Dim ip As Short
        Dim iring As Short
        Dim s1 As String, s2 As String

        'DATファイル読込み
        Load_EGD = -1

        ret = GetPrivateProfileString("HEADER", "VERSION", "", sec, sec.Capacity, sFilename)
        s1 = sec.ToString
        Dim ss As String() = s1.Split(".")
        i2 = ss(0) * 1000 + ss(1) * 100 + ss(2) * 10 + ss(3)

        ret = GetPrivateProfileString("MAIN", "PROJECT", "", sec, sec.Capacity, sFilename)
        mINP.sProject = sec.ToString

        ' The default "TTT" has no separator, so a missing key splits into one element with UBound
        ' 0, and mTeki keeps its previous values.
        ret = GetPrivateProfileString("MAIN", "TEKIYOU", "TTT", sec, sec.Capacity, sFilename)
        s1 = sec.ToString
        ar = s1.Split("|")
        ' The else branch reads up to ar(17) unconditionally, so at least 18 fields are required;
        ' fields 18 and 19 are optional so that shorter records still load.
        If UBound(ar) <= 16 Then
        Else
            mTeki.nchkFA = Val(ar(0))
            mTeki.nchkFB = Val(ar(1))
            mTeki.nchkFC = Val(ar(2))
            mTeki.nchkFD = Val(ar(3))
            mTeki.dD_1500 = Val(ar(4))
            mTeki.nindexd100 = Val(ar(5))
            mTeki.nindexd750 = Val(ar(6))
            ' The checks read the sizes, so they follow the indexes as dlgTekiyou's OK sets them.
            mTeki.dd_100 = DD100(mTeki.nindexd100)
            mTeki.dd_750 = DD750(mTeki.nindexd750)
            mTeki.n2D = Val(ar(7))
            mTeki.nD3 = Val(ar(8))
            mTeki.dP_075 = Val(ar(9))
            mTeki.dPP_30 = Val(ar(10))
            mTeki.nSoseiN = Val(ar(11))
            mTeki.nchkSoseiL = Val(ar(12))
            mTeki.dSoseiL_01 = Val(ar(13))
            mTeki.nchkSoseiD = Val(ar(14))

            '[EGR-68]ヘルプDB関連_Rev20.00 --->
            mTeki.dSoseiD_2 = Val(ar(15))
            '[EGR-68]ヘルプDB関連_Rev20.00 <---

            mTeki.dWarimasiMp = Val(ar(16))
            ' A stored zero, or an empty field, since Val of an empty string is 0, would make the
            ' multiplier vanish, so it is replaced by 1.0.
            If mTeki.dWarimasiMp = 0.0 Then
                mTeki.dWarimasiMp = 1.0
            End If
            mTeki.nchkNoMp = Val(ar(17))
            ' Loaded only when the record is long enough; otherwise nchkNoWeb and nchkP075 keep
            ' whatever they held before.
            If UBound(ar) >= 18 Then mTeki.nchkNoWeb = Val(ar(18))

            '[EGR-11] P7.5に1.07を使用する
            If UBound(ar) >= 19 Then mTeki.nchkP075 = Val(ar(19))
        End If

        ret = GetPrivateProfileString("MAIN", "KANKYOU", "TTT", sec, sec.Capacity, sFilename)
        s1 = sec.ToString
        ar = s1.Split("|")

        ' ar(11) is read below, so at least 12 fields are needed; with fewer, mKankyou is left
        ' unchanged.
        If UBound(ar) <= 10 Then
        Else
            mKankyou.nchkKAP = Val(ar(0))
            mKankyou.nchkSType = Val(ar(1))
            ' A zero or empty type field is treated as type 1.
            If mKankyou.nchkSType = 0 Then
                mKankyou.nchkSType = 1
            End If
            mKankyou.nchkPinHari = Val(ar(2))

            '2018バージョン追加
            mKankyou.nOptionRingF = Val(ar(11))
        End If

        'ハり（？）の読込み
        ret = GetPrivateProfileString("HARI", "N", "", sec, sec.Capacity, sFilename)
        ' A missing section gives an empty string, so nHari is 0, the loop below does not run, and
        ' only the unused element 0 remains.
        nHari = Val(sec.ToString)

        ' Discards any beams from a previous load; entries are numbered from 1, and element 0 is
        ' left unused.
        ReDim mHari(nHari)
        For ip = 1 To nHari
            ' Each beam gets zone slots 0 to 32 before its fields are set.
            ReDim mHari(ip).mZone(32)  '　EGR Rev1.14  2008.11.26  <-- 18 --> 32
            ' Keys are numbered with four digits, for example HARI_0001 for the first beam.
            ret = GetPrivateProfileString("HARI", "HARI_" & Format(ip, "0000"), "", sec, sec.Capacity, sFilename)
            s1 = sec.ToString
            ' The record must have at least 39 fields, or 50 when the version is 2000 or higher,
            ' because the indexes below are read without a length check.
            ar = s1.Split("|")

            With mHari(ip)
                .nRing = Val(ar(0))
                .inH.sIDNO = ar(1)
                .inH.sFL = ar(2)
                .inH.stX = ar(3)
                .inH.stY = ar(4)
                .inH.sSign = ar(5)
                .inH.nSetugou = Val(ar(6))
                ' Only the number is stored in the file; the text form is derived from it on every
                ' load.
                .inH.sSetugou = Get_sSetugou(.inH.nSetugou)
                .inH.nchkW1 = Val(ar(7))
                .inH.dW1_Yukakajyuu = Val(ar(8)) 'EGR Rev1.13  2008.11.20 (r & w)
                .inH.dW1_Futanhaba = Val(ar(9))
                .inH.nchkW2 = Val(ar(10))
                .inH.dW2_Tairyoku = Val(ar(11))
                .inH.nchkW3 = Val(ar(12))
                .inH.dW3_Tawami = Val(ar(13))
                .inH.nchkW4 = Val(ar(14))
                .inH.dW4_LQL = Val(ar(15))
                .inH.dW4_RQL = Val(ar(16))

                .inH.sMHariSize = ar(17)
                .inH.MFw = Val(ar(18))
                ' The fillet strengths start equal to the width strengths; for version 2000 and
                ' higher they are replaced by the stored fields further down.
                .inH.MFf = .inH.MFw
                .inH.nchkLTan = Val(ar(19))
                .inH.sLHariSize = ar(20)
                .inH.LFw = Val(ar(21))
                .inH.LFf = .inH.LFw
                .inH.nchkRTan = Val(ar(22))
                .inH.sRHariSize = ar(23)
                .inH.RFw = Val(ar(24))
                .inH.RFf = .inH.RFw

                '[EGR-21] Ver16にて反映 2021.02.19
                '再開発と製作で大梁の項目を共有できるようにする
                'ここから2021.02.23追記
                .inH.iLS = Val(ar(25))

                ' All eight lengths are passed through Round_2mm as they are read, so iL0 and the
                ' width below are computed from rounded values.
                .inH.iL1 = Round_2mm(Val(ar(26)))
                .inH.iL2 = Round_2mm(Val(ar(27)))
                .inH.iL3 = Round_2mm(Val(ar(28)))
                .inH.iL4 = Round_2mm(Val(ar(29)))
                .inH.iL5 = Round_2mm(Val(ar(30)))
                .inH.iL6 = Round_2mm(Val(ar(31)))
                .inH.iL7 = Round_2mm(Val(ar(32)))
                .inH.iL8 = Round_2mm(Val(ar(33)))

                '左段用溶接可能判定チェックボックス_2014 追加20140219
                .inH.nchkLNotSosei = Val(ar(34))

                '右段用溶接可能判定チェックボックス_2014 追加20140219
                .inH.nchkRNotSosei = Val(ar(35))

                '大梁区分 20160119追加
                If ar(36) <> "" Then
                    .inH.indexSyubetu = Val(ar(36))
                Else
                    .inH.indexSyubetu = Get_indexSyubetu(.inH.nSetugou)
                End If


                '高さ未記入の梁の初期値を設定
                If ar(37) <> "" Then
                    .inH.dW0 = Val(ar(37))
                Else
                    .inH.dW0 = 60.0
                End If

                .inH.nchkW5 = Val(ar(38))

                ' Files before version 2000 carry no fillet or hybrid fields, so the fillets get
                ' "13", the fillet strengths equal the width strengths, and the hybrid flag is
                ' cleared.
                If i2 < 2000 Then
                    .inH.MFf = .inH.MFw
                    .inH.LFf = .inH.LFw
                    .inH.RFf = .inH.RFw

                    .inH.sMFillet = "13"
                    .inH.sLFillet = "13"
                    .inH.sRFillet = "13"

                    .inH.nchkHybrid = 0
                Else
                    ' Fields 39 and 40 are not read by this loader.
                    .inH.MFf = Val(ar(41))
                    .inH.LFf = Val(ar(42))
                    .inH.RFf = Val(ar(43))

                    .inH.sMFillet = ar(44)
                    .inH.sLFillet = ar(45)
                    .inH.sRFillet = ar(46)

                    .inH.nchkHybrid = Val(ar(47))

                    '[EGR-10] 軸力計の入力ボタン追加_Rev17.00, 2022.04.23
                    .inH.nchkJikuForce = Val(ar(48))
                    .inH.dJikuForce = Val(ar(49))
                End If

            End With 'mHari(ip)

            ' Computed after every length and flag of inH is set, since it is derived from the
            ' whole input block.
            mHari(ip).iL0 = Calc_iL0(mHari(ip).inH)

            ' Field 0 of the beam record gives the ring count; rings are stored from index 1, and
            ' a count of 0 leaves only the unused element 0.
            ReDim mHari(ip).mRing(mHari(ip).nRing)
            For iring = 1 To mHari(ip).nRing
                ' Keys combine a four-digit beam number and a three-digit ring number, for example
                ' RING_0003_012.
                ret = GetPrivateProfileString("HARI", "RING_" & Format(ip, "0000") & "_" & Format(iring, "000"), "", sec, sec.Capacity, sFilename)
                s1 = sec.ToString
                ar = s1.Split("|")

                With mHari(ip).mRing(iring)
                    .sRingNo = ar(0)
                    .d = Round_2M(Val(ar(1)))
                    '2020-11-26
                    .d_KAP = .d
                    .Lh = Round_2M(Val(ar(2)))
                    .E = Round_2M(Val(ar(3)))
                    ' The array was just re-created, so an empty field leaves fSType at its
                    ' default value rather than at a value from a previous file.
                    If ar(4) <> "" Then '1.7追加(新現場の場合、空白のため)
                        .fSType = ar(4)
                    End If
                    If ar(5) <> "" Then
                        .fFusaiyou = ar(5)
                    End If
                    ' Rings from files before version 2002 carry no strengths or stress inputs;
                    ' the N and S defaults come from a table looked up by the diameter times 1000
                    ' followed by "N" or "S", the F235 table when the main width strength is 235,
                    ' and all stress inputs are zeroed.
                    If i2 < 2002 Then
                        If mHari(ip).inH.MFw = 235 Then
                            .F_DefN = mD.F235_DefF(Get_DNS(.d * 1000 & "N"))
                            .F_DefS = mD.F235_DefF(Get_DNS(.d * 1000 & "S"))
                        Else
                            .F_DefN = mD.F_DefF(Get_DNS(.d * 1000 & "N"))
                            .F_DefS = mD.F_DefF(Get_DNS(.d * 1000 & "S"))
                        End If
                        .n_OpN = 0
                        .n_OpS = 0
                        .nInpStress = 0
                        .inpMhl = 0
                        .inpQhl = 0
                        .inpMhy1 = 0
                        .inpMhy2 = 0
                        .inpQhy1 = 0
                        .inpQhy2 = 0
                        .inpMhp1 = 0
                        .inpMhp2 = 0
                        .inpQhp1 = 0
                        .inpQhp2 = 0
                    Else

                        ' Fields 6, 7 and 12 and 13 are not read by this loader.
                        .F_DefN = Val(ar(8))
                        .F_DefS = Val(ar(9))
                        .n_OpN = Val(ar(10))
                        .n_OpS = Val(ar(11))
                        ' A zero or empty stored strength falls back to the same table lookup as
                        ' older files and clears the matching option flag, so only non-zero stored
                        ' values survive.
                        If .F_DefN = 0.0 Then
                            If mHari(ip).inH.MFw = 235 Then
                                .F_DefN = mD.F235_DefF(Get_DNS(.d * 1000 & "N"))
                            Else
                                .F_DefN = mD.F_DefF(Get_DNS(.d * 1000 & "N"))
                            End If
                            .n_OpN = 0
                        End If
                        If .F_DefS = 0.0 Then
                            If mHari(ip).inH.MFw = 235 Then
                                .F_DefS = mD.F235_DefF(Get_DNS(.d * 1000 & "S"))
                            Else
                                .F_DefS = mD.F_DefF(Get_DNS(.d * 1000 & "S"))
                            End If
                            .n_OpS = 0
                        End If
                        .nInpStress = Val(ar(14))
                        .inpMhl = Val(ar(15))
                        .inpQhl = Val(ar(16))
                        .inpMhy1 = Val(ar(17))
                        .inpMhy2 = Val(ar(18))
                        .inpQhy1 = Val(ar(19))
                        .inpQhy2 = Val(ar(20))
                        .inpMhp1 = Val(ar(21))
                        .inpMhp2 = Val(ar(22))
                        .inpQhp1 = Val(ar(23))
                        .inpQhp2 = Val(ar(24))

                    End If

                End With 'mHari(ip).mRing(iring)
            Next 'iring

            ' iH is a module-level working copy; the calls below operate on it while it holds this
            ' beam.
            iH = mHari(ip)
            Calc_iH()
            ' Slots 0, 1 and 2 are loaded in that order; an empty left or right size falls back to
            ' the main size, so all three slots are always filled.
            Get_HariSize(0, mHari(ip).inH.sMHariSize)

            If mHari(ip).inH.sLHariSize = "" Then
                Get_HariSize(1, mHari(ip).inH.sMHariSize)
            Else
                Get_HariSize(1, mHari(ip).inH.sLHariSize)
            End If

            If mHari(ip).inH.sRHariSize = "" Then
                Get_HariSize(2, mHari(ip).inH.sMHariSize)
            Else
                Get_HariSize(2, mHari(ip).inH.sRHariSize)
            End If

            ' The next statement copies iH back into mHari(ip), so anything these routines set on
            ' iH is kept only because of that copy, and it must stay after Calc_W1234.
            Calc_W1234(mHari(ip).inH.nSetugou)

            '2015.12.28 20151109追加分に追加 mHari(ip) = iH
            mHari(ip) = iH

            ' Computed from the final inH after the copy back.
            mHari(ip).w = Calc_W(mHari(ip).inH)


        Next 'ip


        ' 無補強の補強種類
        ret = GetPrivateProfileString("M_KUBUN", "MUHOKYOU", "", sec, sec.Capacity, sFilename)
        s1 = sec.ToString
        ' The section is optional; a missing or empty key leaves mMuhokyou and its lists as they
        ' were.
        If s1 <> "" Then
            ar = s1.Split("|")
            ' At least 12 fields are required, though only ar(1) is used here.
            If UBound(ar) > 10 Then

                mMuhokyou.fSetMuhokyou = Val(ar(1))               '　EGR Rev1.07  2008.10.24
                ' Set whenever this branch is taken, before any of the type records are read.
                mMuhokyou.fSetFirstMuList = True
                ' Each of the twelve slots is filled from its own key, 0 for "-" and 1 to 11 for A
                ' to K. The built-in default supplies the record when the key is missing, and only
                ' slots 0 and 1 default to fOnOff 1.
                ret = GetPrivateProfileString("M_KUBUN", "HOKYOU_TYPE_-", "－|0|大梁/剛-剛|0|無補強|補強|不可|1||||", sec, sec.Capacity, sFilename)
                s2 = sec.ToString
                ar2 = s2.Split("|")
                With mMuhokyou.mHokyouType(0)
                    .sSign = ar2(0)
                    .nID_nSign = Val(ar2(1))
                    .sHoSetugou_6 = ar2(2)
                    .nHoSetugou_6 = Val(ar2(3))
                    .sHoType_1 = ar2(4)
                    .sHoType_2 = ar2(5)
                    .sHoType_3 = ar2(6)
                    .fOnOff = Val(ar2(7))
                End With
                ' The same eight-field layout as slot 0 is read here and in each slot below, with
                ' only the key, the slot and the default changed.
                ret = GetPrivateProfileString("M_KUBUN", "HOKYOU_TYPE_A", "A|1|大梁/剛-剛|0|無補強|補強|不可|1||||", sec, sec.Capacity, sFilename)
                s2 = sec.ToString
                ar2 = s2.Split("|")
                With mMuhokyou.mHokyouType(1)
                    .sSign = ar2(0)
                    .nID_nSign = Val(ar2(1))
                    .sHoSetugou_6 = ar2(2)
                    .nHoSetugou_6 = Val(ar2(3))
                    .sHoType_1 = ar2(4)
                    .sHoType_2 = ar2(5)
                    .sHoType_3 = ar2(6)
                    .fOnOff = Val(ar2(7))
                End With
                ret = GetPrivateProfileString("M_KUBUN", "HOKYOU_TYPE_B", "B|2|大梁/剛-剛|0|無補強|補強|不可|0||||", sec, sec.Capacity, sFilename)
                s2 = sec.ToString
                ar2 = s2.Split("|")
                With mMuhokyou.mHokyouType(2)
                    .sSign = ar2(0)
                    .nID_nSign = Val(ar2(1))
                    .sHoSetugou_6 = ar2(2)
                    .nHoSetugou_6 = Val(ar2(3))
                    .sHoType_1 = ar2(4)
                    .sHoType_2 = ar2(5)
                    .sHoType_3 = ar2(6)
                    .fOnOff = Val(ar2(7))
                End With
                ret = GetPrivateProfileString("M_KUBUN", "HOKYOU_TYPE_C", "C|3|大梁/剛-剛|0|無補強|補強|不可|0||||", sec, sec.Capacity, sFilename)
                s2 = sec.ToString
                ar2 = s2.Split("|")
                With mMuhokyou.mHokyouType(3)
                    .sSign = ar2(0)
                    .nID_nSign = Val(ar2(1))
                    .sHoSetugou_6 = ar2(2)
                    .nHoSetugou_6 = Val(ar2(3))
                    .sHoType_1 = ar2(4)
                    .sHoType_2 = ar2(5)
                    .sHoType_3 = ar2(6)
                    .fOnOff = Val(ar2(7))
                End With
                ret = GetPrivateProfileString("M_KUBUN", "HOKYOU_TYPE_D", "D|4|大梁/剛-剛|0|無補強|補強|不可|0||||", sec, sec.Capacity, sFilename)
                s2 = sec.ToString
                ar2 = s2.Split("|")
                With mMuhokyou.mHokyouType(4)
                    .sSign = ar2(0)
                    .nID_nSign = Val(ar2(1))
                    .sHoSetugou_6 = ar2(2)
                    .nHoSetugou_6 = Val(ar2(3))
                    .sHoType_1 = ar2(4)
                    .sHoType_2 = ar2(5)
                    .sHoType_3 = ar2(6)
                    .fOnOff = Val(ar2(7))
                End With
                ret = GetPrivateProfileString("M_KUBUN", "HOKYOU_TYPE_E", "E|5|大梁/剛-剛|0|無補強|補強|不可|0||||", sec, sec.Capacity, sFilename)
                s2 = sec.ToString
                ar2 = s2.Split("|")
                With mMuhokyou.mHokyouType(5)
                    .sSign = ar2(0)
                    .nID_nSign = Val(ar2(1))
                    .sHoSetugou_6 = ar2(2)
                    .nHoSetugou_6 = Val(ar2(3))
                    .sHoType_1 = ar2(4)
                    .sHoType_2 = ar2(5)
                    .sHoType_3 = ar2(6)
                    .fOnOff = Val(ar2(7))
                End With
                ret = GetPrivateProfileString("M_KUBUN", "HOKYOU_TYPE_F", "F|6|大梁/剛-剛|0|無補強|補強|不可|0||||", sec, sec.Capacity, sFilename)
                s2 = sec.ToString
                ar2 = s2.Split("|")
                With mMuhokyou.mHokyouType(6)
                    .sSign = ar2(0)
                    .nID_nSign = Val(ar2(1))
                    .sHoSetugou_6 = ar2(2)
                    .nHoSetugou_6 = Val(ar2(3))
                    .sHoType_1 = ar2(4)
                    .sHoType_2 = ar2(5)
                    .sHoType_3 = ar2(6)
                    .fOnOff = Val(ar2(7))
                End With
                ret = GetPrivateProfileString("M_KUBUN", "HOKYOU_TYPE_G", "G|7|大梁/剛-剛|0|無補強|補強|不可|0||||", sec, sec.Capacity, sFilename)
                s2 = sec.ToString
                ar2 = s2.Split("|")
                With mMuhokyou.mHokyouType(7)
                    .sSign = ar2(0)
                    .nID_nSign = Val(ar2(1))
                    .sHoSetugou_6 = ar2(2)
                    .nHoSetugou_6 = Val(ar2(3))
                    .sHoType_1 = ar2(4)
                    .sHoType_2 = ar2(5)
                    .sHoType_3 = ar2(6)
                    .fOnOff = Val(ar2(7))
                End With
                ret = GetPrivateProfileString("M_KUBUN", "HOKYOU_TYPE_H", "H|8|大梁/剛-剛|0|無補強|補強|不可|0||||", sec, sec.Capacity, sFilename)
                s2 = sec.ToString
                ar2 = s2.Split("|")
                With mMuhokyou.mHokyouType(8)
                    .sSign = ar2(0)
                    .nID_nSign = Val(ar2(1))
                    .sHoSetugou_6 = ar2(2)
                    .nHoSetugou_6 = Val(ar2(3))
                    .sHoType_1 = ar2(4)
                    .sHoType_2 = ar2(5)
                    .sHoType_3 = ar2(6)
                    .fOnOff = Val(ar2(7))
                End With
                ret = GetPrivateProfileString("M_KUBUN", "HOKYOU_TYPE_I", "I|9|大梁/剛-剛|0|無補強|補強|不可|0||||", sec, sec.Capacity, sFilename)
                s2 = sec.ToString
                ar2 = s2.Split("|")
                With mMuhokyou.mHokyouType(9)
                    .sSign = ar2(0)
                    .nID_nSign = Val(ar2(1))
                    .sHoSetugou_6 = ar2(2)
                    .nHoSetugou_6 = Val(ar2(3))
                    .sHoType_1 = ar2(4)
                    .sHoType_2 = ar2(5)
                    .sHoType_3 = ar2(6)
                    .fOnOff = Val(ar2(7))
                End With
                ret = GetPrivateProfileString("M_KUBUN", "HOKYOU_TYPE_J", "J|10|大梁/剛-剛|0|無補強|補強|不可|0||||", sec, sec.Capacity, sFilename)
                s2 = sec.ToString
                ar2 = s2.Split("|")
                With mMuhokyou.mHokyouType(10)
                    .sSign = ar2(0)
                    .nID_nSign = Val(ar2(1))
                    .sHoSetugou_6 = ar2(2)
                    .nHoSetugou_6 = Val(ar2(3))
                    .sHoType_1 = ar2(4)
                    .sHoType_2 = ar2(5)
                    .sHoType_3 = ar2(6)
                    .fOnOff = Val(ar2(7))
                End With
                ret = GetPrivateProfileString("M_KUBUN", "HOKYOU_TYPE_K", "K|11|大梁/剛-剛|0|無補強|補強|不可|0||||", sec, sec.Capacity, sFilename)
                s2 = sec.ToString
                ar2 = s2.Split("|")
                With mMuhokyou.mHokyouType(11)
                    .sSign = ar2(0)
                    .nID_nSign = Val(ar2(1))
                    .sHoSetugou_6 = ar2(2)
                    .nHoSetugou_6 = Val(ar2(3))
                    .sHoType_1 = ar2(4)
                    .sHoType_2 = ar2(5)
                    .sHoType_3 = ar2(6)
                    .fOnOff = Val(ar2(7))
                End With

                '[EGR-60]普及版小梁登録可能範囲変更_Rev20.00
                mMuhokyou.nIndex_D1 = GetPrivateProfileInt("M_KUBUN", "IDXMIN_D1", 0, sFilename)     '[EGR-60]<-------0
                mMuhokyou.nIndex_D2 = GetPrivateProfileInt("M_KUBUN", "IDXMIN_D2", 1, sFilename)     '[EGR-60]<-------1
                mMuhokyou.nIndex_D3 = GetPrivateProfileInt("M_KUBUN", "IDXMIN_D3", 2, sFilename)     '[EGR-60]<-------2
                mMuhokyou.nIndex_D4 = GetPrivateProfileInt("M_KUBUN", "IDXMIN_D4", 3, sFilename)     '[EGR-60]<-------3
                mMuhokyou.nIndex_D5 = GetPrivateProfileInt("M_KUBUN", "IDXMIN_D5", 5, sFilename)     '[EGR-60]<-------5
                mMuhokyou.nIndex_D6 = GetPrivateProfileInt("M_KUBUN", "IDXMIN_D6", 10, sFilename)    '[EGR-60]<-------10

                ' The factors default to 1.5 and 1.0 when the keys are absent.
                mMuhokyou.dP_150 = GetPrivateProfileDbl("M_KUBUN", "P150", 1.5, sFilename)             '[EGR-61]無補強の階数割増係数_Rev20.00 ，  1.69以降　入力項目変更
                mMuhokyou.dP_D = GetPrivateProfileDbl("M_KUBUN", "PD", 1.0, sFilename)

                ret = GetPrivateProfileString("M_KUBUN", "N", "", sec, sec.Capacity, sFilename)
                ' An empty or missing count gives 0, leaving only the unused element 0.
                mMuhokyou.nMu = Val(sec.ToString)
                ' Any previous list is discarded; entries are numbered from 1 to nMu.
                ReDim mMuhokyou.mMuList(mMuhokyou.nMu)
                For ip = 1 To mMuhokyou.nMu
                    ' Keys are numbered with four digits, for example MULIST_0001, and each record
                    ' needs at least 13 fields.
                    ret = GetPrivateProfileString("M_KUBUN", "MULIST_" & Format(ip, "0000"), "", sec, sec.Capacity, sFilename)
                    s1 = sec.ToString
                    ar = s1.Split("|")
                    With mMuhokyou.mMuList(ip)
                        .sMuSign = ar(0)
                        .sMuFL = ar(1)
                        .sMuSetugou_19 = ar(2)
                        .nMuSetugou_19 = Val(ar(3))
                        .nMuSyubetu_3 = Val(ar(4))
                        .ret_Setugou_6 = Val(ar(5))
                        .sMuHokyouType_AK = ar(6)
                        .nMuHokyouType = Val(ar(7))
                        .nR1 = Val(ar(8))
                        .nR2 = Val(ar(9))
                        .nR3 = Val(ar(10))
                        .fHanch = Val(ar(11))
                        .fNotMatch = Val(ar(12))
                    End With   'mMuhokyou.mMuList(ip)

                Next 'ip

            End If
        End If

        ' Reached only after every section has been read; an exception from a malformed record
        ' leaves the -1 unreturned, since nothing here catches it.
        Load_EGD = 0

    End Function

End Module
