' Holds the program's module-wide state: file names, paths, input and result structures, print and
' NG-list settings. It also declares Windows API imports for INI-file access and window coordinate
' mapping, plus the pivocrypt entry points. Other routines share these Public fields instead of
' passing them, so assigning outH, iH or mHari changes what the next reader sees. Show_Check runs
' Check_IdouJudge, loads outH from the structure under check or from each mHari entry, and fills
' the check dialog through Show_Check_outH. Get_SetuType turns a column code into a left and right
' setting type, and Shape_H blanks side data according to its flags.
Imports System.Text
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.IO.StringReader
Imports System.IO.StreamReader
Imports System.Runtime.InteropServices


Partial Module mdlEGRing

	''' <summary>
	''' These are bare file names with no folder part, and nothing in this module joins them to
	''' sAppPath, sDocPath or sDBPath.
	''' </summary>
	Public sEG_RING203_edb As String = "EG_RING203.edb"
	Public sEG_RING400203_edb As String = "EG_RING400203.edb"
	Public sJIS_H2_edb As String = "JIS_H2.edb"
	Public sOM_H2_edb As String = "OM_H2.edb"
	Public sInifile As String = "EG_Ring2.ini"
	Public sNGListfile As String = "NG_LIST.lst"
	Public sLoginSection As String = "j-fab\EGRing2"

	Public sAppPath As String
	Public sDocPath As String
	Public sDBPath As String

	''' <summary>
	''' VB array bounds give the upper index, so sKatasiki holds 33 entries (0 to 32), and each
	''' array declared with 2 below holds three.
	''' </summary>
	Public sKatasiki(32) As String      '型式names
	Public gOutSize(1) As Double        '20040521
	Public gN1(2) As Short          '210419
	Public gN2(2) As Short          '210419
	Public gFs(2) As Double         '210419
	Public gN1_235(2) As Short        '20200209
	Public gN2_235(2) As Short        '20200209
	Public gFs_235(2) As Double       '20200209

	Public sEG_RING203_Name As String       '20041004
	Public sEG_RING400203_Name As String       '20041004
	Public sJIS_H2_Name As String       '20041004
	Public sOM_H2_Name As String        '20041004
	Public sInifileName As String       '20041004
	Public sNGListfileName As String      '20141105

	Public fMainLoad As Short

	Public mD As typeDEFF
	Public mDoc As typeDOC
	Public mMuhokyou As typeMU
	Public mTotal As typeTotal
	Public mKAP As typeKAP
	Public mINP As typeINP              '20050601

	''' <summary>
	''' Show_Check reads mHari as a 1-based list, entries 1 to nHari, and does not touch index 0.
	''' </summary>
	Public mHari() As typeH
	Public nHari As Short
	Public iH As typeH          '検討用構造情報（入力時は空）
	Public orgRing() As typeR
	Public orgnRing As Short
	Public orgZone() As typeZ
	Public outH As typeH        '検討結果出力用構造情報
	Public iR As typeR

	Public mTeki As typeTeki
	Public mKankyou As typeKankyou
	Public DD100() As Double    '20040510
	Public DD750() As Double    '20040510

	Public mPrintList As typePrintList

	Public mH As typeH
	Public mR As typeR

	Public nowHari As Short
	Public nowRing As Short

	Public fPrintDocumentK As Short
	Public nPrintKentouK As Short           '100109     
	Public nPrintMQ As Short            '20041007     
	Public mPrin As typePrin

	Public sInpHariMode As String       '20041007

	Public mNGList() As typeNG            '20141105
	Public nNGList As Short           '20141105
	Public mAuto As typeAuto          '20141105
	Public mRyo As typeRYOIKI

	Public mInfoHari As typeINFOHARI          '170620
	Public mPDoc As typePDOC  'Ring.xml書込み用
	Public gR_dTd As Double        '容量計算書の表示用
	Public gR_dPr As Double        '容量計算書の表示用

	''' <summary>
	''' GetPrivateProfileString writes at most nSize characters, terminator included, into
	''' lpReturnedString and returns the number copied; lpDefault is used when the key is absent, as
	''' nDefault is for GetPrivateProfileInt.
	''' </summary>
	<DllImport("KERNEL32.DLL", EntryPoint:="GetPrivateProfileString", CharSet:=CharSet.Auto)>
	Public Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Int32, ByVal lpFileName As String) As Int32
	End Function
	<DllImport("KERNEL32.DLL", EntryPoint:="WritePrivateProfileString")>
	Public Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Int32
	End Function
	<DllImport("KERNEL32.DLL", EntryPoint:="GetPrivateProfileInt", CharSet:=CharSet.Auto)>
	Public Function GetPrivateProfileInt(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal nDefault As Int32, ByVal lpFileName As String) As Int32
	End Function

	''' <summary>
	''' These take the window handle as a 32-bit Integer and update the POINTAPI or RECT passed
	''' ByRef in place.
	''' </summary>
	Public Declare Function ScreenToClient Lib "user32" (ByVal hwnd As Integer, ByRef lpPoint As POINTAPI) As Integer
	Public Declare Function ClientToScreen Lib "user32" (ByVal hwnd As Integer, ByRef lpPoint As POINTAPI) As Integer
	Public Declare Function GetClientRect Lib "user32" (ByVal hwnd As Integer, ByRef lpRect As RECT) As Integer
	Public Declare Function MapWindowPoints Lib "user32" (ByVal hwnd As Integer, ByVal hwndTo As Integer, ByRef lpPoint As POINTAPI, ByVal cPoints As Integer) As Integer

	'*→'ログイン画面対応（080201）
	Public Declare Function pivoCryptMakeKey Lib "pivocrypt.dll" Alias "pivoCryptMakeKey" (ByRef Serial As String, ByRef Key As String) As Integer
	''' <summary>
	''' The declarations ending in 64 bind the same entry names from pivocrypt64.dll instead; every
	''' parameter is a string passed ByRef.
	''' </summary>
	Public Declare Function pivoCryptCheck Lib "pivocrypt.dll" Alias "pivoCryptCheck" (ByRef Section As String, ByRef Header As String) As Integer '旧暗号化
	Public Declare Function pivoCryptCheck_CU Lib "pivocrypt.dll" Alias "pivoCryptCheck_CU" (ByRef Section As String, ByRef Header As String) As Integer '旧暗号化_CU
	Public Declare Function pivoCryptCheckValue Lib "pivocrypt.dll" Alias "pivoCryptCheckValue" (ByRef Serial As String, ByRef ReleaseKey As String, ByRef Header As String) As Integer
	Public Declare Function pivoCryptMakeKey64 Lib "pivocrypt64.dll" Alias "pivoCryptMakeKey" (ByRef Serial As String, ByRef Key As String) As Integer
	Public Declare Function pivoCryptCheck64 Lib "pivocrypt64.dll" Alias "pivoCryptCheck" (ByRef Section As String, ByRef Header As String) As Integer '旧暗号化
	Public Declare Function pivoCryptCheck_CU64 Lib "pivocrypt64.dll" Alias "pivoCryptCheck_CU" (ByRef Section As String, ByRef Header As String) As Integer '旧暗号化_CU
	Public Declare Function pivoCryptCheckValue64 Lib "pivocrypt64.dll" Alias "pivoCryptCheckValue" (ByRef Serial As String, ByRef ReleaseKey As String, ByRef Header As String) As Integer
	'←'ログイン画面対応（080201）
	''IP 210419
	Public Const PASSWORD As String = "YOUR_PASSWORD"
	Public Const USERNAME As String = "eg"
	'End'

	'表示用検討結果
	Public frm_KentouView As frmKentouView
	Public frm_MQView As frmPrintMQView

	Public mBL As typeBLine
	Public mRCSV As typeRCSV

	''' <summary>
	''' Mode 0 lists one structure, iH, and mode 1 lists every entry of mHari; both modes clear the
	''' grid first and end in a modal dialog.
	''' </summary>
	Public Sub Show_Check(ByVal tMode As Short)
		' tMode=0:入力時検討終了後の表示（全体検討結果）
		'     =1:一覧検討結果
		Dim i, j As Short
		Dim nn As Short
		' 210419 メタルタッチ計算後，検討即時OKになるよう，位置をShow_Check()に移動
		Check_IdouJudge()	'一律移動量OK,Kコードチェック（True/False)  20100421
		Select Case tMode
			Case 0           '検討結果（和）
				' Clearing the rows and resetting mBL to zero lines with a one-element array gives
				' Show_Check_outH an empty grid and line buffer to fill.
				With frmCheck.dgvCheckEx
					.Rows.Clear()
					mBL.nBLine = 0
					ReDim mBL.mBline(0)
				End With
				outH = iH          'going to check infromation
				Show_Check_outH(1)
				frmCheck.Text = "検討結果（" & outH.inH.sSign & "）"     '20100429 OSC
				frmCheck.ShowDialog()
			Case 1            '一覧検討結果
				With frmCheck.dgvCheckEx
					.Rows.Clear()
					' In list mode the grid keeps one empty row, unlike mode 0, where it is left
					' with no rows.
					.RowCount = 1
					mBL.nBLine = 0                '行間 20100907
					ReDim mBL.mBline(0)
				End With
				For i = 1 To nHari
					outH = mHari(i)      'going to check information
					' i Mod 2 passes 1, 0, 1, … for successive entries, while mode 0 always passes
					' 1. With nHari = 0 the loop is skipped and an empty list is still shown.
					Show_Check_outH(i Mod 2)
				Next i

				'210611
				frmCheck.Text = "検討結果一覧"

				frmCheck.ShowDialog()

		End Select
	End Sub

	Public Sub Show_CalcSheet()
		frmCalcSheet.ShowDialog()
	End Sub

	''' <summary>
	''' For example, n = 13 gives fLSetuType = 2 and fRSetuType = 3. An n outside 0 to 19 matches no
	''' case and leaves both ByRef outputs as the caller passed them.
	''' </summary>
	Public Sub Get_SetuType(ByVal n As Short, ByRef fLSetuType As Short, ByRef fRSetuType As Short)
		' KOMAbuf.mAddColにて設定されている値nをもとに設定形態に変換するー（AddCol=0,1,2,・・・7)
		Dim i, j As Short
		Dim nn As Short

		Select Case n
			Case 0  '節点
				fLSetuType = 0 : fRSetuType = 0
			Case 1  '取付(F)
				fLSetuType = 0 : fRSetuType = 1
			Case 2 '　新設一般鋼材（F)新設 H-350x350, H-400x200, H-400X400
				fLSetuType = 1 : fRSetuType = 0
			Case 3 '　新設一般鋼材（F)新設 上記の裏２
				fLSetuType = 1 : fRSetuType = 1
			Case 4   '　取付一般鋼材（F)H-350x350, H-400x200, H-400X400
				fLSetuType = 0 : fRSetuType = 2
			Case 5  '　取付一般鋼材（F）
				fLSetuType = 0 : fRSetuType = 3
			Case 6 '　新設一般鋼材（F)新設 H-350x350, H-400x200, H-400X400
				fLSetuType = 1 : fRSetuType = 2
			Case 7  '　新設一般鋼材（F)新設 上記の裏２
				fLSetuType = 1 : fRSetuType = 3
			Case 8   '　新設樋門(F)  H-350x350, H-400x200, H-400X400
				fLSetuType = 2 : fRSetuType = 0
			Case 9  '　新設樋門(F)上記の裏２
				fLSetuType = 3 : fRSetuType = 0
			Case 10   '_新設一樋門(F)
				fLSetuType = 2 : fRSetuType = 1
			Case 11    '　新設樋門（F） 上記の裏
				fLSetuType = 3 : fRSetuType = 1
			Case 12 '新設樋門　新設 H-350x350, H-400x200, H-400X400
				fLSetuType = 2 : fRSetuType = 2
			Case 13   '　新設樋門　新設 H-350x350, H-400x200, H-400X400
				fLSetuType = 2 : fRSetuType = 3
			Case 14  '　新設樋門　新設 上記2本の裏
				fLSetuType = 3 : fRSetuType = 2
			Case 15 '　新設樋門　新設 上記2本の裏
				fLSetuType = 3 : fRSetuType = 3
			Case 16   '　新設一般鋼材（F)H-350x350, H-400x200, H-400X400（F対応）0509抜け
				fLSetuType = 0 : fRSetuType = 4
			Case 17  '　取付一般鋼材（F）（F対応）0509抜け
				fLSetuType = 1 : fRSetuType = 4
			Case 18 '　新設樋門(F)矢板用ブロック		追加　2010/06/02
				fLSetuType = 4 : fRSetuType = 0
			Case 19 '　 取付樋門(F)矢板用ブロック		追加　2010/06/02
				fLSetuType = 4 : fRSetuType = 1
		End Select


		Return
	End Sub

	''' <summary>
	''' When nchkLTan is 1, the left size text and LFw are cleared, and nchkRTan does the same for
	''' the right side. Any other flag value leaves that side as it is.
	''' </summary>
	Public Sub Shape_H(ByVal tH As typeH)
		'inH.nchkLTan,inH.nchkRTanにより，不要な部分削除
		If tH.inH.nchkLTan = 1 Then tH.inH.sLHariSize = "" : tH.inH.LFw = 0
		If tH.inH.nchkRTan = 1 Then tH.inH.sRHariSize = "" : tH.inH.RFw = 0
	End Sub

End Module
