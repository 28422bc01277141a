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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.lblModel = New System.Windows.Forms.Label()
		Me.lblCustID = New System.Windows.Forms.Label()
		Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.rtbRxFreq = New System.Windows.Forms.RichTextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.chkWideband = New System.Windows.Forms.CheckBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.cmbTableSelection = New System.Windows.Forms.ComboBox()
		Me.lblRxFrqTable = New System.Windows.Forms.Label()
		Me.cmbRxFrqTable = New System.Windows.Forms.ComboBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.cmbRxScc = New System.Windows.Forms.ComboBox()
		Me.chkQCDecodePol = New System.Windows.Forms.CheckBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.cmbSquelch = New System.Windows.Forms.ComboBox()
		Me.pnlAnalogDecode = New System.Windows.Forms.Panel()
		Me.lblAnalogDecode = New System.Windows.Forms.Label()
		Me.pnlSigOptions = New System.Windows.Forms.Panel()
		Me.rbNone = New System.Windows.Forms.RadioButton()
		Me.rb2Tone = New System.Windows.Forms.RadioButton()
		Me.rbDTMF = New System.Windows.Forms.RadioButton()
		Me.rbSelcall = New System.Windows.Forms.RadioButton()
		Me.pnlPrimary = New System.Windows.Forms.Panel()
		Me.flpPrimary = New System.Windows.Forms.FlowLayoutPanel()
		Me.pnl2Tone = New System.Windows.Forms.Panel()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.cmbTwoToneTable = New System.Windows.Forms.ComboBox()
		Me.pnlSecondaryTones = New System.Windows.Forms.Panel()
		Me._Label3_6 = New System.Windows.Forms.Label()
		Me.rtbDecode1stTone = New System.Windows.Forms.RichTextBox()
		Me._Label8_6 = New System.Windows.Forms.Label()
		Me.rtbDecode1stDur = New System.Windows.Forms.RichTextBox()
		Me._Label8_7 = New System.Windows.Forms.Label()
		Me._Label3_7 = New System.Windows.Forms.Label()
		Me.rtbDecode2ndTone = New System.Windows.Forms.RichTextBox()
		Me._Label8_8 = New System.Windows.Forms.Label()
		Me.rtbDecode2ndDur = New System.Windows.Forms.RichTextBox()
		Me._Label8_9 = New System.Windows.Forms.Label()
		Me._Label8_10 = New System.Windows.Forms.Label()
		Me._Label3_2 = New System.Windows.Forms.Label()
		Me.rtbDecodeAllCallTone = New System.Windows.Forms.RichTextBox()
		Me._Label8_2 = New System.Windows.Forms.Label()
		Me.rtbDecodeAllCallDur = New System.Windows.Forms.RichTextBox()
		Me._Label8_5 = New System.Windows.Forms.Label()
		Me.pnlDTMF_SELCALL = New System.Windows.Forms.Panel()
		Me.lblUnitCall = New System.Windows.Forms.Label()
		Me.rtbPriUnit = New System.Windows.Forms.RichTextBox()
		Me.pnlDTMF_Group = New System.Windows.Forms.Panel()
		Me.lblGrpCall = New System.Windows.Forms.Label()
		Me.rtbGrpCall = New System.Windows.Forms.RichTextBox()
		Me.pnlDTMF_All = New System.Windows.Forms.Panel()
		Me.lblAllCall = New System.Windows.Forms.Label()
		Me.rtbAllCall = New System.Windows.Forms.RichTextBox()
		Me.chkAllCall = New System.Windows.Forms.CheckBox()
		Me.chkGroupCall = New System.Windows.Forms.CheckBox()
		Me.ChkDecod_w_SubtoneTurnOff = New System.Windows.Forms.CheckBox()
		Me.chkDecodeNoDeEmphisis = New System.Windows.Forms.CheckBox()
		Me.lblResetTime = New System.Windows.Forms.Label()
		Me.rtbResetTime = New System.Windows.Forms.RichTextBox()
		Me.lblUOMResetTime = New System.Windows.Forms.Label()
		Me.cmdDone = New System.Windows.Forms.Button()
		Me.TableLayoutPanel1.SuspendLayout()
		Me.pnlAnalogDecode.SuspendLayout()
		Me.pnlSigOptions.SuspendLayout()
		Me.pnlPrimary.SuspendLayout()
		Me.flpPrimary.SuspendLayout()
		Me.pnl2Tone.SuspendLayout()
		Me.pnlSecondaryTones.SuspendLayout()
		Me.pnlDTMF_SELCALL.SuspendLayout()
		Me.pnlDTMF_Group.SuspendLayout()
		Me.pnlDTMF_All.SuspendLayout()
		Me.SuspendLayout()
		'
		'lblModel
		'
		Me.lblModel.AutoSize = True
		Me.lblModel.Location = New System.Drawing.Point(12, 9)
		Me.lblModel.Name = "lblModel"
		Me.lblModel.Size = New System.Drawing.Size(39, 13)
		Me.lblModel.TabIndex = 0
		Me.lblModel.Text = "Model:"
		'
		'lblCustID
		'
		Me.lblCustID.AutoSize = True
		Me.lblCustID.Location = New System.Drawing.Point(12, 27)
		Me.lblCustID.Name = "lblCustID"
		Me.lblCustID.Size = New System.Drawing.Size(68, 13)
		Me.lblCustID.TabIndex = 1
		Me.lblCustID.Text = "Customer ID:"
		'
		'TableLayoutPanel1
		'
		Me.TableLayoutPanel1.ColumnCount = 4
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 210.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.rtbRxFreq, 1, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.Label8, 2, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.chkWideband, 3, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.cmbTableSelection, 1, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.lblRxFrqTable, 0, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.cmbRxFrqTable, 1, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 3)
		Me.TableLayoutPanel1.Controls.Add(Me.cmbRxScc, 1, 3)
		Me.TableLayoutPanel1.Controls.Add(Me.chkQCDecodePol, 3, 3)
		Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 4)
		Me.TableLayoutPanel1.Controls.Add(Me.cmbSquelch, 1, 4)
		Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 50)
		Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
		Me.TableLayoutPanel1.RowCount = 5
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
		Me.TableLayoutPanel1.Size = New System.Drawing.Size(496, 150)
		Me.TableLayoutPanel1.TabIndex = 2
		'
		'Label2
		'
		Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(3, 8)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(60, 13)
		Me.Label2.TabIndex = 0
		Me.Label2.Text = "Frequency:"
		'
		'rtbRxFreq
		'
		Me.rtbRxFreq.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.rtbRxFreq.Location = New System.Drawing.Point(113, 4)
		Me.rtbRxFreq.MaxLength = 10
		Me.rtbRxFreq.Name = "rtbRxFreq"
		Me.rtbRxFreq.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
		Me.rtbRxFreq.Size = New System.Drawing.Size(110, 22)
		Me.rtbRxFreq.TabIndex = 1
		Me.rtbRxFreq.Text = ""
		'
		'Label8
		'
		Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(323, 8)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(29, 13)
		Me.Label8.TabIndex = 2
		Me.Label8.Text = "MHz"
		'
		'chkWideband
		'
		Me.chkWideband.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.chkWideband.AutoSize = True
		Me.chkWideband.Location = New System.Drawing.Point(363, 6)
		Me.chkWideband.Name = "chkWideband"
		Me.chkWideband.Size = New System.Drawing.Size(74, 17)
		Me.chkWideband.TabIndex = 3
		Me.chkWideband.Text = "Wideband"
		Me.chkWideband.UseVisualStyleBackColor = True
		'
		'Label1
		'
		Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(3, 38)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(85, 13)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "Frequency Code:"
		'
		'cmbTableSelection
		'
		Me.cmbTableSelection.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.cmbTableSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbTableSelection.FormattingEnabled = True
		Me.cmbTableSelection.Items.AddRange(New Object() {"Standard Table", "12 CH Table", "16 CH Table", "20 CH Table", "30 CH Table", "none", "Frequency"})
		Me.cmbTableSelection.Location = New System.Drawing.Point(113, 34)
		Me.cmbTableSelection.Name = "cmbTableSelection"
		Me.cmbTableSelection.Size = New System.Drawing.Size(200, 21)
		Me.cmbTableSelection.TabIndex = 5
		'
		'lblRxFrqTable
		'
		Me.lblRxFrqTable.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.lblRxFrqTable.AutoSize = True
		Me.lblRxFrqTable.Location = New System.Drawing.Point(3, 68)
		Me.lblRxFrqTable.Name = "lblRxFrqTable"
		Me.lblRxFrqTable.Size = New System.Drawing.Size(88, 13)
		Me.lblRxFrqTable.TabIndex = 6
		Me.lblRxFrqTable.Text = "Table Frequency:"
		'
		'cmbRxFrqTable
		'
		Me.cmbRxFrqTable.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.cmbRxFrqTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbRxFrqTable.FormattingEnabled = True
		Me.cmbRxFrqTable.Items.AddRange(New Object() {"none"})
		Me.cmbRxFrqTable.Location = New System.Drawing.Point(113, 64)
		Me.cmbRxFrqTable.Name = "cmbRxFrqTable"
		Me.cmbRxFrqTable.Size = New System.Drawing.Size(200, 21)
		Me.cmbRxFrqTable.TabIndex = 7
		'
		'Label3
		'
		Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(3, 98)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(61, 13)
		Me.Label3.TabIndex = 8
		Me.Label3.Text = "Tone/Code:"
		'
		'cmbRxScc
		'
		Me.cmbRxScc.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.cmbRxScc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbRxScc.FormattingEnabled = True
		Me.cmbRxScc.Items.AddRange(New Object() {"None", "62.5 Hz", "67.0 Hz", "69.3 Hz", "71.9 Hz", "74.4 Hz", "77.0 Hz", "79.7 Hz", "82.5 Hz", "85.4 Hz", "88.5 Hz", "91.5 Hz", "94.8 Hz", "97.4 Hz", "100.0 Hz", "103.5 Hz", "107.2 Hz", "110.9 Hz", "114.8 Hz", "118.8 Hz", "123.0 Hz", "127.3 Hz", "131.8 Hz", "136.5 Hz", "141.3 Hz", "146.2 Hz", "151.4 Hz", "156.7 Hz", "159.8 Hz", "162.2 Hz", "165.5 Hz", "167.9 Hz", "171.3 Hz", "173.8 Hz", "177.3 Hz", "179.9 Hz", "183.5 Hz", "186.2 Hz", "189.9 Hz", "192.8 Hz", "196.6 Hz", "199.5 Hz", "203.5 Hz", "206.5 Hz", "210.7 Hz", "218.1 Hz", "225.7 Hz", "229.1 Hz", "233.6 Hz", "241.8 Hz", "250.3 Hz", "254.1 Hz", "D023", "D025", "D026", "D031", "D032", "D036", "D043", "D047", "D051", "D053", "D054", "D065", "D071", "D072", "D073", "D074", "D114", "D115", "D116", "D122", "D125", "D131", "D132", "D134", "D143", "D145", "D152", "D155", "D156", "D162", "D165", "D172", "D174", "D205", "D212", "D223", "D225", "D226", "D243", "D244", "D245", "D246", "D251", "D252", "D255", "D261", "D263", "D265", "D266", "D271", "D274", "D306", "D311", "D315", "D325", "D331", "D332", "D343", "D346", "D351", "D356", "D364", "D365", "D371", "D411", "D412", "D413", "D423", "D431", "D432", "D445", "D446", "D452", "D454", "D455", "D462", "D464", "D465", "D466", "D503", "D506", "D516", "D523", "D526", "D532", "D546", "D565", "D606", "D612", "D624", "D627", "D631", "D632", "D654", "D662", "D664", "D703", "D712", "D723", "D731", "D732", "D734", "D743", "D754"})
		Me.cmbRxScc.Location = New System.Drawing.Point(113, 94)
		Me.cmbRxScc.Name = "cmbRxScc"
		Me.cmbRxScc.Size = New System.Drawing.Size(110, 21)
		Me.cmbRxScc.TabIndex = 9
		'
		'chkQCDecodePol
		'
		Me.chkQCDecodePol.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.chkQCDecodePol.AutoSize = True
		Me.chkQCDecodePol.Enabled = False
		Me.chkQCDecodePol.Location = New System.Drawing.Point(363, 96)
		Me.chkQCDecodePol.Name = "chkQCDecodePol"
		Me.chkQCDecodePol.Size = New System.Drawing.Size(82, 17)
		Me.chkQCDecodePol.TabIndex = 10
		Me.chkQCDecodePol.Text = "Invert Code"
		Me.chkQCDecodePol.UseVisualStyleBackColor = True
		'
		'Label5
		'
		Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(3, 128)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(49, 13)
		Me.Label5.TabIndex = 11
		Me.Label5.Text = "Squelch:"
		'
		'cmbSquelch
		'
		Me.cmbSquelch.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.cmbSquelch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbSquelch.FormattingEnabled = True
		Me.cmbSquelch.Location = New System.Drawing.Point(113, 124)
		Me.cmbSquelch.Name = "cmbSquelch"
		Me.cmbSquelch.Size = New System.Drawing.Size(110, 21)
		Me.cmbSquelch.TabIndex = 12
		'
		'pnlAnalogDecode
		'
		Me.pnlAnalogDecode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pnlAnalogDecode.Controls.Add(Me.lblAnalogDecode)
		Me.pnlAnalogDecode.Controls.Add(Me.pnlSigOptions)
		Me.pnlAnalogDecode.Controls.Add(Me.pnlPrimary)
		Me.pnlAnalogDecode.Controls.Add(Me.ChkDecod_w_SubtoneTurnOff)
		Me.pnlAnalogDecode.Controls.Add(Me.chkDecodeNoDeEmphisis)
		Me.pnlAnalogDecode.Controls.Add(Me.lblResetTime)
		Me.pnlAnalogDecode.Controls.Add(Me.rtbResetTime)
		Me.pnlAnalogDecode.Controls.Add(Me.lblUOMResetTime)
		Me.pnlAnalogDecode.Location = New System.Drawing.Point(12, 208)
		Me.pnlAnalogDecode.Name = "pnlAnalogDecode"
		Me.pnlAnalogDecode.Size = New System.Drawing.Size(496, 272)
		Me.pnlAnalogDecode.TabIndex = 3
		'
		'lblAnalogDecode
		'
		Me.lblAnalogDecode.AutoSize = True
		Me.lblAnalogDecode.Location = New System.Drawing.Point(6, 6)
		Me.lblAnalogDecode.Name = "lblAnalogDecode"
		Me.lblAnalogDecode.Size = New System.Drawing.Size(77, 13)
		Me.lblAnalogDecode.TabIndex = 0
		Me.lblAnalogDecode.Text = "Analog Decode"
		'
		'pnlSigOptions
		'
		Me.pnlSigOptions.Controls.Add(Me.rbNone)
		Me.pnlSigOptions.Controls.Add(Me.rb2Tone)
		Me.pnlSigOptions.Controls.Add(Me.rbDTMF)
		Me.pnlSigOptions.Controls.Add(Me.rbSelcall)
		Me.pnlSigOptions.Location = New System.Drawing.Point(6, 24)
		Me.pnlSigOptions.Name = "pnlSigOptions"
		Me.pnlSigOptions.Size = New System.Drawing.Size(482, 26)
		Me.pnlSigOptions.TabIndex = 1
		'
		'rbNone
		'
		Me.rbNone.AutoSize = True
		Me.rbNone.Location = New System.Drawing.Point(3, 4)
		Me.rbNone.Name = "rbNone"
		Me.rbNone.Size = New System.Drawing.Size(51, 17)
		Me.rbNone.TabIndex = 0
		Me.rbNone.TabStop = True
		Me.rbNone.Text = "None"
		Me.rbNone.UseVisualStyleBackColor = True
		'
		'rb2Tone
		'
		Me.rb2Tone.AutoSize = True
		Me.rb2Tone.Location = New System.Drawing.Point(90, 4)
		Me.rb2Tone.Name = "rb2Tone"
		Me.rb2Tone.Size = New System.Drawing.Size(57, 17)
		Me.rb2Tone.TabIndex = 1
		Me.rb2Tone.Text = "2-Tone"
		Me.rb2Tone.UseVisualStyleBackColor = True
		'
		'rbDTMF
		'
		Me.rbDTMF.AccessibleDescription = "DTMF "
		Me.rbDTMF.AutoSize = True
		Me.rbDTMF.Location = New System.Drawing.Point(177, 4)
		Me.rbDTMF.Name = "rbDTMF"
		Me.rbDTMF.Size = New System.Drawing.Size(55, 17)
		Me.rbDTMF.TabIndex = 2
		Me.rbDTMF.Text = "DTMF"
		Me.rbDTMF.UseVisualStyleBackColor = True
		'
		'rbSelcall
		'
		Me.rbSelcall.AccessibleDescription = "Selcall "
		Me.rbSelcall.AutoSize = True
		Me.rbSelcall.Location = New System.Drawing.Point(264, 4)
		Me.rbSelcall.Name = "rbSelcall"
		Me.rbSelcall.Size = New System.Drawing.Size(57, 17)
		Me.rbSelcall.TabIndex = 3
		Me.rbSelcall.Text = "Selcall"
		Me.rbSelcall.UseVisualStyleBackColor = True
		'
		'pnlPrimary
		'
		Me.pnlPrimary.Controls.Add(Me.flpPrimary)
		Me.pnlPrimary.Controls.Add(Me.chkAllCall)
		Me.pnlPrimary.Controls.Add(Me.chkGroupCall)
		Me.pnlPrimary.Enabled = False
		Me.pnlPrimary.Location = New System.Drawing.Point(6, 54)
		Me.pnlPrimary.Name = "pnlPrimary"
		Me.pnlPrimary.Size = New System.Drawing.Size(482, 150)
		Me.pnlPrimary.TabIndex = 2
		'
		'flpPrimary
		'
		Me.flpPrimary.Controls.Add(Me.pnl2Tone)
		Me.flpPrimary.Controls.Add(Me.pnlDTMF_SELCALL)
		Me.flpPrimary.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
		Me.flpPrimary.Location = New System.Drawing.Point(0, 0)
		Me.flpPrimary.Name = "flpPrimary"
		Me.flpPrimary.Size = New System.Drawing.Size(482, 122)
		Me.flpPrimary.TabIndex = 0
		Me.flpPrimary.WrapContents = False
		'
		'pnl2Tone
		'
		Me.pnl2Tone.Controls.Add(Me.Label7)
		Me.pnl2Tone.Controls.Add(Me.cmbTwoToneTable)
		Me.pnl2Tone.Controls.Add(Me.pnlSecondaryTones)
		Me.pnl2Tone.Controls.Add(Me._Label8_10)
		Me.pnl2Tone.Controls.Add(Me._Label3_2)
		Me.pnl2Tone.Controls.Add(Me.rtbDecodeAllCallTone)
		Me.pnl2Tone.Controls.Add(Me._Label8_2)
		Me.pnl2Tone.Controls.Add(Me.rtbDecodeAllCallDur)
		Me.pnl2Tone.Controls.Add(Me._Label8_5)
		Me.pnl2Tone.Location = New System.Drawing.Point(0, 0)
		Me.pnl2Tone.Margin = New System.Windows.Forms.Padding(0)
		Me.pnl2Tone.Name = "pnl2Tone"
		Me.pnl2Tone.Size = New System.Drawing.Size(482, 122)
		Me.pnl2Tone.TabIndex = 0
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(6, 9)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(72, 13)
		Me.Label7.TabIndex = 0
		Me.Label7.Text = "2-Tone Table:"
		'
		'cmbTwoToneTable
		'
		Me.cmbTwoToneTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbTwoToneTable.FormattingEnabled = True
		Me.cmbTwoToneTable.Location = New System.Drawing.Point(94, 6)
		Me.cmbTwoToneTable.Name = "cmbTwoToneTable"
		Me.cmbTwoToneTable.Size = New System.Drawing.Size(382, 21)
		Me.cmbTwoToneTable.TabIndex = 1
		'
		'pnlSecondaryTones
		'
		Me.pnlSecondaryTones.Controls.Add(Me._Label3_6)
		Me.pnlSecondaryTones.Controls.Add(Me.rtbDecode1stTone)
		Me.pnlSecondaryTones.Controls.Add(Me._Label8_6)
		Me.pnlSecondaryTones.Controls.Add(Me.rtbDecode1stDur)
		Me.pnlSecondaryTones.Controls.Add(Me._Label8_7)
		Me.pnlSecondaryTones.Controls.Add(Me._Label3_7)
		Me.pnlSecondaryTones.Controls.Add(Me.rtbDecode2ndTone)
		Me.pnlSecondaryTones.Controls.Add(Me._Label8_8)
		Me.pnlSecondaryTones.Controls.Add(Me.rtbDecode2ndDur)
		Me.pnlSecondaryTones.Controls.Add(Me._Label8_9)
		Me.pnlSecondaryTones.Location = New System.Drawing.Point(0, 32)
		Me.pnlSecondaryTones.Name = "pnlSecondaryTones"
		Me.pnlSecondaryTones.Size = New System.Drawing.Size(290, 58)
		Me.pnlSecondaryTones.TabIndex = 2
		'
		'_Label3_6
		'
		Me._Label3_6.AutoSize = True
		Me._Label3_6.Location = New System.Drawing.Point(6, 6)
		Me._Label3_6.Name = "_Label3_6"
		Me._Label3_6.Size = New System.Drawing.Size(51, 13)
		Me._Label3_6.TabIndex = 0
		Me._Label3_6.Text = "1st Tone:"
		'
		'rtbDecode1stTone
		'
		Me.rtbDecode1stTone.Location = New System.Drawing.Point(94, 3)
		Me.rtbDecode1stTone.MaxLength = 6
		Me.rtbDecode1stTone.Name = "rtbDecode1stTone"
		Me.rtbDecode1stTone.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
		Me.rtbDecode1stTone.Size = New System.Drawing.Size(60, 22)
		Me.rtbDecode1stTone.TabIndex = 1
		Me.rtbDecode1stTone.Tag = "300,1500"
		Me.rtbDecode1stTone.Text = ""
		'
		'_Label8_6
		'
		Me._Label8_6.AutoSize = True
		Me._Label8_6.Location = New System.Drawing.Point(158, 6)
		Me._Label8_6.Name = "_Label8_6"
		Me._Label8_6.Size = New System.Drawing.Size(20, 13)
		Me._Label8_6.TabIndex = 2
		Me._Label8_6.Text = "Hz"
		'
		'rtbDecode1stDur
		'
		Me.rtbDecode1stDur.Location = New System.Drawing.Point(190, 3)
		Me.rtbDecode1stDur.MaxLength = 4
		Me.rtbDecode1stDur.Name = "rtbDecode1stDur"
		Me.rtbDecode1stDur.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
		Me.rtbDecode1stDur.Size = New System.Drawing.Size(45, 22)
		Me.rtbDecode1stDur.TabIndex = 3
		Me.rtbDecode1stDur.Tag = "0.25,8"
		Me.rtbDecode1stDur.Text = ""
		'
		'_Label8_7
		'
		Me._Label8_7.AutoSize = True
		Me._Label8_7.Location = New System.Drawing.Point(240, 6)
		Me._Label8_7.Name = "_Label8_7"
		Me._Label8_7.Size = New System.Drawing.Size(26, 13)
		Me._Label8_7.TabIndex = 4
		Me._Label8_7.Text = "Sec"
		'
		'_Label3_7
		'
		Me._Label3_7.AutoSize = True
		Me._Label3_7.Location = New System.Drawing.Point(6, 34)
		Me._Label3_7.Name = "_Label3_7"
		Me._Label3_7.Size = New System.Drawing.Size(55, 13)
		Me._Label3_7.TabIndex = 5
		Me._Label3_7.Text = "2nd Tone:"
		'
		'rtbDecode2ndTone
		'
		Me.rtbDecode2ndTone.Location = New System.Drawing.Point(94, 31)
		Me.rtbDecode2ndTone.MaxLength = 6
		Me.rtbDecode2ndTone.Name = "rtbDecode2ndTone"
		Me.rtbDecode2ndTone.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
		Me.rtbDecode2ndTone.Size = New System.Drawing.Size(60, 22)
		Me.rtbDecode2ndTone.TabIndex = 6
		Me.rtbDecode2ndTone.Tag = "300,1500"
		Me.rtbDecode2ndTone.Text = ""
		'
		'_Label8_8
		'
		Me._Label8_8.AutoSize = True
		Me._Label8_8.Location = New System.Drawing.Point(158, 34)
		Me._Label8_8.Name = "_Label8_8"
		Me._Label8_8.Size = New System.Drawing.Size(20, 13)
		Me._Label8_8.TabIndex = 7
		Me._Label8_8.Text = "Hz"
		'
		'rtbDecode2ndDur
		'
		Me.rtbDecode2ndDur.Location = New System.Drawing.Point(190, 31)
		Me.rtbDecode2ndDur.MaxLength = 4
		Me.rtbDecode2ndDur.Name = "rtbDecode2ndDur"
		Me.rtbDecode2ndDur.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
		Me.rtbDecode2ndDur.Size = New System.Drawing.Size(45, 22)
		Me.rtbDecode2ndDur.TabIndex = 8
		Me.rtbDecode2ndDur.Tag = "0.25,8"
		Me.rtbDecode2ndDur.Text = ""
		'
		'_Label8_9
		'
		Me._Label8_9.AutoSize = True
		Me._Label8_9.Location = New System.Drawing.Point(240, 34)
		Me._Label8_9.Name = "_Label8_9"
		Me._Label8_9.Size = New System.Drawing.Size(26, 13)
		Me._Label8_9.TabIndex = 9
		Me._Label8_9.Text = "Sec"
		'
		'_Label8_10
		'
		Me._Label8_10.AutoSize = True
		Me._Label8_10.Location = New System.Drawing.Point(300, 44)
		Me._Label8_10.Name = "_Label8_10"
		Me._Label8_10.Size = New System.Drawing.Size(114, 26)
		Me._Label8_10.TabIndex = 3
		Me._Label8_10.Text = "Tones: 300 - 1500 Hz" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Times: .25 - 8 Sec"
		'
		'_Label3_2
		'
		Me._Label3_2.AutoSize = True
		Me._Label3_2.Location = New System.Drawing.Point(6, 97)
		Me._Label3_2.Name = "_Label3_2"
		Me._Label3_2.Size = New System.Drawing.Size(72, 13)
		Me._Label3_2.TabIndex = 4
		Me._Label3_2.Text = "All Call Tone:"
		'
		'rtbDecodeAllCallTone
		'
		Me.rtbDecodeAllCallTone.Enabled = False
		Me.rtbDecodeAllCallTone.Location = New System.Drawing.Point(94, 94)
		Me.rtbDecodeAllCallTone.MaxLength = 6
		Me.rtbDecodeAllCallTone.Name = "rtbDecodeAllCallTone"
		Me.rtbDecodeAllCallTone.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
		Me.rtbDecodeAllCallTone.Size = New System.Drawing.Size(60, 22)
		Me.rtbDecodeAllCallTone.TabIndex = 5
		Me.rtbDecodeAllCallTone.Tag = "300,1500"
		Me.rtbDecodeAllCallTone.Text = ""
		'
		'_Label8_2
		'
		Me._Label8_2.AutoSize = True
		Me._Label8_2.Location = New System.Drawing.Point(158, 97)
		Me._Label8_2.Name = "_Label8_2"
		Me._Label8_2.Size = New System.Drawing.Size(20, 13)
		Me._Label8_2.TabIndex = 6
		Me._Label8_2.Text = "Hz"
		'
		'rtbDecodeAllCallDur
		'
		Me.rtbDecodeAllCallDur.Enabled = False
		Me.rtbDecodeAllCallDur.Location = New System.Drawing.Point(190, 94)
		Me.rtbDecodeAllCallDur.MaxLength = 4
		Me.rtbDecodeAllCallDur.Name = "rtbDecodeAllCallDur"
		Me.rtbDecodeAllCallDur.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
		Me.rtbDecodeAllCallDur.Size = New System.Drawing.Size(45, 22)
		Me.rtbDecodeAllCallDur.TabIndex = 7
		Me.rtbDecodeAllCallDur.Tag = "0.25,8"
		Me.rtbDecodeAllCallDur.Text = ""
		'
		'_Label8_5
		'
		Me._Label8_5.AutoSize = True
		Me._Label8_5.Location = New System.Drawing.Point(240, 97)
		Me._Label8_5.Name = "_Label8_5"
		Me._Label8_5.Size = New System.Drawing.Size(26, 13)
		Me._Label8_5.TabIndex = 8
		Me._Label8_5.Text = "Sec"
		'
		'pnlDTMF_SELCALL
		'
		Me.pnlDTMF_SELCALL.Controls.Add(Me.lblUnitCall)
		Me.pnlDTMF_SELCALL.Controls.Add(Me.rtbPriUnit)
		Me.pnlDTMF_SELCALL.Controls.Add(Me.pnlDTMF_Group)
		Me.pnlDTMF_SELCALL.Controls.Add(Me.pnlDTMF_All)
		Me.pnlDTMF_SELCALL.Location = New System.Drawing.Point(0, 122)
		Me.pnlDTMF_SELCALL.Margin = New System.Windows.Forms.Padding(0)
		Me.pnlDTMF_SELCALL.Name = "pnlDTMF_SELCALL"
		Me.pnlDTMF_SELCALL.Size = New System.Drawing.Size(482, 122)
		Me.pnlDTMF_SELCALL.TabIndex = 1
		'
		'lblUnitCall
		'
		Me.lblUnitCall.AccessibleDescription = "Unit Call"
		Me.lblUnitCall.AutoSize = True
		Me.lblUnitCall.Location = New System.Drawing.Point(6, 9)
		Me.lblUnitCall.Name = "lblUnitCall"
		Me.lblUnitCall.Size = New System.Drawing.Size(48, 13)
		Me.lblUnitCall.TabIndex = 0
		Me.lblUnitCall.Text = "Unit Call"
		'
		'rtbPriUnit
		'
		Me.rtbPriUnit.AccessibleName = "Unit Call"
		Me.rtbPriUnit.Location = New System.Drawing.Point(130, 6)
		Me.rtbPriUnit.MaxLength = 7
		Me.rtbPriUnit.Name = "rtbPriUnit"
		Me.rtbPriUnit.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
		Me.rtbPriUnit.Size = New System.Drawing.Size(90, 22)
		Me.rtbPriUnit.TabIndex = 1
		Me.rtbPriUnit.Text = ""
		'
		'pnlDTMF_Group
		'
		Me.pnlDTMF_Group.Controls.Add(Me.lblGrpCall)
		Me.pnlDTMF_Group.Controls.Add(Me.rtbGrpCall)
		Me.pnlDTMF_Group.Enabled = False
		Me.pnlDTMF_Group.Location = New System.Drawing.Point(0, 34)
		Me.pnlDTMF_Group.Name = "pnlDTMF_Group"
		Me.pnlDTMF_Group.Size = New System.Drawing.Size(482, 28)
		Me.pnlDTMF_Group.TabIndex = 2
		'
		'lblGrpCall
		'
		Me.lblGrpCall.AccessibleDescription = "Group Call"
		Me.lblGrpCall.AutoSize = True
		Me.lblGrpCall.Location = New System.Drawing.Point(6, 7)
		Me.lblGrpCall.Name = "lblGrpCall"
		Me.lblGrpCall.Size = New System.Drawing.Size(56, 13)
		Me.lblGrpCall.TabIndex = 0
		Me.lblGrpCall.Text = "Group Call"
		'
		'rtbGrpCall
		'
		Me.rtbGrpCall.AccessibleName = "Group Call"
		Me.rtbGrpCall.Location = New System.Drawing.Point(130, 3)
		Me.rtbGrpCall.MaxLength = 7
		Me.rtbGrpCall.Name = "rtbGrpCall"
		Me.rtbGrpCall.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
		Me.rtbGrpCall.Size = New System.Drawing.Size(90, 22)
		Me.rtbGrpCall.TabIndex = 1
		Me.rtbGrpCall.Text = ""
		'
		'pnlDTMF_All
		'
		Me.pnlDTMF_All.Controls.Add(Me.lblAllCall)
		Me.pnlDTMF_All.Controls.Add(Me.rtbAllCall)
		Me.pnlDTMF_All.Enabled = False
		Me.pnlDTMF_All.Location = New System.Drawing.Point(0, 64)
		Me.pnlDTMF_All.Name = "pnlDTMF_All"
		Me.pnlDTMF_All.Size = New System.Drawing.Size(482, 28)
		Me.pnlDTMF_All.TabIndex = 3
		'
		'lblAllCall
		'
		Me.lblAllCall.AccessibleDescription = "All Call"
		Me.lblAllCall.AutoSize = True
		Me.lblAllCall.Location = New System.Drawing.Point(6, 7)
		Me.lblAllCall.Name = "lblAllCall"
		Me.lblAllCall.Size = New System.Drawing.Size(41, 13)
		Me.lblAllCall.TabIndex = 0
		Me.lblAllCall.Text = "All Call"
		'
		'rtbAllCall
		'
		Me.rtbAllCall.AccessibleName = "All Call"
		Me.rtbAllCall.Location = New System.Drawing.Point(130, 3)
		Me.rtbAllCall.MaxLength = 7
		Me.rtbAllCall.Name = "rtbAllCall"
		Me.rtbAllCall.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
		Me.rtbAllCall.Size = New System.Drawing.Size(90, 22)
		Me.rtbAllCall.TabIndex = 1
		Me.rtbAllCall.Text = ""
		'
		'chkAllCall
		'
		Me.chkAllCall.AutoSize = True
		Me.chkAllCall.Location = New System.Drawing.Point(6, 128)
		Me.chkAllCall.Name = "chkAllCall"
		Me.chkAllCall.Size = New System.Drawing.Size(60, 17)
		Me.chkAllCall.TabIndex = 1
		Me.chkAllCall.Text = "All Call"
		Me.chkAllCall.UseVisualStyleBackColor = True
		'
		'chkGroupCall
		'
		Me.chkGroupCall.AutoSize = True
		Me.chkGroupCall.Location = New System.Drawing.Point(100, 128)
		Me.chkGroupCall.Name = "chkGroupCall"
		Me.chkGroupCall.Size = New System.Drawing.Size(75, 17)
		Me.chkGroupCall.TabIndex = 2
		Me.chkGroupCall.Text = "Group Call"
		Me.chkGroupCall.UseVisualStyleBackColor = True
		'
		'ChkDecod_w_SubtoneTurnOff
		'
		Me.ChkDecod_w_SubtoneTurnOff.AutoSize = True
		Me.ChkDecod_w_SubtoneTurnOff.Location = New System.Drawing.Point(12, 212)
		Me.ChkDecod_w_SubtoneTurnOff.Name = "ChkDecod_w_SubtoneTurnOff"
		Me.ChkDecod_w_SubtoneTurnOff.Size = New System.Drawing.Size(125, 17)
		Me.ChkDecod_w_SubtoneTurnOff.TabIndex = 3
		Me.ChkDecod_w_SubtoneTurnOff.Text = "Decode with Subtone"
		Me.ChkDecod_w_SubtoneTurnOff.UseVisualStyleBackColor = True
		'
		'chkDecodeNoDeEmphisis
		'
		Me.chkDecodeNoDeEmphisis.AutoSize = True
		Me.chkDecodeNoDeEmphisis.Enabled = False
		Me.chkDecodeNoDeEmphisis.Location = New System.Drawing.Point(200, 212)
		Me.chkDecodeNoDeEmphisis.Name = "chkDecodeNoDeEmphisis"
		Me.chkDecodeNoDeEmphisis.Size = New System.Drawing.Size(160, 17)
		Me.chkDecodeNoDeEmphisis.TabIndex = 4
		Me.chkDecodeNoDeEmphisis.Text = "Decode without De-emphasis"
		Me.chkDecodeNoDeEmphisis.UseVisualStyleBackColor = True
		'
		'lblResetTime
		'
		Me.lblResetTime.AutoSize = True
		Me.lblResetTime.Location = New System.Drawing.Point(12, 242)
		Me.lblResetTime.Name = "lblResetTime"
		Me.lblResetTime.Size = New System.Drawing.Size(104, 13)
		Me.lblResetTime.TabIndex = 5
		Me.lblResetTime.Text = "Decode Reset Time:"
		'
		'rtbResetTime
		'
		Me.rtbResetTime.Location = New System.Drawing.Point(136, 239)
		Me.rtbResetTime.MaxLength = 3
		Me.rtbResetTime.Name = "rtbResetTime"
		Me.rtbResetTime.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
		Me.rtbResetTime.Size = New System.Drawing.Size(50, 22)
		Me.rtbResetTime.TabIndex = 6
		Me.rtbResetTime.Tag = "0,255"
		Me.rtbResetTime.Text = ""
		'
		'lblUOMResetTime
		'
		Me.lblUOMResetTime.AutoSize = True
		Me.lblUOMResetTime.Location = New System.Drawing.Point(192, 242)
		Me.lblUOMResetTime.Name = "lblUOMResetTime"
		Me.lblUOMResetTime.Size = New System.Drawing.Size(26, 13)
		Me.lblUOMResetTime.TabIndex = 7
		Me.lblUOMResetTime.Text = "Sec"
		'
		'cmdDone
		'
		Me.cmdDone.Location = New System.Drawing.Point(427, 490)
		Me.cmdDone.Name = "cmdDone"
		Me.cmdDone.Size = New System.Drawing.Size(81, 28)
		Me.cmdDone.TabIndex = 4
		Me.cmdDone.Text = "&Done"
		Me.cmdDone.UseVisualStyleBackColor = True
		'
		'frmConvChnl
		'
		Me.AcceptButton = Me.cmdDone
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(520, 530)
		Me.Controls.Add(Me.lblModel)
		Me.Controls.Add(Me.lblCustID)
		Me.Controls.Add(Me.TableLayoutPanel1)
		Me.Controls.Add(Me.pnlAnalogDecode)
		Me.Controls.Add(Me.cmdDone)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmConvChnl"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = " Radio Frequency "
		Me.TableLayoutPanel1.ResumeLayout(False)
		Me.TableLayoutPanel1.PerformLayout()
		Me.pnlAnalogDecode.ResumeLayout(False)
		Me.pnlAnalogDecode.PerformLayout()
		Me.pnlSigOptions.ResumeLayout(False)
		Me.pnlSigOptions.PerformLayout()
		Me.pnlPrimary.ResumeLayout(False)
		Me.pnlPrimary.PerformLayout()
		Me.flpPrimary.ResumeLayout(False)
		Me.pnl2Tone.ResumeLayout(False)
		Me.pnl2Tone.PerformLayout()
		Me.pnlSecondaryTones.ResumeLayout(False)
		Me.pnlSecondaryTones.PerformLayout()
		Me.pnlDTMF_SELCALL.ResumeLayout(False)
		Me.pnlDTMF_SELCALL.PerformLayout()
		Me.pnlDTMF_Group.ResumeLayout(False)
		Me.pnlDTMF_Group.PerformLayout()
		Me.pnlDTMF_All.ResumeLayout(False)
		Me.pnlDTMF_All.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
    Private SP As Short = 0
    Private loading As Boolean
    Private MyLength As Integer
    Private freqset As Byte
    Private tempDigitalMode As Boolean
    Private Temp_RadioData As Types.t_Radio
    Private j As Short
End Class
