Partial Module mdlEGRing

    ''' <summary>
    ''' Print section of a report page; compared with mPDoc.npType. 6 to 10 are the pages of the
    ''' correction report (Get_PrintDocType), 15 to 20 the pages of the single-beam check report.
    ''' </summary>
    Public Enum eEGRing
        EGRing_IDO_Syuusei = 6
        SBaIsti_than_Syuusei = 7
        BaIsti_than_Syuusei = 8
        Ring_Tomari_Syuusei = 9
        Ring_TomariL_Syuusei = 10
        EGRing_IDO = 15
        SBaIsti_than = 17
        BaIsti_than = 18
        Ring_Tomari = 19
        Ring_TomariL = 20
    End Enum

    ''' <summary>
    ''' typeZ.fDev: how many passing Lh ranges a zone has (one, two or three).
    ''' </summary>
    Public Enum eDev
        Deviation_Nomal = 0
        Deviation_D = 1
        Deviation_Others = 2
    End Enum

    ''' <summary>
    ''' typeR.fInsosei: the ring lies in the left (1) or right (2) plastic hinge zone.
    ''' </summary>
    Public Enum eInsosei
        Insosei_SKB = 1
        Insosei_SKBB = 2
    End Enum

    ''' <summary>
    ''' Input data of one beam. Lengths iL*, iLS, hL*, D1-D5 and muOff* are in mm; Lsosei,
    ''' Rsosei and offL0 in m.
    ''' </summary>
    Public Structure inpH
        Public sIDNO As String
        Public sFL As String
        Public stX As String
        Public stY As String
        Public sSign As String
        Public nSetugou As Short
        Public sSetugou As String
        Public indexSyubetu As Short
        Public fLSetuType As Short
        Public fRSetuType As Short
        Public nchkW1 As Short
        Public dW1_Yukakajyuu As Double
        Public dW1_Futanhaba As Double
        Public nchkW2 As Short
        Public dW2_Tairyoku As Double
        Public nchkW3 As Short
        Public dW3_Tawami As Double
        Public nchkW4 As Short
        Public dW4_LQL As Double
        Public dW4_RQL As Double
        Public nchkW5 As Short
        Public dW0 As Double
        Public dW1 As Double
        Public dW2 As Double
        Public dW3 As Double
        Public dW4 As Double
        Public dW5 As Double
        Public sYouin As String
        Public sMHariSize As String
        Public sLHariSize As String
        Public sRHariSize As String
        Public MFw As Double
        Public LFw As Double
        Public RFw As Double
        Public MFf As Double
        Public LFf As Double
        Public RFf As Double
        Public sMFillet As String
        Public sLFillet As String
        Public sRFillet As String
        Public nchkLTan As Short
        Public nchkRTan As Short
        Public nchkHybrid As Short
        Public nchkJikuForce As Short
        Public dJikuForce As Double
        Public dTotalStress_01 As Double
        Public dLHariHaba As Double
        Public dRHariHaba As Double
        Public iLS As Double
        Public iL1 As Double
        Public iL2 As Double
        Public iL3 As Double
        Public iL4 As Double
        Public iL5 As Double
        Public iL6 As Double
        Public iL7 As Double
        Public iL8 As Double
        Public iLL1 As Double
        Public iLL2 As Double
        Public hL1 As Double
        Public hL2 As Double
        Public offL0 As Double
        Public nchkLNotSosei As Short
        Public nchkRNotSosei As Short
        Public Lsosei As Double
        Public Rsosei As Double
        Public nchkSoutai As Short
        Public fHanch As Short
        Public nHokyouType As Short
        Public sHokyouType_AK As String
        Public nSetugou_6 As Short
        Public nR1 As Double
        Public nR2 As Double
        Public nR3 As Double
        Public muOffX1 As Double
        Public muOffX2 As Double
        Public D1 As Double
        Public D2 As Double
        Public D3 As Double
        Public D4 As Double
        Public D5 As Double
    End Structure

    ''' <summary>
    ''' One web opening ring. d, Lh, E, pLh and the like are in m.
    ''' </summary>
    Public Structure typeR
        Public sRingNo As String
        Public d As Double
        Public d_KAP As Double
        Public R As Double
        Public Lh As Double
        Public pLh As Double
        Public pLh_OK As Double
        Public E As Double
        Public fSType As Boolean
        Public fFusaiyou As Boolean
        Public F_DefN As Double
        Public F_DefS As Double
        Public F_OpN As Double
        Public F_OpS As Double
        Public n_OpN As Short
        Public n_OpS As Short
        Public F_w As Double
        Public nInpStress As Short
        Public inpMhl As Double
        Public inpQhl As Double
        Public inpMhy1 As Double
        Public inpMhy2 As Double
        Public inpQhy1 As Double
        Public inpQhy2 As Double
        Public inpMhp1 As Double
        Public inpMhp2 As Double
        Public inpQhp1 As Double
        Public inpQhp2 As Double
        Public OH_dMhl As Double
        Public OH_dQhl As Double
        Public OH_dMhy1 As Double
        Public OH_dMhy2 As Double
        Public OH_dQhy1 As Double
        Public OH_dQhy2 As Double
        Public OH_dMhp1 As Double
        Public OH_dMhp2 As Double
        Public OH_dQhp1 As Double
        Public OH_dQhp2 As Double
        Public OE_Mhl As Double
        Public OE_Qhl As Double
        Public OE_Mhy As Double
        Public OE_Qhy As Double
        Public OE_Mhp As Double
        Public OE_Qhp As Double
        Public OE_Mhfl As Double
        Public OE_Mhfy As Double
        Public OE_Mhfp As Double
        Public dLMKT As Double
        Public dLQKT As Double
        Public dSMKT1 As Double
        Public dSMKT2 As Double
        Public dSQKT1 As Double
        Public dSQKT2 As Double
        Public dEMKT1 As Double
        Public dEMKT2 As Double
        Public dEQKT1 As Double
        Public dEQKT2 As Double
        Public fsOE_Tyouki As String
        Public fsOE_Tanki1 As String
        Public fsOE_Tanki2 As String
        Public fsOE_Syuukyoku1 As String
        Public fsOE_Syuukyoku2 As String
        Public dTd As Double
        Public dPr As Double
        Public dlHole As Double
        Public nsDan As Short
        Public naDan As Short
        Public dOutD As Double
        Public sDSizeNS As String
        Public sDSizeNSF As String
        Public sSignNS As String
        Public sHantei As String
        Public J01_DD_NG As String
        Public J02_HFT_NG As String
        Public J03_RA_NG As String
        Public J04_H_NG As String
        Public J05_RT_NG As String
        Public J06_E_NG As String
        Public J07_LH_NG As String
        Public J08_LHK_NG As String
        Public J09_P_NG As String
        Public J10_PP_NG As String
        Public J11_JJ_NG As String
        Public J12_N_NG As String
        Public J13_L_NG As String
        Public J14_S_NG As String
        Public J15_U_NG As String
        Public J16_NA_NG As String
        Public fInsosei As Short
        Public fIdouJudge As Short
        Public dIdouX As Double
        Public dIdouY As Double
        Public fIdouJudge_S As Short
        Public dIdouX_S As Double
        Public dIdouY_S As Double
        Public sMuhoZone As String
        Public nMuhoType As Short
        Public nMuho_Type1 As Short
        Public nMuho_Type2 As Short
        Public nMuho_Type3 As Short
        Public sMuho_NG As String
        Public strCSV As String
    End Structure

    ''' <summary>
    ''' One beam: its input (inH), section sizes in m of the middle (no prefix), left (L) and
    ''' right (R) parts, rings 1..nRing and zones 1..32. mRing and mZone are shared by a plain
    ''' assignment; Copy_mRing copies the rings.
    ''' </summary>
    Public Structure typeH
        Public inH As inpH
        Public D As Double
        Public B As Double
        Public tw As Double
        Public tf As Double
        Public h As Double
        Public Be As Double
        Public LD As Double
        Public LB As Double
        Public Ltw As Double
        Public Ltf As Double
        Public Lh As Double
        Public LBe As Double
        Public RD As Double
        Public RB As Double
        Public Rtw As Double
        Public Rtf As Double
        Public Rh As Double
        Public RBe As Double
        Public fDiffH As Integer
        Public iL0 As Double
        Public w As Double
        Public Mpx As Double
        Public sAllHantei As String
        Public nRing As Short
        Public mRing() As typeR
        Public mZone() As typeZ
    End Structure

    ''' <summary>
    ''' Default ring strengths by Get_DNS index (F_DefF, and F235_DefF for web strength 235).
    ''' </summary>
    Public Structure typeDEFF
        Public F_DefF() As Double
        Public F235_DefF() As Double
    End Structure

    ''' <summary>
    ''' The open document and the ring csv paths.
    ''' </summary>
    Public Structure typeDOC
        Public fEdit As Boolean
        Public nNewNo As Short
        Public sFullPathName As String
        Public sDirectoryName As String
        Public sFileName As String
        Public sExt As String
        Public sWithourExt As String
        Public sRingCSV_FullPathName As String
        Public sRingCSV_DirectoryName As String
        Public sRingCSV_FileName As String
        Public sRingCSV_Ext As String
        Public sRingCSV_WithourExt As String
    End Structure

    ''' <summary>
    ''' One reinforcement type row (mHokyouType(0 to 11): "-", A to K).
    ''' </summary>
    Public Structure typeHokyouType
        Public sSign As String
        Public nID_nSign As Short
        Public sHoSetugou_6 As String
        Public nHoSetugou_6 As Short
        Public sHoType_1 As String
        Public sHoType_2 As String
        Public sHoType_3 As String
        Public fOnOff As Short
    End Structure

    ''' <summary>
    ''' One entry of the zone classification list (mMuList(1 to nMu)).
    ''' </summary>
    Public Structure typeMuList
        Public sMuSign As String
        Public sMuFL As String
        Public sMuSetugou_19 As String
        Public nMuSetugou_19 As Short
        Public nMuSyubetu_3 As Short
        Public ret_Setugou_6 As Short
        Public sMuHokyouType_AK As String
        Public nMuHokyouType As Short
        Public nR1 As Double
        Public nR2 As Double
        Public nR3 As Double
        Public fHanch As Short
        Public fNotMatch As Short
    End Structure

    ''' <summary>
    ''' Zone classification (unreinforced openings) settings.
    ''' </summary>
    Public Structure typeMU
        Public fLogin As Short
        Public sSerialNumber As String
        Public fSetMuhokyou As Boolean
        Public fSetFirstMuList As Boolean
        Public mHokyouType() As typeHokyouType
        Public nIndex_D1 As Short
        Public nIndex_D2 As Short
        Public nIndex_D3 As Short
        Public nIndex_D4 As Short
        Public nIndex_D5 As Short
        Public nIndex_D6 As Short
        Public dP_150 As Double
        Public dP_D As Double
        Public nMu As Short
        Public mMuList() As typeMuList
    End Structure

    Public Structure typeKAP
        Public fLoadKAP As Short
        Public strLoadKAP As String
    End Structure

    Public Structure typeINP
        Public sProject As String
        Public indexKentouType As Short
        Public inH As inpH
    End Structure

    ''' <summary>
    ''' Environment settings (dlgKankyou, dlgUraOption); 0/1 flags.
    ''' </summary>
    Public Structure typeKankyou
        Public nchkKAP As Short
        Public nchkSType As Short
        Public nchkPinHari As Short
        Public nchkProviso As Short
        Public nZonePitch As Short
        Public nOptionRingF As Short
        Public nOptionON As Short
        Public fOptionCON As Short
    End Structure

    ''' <summary>
    ''' Print list check boxes (0/1).
    ''' </summary>
    Public Structure typePrintList
        Public n_chkHyousi As Short
        Public n_chkHousin As Short
        Public n_chkKubun As Short
        Public n_chkSuuryou As Short
        Public n_chkKentou As Short
        Public n_chkNGList As Short
        Public n_chkTeian As Short
        Public n_chkKeisan As Short
        Public n_chkDate As Short
        Public n_chkPageNo As Short
        Public n_chkVersion As Short
        Public n_chkPrintOK As Short
        Public n_chk100mm As Short
    End Structure

    Public Structure typePrin
        Public NowNo As Short
        Public NowPageNo As Short
        Public MaxPageNo As Short
        Public NowPrintPage As Short
    End Structure

    ''' <summary>
    ''' One entry of the NG list (mNGList).
    ''' </summary>
    Public Structure typeNG
        Public nFlag As Short
        Public sNG_Sign As String
        Public sNG_Type As String
        Public sNG As String
    End Structure

    ''' <summary>
    ''' Batch mode (command line) settings and log.
    ''' </summary>
    Public Structure typeAuto
        Public bExecution As Boolean
        Public nType As Short
        Public sOpen_csv_FileNmame As String
        Public sSave_csv_FileNmame As String
        Public sSave_egd_FileNmame As String
        Public sIniFileName As String
        Public sLogFileName As String
        Public sLogText As String
        Public fErr As Boolean
    End Structure

    ''' <summary>
    ''' One region of the beam (mRyo.mR(0 to n)): dPN its length in mm, dON its end in m.
    ''' </summary>
    Public Structure typeRyo
        Public sRyo As String
        Public dPN As Double
        Public dON As Double
    End Structure

    Public Structure typeRYOIKI
        Public n As Short
        Public mR() As typeRyo
    End Structure

    ''' <summary>
    ''' Beam data formatted for the report.
    ''' </summary>
    Public Structure typeINFOHARI
        Public s01_FL As String
        Public s02_tX As String
        Public s02_tY As String
        Public s03_Sign As String
        Public s04_Syubetu As String
        Public s04_Setugou As String
        Public s06_MHariSize As String
        Public s06_LHariSize As String
        Public s06_RHariSize As String
        Public s07_MFw As String
        Public s07_LFw As String
        Public s07_RFw As String
        Public s08_MFf As String
        Public s08_LFf As String
        Public s08_RFf As String
        Public s09_iLS As String
        Public s09_iL0 As String
        Public s10_iL3 As String
        Public s10_iL4 As String
        Public s11_iL5 As String
        Public s11_iL6 As String
        Public s12_iLL1 As String
        Public s12_iLL2 As String
        Public s13_iL7 As String
        Public s13_iL8 As String
        Public s14_dW4_LQL As String
        Public s14_dW4_RQL As String
        Public s15_dW1_Yukakajyuu As String
        Public s15_dW1_Futanhaba As String
        Public s16_W As String
        Public s16_Youin As String
    End Structure

    ''' <summary>
    ''' Print state: npType (see eEGRing), the MQ pages and the rings checked for them.
    ''' </summary>
    Public Structure typePDOC
        Public npType As Short
        Public nViewType As Short
        Public npMQ As Short
        Public nStartMQ As Short
        Public nNowPageMQ As Short
        Public nTotalMQ As Short
        Public nCheckNum As Short
        Public nCheckNo() As Short
    End Structure

    Public Structure typeBLine
        Public nBLine As Short
        Public mBline() As Short
    End Structure

    ''' <summary>
    ''' One line of the ring csv, split on commas (mStr(0 to nStr)).
    ''' </summary>
    Public Structure typeRLine
        Public nStr As Short
        Public mStr() As String
    End Structure

    Public Structure typeRCSV
        Public nLine As Short
        Public mLine() As typeRLine
    End Structure

    ''' <summary>
    ''' Ring counts of one floor (sKai) by ring size index, N side and S side.
    ''' </summary>
    Public Structure typeTKai
        Public sKai As String
        Public N() As Short
        Public S() As Short
    End Structure

    ''' <summary>
    ''' Win32 POINT.
    ''' </summary>
    Public Structure POINTAPI
        Public x As Integer
        Public y As Integer
    End Structure

    ''' <summary>
    ''' Win32 RECT.
    ''' </summary>
    Public Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

End Module
