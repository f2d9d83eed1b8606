' Reads a project saved in an older INI-style layout through the Win32 profile-string calls and
' loads it into shared module state: the project name, the mTeki and mKankyou settings, the mHari
' array with each entry's mRing array, and mMuhokyou with its mHokyouType and mMuList tables. Most
' records are a single key holding pipe-separated fields that are parsed by position. The version
' number is read first because it decides which fields a record carries. Each mHari entry is
' parsed, then run through the module-level iH value and the Calc_ and Get_HariSize routines, then
' stored back, so those calls must keep the order shown.
Option Strict Off
Option Explicit On

Imports EGRing2.ModPublic
Imports EGRing2.mdlAsm
Imports EGRing2.mdlData

Partial Module mdlEGRing

    ''' <summary>
    ''' Returns 0 once every section has been read. The -1 set at the start is replaced only when
    ''' the body runs to its end. There is no error handling here, so a record with too few fields
    ''' throws an IndexOutOfRangeException out to the caller. Earlier contents of mHari and
    ''' mMuhokyou.mMuList are discarded because both arrays are re-dimensioned without Preserve.
    ''' </summary>
    Public Function Load_EGD_old(ByVal sFilename As String) As Short

        Dim nR As Short
        Dim index As Short
        ' Holds the version packed into one number from the four dot-separated parts of
        ' HEADER/VERSION. It is compared against 2000 and 2002 below to choose the record layouts.
        Dim nVer As Long
        Dim n As Integer
        Dim sBuf As String
        Dim sHoBuf As String
        Dim arBuf() As String

        Dim arHoType() As String

        Dim arChk() As Char = New Char(2) {}
        ' This one receive buffer is shared by every GetPrivateProfileString call, and its
        ' Capacity of 1024 is passed as the size. Win32 truncates a longer value to fit, so the
        ' trailing pipe fields of a very long record would be lost.
        Dim inBuf As New System.Text.StringBuilder(1024)

        Load_EGD_old = -1

        'Verを読み込む
        n = GetPrivateProfileString("HEADER", "VERSION", "", inBuf, inBuf.Capacity, sFilename)
        sBuf = inBuf.ToString()
        arBuf = sBuf.Split("."c)
        nVer = arBuf(0) * 1000 + arBuf(1) * 100 + arBuf(2) * 10 + arBuf(3)

        'Head
        n = GetPrivateProfileString("MAIN", "PROJECT", "", inBuf, inBuf.Capacity, sFilename)
        mINP.sProject = inBuf.ToString()

        'Head->
        n = GetPrivateProfileString("MAIN", "TEKIYOU", "TTT", inBuf, inBuf.Capacity, sFilename)
        sBuf = inBuf.ToString()
        arBuf = sBuf.Split("|"c)
        ' The section is applied only when it splits into at least 18 fields. The default "TTT"
        ' yields one field, so a missing key leaves mTeki unchanged. Fields up to index 19 are
        ' then read when present.
        If UBound(arBuf) > 16 Then
            mTeki.nchkFA = Val(arBuf(0))
            mTeki.nchkFB = Val(arBuf(1))
            mTeki.nchkFC = Val(arBuf(2))
            mTeki.nchkFD = Val(arBuf(3))
            mTeki.dD_1500 = Val(arBuf(4))
            mTeki.nindexd100 = Val(arBuf(5))
            mTeki.nindexd750 = Val(arBuf(6))
            mTeki.n2D = Val(arBuf(7))
            mTeki.nD3 = Val(arBuf(8))
            mTeki.dP_075 = Val(arBuf(9))
            mTeki.dPP_30 = Val(arBuf(10))
            mTeki.nSoseiN = Val(arBuf(11))
            mTeki.nchkSoseiL = Val(arBuf(12))
            mTeki.dSoseiL_01 = Val(arBuf(13))
            mTeki.nchkSoseiD = Val(arBuf(14))
            mTeki.dSoseiD_2 = Val(arBuf(15))
            mTeki.dWarimasiMp = Val(arBuf(16))
            ' A stored zero becomes 1, and so does non-numeric text because Val reads it as 0.
            ' After a full TEKIYOU record, dWarimasiMp is therefore never 0.
            If mTeki.dWarimasiMp = 0 Then mTeki.dWarimasiMp = 1
            mTeki.nchkNoMp = Val(arBuf(17))
            If UBound(arBuf) > 17 Then mTeki.nchkNoWeb = Val(arBuf(18))
            If UBound(arBuf) > 18 Then mTeki.nchkP075 = Val(arBuf(19))
        End If

        '環境
        n = GetPrivateProfileString("MAIN", "KANKYOU", "TTT", inBuf, inBuf.Capacity, sFilename)
        sBuf = inBuf.ToString()
        arBuf = sBuf.Split("|"c)
        ' KANKYOU needs at least 12 fields because field 11 is read, while fields 3 to 10 are
        ' skipped. The one-field default "TTT" means a missing key leaves mKankyou unchanged.
        If UBound(arBuf) > 10 Then
            mKankyou.nchkKAP = Val(arBuf(0))
            mKankyou.nchkSType = Val(arBuf(1))
            ' A zero nchkSType is not kept; it is forced to 1.
            If mKankyou.nchkSType = 0 Then mKankyou.nchkSType = 1
            mKankyou.nchkPinHari = Val(arBuf(2))
            mKankyou.nOptionRingF = Val(arBuf(11))
        End If

        n = GetPrivateProfileString("HARI", "N", "", inBuf, inBuf.Capacity, sFilename)
        ' Val of an empty string is 0, so a missing HARI/N key gives nHari = 0 and the entry loop
        ' below does not run.
        nHari = Val(inBuf.ToString())

        ' Creates slots 0..nHari and drops any previous entries. Slot 0 stays unused because the
        ' loop starts at 1.
        ReDim mHari(nHari)

        For index = 1 To nHari

            ' Each entry gets a fresh mZone array of 33 slots (0..32) before it is parsed; nothing
            ' in this function fills it.
            ReDim mHari(index).mZone(32)

            'H***->
            n = GetPrivateProfileString("HARI", "HARI_" & Format(index, "0000"), "", inBuf, inBuf.Capacity, sFilename)
            ' Keys are zero-padded to four digits, so index 7 reads HARI_0007. The record must
            ' hold at least 39 pipe fields (0..38), and 50 fields when nVer is 2000 or more, or
            ' the indexing below throws.
            sBuf = inBuf.ToString()
            arBuf = sBuf.Split("|"c)

            With mHari(index)
                ' nRing sizes this entry's ring array further down, so it must be read before the
                ' ring loop.
                .nRing = Val(arBuf(0))

                .inH.sIDNO = arBuf(1)
                .inH.sFL = arBuf(2)
                .inH.stX = arBuf(3)
                .inH.stY = arBuf(4)
                .inH.sSign = arBuf(5)

                .inH.nSetugou = Val(arBuf(6))
                ' The text form of the joint is derived from the numeric code rather than read
                ' from the file.
                .inH.sSetugou = Get_sSetugou(.inH.nSetugou)
                .inH.nchkW1 = Val(arBuf(7))
                .inH.dW1_Yukakajyuu = Val(arBuf(8))
                .inH.dW1_Futanhaba = Val(arBuf(9))


                .inH.nchkW2 = Val(arBuf(10))
                .inH.dW2_Tairyoku = Val(arBuf(11))

                .inH.nchkW3 = Val(arBuf(12))
                .inH.dW3_Tawami = Val(arBuf(13))

                .inH.nchkW4 = Val(arBuf(14))
                .inH.dW4_LQL = Val(arBuf(15))
                .inH.dW4_RQL = Val(arBuf(16))

                .inH.sMHariSize = arBuf(17)          '主梁サイズ
                .inH.MFw = Val(arBuf(18))
                ' Each F*f value starts as a copy of its F*w value. For nVer 2000 and above,
                ' fields 41..43 of the record overwrite these copies.
                .inH.MFf = .inH.MFw
                .inH.nchkLTan = Val(arBuf(19))

                .inH.sLHariSize = arBuf(20)          '小梁左サイズ
                .inH.LFw = Val(arBuf(21))
                .inH.LFf = .inH.LFw
                .inH.nchkRTan = Val(arBuf(22))

                .inH.sRHariSize = arBuf(23)          '小梁右サイズ
                .inH.RFw = Val(arBuf(24))
                .inH.RFf = .inH.RFw

                ' iLS is stored as read, while iL1..iL8 each pass through Round_2mm.
                .inH.iLS = Val(arBuf(25))
                .inH.iL1 = Round_2mm(Val(arBuf(26)))
                .inH.iL2 = Round_2mm(Val(arBuf(27)))
                .inH.iL3 = Round_2mm(Val(arBuf(28)))
                .inH.iL4 = Round_2mm(Val(arBuf(29)))
                .inH.iL5 = Round_2mm(Val(arBuf(30)))
                .inH.iL6 = Round_2mm(Val(arBuf(31)))
                .inH.iL7 = Round_2mm(Val(arBuf(32)))
                .inH.iL8 = Round_2mm(Val(arBuf(33)))

                .inH.nchkLNotSosei = Val(arBuf(34))
                .inH.nchkRNotSosei = Val(arBuf(35))

                ' A blank field 36 falls back to a value derived from nSetugou, so records without
                ' this field still get a type index.
                If arBuf(36) <> "" Then
                    '構面種別
                    .inH.indexSyubetu = Val(arBuf(36))
                Else
                    .inH.indexSyubetu = Get_indexSyubetu(.inH.nSetugou)
                End If

                If arBuf(37) <> "" Then
                    '補強箇所
                    .inH.dW0 = Val(arBuf(37))  '補強箇所
                Else
                    ' A blank field 37 gives the fixed default of 60.
                    .inH.dW0 = 60
                End If


                .inH.nchkW5 = Val(arBuf(38))

                ' Records older than version 2000 have no fillet or hybrid fields. For them the
                ' F*f values repeat the F*w values, every fillet is "13" and nchkHybrid is 0. From
                ' 2000 on, fields 41..49 are read. Fields 39 and 40 are not used in either branch,
                ' and nchkJikuForce and dJikuForce are set only in the newer branch.
                If nVer < 2000 Then
                    .inH.MFf = .inH.MFw
                    .inH.LFf = .inH.LFw
                    .inH.RFf = .inH.RFw
                    .inH.sMFillet = "13"
                    .inH.sLFillet = "13"
                    .inH.sRFillet = "13"
                    .inH.nchkHybrid = 0
                Else
                    .inH.MFf = Val(arBuf(41))
                    .inH.LFf = Val(arBuf(42))
                    .inH.RFf = Val(arBuf(43))
                    .inH.sMFillet = arBuf(44)
                    .inH.sLFillet = arBuf(45)
                    .inH.sRFillet = arBuf(46)
                    .inH.nchkHybrid = Val(arBuf(47))
                    .inH.nchkJikuForce = Val(arBuf(48))
                    .inH.dJikuForce = Val(arBuf(49))
                End If

            End With

            ' This runs after the With block so that Calc_iL0 sees the final inH, including the
            ' version-dependent F*f and fillet values.
            mHari(index).iL0 = Calc_iL0(mHari(index).inH)


            'R***->
            ReDim mHari(index).mRing(mHari(index).nRing)

            ' The ring array was just sized to slots 0..nRing and is filled from 1, so nRing = 0
            ' skips this loop. Like mHari, slot 0 is not filled.
            For nR = 1 To mHari(index).nRing

                n = GetPrivateProfileString("HARI", "RING_" & Format(index, "0000") & "_" & Format(nR, "000"), "", inBuf, inBuf.Capacity, sFilename)
                ' The key pairs the four-digit entry number with a three-digit ring number, so
                ' entry 3, ring 12 reads RING_0003_012. A record needs at least 6 fields before
                ' version 2002 and 25 fields from 2002 on.
                sBuf = inBuf.ToString()
                arBuf = sBuf.Split("|"c)

                With mHari(index).mRing(nR)
                    .sRingNo = arBuf(0)
                    .d = Round_2M(Val(arBuf(1)))
                    ' d_KAP starts equal to the rounded d.
                    .d_KAP = .d
                    .Lh = Round_2M(Val(arBuf(2)))
                    .E = Round_2M(Val(arBuf(3)))

                    ' Blank flag fields leave fSType and fFusaiyou untouched. Non-blank text goes
                    ' through CBool, which accepts True/False or a numeric string.
                    If arBuf(4) <> "" Then .fSType = CBool(arBuf(4))
                    If arBuf(5) <> "" Then .fFusaiyou = CBool(arBuf(5))

                    ' Before version 2002 the file holds no F_Def values, so both are looked up.
                    ' The key is d*1000 as text plus "N" or "S", so a d of 0.125 gives "125N".
                    ' Get_DNS turns that key into an index. The table is mD.F235_DefF when the
                    ' main beam's MFw is 235 and mD.F_DefF otherwise. The option counts and all
                    ' stress inputs are zeroed.
                    If nVer < 2002 Then
                        Select Case mHari(index).inH.MFw
                            Case 235
                                .F_DefN = mD.F235_DefF(Get_DNS(CStr(.d * 1000) & "N"))
                                .F_DefS = mD.F235_DefF(Get_DNS(CStr(.d * 1000) & "S"))
                            Case Else
                                .F_DefN = mD.F_DefF(Get_DNS(CStr(.d * 1000) & "N"))
                                .F_DefS = mD.F_DefF(Get_DNS(CStr(.d * 1000) & "S"))
                        End Select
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
                        ' From 2002 on the stored values are used. Fields 6, 7, 12 and 13 are not
                        ' read.
                        .F_DefN = Val(arBuf(8))
                        .F_DefS = Val(arBuf(9))
                        .n_OpN = Val(arBuf(10))
                        .n_OpS = Val(arBuf(11))

                        ' A stored F_DefN of 0 is treated as absent. It is looked up the same way
                        ' as for older files, and n_OpN is reset to 0.
                        If .F_DefN = 0 Then
                            Select Case mHari(index).inH.MFw
                                Case 235
                                    .F_DefN = mD.F235_DefF(Get_DNS(CStr(.d * 1000) & "N"))
                                Case Else
                                    .F_DefN = mD.F_DefF(Get_DNS(CStr(.d * 1000) & "N"))
                            End Select

                            .n_OpN = 0
                        End If

                        ' The S side uses the same fallback, and n_OpS is reset to 0.
                        If .F_DefS = 0 Then
                            Select Case mHari(index).inH.MFw
                                Case 235
                                    .F_DefS = mD.F235_DefF(Get_DNS(CStr(.d * 1000) & "S"))
                                Case Else
                                    .F_DefS = mD.F_DefF(Get_DNS(CStr(.d * 1000) & "S"))
                            End Select
                            .n_OpS = 0
                        End If

                        .nInpStress = Val(arBuf(14))
                        .inpMhl = Val(arBuf(15))
                        .inpQhl = Val(arBuf(16))
                        .inpMhy1 = Val(arBuf(17))
                        .inpMhy2 = Val(arBuf(18))
                        .inpQhy1 = Val(arBuf(19))
                        .inpQhy2 = Val(arBuf(20))
                        .inpMhp1 = Val(arBuf(21))
                        .inpMhp2 = Val(arBuf(22))
                        .inpQhp1 = Val(arBuf(23))
                        .inpQhp2 = Val(arBuf(24))
                    End If
                End With
            Next

            ' Calc_iH, Get_HariSize and Calc_W1234 work on the module-level iH rather than on
            ' mHari. The entry is therefore placed in iH first and read back after Calc_W1234;
            ' without either assignment the stored entry would lack their results.
            iH = mHari(index)
            Calc_iH()

            '主梁サイズ
            Get_HariSize(0, mHari(index).inH.sMHariSize)
            '小梁左サイズ
            If mHari(index).inH.sLHariSize = "" Then
                ' A blank left size falls back to the main beam size, so slot 1 always receives a
                ' size string. The right side, slot 2, does the same below.
                Get_HariSize(1, mHari(index).inH.sMHariSize)
            Else
                Get_HariSize(1, mHari(index).inH.sLHariSize)
            End If
            '小梁右サイズ
            If mHari(index).inH.sRHariSize = "" Then
                Get_HariSize(2, mHari(index).inH.sMHariSize)
            Else
                Get_HariSize(2, mHari(index).inH.sRHariSize)
            End If

            Calc_W1234(mHari(index).inH.nSetugou)
            ' Puts back into mHari what the routines left in iH. Calc_W runs after this assignment
            ' so that its result lands on the written-back entry and is not overwritten.
            mHari(index) = iH

            '配置情報1, 2
            mHari(index).w = Calc_W(mHari(index).inH)
        Next

        '無補強部の梁データの読み込み
        n = GetPrivateProfileString("MUHOKYOU", "MUHOKYOU", "", inBuf, inBuf.Capacity, sFilename)
        sBuf = inBuf.ToString()

        ' The whole MUHOKYOU block is skipped when its summary key is missing or blank, which
        ' leaves mMuhokyou as it was. The block also needs at least 12 fields, of which only field
        ' 1 is used.
        If sBuf <> "" Then

            arBuf = sBuf.Split("|"c)
            If UBound(arBuf) > 10 Then

                ' Val followed by CBool turns any nonzero number into True, and 0 or non-numeric
                ' text into False.
                mMuhokyou.fSetMuhokyou = CBool(Val(arBuf(1)))
                ' This flag is set whenever the block runs, whatever the file contains.
                mMuhokyou.fSetFirstMuList = True

                '01/08/04(Sat)
                n = GetPrivateProfileString("MUHOKYOU", "HOKYOU_TYPE_A", "A|無補強|補強|不可|大梁/剛-剛||||", inBuf, inBuf.Capacity, sFilename)
                ' Keys HOKYOU_TYPE_A..K fill mHokyouType(0..10) in order, each with its own
                ' default record. The defaults carry nine fields, so a missing key still yields
                ' fields 0..4. A stored record needs at least five fields or arHoType(4) throws.
                sHoBuf = inBuf.ToString()
                arHoType = sHoBuf.Split("|"c)
                With mMuhokyou.mHokyouType(0)
                    .sSign = arHoType(0)
                    .sHoType_1 = arHoType(1)
                    .sHoType_2 = arHoType(2)
                    .sHoType_3 = arHoType(3)
                    .sHoSetugou_6 = arHoType(4)
                    ' Field 4 is normalized to the beam/joint form. A blank becomes this type's
                    ' default pairing, which matches the fifth field of its default record. The
                    ' short forms 大梁, 小梁 and 片持ち梁 become 大梁/剛-剛, 小梁/ピン-ピン and 片持ち梁/片持ち, and any
                    ' other text is kept as stored.
                    If .sHoSetugou_6 = "" Then
                        .sHoSetugou_6 = "大梁/剛-剛"
                    ElseIf .sHoSetugou_6 = "大梁" Then
                        .sHoSetugou_6 = "大梁/剛-剛"
                    ElseIf .sHoSetugou_6 = "小梁" Then
                        .sHoSetugou_6 = "小梁/ピン-ピン"
                    ElseIf .sHoSetugou_6 = "片持ち梁" Then
                        .sHoSetugou_6 = "片持ち梁/片持ち"
                    End If
                End With

                n = GetPrivateProfileString("MUHOKYOU", "HOKYOU_TYPE_B", "B|下記【※】参照|補強|不可|大梁/剛-剛||||", inBuf, inBuf.Capacity, sFilename)
                sHoBuf = inBuf.ToString()
                arHoType = sHoBuf.Split("|"c)
                With mMuhokyou.mHokyouType(1)
                    .sSign = arHoType(0)
                    .sHoType_1 = arHoType(1)
                    .sHoType_2 = arHoType(2)
                    .sHoType_3 = arHoType(3)
                    .sHoSetugou_6 = arHoType(4)
                    If .sHoSetugou_6 = "" Then
                        .sHoSetugou_6 = "大梁/剛-剛"
                    ElseIf .sHoSetugou_6 = "大梁" Then
                        .sHoSetugou_6 = "大梁/剛-剛"
                    ElseIf .sHoSetugou_6 = "小梁" Then
                        .sHoSetugou_6 = "小梁/ピン-ピン"
                    ElseIf .sHoSetugou_6 = "片持ち梁" Then
                        .sHoSetugou_6 = "片持ち梁/片持ち"
                    End If
                End With

                n = GetPrivateProfileString("MUHOKYOU", "HOKYOU_TYPE_C", "C|補強|補強|不可|大梁/剛-ピン||||", inBuf, inBuf.Capacity, sFilename)
                sHoBuf = inBuf.ToString()
                arHoType = sHoBuf.Split("|"c)
                With mMuhokyou.mHokyouType(2)
                    .sSign = arHoType(0)
                    .sHoType_1 = arHoType(1)
                    .sHoType_2 = arHoType(2)
                    .sHoType_3 = arHoType(3)
                    .sHoSetugou_6 = arHoType(4)
                    ' For type C a blank gives 大梁/剛-ピン, yet the short form 大梁 still maps to
                    ' 大梁/剛-剛. A blank field and an explicit 大梁 therefore give different results.
                    If .sHoSetugou_6 = "" Then
                        .sHoSetugou_6 = "大梁/剛-ピン"
                    ElseIf .sHoSetugou_6 = "大梁" Then
                        .sHoSetugou_6 = "大梁/剛-剛"
                    ElseIf .sHoSetugou_6 = "小梁" Then
                        .sHoSetugou_6 = "小梁/ピン-ピン"
                    ElseIf .sHoSetugou_6 = "片持ち梁" Then
                        .sHoSetugou_6 = "片持ち梁/片持ち"
                    End If
                End With

                n = GetPrivateProfileString("MUHOKYOU", "HOKYOU_TYPE_D", "D|補強|補強|－|大梁/ピン-ピン||||", inBuf, inBuf.Capacity, sFilename)
                sHoBuf = inBuf.ToString()
                arHoType = sHoBuf.Split("|"c)
                With mMuhokyou.mHokyouType(3)
                    .sSign = arHoType(0)
                    .sHoType_1 = arHoType(1)
                    .sHoType_2 = arHoType(2)
                    .sHoType_3 = arHoType(3)
                    .sHoSetugou_6 = arHoType(4)
                    ' Likewise for type D, a blank gives 大梁/ピン-ピン while 大梁 gives 大梁/剛-剛.
                    If .sHoSetugou_6 = "" Then
                        .sHoSetugou_6 = "大梁/ピン-ピン"
                    ElseIf .sHoSetugou_6 = "大梁" Then
                        .sHoSetugou_6 = "大梁/剛-剛"
                    ElseIf .sHoSetugou_6 = "小梁" Then
                        .sHoSetugou_6 = "小梁/ピン-ピン"
                    ElseIf .sHoSetugou_6 = "片持ち梁" Then
                        .sHoSetugou_6 = "片持ち梁/片持ち"
                    End If
                End With

                n = GetPrivateProfileString("MUHOKYOU", "HOKYOU_TYPE_E", "E|補強|補強|－|小梁/ピン-ピン||||", inBuf, inBuf.Capacity, sFilename)
                sHoBuf = inBuf.ToString()
                arHoType = sHoBuf.Split("|"c)
                With mMuhokyou.mHokyouType(4)
                    .sSign = arHoType(0)
                    .sHoType_1 = arHoType(1)
                    .sHoType_2 = arHoType(2)
                    .sHoType_3 = arHoType(3)
                    .sHoSetugou_6 = arHoType(4)
                    If .sHoSetugou_6 = "" Then
                        .sHoSetugou_6 = "小梁/ピン-ピン"
                    ElseIf .sHoSetugou_6 = "大梁" Then
                        .sHoSetugou_6 = "大梁/剛-剛"
                    ElseIf .sHoSetugou_6 = "小梁" Then
                        .sHoSetugou_6 = "小梁/ピン-ピン"
                    ElseIf .sHoSetugou_6 = "片持ち梁" Then
                        .sHoSetugou_6 = "片持ち梁/片持ち"
                    End If
                End With

                n = GetPrivateProfileString("MUHOKYOU", "HOKYOU_TYPE_F", "F|補強|補強|－|小梁/ピン-ピン||||", inBuf, inBuf.Capacity, sFilename)
                sHoBuf = inBuf.ToString()
                arHoType = sHoBuf.Split("|"c)
                With mMuhokyou.mHokyouType(5)
                    .sSign = arHoType(0)
                    .sHoType_1 = arHoType(1)
                    .sHoType_2 = arHoType(2)
                    .sHoType_3 = arHoType(3)
                    .sHoSetugou_6 = arHoType(4)
                    If .sHoSetugou_6 = "" Then
                        .sHoSetugou_6 = "小梁/ピン-ピン"
                    ElseIf .sHoSetugou_6 = "大梁" Then
                        .sHoSetugou_6 = "大梁/剛-剛"
                    ElseIf .sHoSetugou_6 = "小梁" Then
                        .sHoSetugou_6 = "小梁/ピン-ピン"
                    ElseIf .sHoSetugou_6 = "片持ち梁" Then
                        .sHoSetugou_6 = "片持ち梁/片持ち"
                    End If
                End With

                n = GetPrivateProfileString("MUHOKYOU", "HOKYOU_TYPE_G", "G|補強|補強|不可|小梁/剛-ピン||||", inBuf, inBuf.Capacity, sFilename)
                sHoBuf = inBuf.ToString()
                arHoType = sHoBuf.Split("|"c)
                With mMuhokyou.mHokyouType(6)
                    .sSign = arHoType(0)
                    .sHoType_1 = arHoType(1)
                    .sHoType_2 = arHoType(2)
                    .sHoType_3 = arHoType(3)
                    .sHoSetugou_6 = arHoType(4)
                    ' For type G a blank gives 小梁/剛-ピン and for type H a blank gives 小梁/剛-剛. In
                    ' both, the short form 小梁 maps to 小梁/ピン-ピン.
                    If .sHoSetugou_6 = "" Then
                        .sHoSetugou_6 = "小梁/剛-ピン"
                    ElseIf .sHoSetugou_6 = "大梁" Then
                        .sHoSetugou_6 = "大梁/剛-剛"
                    ElseIf .sHoSetugou_6 = "小梁" Then
                        .sHoSetugou_6 = "小梁/ピン-ピン"
                    ElseIf .sHoSetugou_6 = "片持ち梁" Then
                        .sHoSetugou_6 = "片持ち梁/片持ち"
                    End If
                End With

                n = GetPrivateProfileString("MUHOKYOU", "HOKYOU_TYPE_H", "H|無補強|補強|不可|小梁/剛-剛||||", inBuf, inBuf.Capacity, sFilename)
                sHoBuf = inBuf.ToString()
                arHoType = sHoBuf.Split("|"c)
                With mMuhokyou.mHokyouType(7)
                    .sSign = arHoType(0)
                    .sHoType_1 = arHoType(1)
                    .sHoType_2 = arHoType(2)
                    .sHoType_3 = arHoType(3)
                    .sHoSetugou_6 = arHoType(4)
                    If .sHoSetugou_6 = "" Then
                        .sHoSetugou_6 = "小梁/剛-剛"
                    ElseIf .sHoSetugou_6 = "大梁" Then
                        .sHoSetugou_6 = "大梁/剛-剛"
                    ElseIf .sHoSetugou_6 = "小梁" Then
                        .sHoSetugou_6 = "小梁/ピン-ピン"
                    ElseIf .sHoSetugou_6 = "片持ち梁" Then
                        .sHoSetugou_6 = "片持ち梁/片持ち"
                    End If
                End With

                n = GetPrivateProfileString("MUHOKYOU", "HOKYOU_TYPE_I", "I|無補強|補強|－|片持ち梁/片持ち||||", inBuf, inBuf.Capacity, sFilename)
                sHoBuf = inBuf.ToString()
                arHoType = sHoBuf.Split("|"c)
                With mMuhokyou.mHokyouType(8)
                    .sSign = arHoType(0)
                    .sHoType_1 = arHoType(1)
                    .sHoType_2 = arHoType(2)
                    .sHoType_3 = arHoType(3)
                    .sHoSetugou_6 = arHoType(4)
                    If .sHoSetugou_6 = "" Then
                        .sHoSetugou_6 = "片持ち梁/片持ち"
                    ElseIf .sHoSetugou_6 = "大梁" Then
                        .sHoSetugou_6 = "大梁/剛-剛"
                    ElseIf .sHoSetugou_6 = "小梁" Then
                        .sHoSetugou_6 = "小梁/ピン-ピン"
                    ElseIf .sHoSetugou_6 = "片持ち梁" Then
                        .sHoSetugou_6 = "片持ち梁/片持ち"
                    End If
                End With

                n = GetPrivateProfileString("MUHOKYOU", "HOKYOU_TYPE_J", "J|無補強|補強|－|片持ち梁/片持ち||||", inBuf, inBuf.Capacity, sFilename)
                sHoBuf = inBuf.ToString()
                arHoType = sHoBuf.Split("|"c)
                With mMuhokyou.mHokyouType(9)
                    .sSign = arHoType(0)
                    .sHoType_1 = arHoType(1)
                    .sHoType_2 = arHoType(2)
                    .sHoType_3 = arHoType(3)
                    .sHoSetugou_6 = arHoType(4)
                    If .sHoSetugou_6 = "" Then
                        .sHoSetugou_6 = "片持ち梁/片持ち"
                    ElseIf .sHoSetugou_6 = "大梁" Then
                        .sHoSetugou_6 = "大梁/剛-剛"
                    ElseIf .sHoSetugou_6 = "小梁" Then
                        .sHoSetugou_6 = "小梁/ピン-ピン"
                    ElseIf .sHoSetugou_6 = "片持ち梁" Then
                        .sHoSetugou_6 = "片持ち梁/片持ち"
                    End If
                End With

                n = GetPrivateProfileString("MUHOKYOU", "HOKYOU_TYPE_K", "K|無補強|補強|－|片持ち梁/片持ち||||", inBuf, inBuf.Capacity, sFilename)
                sHoBuf = inBuf.ToString()
                arHoType = sHoBuf.Split("|"c)
                With mMuhokyou.mHokyouType(10)
                    .sSign = arHoType(0)
                    .sHoType_1 = arHoType(1)
                    .sHoType_2 = arHoType(2)
                    .sHoType_3 = arHoType(3)
                    .sHoSetugou_6 = arHoType(4)
                    If .sHoSetugou_6 = "" Then
                        .sHoSetugou_6 = "片持ち梁/片持ち"
                    ElseIf .sHoSetugou_6 = "大梁" Then
                        .sHoSetugou_6 = "大梁/剛-剛"
                    ElseIf .sHoSetugou_6 = "小梁" Then
                        .sHoSetugou_6 = "小梁/ピン-ピン"
                    ElseIf .sHoSetugou_6 = "片持ち梁" Then
                        .sHoSetugou_6 = "片持ち梁/片持ち"
                    End If
                End With

                ' GetPrivateProfileInt returns the supplied default when a key is absent. The six
                ' thresholds therefore default to 0, 1, 2, 3, 5 and 10.
                mMuhokyou.nIndex_D1 = GetPrivateProfileInt("MUHOKYOU", "IDXMIN_D1", 0, sFilename)
                mMuhokyou.nIndex_D2 = GetPrivateProfileInt("MUHOKYOU", "IDXMIN_D2", 1, sFilename)
                mMuhokyou.nIndex_D3 = GetPrivateProfileInt("MUHOKYOU", "IDXMIN_D3", 2, sFilename)
                mMuhokyou.nIndex_D4 = GetPrivateProfileInt("MUHOKYOU", "IDXMIN_D4", 3, sFilename)
                mMuhokyou.nIndex_D5 = GetPrivateProfileInt("MUHOKYOU", "IDXMIN_D5", 5, sFilename)
                mMuhokyou.nIndex_D6 = GetPrivateProfileInt("MUHOKYOU", "IDXMIN_D6", 10, sFilename)

                ' Both values are read with defaults of 1.5 and 1, following the same pattern as
                ' the integer keys above.
                mMuhokyou.dP_150 = GetPrivateProfileDbl("MUHOKYOU", "P150", 1.5, sFilename)
                mMuhokyou.dP_D = GetPrivateProfileDbl("MUHOKYOU", "PD", 1, sFilename)

                ''2001/04/18
                n = GetPrivateProfileString("MUHOKYOU", "N", "", inBuf, inBuf.Capacity, sFilename)
                ' A missing N reads as 0, so the list is re-created with only slot 0 and the loop
                ' below is skipped.
                mMuhokyou.nMu = Val(inBuf.ToString())

                ' Creates slots 0..nMu and discards earlier list entries. Filling starts at 1.
                ReDim mMuhokyou.mMuList(mMuhokyou.nMu)

                For index = 1 To mMuhokyou.nMu
                    With mMuhokyou.mMuList(index)

                        ' MULIST keys use the same four-digit numbering as HARI_, so entry 12
                        ' reads MULIST_0012. Each record needs at least nine fields (0..8), and
                        ' field 8 goes through Val into fHanch.
                        n = GetPrivateProfileString("MUHOKYOU", "MULIST_" & Format(index, "0000"), "", inBuf, inBuf.Capacity, sFilename)
                        sBuf = inBuf.ToString()
                        arBuf = sBuf.Split("|"c)

                        .sMuSign = arBuf(0)             '梁符号
                        .sMuFL = arBuf(1)               '梁層
                        .sMuSetugou_19 = arBuf(2)       '梁接合部
                        .nMuSetugou_19 = Val(arBuf(3))  '梁接合部種別
                        .sMuHokyouType_AK = arBuf(4)    '梁補強方法
                        '11/05/25
                        .nR1 = Val(arBuf(5))            '梁長さ
                        .nR2 = Val(arBuf(6))
                        .nR3 = Val(arBuf(7))
                        '11/09/08
                        .fHanch = Val(arBuf(8))

                    End With
                Next
            End If
        End If

        ' This point is reached only after every section above has been parsed.
        Load_EGD_old = 0

    End Function

End Module
