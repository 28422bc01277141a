<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmConvChnl
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmbSquelch As System.Windows.Forms.ComboBox
	Public WithEvents cmbRxFrqTable As System.Windows.Forms.ComboBox
	Public WithEvents cmbRxScc As System.Windows.Forms.ComboBox
    Public WithEvents chkQCDecodePol As CheckBox
    Public WithEvents Label2 As Label
    Public WithEvents Label3 As Label
    Public WithEvents Label5 As Label
    Public WithEvents Label8 As Label
    Public WithEvents cmdDone As Button
    Public WithEvents lblRxFrqTable As Label
    Public WithEvents lblCustID As Label
    Public WithEvents lblModel As Label
    Public WithEvents rtbRxFreq As RichTextBox
    Public WithEvents TableLayoutPanel1 As TableLayoutPanel
    Public WithEvents cmbTableSelection As ComboBox
    Public WithEvents Label1 As Label
    Public WithEvents pnlAnalogDecode As Panel
    Public WithEvents pnlPrimary As Panel
    Public WithEvents flpPrimary As FlowLayoutPanel
    Public WithEvents pnlDTMF_SELCALL As Panel
    Public WithEvents lblAllCall As Label
    Public WithEvents lblGrpCall As Label
    Public WithEvents lblUnitCall As Label
    Public WithEvents rtbPriUnit As RichTextBox
    Public WithEvents rtbAllCall As RichTextBox
    Public WithEvents rtbGrpCall As RichTextBox
    Public WithEvents pnl2Tone As Panel
    Public WithEvents rtbDecodeAllCallDur As RichTextBox
    Public WithEvents rtbDecodeAllCallTone As RichTextBox
    Public WithEvents cmbTwoToneTable As ComboBox
    Public WithEvents _Label8_10 As Label
    Public WithEvents Label7 As Label
    Public WithEvents _Label8_2 As Label
    Public WithEvents _Label3_2 As Label
    Public WithEvents _Label8_5 As Label
    Public WithEvents pnlSigOptions As Panel
    Public WithEvents rbSelcall As RadioButton
    Public WithEvents rbDTMF As RadioButton
    Public WithEvents rb2Tone As RadioButton
    Public WithEvents lblAnalogDecode As Label
    Public WithEvents chkWideband As CheckBox
    Public WithEvents rbNone As RadioButton
    Public WithEvents pnlSecondaryTones As Panel
    Public WithEvents rtbDecode2ndDur As RichTextBox
    Public WithEvents rtbDecode1stDur As RichTextBox
    Public WithEvents _Label3_6 As Label
    Public WithEvents _Label3_7 As Label
    Public WithEvents _Label8_6 As Label
    Public WithEvents _Label8_7 As Label
    Public WithEvents _Label8_8 As Label
    Public WithEvents _Label8_9 As Label
    Public WithEvents rtbDecode1stTone As RichTextBox
    Public WithEvents rtbDecode2ndTone As RichTextBox
    Public WithEvents chkAllCall As CheckBox
    Public WithEvents chkGroupCall As CheckBox
    Public WithEvents ChkDecod_w_SubtoneTurnOff As CheckBox
    Public WithEvents pnlDTMF_All As Panel
    Public WithEvents pnlDTMF_Group As Panel
    Public WithEvents lblUOMResetTime As Label
    Public WithEvents rtbResetTime As RichTextBox
    Public WithEvents lblResetTime As Label
    Public WithEvents chkDecodeNoDeEmphisis As CheckBox
#End Region
    Private SP As Short = 0
    Private loading As Boolean
    Private MyLength As Integer
    Private freqset As Byte
    Private tempDigitalMode As Boolean
    Private Temp_RadioData As Types.t_Radio
    Private j As Short
End Class
