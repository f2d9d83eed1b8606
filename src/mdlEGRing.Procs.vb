Partial Module mdlEGRing

#Region "丸め"
	' The name gives the precision: Round_<n>mm keeps n decimals of the value as it is (lengths
	' in mm, ratios), Round_<n>M keeps n decimals of mm for a value held in metres (n + 3 decimals).
	' Halves round away from zero.
	Public Function Round_1mm(ByVal dValue As Double) As Double
		Return Math.Round(dValue, 1, MidpointRounding.AwayFromZero)
	End Function

	Public Function Round_2mm(ByVal dValue As Double) As Double
		Return Math.Round(dValue, 2, MidpointRounding.AwayFromZero)
	End Function

	Public Function Round_3mm(ByVal dValue As Double) As Double
		Return Math.Round(dValue, 3, MidpointRounding.AwayFromZero)
	End Function

	Public Function Round_6mm(ByVal dValue As Double) As Double
		Return Math.Round(dValue, 6, MidpointRounding.AwayFromZero)
	End Function

	Public Function Round_1M(ByVal dValue As Double) As Double
		Return Math.Round(dValue, 4, MidpointRounding.AwayFromZero)
	End Function

	Public Function Round_2M(ByVal dValue As Double) As Double
		Return Math.Round(dValue, 5, MidpointRounding.AwayFromZero)
	End Function
#End Region

#Region "フィレット"
	''' <summary>
	''' Fillet (web-to-flange weld size) of a built-up H from its web thickness in mm: the web
	''' thickness rounded up to a whole mm, e.g. 9 gives 9 ("BH-400x200x9x12|9"), 5.5 gives 6.
	''' </summary>
	Public Function Get_Fillet_t(ByVal dtw As Double) As Double
		If dtw <= 0 Then Return 0
		Return Math.Ceiling(Math.Round(dtw, 3))
	End Function

	''' <summary>
	''' Fillet of a rolled H from its size text "DxBxtwxtf" (the part after "H-"): the r of the
	''' matching entry in JIS_H2.edb or OM_H2.edb, else Get_Fillet_t of the web thickness.
	''' </summary>
	Public Function Get_Fillet_Size(ByVal sSize As String) As Double
		Dim aSize() As String = Split_HSize(sSize)
		Dim sFile As String
		Dim sSeries As String
		Dim sItem As String
		Dim aItem() As String
		Dim nSeries As Integer
		Dim nItem As Integer
		Dim i, j As Integer

		If aSize Is Nothing Then Return 0
		For Each sFile In New String() {sJIS_H2_Name, sOM_H2_Name}
			If sFile = "" Then Continue For
			nSeries = GetPrivateProfileInt("LIST", "N", 0, sFile)
			For i = 1 To nSeries
				If sFile = sJIS_H2_Name Then
					sSeries = Read_IniValue("LIST", "JIS_H_" & Format(i, "00"), "", sFile)
				Else
					sSeries = Read_IniValue("LIST", "外法_H_" & Format(i, "00"), "", sFile)
				End If
				aItem = sSeries.Split("|"c)
				If aItem.Length < 2 Then Continue For
				nItem = CInt(Val(aItem(1)))
				For j = 1 To nItem
					sItem = Read_IniValue("DATA", aItem(0) & "_" & Format(j, "00"), "", sFile)
					Dim aFillet() As String = sItem.Split("|"c)
					If aFillet.Length >= 2 AndAlso Same_HSize(Split_HSize(aFillet(0)), aSize) Then
						If Val(aFillet(1)) > 0 Then Return Val(aFillet(1))
					End If
				Next j
			Next i
		Next
		Return Get_Fillet_t(Val(aSize(2)))
	End Function

	' "H-600x200x11x17" or "600x200x11x17" -> {"600","200","11","17"}; Nothing when not 4 parts.
	Private Function Split_HSize(ByVal sSize As String) As String()
		Dim s As String = Trim(sSize)
		If s.IndexOf("-"c) >= 0 Then s = s.Substring(s.LastIndexOf("-"c) + 1)
		Dim a() As String = s.ToLower.Replace("×", "x").Split("x"c)
		If a.Length < 4 Then Return Nothing
		Return a
	End Function

	Private Function Same_HSize(ByVal a() As String, ByVal b() As String) As Boolean
		If a Is Nothing OrElse b Is Nothing Then Return False
		For i As Integer = 0 To 3
			If Math.Abs(Val(a(i)) - Val(b(i))) > 0.001 Then Return False
		Next
		Return True
	End Function
#End Region

#Region "リング強さ"
	''' <summary>
	''' Index 1..32 of a ring size such as "300N" in sKatasiki (100N, 100S, 125N, ... 750S), which
	''' is also the index of mD.F_DefF / F235_DefF. 0 when the size is not in the list.
	''' </summary>
	Public Function Get_DNS(ByVal sDNS As String) As Short
		Dim s As String = Trim(sDNS)
		Dim sNS As String
		Dim dd As Double
		Dim sK As String

		If s = "" Then Return 0
		sNS = UCase(Right(s, 1))
		dd = Val(s)
		For i As Short = 1 To UBound(sKatasiki)
			sK = Trim(sKatasiki(i))
			If sK <> "" AndAlso UCase(Right(sK, 1)) = sNS AndAlso Math.Abs(Val(sK) - dd) < 0.5 Then
				Return i
			End If
		Next
		Return 0
	End Function

	''' <summary>
	''' Fills mD.F_DefF (EG_RING203) and mD.F235_DefF (EG_RING400203) with the strength F of each
	''' ring size of sKatasiki, the fourth field of [DATA] &lt;size&gt;_W. A size without that key gets 0.
	''' </summary>
	Public Sub Get_DefF()
		Dim n As Short = UBound(sKatasiki)
		ReDim mD.F_DefF(n)
		ReDim mD.F235_DefF(n)
		For i As Short = 1 To n
			If Trim(sKatasiki(i)) <> "" Then
				mD.F_DefF(i) = Read_RingF(sKatasiki(i), sEG_RING203_Name)
				mD.F235_DefF(i) = Read_RingF(sKatasiki(i), sEG_RING400203_Name)
			End If
		Next
	End Sub

	Private Function Read_RingF(ByVal sSize As String, ByVal sFile As String) As Double
		Dim aData() As String = Read_IniValue("DATA", Trim(sSize) & "_W", "default", sFile).Split("|"c)
		If aData.Length < 4 Then Return 0
		Return Val(aData(3))
	End Function

	''' <summary>
	''' 1 when the hole diameter d (m) is one of the ring sizes of DD100 (100 to 750 mm), else 0
	''' ("適応外").
	''' </summary>
	Public Function Check_D_OK(ByVal d As Double) As Short
		If DD100 Is Nothing Then Return 0
		For i As Integer = 0 To UBound(DD100)
			If Math.Abs(DD100(i) - d * 1000) < 0.001 Then Return 1
		Next
		Return 0
	End Function
#End Region

#Region "比較・複写"
	''' <summary>
	''' "★" when an entered stress differs from the computed one at the precision of the input
	''' (Round_6mm), else "".
	''' </summary>
	Public Function Check_Eq(ByVal dInp As Double, ByVal dCalc As Double) As String
		If Round_6mm(dInp) <> Round_6mm(dCalc) Then Return "★"
		Return ""
	End Function

	''' <summary>
	''' Copies every field of tSrc into tDst. typeR holds no arrays, so the assignment is a full
	''' copy.
	''' </summary>
	Public Sub Copy_mRing(ByRef tDst As typeR, ByVal tSrc As typeR)
		tDst = tSrc
	End Sub
#End Region

#Region "接合部"
	''' <summary>
	''' Text of joint code 0-19: left-right, 剛/ピン with the end [柱]/[梁], as Get_SetuType and
	''' frmInpHari's pictures read the codes (0 GC_GC ... 15 PC_PC, 16-19 cantilevers).
	''' </summary>
	Public Function Get_sSetugou(ByVal nSetugou As Short) As String
		Select Case nSetugou
			Case 0 : Return "剛[柱]-剛[柱]"
			Case 1 : Return "剛[柱]-剛[梁]"
			Case 2 : Return "剛[梁]-剛[柱]"
			Case 3 : Return "剛[梁]-剛[梁]"
			Case 4 : Return "剛[柱]-ピン[梁]"
			Case 5 : Return "剛[柱]-ピン[柱]"
			Case 6 : Return "剛[梁]-ピン[梁]"
			Case 7 : Return "剛[梁]-ピン[柱]"
			Case 8 : Return "ピン[梁]-剛[柱]"
			Case 9 : Return "ピン[柱]-剛[柱]"
			Case 10 : Return "ピン[梁]-剛[梁]"
			Case 11 : Return "ピン[柱]-剛[梁]"
			Case 12 : Return "ピン[梁]-ピン[梁]"
			Case 13 : Return "ピン[梁]-ピン[柱]"
			Case 14 : Return "ピン[柱]-ピン[梁]"
			Case 15 : Return "ピン[柱]-ピン[柱]"
			Case 16 : Return "片持ち[左・柱]"
			Case 17 : Return "片持ち[左・梁]"
			Case 18 : Return "片持ち[右・柱]"
			Case 19 : Return "片持ち[右・梁]"
		End Select
		Return ""
	End Function

	''' <summary>
	''' Beam type for a file without one: 2 (片持ち) for the cantilever codes 16-19, else 0 (大梁),
	''' whose joint list holds codes 0-15.
	''' </summary>
	Public Function Get_indexSyubetu(ByVal nSetugou As Short) As Short
		Select Case nSetugou
			Case 16 To 19 : Return 2
		End Select
		Return 0
	End Function

	''' <summary>
	''' Index of cmbSetugou (Set_cmbSetugou_Items) that gives nSetugou in Set_Syubetu.
	''' </summary>
	Public Function Get_indexSetugou(ByVal indexSyubetu As Short, ByVal nSetugou As Short) As Short
		Select Case indexSyubetu
			Case 0      '剛-剛, 剛-ピン, ピン-剛, ピン-ピン
				Select Case nSetugou
					Case 0 To 3 : Return 0
					Case 4 To 7 : Return 1
					Case 8 To 11 : Return 2
					Case 12 To 15 : Return 3
				End Select
			Case 1      'ピン-ピン, ピン-剛, 剛-ピン, 剛-剛
				Select Case nSetugou
					Case 12 To 15 : Return 0
					Case 8 To 11 : Return 1
					Case 4 To 7 : Return 2
					Case 0 To 3 : Return 3
				End Select
			Case 2      '片持ち（左支持）, 片持ち（右支持）
				Select Case nSetugou
					Case 16, 17 : Return 0
					Case 18, 19 : Return 1
				End Select
		End Select
		Return 0
	End Function

	''' <summary>
	''' Indexes of cmbLTan and cmbRTan (Set_cmbTan_Items) that give nSetugou in Set_Syubetu. The list
	''' of the free end of a cantilever gets 0.
	''' </summary>
	Public Sub Get_indexTan(ByVal nSetugou As Short, ByRef iLTan As Short, ByRef iRTan As Short)
		iLTan = 0
		iRTan = 0
		Select Case nSetugou
			Case 1, 5, 10, 13
				iLTan = 0 : iRTan = 1
			Case 2, 6, 9, 14
				iLTan = 1 : iRTan = 0
			Case 3, 7, 11, 15
				iLTan = 1 : iRTan = 1
			Case 16
				iLTan = 0
			Case 17
				iLTan = 1
			Case 18
				iRTan = 0
			Case 19
				iRTan = 1
		End Select
	End Sub

	''' <summary>
	''' Grouping key of a beam sign for the zone classification list: the sign without surrounding
	''' blanks, with full-width letters and digits as half-width, so "Ｇ１" and "G1" group together.
	''' </summary>
	Public Function Get_Sign(ByVal sSign As String) As String
		Dim sb As New System.Text.StringBuilder
		If sSign Is Nothing Then Return ""
		For Each c As Char In sSign.Trim(" "c, "　"c, ControlChars.Tab)
			If AscW(c) >= &HFF01 AndAlso AscW(c) <= &HFF5E Then
				sb.Append(ChrW(AscW(c) - &HFEE0))
			Else
				sb.Append(c)
			End If
		Next
		Return sb.ToString
	End Function
#End Region

#Region "パス・設定"
	''' <summary>
	''' sAppPath is the program folder ending in the directory separator; the data files lie beside
	''' the program (sDBPath); sDocPath is the user's documents folder.
	''' </summary>
	Public Sub get_DBPath()
		sAppPath = System.AppDomain.CurrentDomain.BaseDirectory
		If Not sAppPath.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString) Then
			sAppPath = sAppPath & System.IO.Path.DirectorySeparatorChar
		End If
		sDBPath = sAppPath
		sDocPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
		If sDocPath = "" Then sDocPath = sAppPath.TrimEnd(System.IO.Path.DirectorySeparatorChar)

		sEG_RING203_Name = sDBPath & sEG_RING203_edb
		sEG_RING400203_Name = sDBPath & sEG_RING400203_edb
		sJIS_H2_Name = sDBPath & sJIS_H2_edb
		sOM_H2_Name = sDBPath & sOM_H2_edb
		sNGListfileName = sDBPath & sNGListfile
		sInifileName = sAppPath & sInifile
	End Sub

	Private Function Read_IniValue(ByVal sSection As String, ByVal sKey As String, ByVal sDefault As String, ByVal sFile As String) As String
		Dim sb As New System.Text.StringBuilder(1024)
		GetPrivateProfileString(sSection, sKey, sDefault, sb, sb.Capacity, sFile)
		Return sb.ToString
	End Function

	''' <summary>
	''' Reads back what Save_ini (frmMain.ShowHari.vb) and frmAbout write to EG_Ring2.ini. Missing keys get
	''' the defaults of a first start ([TEKI]: those of dlgTekiyou's Set_Default).
	''' </summary>
	Public Sub Load_Ini()
		'Doc(フォルダー)
		mDoc.sDirectoryName = Read_IniValue("DOC", "DIRECTORY", "", sInifileName)
		If mDoc.sDirectoryName = "" Then mDoc.sDirectoryName = sDocPath
		mDoc.sRingCSV_DirectoryName = Read_IniValue("DOC", "RINGCSV_DIRECTORY", "", sInifileName)
		If mDoc.sRingCSV_DirectoryName = "" Then mDoc.sRingCSV_DirectoryName = sDocPath

		'Teki: dlgTekiyou の既定値の上に読み込む
		With mTeki
			.nchkFA = 1
			.nchkFB = 1
			.nchkFC = 1
			.nchkFD = 1
			.dD_1500 = 1500
			.nindexd100 = 0     '100
			.nindexd750 = 0     '750
			.n2D = 2
			.nD3 = 3
			.nSoseiN = 2
			.dP_075 = 0.75
			.nchkP075 = 0
			.dPP_30 = 30
			.dSoseiL_01 = 0.1
			.dSoseiD_2 = 2
			.nchkSoseiL = 1
			.nchkSoseiD = 1
			.nchkG_7D18_D2 = 1
			.nchkB_7D18_D2 = 1
			.dWarimasiMp = 1
			.nchkNoMp = 0
			.nchkNoWeb = 0
		End With
		Load_Tekiyou(sInifileName)

		'Kankyou
		With mKankyou
			.nchkKAP = GetPrivateProfileDbl("KANKYOU", "chkKAP", 0, sInifileName)
			.nchkSType = GetPrivateProfileDbl("KANKYOU", "chkSTYPE", 1, sInifileName)
			.nchkPinHari = GetPrivateProfileDbl("KANKYOU", "chkPINHARI", 0, sInifileName)
			.nZonePitch = GetPrivateProfileDbl("KANKYOU", "ZONEPITCH", 10, sInifileName)
			' Check_Zone steps by the pitch, so it must be positive.
			If .nZonePitch <= 0 Then .nZonePitch = 10
			.nchkProviso = GetPrivateProfileDbl("KANKYOU", "chkVERSION", 1, sInifileName)

			'裏オプション: ON stays on at the next start only with 次回起動時もON (fCONF = 1)
			.fOptionCON = GetPrivateProfileDbl("OPTION", "fCONF", 0, sInifileName)
			If .fOptionCON = 1 Then
				.nOptionON = GetPrivateProfileDbl("OPTION", "nON", 0, sInifileName)
			Else
				.nOptionON = 0
			End If
		End With

		'Print
		With mPrintList
			.n_chkHyousi = GetPrivateProfileDbl("PRINT", "chkHYOUSI", 1, sInifileName)
			.n_chkHousin = GetPrivateProfileDbl("PRINT", "chkHOUSIN", 1, sInifileName)
			.n_chkSuuryou = GetPrivateProfileDbl("PRINT", "chkSUURYOU", 1, sInifileName)
			.n_chkKentou = GetPrivateProfileDbl("PRINT", "chkKENTOU", 1, sInifileName)
			.n_chkNGList = GetPrivateProfileDbl("PRINT", "chkNGLIST", 1, sInifileName)
			.n_chkTeian = GetPrivateProfileDbl("PRINT", "chkTEIAN", 1, sInifileName)
			.n_chkKeisan = GetPrivateProfileDbl("PRINT", "chkKEISAN", 1, sInifileName)
			.n_chkDate = GetPrivateProfileDbl("PRINT", "chkDATE", 1, sInifileName)
			.n_chkPageNo = GetPrivateProfileDbl("PRINT", "chkPAGENO", 1, sInifileName)
			.n_chkVersion = GetPrivateProfileDbl("PRINT", "chkPROVISO", 1, sInifileName)
			.n_chkPrintOK = GetPrivateProfileDbl("PRINT", "chkPRINTOK", 0, sInifileName)
			.n_chk100mm = GetPrivateProfileDbl("PRINT", "chk100MM", 0, sInifileName)
		End With
	End Sub

	''' <summary>
	''' Reads the [TEKI] keys of sFile into mTeki as dlgTekiyou's OK sets them; a missing key keeps
	''' the current value.
	''' </summary>
	Public Sub Load_Tekiyou(ByVal sFile As String)
		With mTeki
			.nchkFA = GetPrivateProfileDbl("TEKI", "chkFA", .nchkFA, sFile)
			.nchkFB = GetPrivateProfileDbl("TEKI", "chkFB", .nchkFB, sFile)
			.nchkFC = GetPrivateProfileDbl("TEKI", "chkFC", .nchkFC, sFile)
			.nchkFD = GetPrivateProfileDbl("TEKI", "chkFD", .nchkFD, sFile)
			.nindexd100 = GetPrivateProfileDbl("TEKI", "idxMind", .nindexd100, sFile)
			.nindexd750 = GetPrivateProfileDbl("TEKI", "idxMaxd", .nindexd750, sFile)
			.dD_1500 = GetPrivateProfileDbl("TEKI", "MAXD", .dD_1500, sFile)
			.n2D = GetPrivateProfileDbl("TEKI", "d_2D", .n2D, sFile)
			.nD3 = GetPrivateProfileDbl("TEKI", "d_D3", .nD3, sFile)
			.nSoseiN = GetPrivateProfileDbl("TEKI", "SOSEIN", .nSoseiN, sFile)
			.dP_075 = Round_3mm(GetPrivateProfileDbl("TEKI", "P", .dP_075, sFile))
			.dPP_30 = Round_2mm(GetPrivateProfileDbl("TEKI", "PP", .dPP_30, sFile))
			.dSoseiL_01 = Round_3mm(GetPrivateProfileDbl("TEKI", "SOSEIL", .dSoseiL_01, sFile))
			.dSoseiD_2 = Round_3mm(GetPrivateProfileDbl("TEKI", "SOSEID", .dSoseiD_2, sFile))
			.nchkSoseiL = GetPrivateProfileDbl("TEKI", "chkSOSEIL", .nchkSoseiL, sFile)
			.nchkSoseiD = GetPrivateProfileDbl("TEKI", "chkSOSEID", .nchkSoseiD, sFile)
			.nchkG_7D18_D2 = GetPrivateProfileDbl("TEKI", "chkG_7D18_D2", .nchkG_7D18_D2, sFile)
			.nchkB_7D18_D2 = GetPrivateProfileDbl("TEKI", "chkB_7D18_D2", .nchkB_7D18_D2, sFile)
			.dWarimasiMp = Round_2mm(GetPrivateProfileDbl("TEKI", "WARIMASIMP", .dWarimasiMp, sFile))
			.nchkNoMp = GetPrivateProfileDbl("TEKI", "chkNOMP", .nchkNoMp, sFile)
			.nchkNoWeb = GetPrivateProfileDbl("TEKI", "chkNOWEB", .nchkNoWeb, sFile)
			.nchkP075 = GetPrivateProfileDbl("TEKI", "chkP075", .nchkP075, sFile)

			' As dlgTekiyou's OK: the sizes come from the DD100/DD750 tables by index.
			.dd_100 = DD100(.nindexd100)
			.dd_750 = DD750(.nindexd750)
		End With
	End Sub
#End Region

#Region "ログイン"
	''' <summary>
	''' -1 when the SerialNumber and ReleaseKey that dlgLogin stored in the registry pass the
	''' licence library; else 0 (unexpected, also when the library cannot be called), 1/2 (user
	''' name missing/invalid) or 3/4 (key missing/invalid). Sets mMuhokyou.sSerialNumber and
	''' mMuhokyou.fLogin (-1 only when logged in). Shows nothing.
	''' </summary>
	Public Function Check_Login() As Integer
		Dim sSerial As String = ""
		Dim sKey As String = ""
		Dim nRet As Integer

		mMuhokyou.fLogin = 0
		Dim root As Microsoft.Win32.RegistryKey =
			Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.CurrentUser, Microsoft.Win32.RegistryView.Registry64)
		Dim userKey As Microsoft.Win32.RegistryKey = root.OpenSubKey("Software\" & sLoginSection)
		If userKey IsNot Nothing Then
			sSerial = CStr(userKey.GetValue("SerialNumber", ""))
			sKey = CStr(userKey.GetValue("ReleaseKey", ""))
			userKey.Close()
		End If
		root.Close()

		mMuhokyou.sSerialNumber = sSerial
		If sSerial = "" Then Return 1
		If Len(sSerial) < 6 Then Return 2
		If sKey = "" Then Return 3
		If Len(sKey) <> 16 Then Return 4

		' The library gets copies: its arguments are ByRef.
		Dim tSerial As String = sSerial
		Dim tKey As String = sKey
		Dim tHeader As String = sLoginSection
		Try
			If System.Environment.Is64BitProcess Then
				nRet = pivoCryptCheckValue64(tSerial, tKey, tHeader)
			Else
				nRet = pivoCryptCheckValue(tSerial, tKey, tHeader)
			End If
		Catch ex As Exception
			' DllNotFoundException, EntryPointNotFoundException, BadImageFormatException, and on Mono
			' MarshalDirectiveException (it cannot marshal the ByRef String arguments): refused.
			Return 0
		End Try

		Select Case nRet
			Case -1
				mMuhokyou.fLogin = -1
				Return -1
			Case 0 To 4
				Return nRet
		End Select
		Return 0
	End Function
#End Region

#Region "NG一覧"
	''' <summary>
	''' Loads NG_LIST.lst ([LIST] N, NG_nn = sign|kind|remedy) into mNGList(1..nNGList) and sets
	''' nFlag = 1 on each kind that some ring of the project fails (its J01..J16 field holds
	''' neither "OK" nor "-"; sMuho_NG codes mark their own sign and NA_NG).
	''' </summary>
	Public Sub Set_NGList()
		Dim n As Integer = GetPrivateProfileInt("LIST", "N", 0, sNGListfileName)
		Dim aItem() As String

		nNGList = 0
		ReDim mNGList(0)
		For i As Integer = 1 To n
			aItem = Read_IniValue("LIST", "NG_" & Format(i, "00"), "", sNGListfileName).Split("|"c)
			If aItem(0) = "" Then Continue For
			nNGList += 1S
			ReDim Preserve mNGList(nNGList)
			With mNGList(nNGList)
				.sNG_Sign = aItem(0)
				.sNG_Type = If(aItem.Length > 1, aItem(1), "")
				.sNG = If(aItem.Length > 2, String.Join("|", aItem, 2, aItem.Length - 2), "")
				.nFlag = 0
			End With
		Next

		For i As Integer = 1 To nHari
			For j As Integer = 1 To mHari(i).nRing
				With mHari(i).mRing(j)
					Set_NGFlag("DD_NG", .J01_DD_NG)
					Set_NGFlag("HFT_NG", .J02_HFT_NG)
					Set_NGFlag("RA_NG", .J03_RA_NG)
					Set_NGFlag("H_NG", .J04_H_NG)
					Set_NGFlag("RT_NG", .J05_RT_NG)
					Set_NGFlag("E_NG", .J06_E_NG)
					Set_NGFlag("LH_NG", .J07_LH_NG)
					Set_NGFlag("LHK_NG", .J08_LHK_NG)
					Set_NGFlag("P_NG", .J09_P_NG)
					Set_NGFlag("PP_NG", .J10_PP_NG)
					Set_NGFlag("JJ_NG", .J11_JJ_NG)
					Set_NGFlag("N_NG", .J12_N_NG)
					Set_NGFlag("L_NG", .J13_L_NG)
					Set_NGFlag("S_NG", .J14_S_NG)
					Set_NGFlag("U_NG", .J15_U_NG)
					Set_NGFlag("NA_NG", .J16_NA_NG)
					If .sMuho_NG <> "" Then
						For Each sCode As String In CStr(.sMuho_NG).Split(","c)
							Set_NGFlag(Trim(sCode), sCode)
						Next
						Set_NGFlag("NA_NG", .sMuho_NG)
					End If
				End With
			Next j
		Next i
	End Sub

	Private Sub Set_NGFlag(ByVal sSign As String, ByVal sResult As String)
		Dim s As String = Trim(sResult)
		If s = "" OrElse s = "OK" OrElse s = "-" Then Exit Sub
		For k As Integer = 1 To nNGList
			If mNGList(k).sNG_Sign = sSign Then mNGList(k).nFlag = 1
		Next
	End Sub
#End Region

	' Mono draws the text of a right-aligned NumericUpDown under its spin buttons: on Unix the
	' NumericUpDowns of the form show their values left-aligned. Windows keeps the designer's.
	Public Sub Set_NudAlign(ByVal c As Control)
		If Environment.OSVersion.Platform <> PlatformID.Unix Then Exit Sub
		For Each x As Control In c.Controls
			If TypeOf x Is NumericUpDown Then CType(x, NumericUpDown).TextAlign = HorizontalAlignment.Left
			Set_NudAlign(x)
		Next
	End Sub

End Module
