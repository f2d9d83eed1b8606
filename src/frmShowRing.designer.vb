<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowRing
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents picM_Q As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lblDecision08 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblDecision15 As System.Windows.Forms.Label
    Friend WithEvents lblDecision11 As System.Windows.Forms.Label
    Friend WithEvents lblDecision10 As System.Windows.Forms.Label
    Friend WithEvents lblDecision09 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblDecision07 As System.Windows.Forms.Label
    Friend WithEvents lblDecision06 As System.Windows.Forms.Label
    Friend WithEvents lblDecision05 As System.Windows.Forms.Label
    Friend WithEvents lblDecision03 As System.Windows.Forms.Label
    Friend WithEvents lblDecision02 As System.Windows.Forms.Label
    Friend WithEvents lblDecision01 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHariFW As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblHariSize As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblHariSign As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbl_dQhp2 As System.Windows.Forms.Label
    Friend WithEvents lbl_dMhp2 As System.Windows.Forms.Label
    Friend WithEvents lbl_dQhy2 As System.Windows.Forms.Label
    Friend WithEvents lbl_dMhy2 As System.Windows.Forms.Label
    Friend WithEvents lblP_HH2b As System.Windows.Forms.Label
    Friend WithEvents lblP_HH1b As System.Windows.Forms.Label
    Friend WithEvents lblY_HH2b As System.Windows.Forms.Label
    Friend WithEvents lblY_HH1b As System.Windows.Forms.Label
    Friend WithEvents lblStress As System.Windows.Forms.Label
    Friend WithEvents lblDecision14 As System.Windows.Forms.Label
    Friend WithEvents lblDecision13 As System.Windows.Forms.Label
    Friend WithEvents lblDecision12 As System.Windows.Forms.Label
    Friend WithEvents lbl_Qhp As System.Windows.Forms.Label
    Friend WithEvents lbl_Mhfp As System.Windows.Forms.Label
    Friend WithEvents lbl_Mhp As System.Windows.Forms.Label
    Friend WithEvents lbl_dQhp1 As System.Windows.Forms.Label
    Friend WithEvents lbl_dMhp1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Qhy As System.Windows.Forms.Label
    Friend WithEvents lbl_Mhfy As System.Windows.Forms.Label
    Friend WithEvents lbl_Mhy As System.Windows.Forms.Label
    Friend WithEvents lbl_dQhy1 As System.Windows.Forms.Label
    Friend WithEvents lbl_dMhy1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Qhl As System.Windows.Forms.Label
    Friend WithEvents lbl_Mhfl As System.Windows.Forms.Label
    Friend WithEvents lbl_Mhl As System.Windows.Forms.Label
    Friend WithEvents lbl_dQhl As System.Windows.Forms.Label
    Friend WithEvents lbl_dMhl As System.Windows.Forms.Label
    Friend WithEvents lblP As System.Windows.Forms.Label
    Friend WithEvents lblY As System.Windows.Forms.Label
    Friend WithEvents lblL As System.Windows.Forms.Label
    Friend WithEvents lblP_HR2 As System.Windows.Forms.Label
    Friend WithEvents lblP_HR3 As System.Windows.Forms.Label
    Friend WithEvents lblP_HR1 As System.Windows.Forms.Label
    Friend WithEvents lblP_HH2a As System.Windows.Forms.Label
    Friend WithEvents lblP_HH1a As System.Windows.Forms.Label
    Friend WithEvents lblY_HR2 As System.Windows.Forms.Label
    Friend WithEvents lblY_HR3 As System.Windows.Forms.Label
    Friend WithEvents lblY_HR1 As System.Windows.Forms.Label
    Friend WithEvents lblY_HH2a As System.Windows.Forms.Label
    Friend WithEvents lblY_HH1a As System.Windows.Forms.Label
    Friend WithEvents lblL_HR2 As System.Windows.Forms.Label
    Friend WithEvents lblL_HR3 As System.Windows.Forms.Label
    Friend WithEvents lblL_HR1 As System.Windows.Forms.Label
    Friend WithEvents lblL_HH2 As System.Windows.Forms.Label
    Friend WithEvents lblL_HH1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRingd As System.Windows.Forms.Label
    Friend WithEvents lblRingE As System.Windows.Forms.Label
    Friend WithEvents lblRingLh As System.Windows.Forms.Label
    Friend WithEvents lblKatasiki As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblLh As System.Windows.Forms.Label
    Friend WithEvents lblRSize As System.Windows.Forms.Label
    Friend WithEvents lblHariLo As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblDecision04 As System.Windows.Forms.Label
    Friend WithEvents lblSouHantei As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnCapture As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents lbl_LMKT As System.Windows.Forms.Label
    Friend WithEvents lbl_LQKT As System.Windows.Forms.Label
    Friend WithEvents lbl_SMKT As System.Windows.Forms.Label
    Friend WithEvents lbl_SQKT As System.Windows.Forms.Label
    Friend WithEvents lbl_EMKT As System.Windows.Forms.Label
    Friend WithEvents lbl_EQKT As System.Windows.Forms.Label
    Friend WithEvents lblHariSyubetu As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents btnRingPrint As System.Windows.Forms.Button
    Friend WithEvents lblRingFW As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents clstRingNo As System.Windows.Forms.CheckedListBox
    Friend WithEvents BbtnClstRev As System.Windows.Forms.Button
    Friend WithEvents BbtnClstAllOff As System.Windows.Forms.Button
    Friend WithEvents BbtnClstAllOn As System.Windows.Forms.Button
    Friend WithEvents btnClstNGOn As System.Windows.Forms.Button
    Friend WithEvents lblRingNo As System.Windows.Forms.Label
    Friend WithEvents btnInpStress As System.Windows.Forms.Button
End Class
