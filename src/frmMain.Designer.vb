Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me._menuFile_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mfileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mfileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me._mFile_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mfilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mfilePrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mfilePageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me._mFile_5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mfileQuit = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuRadio_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mradioRead = New System.Windows.Forms.ToolStripMenuItem()
        Me.mradioProgram = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoRead = New System.Windows.Forms.ToolStripMenuItem()
        Me._mRadio_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mradioTerminal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmradioFirmware = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuEdit_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mEdit_Frequency = New System.Windows.Forms.ToolStripMenuItem()
        Me.mEditNXDN = New System.Windows.Forms.ToolStripMenuItem()
        Me.mFrequency_Table = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mEditMessages = New System.Windows.Forms.ToolStripMenuItem()
        Me.mRadioID = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mTuneRadio = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmQ_Series = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNXDN_Series = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDMR_Series = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.pnlStatus = New System.Windows.Forms.Panel()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.LabelStatus2 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.pnlStatus2 = New System.Windows.Forms.Panel()
        Me.lblComStatus = New System.Windows.Forms.Label()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.rtbTerminal = New System.Windows.Forms.RichTextBox()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.flpMain = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlType = New System.Windows.Forms.Panel()
        Me._lbl1_10 = New System.Windows.Forms.Label()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.lblCustID = New System.Windows.Forms.Label()
        Me.rtbCustID = New System.Windows.Forms.RichTextBox()
        Me.cmdFreqTone = New System.Windows.Forms.Button()
        Me.pnlOptions = New System.Windows.Forms.Panel()
        Me.lblOptions = New System.Windows.Forms.Label()
        Me.chkRelayOp = New System.Windows.Forms.CheckBox()
        Me.lblMinimumRelayTime = New System.Windows.Forms.Label()
        Me.rtbMinimumRelayTime = New System.Windows.Forms.RichTextBox()
        Me.lblUOMMinimumRelayTime = New System.Windows.Forms.Label()
        Me.chkInterruptModeEn = New System.Windows.Forms.CheckBox()
        Me.chkRecord_n_Play = New System.Windows.Forms.CheckBox()
        Me.lblDelayMessagePlayback = New System.Windows.Forms.Label()
        Me.rtbDelayMessagePlayback = New System.Windows.Forms.RichTextBox()
        Me.lblUOMDelayMessagePlayback = New System.Windows.Forms.Label()
        Me.lblRecordPlayRepeats = New System.Windows.Forms.Label()
        Me.cmbRecordPlayRepeats = New System.Windows.Forms.ComboBox()
        Me.chkSensorOnMsgEn = New System.Windows.Forms.CheckBox()
        Me.chkSensorOffMsgEn = New System.Windows.Forms.CheckBox()
        Me.chkPreAnnounceToneEn = New System.Windows.Forms.CheckBox()
        Me.lblUOMPreAnnounceTone = New System.Windows.Forms.Label()
        Me.rtbPreAnnounceTone = New System.Windows.Forms.RichTextBox()
        Me.chkPTTProg = New System.Windows.Forms.CheckBox()
        Me.lblSpkrVo = New System.Windows.Forms.Label()
        Me.rtbSpkrVol = New System.Windows.Forms.RichTextBox()
        Me.lblUOMSpkrVol = New System.Windows.Forms.Label()
        Me.chkWeatherAlertEn = New System.Windows.Forms.CheckBox()
        Me.chkWeatherAlertRelayEn = New System.Windows.Forms.CheckBox()
        Me.lblWxFreq = New System.Windows.Forms.Label()
        Me.cmbWxFreq = New System.Windows.Forms.ComboBox()
        Me.lblWeatherAlertTimeout = New System.Windows.Forms.Label()
        Me.rtbWeatherAlertTimeout = New System.Windows.Forms.RichTextBox()
        Me.lblWeatherAlertTimeoutUOM = New System.Windows.Forms.Label()
        Me.pnlBatteryOpt = New System.Windows.Forms.Panel()
        Me.lblBatteryOpt = New System.Windows.Forms.Label()
        Me.rbBatBackUp = New System.Windows.Forms.RadioButton()
        Me.rbSolarPowered = New System.Windows.Forms.RadioButton()
        Me.chkLowBatAlert = New System.Windows.Forms.CheckBox()
        Me.chkBatterySaverEn = New System.Windows.Forms.CheckBox()
        Me.lblBattSvrSleepTm = New System.Windows.Forms.Label()
        Me.rtbBattSvrSleepTm = New System.Windows.Forms.RichTextBox()
        Me.LblUOMBattSvrSleepTm = New System.Windows.Forms.Label()
        Me.lblBattSvrDelayTm = New System.Windows.Forms.Label()
        Me.rtbBattSvrDelayTm = New System.Windows.Forms.RichTextBox()
        Me.lblUOMBattSvrDelayTm = New System.Windows.Forms.Label()
        Me.pnlTune = New System.Windows.Forms.Panel()
        Me.pnlSelect = New System.Windows.Forms.Panel()
        Me.lblSelect = New System.Windows.Forms.Label()
        Me.flpSelect = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdFreq = New System.Windows.Forms.Button()
        Me.cmdTone = New System.Windows.Forms.Button()
        Me.cmdPower = New System.Windows.Forms.Button()
        Me.cmdModBal = New System.Windows.Forms.Button()
        Me.cmdDev = New System.Windows.Forms.Button()
        Me.cmdDTMF = New System.Windows.Forms.Button()
        Me.cmdUser = New System.Windows.Forms.Button()
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.chkSetFreq = New System.Windows.Forms.CheckBox()
        Me.rtbFreq = New System.Windows.Forms.RichTextBox()
        Me._lblFreq_0 = New System.Windows.Forms.Label()
        Me.tlpTX_Analog_Digital = New System.Windows.Forms.TableLayoutPanel()
        Me.rbAnalogTX = New System.Windows.Forms.RadioButton()
        Me.rbNXDN_DMR_TX = New System.Windows.Forms.RadioButton()
        Me.flpAlign = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlFreq = New System.Windows.Forms.Panel()
        Me.lblFreq = New System.Windows.Forms.Label()
        Me.pnlFreq2 = New System.Windows.Forms.Panel()
        Me._OptSelect_1 = New System.Windows.Forms.RadioButton()
        Me.rtbFreqAdj = New System.Windows.Forms.RichTextBox()
        Me.rbDigFreqAdj = New System.Windows.Forms.RadioButton()
        Me.rtbDigFreqAdj = New System.Windows.Forms.RichTextBox()
        Me._hsbAdjust_1 = New System.Windows.Forms.HScrollBar()
        Me._cmdTune_1 = New System.Windows.Forms.Button()
        Me._cmdSave_1 = New System.Windows.Forms.Button()
        Me.cmdCancel_1 = New System.Windows.Forms.Button()
        Me.pnlTone = New System.Windows.Forms.Panel()
        Me.lblTone = New System.Windows.Forms.Label()
        Me.pnlTone2 = New System.Windows.Forms.Panel()
        Me._OptSelect_4 = New System.Windows.Forms.RadioButton()
        Me.rtbQCDevWB = New System.Windows.Forms.RichTextBox()
        Me._OptSelect_5 = New System.Windows.Forms.RadioButton()
        Me.rtbQCDevNB = New System.Windows.Forms.RichTextBox()
        Me._hsbAdjust_3 = New System.Windows.Forms.HScrollBar()
        Me._cmdTune_3 = New System.Windows.Forms.Button()
        Me._cmdSave_3 = New System.Windows.Forms.Button()
        Me.cmdCancel_3 = New System.Windows.Forms.Button()
        Me.pnlPower = New System.Windows.Forms.Panel()
        Me.lblPower = New System.Windows.Forms.Label()
        Me.pnlPower2 = New System.Windows.Forms.Panel()
        Me._OptSelect_20 = New System.Windows.Forms.RadioButton()
        Me.rtbHighPwr = New System.Windows.Forms.RichTextBox()
        Me._OptSelect_21 = New System.Windows.Forms.RadioButton()
        Me.rtbLowPwr = New System.Windows.Forms.RichTextBox()
        Me._OptSelect_22 = New System.Windows.Forms.RadioButton()
        Me.rtbHighPwrBal = New System.Windows.Forms.RichTextBox()
        Me._OptSelect_23 = New System.Windows.Forms.RadioButton()
        Me.rtbLowPwrBal = New System.Windows.Forms.RichTextBox()
        Me._hsbAdjust_5 = New System.Windows.Forms.HScrollBar()
        Me._cmdTune_5 = New System.Windows.Forms.Button()
        Me._cmdSave_5 = New System.Windows.Forms.Button()
        Me.cmdCancel_5 = New System.Windows.Forms.Button()
        Me.pnlDev = New System.Windows.Forms.Panel()
        Me.lblDev = New System.Windows.Forms.Label()
        Me.pnlDev2 = New System.Windows.Forms.Panel()
        Me._OptSelect_10 = New System.Windows.Forms.RadioButton()
        Me.rtbVoiceWB = New System.Windows.Forms.RichTextBox()
        Me._OptSelect_11 = New System.Windows.Forms.RadioButton()
        Me.rtbVoiceQCWB = New System.Windows.Forms.RichTextBox()
        Me._OptSelect_12 = New System.Windows.Forms.RadioButton()
        Me.rtbVoiceNB = New System.Windows.Forms.RichTextBox()
        Me._OptSelect_13 = New System.Windows.Forms.RadioButton()
        Me.rtbVoiceQCNB = New System.Windows.Forms.RichTextBox()
        Me.rbDigitalDev = New System.Windows.Forms.RadioButton()
        Me.rtbDigitalDev = New System.Windows.Forms.RichTextBox()
        Me.rbDigitalSuperDev = New System.Windows.Forms.RadioButton()
        Me.rtbDigitalSuperDev = New System.Windows.Forms.RichTextBox()
        Me._hsbAdjust_4 = New System.Windows.Forms.HScrollBar()
        Me._cmdTune_4 = New System.Windows.Forms.Button()
        Me._cmdSave_4 = New System.Windows.Forms.Button()
        Me.cmdCancel_4 = New System.Windows.Forms.Button()
        Me.pnl2Tone = New System.Windows.Forms.Panel()
        Me.lbl2Tone = New System.Windows.Forms.Label()
        Me.pnl2Tone2 = New System.Windows.Forms.Panel()
        Me._OptSelect_30 = New System.Windows.Forms.RadioButton()
        Me.rtb2toneWBDev = New System.Windows.Forms.RichTextBox()
        Me._OptSelect_31 = New System.Windows.Forms.RadioButton()
        Me.rtb2toneNBDev = New System.Windows.Forms.RichTextBox()
        Me._OptSelect_32 = New System.Windows.Forms.RadioButton()
        Me.rtbDTMFOnTime = New System.Windows.Forms.RichTextBox()
        Me._OptSelect_33 = New System.Windows.Forms.RadioButton()
        Me.rtbDTMFOffTime = New System.Windows.Forms.RichTextBox()
        Me._OptSelect_34 = New System.Windows.Forms.RadioButton()
        Me.rtbDTMFStartDly = New System.Windows.Forms.RichTextBox()
        Me._OptSelect_35 = New System.Windows.Forms.RadioButton()
        Me.rtb2ToneStartDly = New System.Windows.Forms.RichTextBox()
        Me._OptSelect_36 = New System.Windows.Forms.RadioButton()
        Me.rtbSidetoneLvl = New System.Windows.Forms.RichTextBox()
        Me._hsbAdjust_7 = New System.Windows.Forms.HScrollBar()
        Me._cmdTune_7 = New System.Windows.Forms.Button()
        Me._cmdSave_7 = New System.Windows.Forms.Button()
        Me.cmdCancel_7 = New System.Windows.Forms.Button()
        Me.MainMenu1.SuspendLayout()
        Me.pnlStatus.SuspendLayout()
        Me.pnlStatus2.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.flpMain.SuspendLayout()
        Me.pnlType.SuspendLayout()
        Me.pnlOptions.SuspendLayout()
        Me.pnlBatteryOpt.SuspendLayout()
        Me.pnlTune.SuspendLayout()
        Me.pnlSelect.SuspendLayout()
        Me.flpSelect.SuspendLayout()
        Me.tlpTX_Analog_Digital.SuspendLayout()
        Me.flpAlign.SuspendLayout()
        Me.pnlFreq.SuspendLayout()
        Me.pnlFreq2.SuspendLayout()
        Me.pnlTone.SuspendLayout()
        Me.pnlTone2.SuspendLayout()
        Me.pnlPower.SuspendLayout()
        Me.pnlPower2.SuspendLayout()
        Me.pnlDev.SuspendLayout()
        Me.pnlDev2.SuspendLayout()
        Me.pnl2Tone.SuspendLayout()
        Me.pnl2Tone2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._menuFile_0, Me._menuRadio_0, Me._menuEdit_0, Me.menuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(800, 24)
        Me.MainMenu1.TabIndex = 0
        '
        '_menuFile_0
        '
        Me._menuFile_0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mfileOpen, Me.mfileSave, Me._mFile_3, Me.mfilePrint, Me.mfilePrintPreview, Me.mfilePageSetup, Me._mFile_5, Me.mfileQuit})
        Me._menuFile_0.Name = "_menuFile_0"
        Me._menuFile_0.Text = "&File"
        '
        'mfileOpen
        '
        Me.mfileOpen.Name = "mfileOpen"
        Me.mfileOpen.Text = "&Open..."
        '
        'mfileSave
        '
        Me.mfileSave.Name = "mfileSave"
        Me.mfileSave.Text = "&Save..."
        '
        '_mFile_3
        '
        Me._mFile_3.Name = "_mFile_3"
        '
        'mfilePrint
        '
        Me.mfilePrint.Name = "mfilePrint"
        Me.mfilePrint.Text = "&Print..."
        '
        'mfilePrintPreview
        '
        Me.mfilePrintPreview.Name = "mfilePrintPreview"
        Me.mfilePrintPreview.Text = "Print Pre&view..."
        '
        'mfilePageSetup
        '
        Me.mfilePageSetup.Name = "mfilePageSetup"
        Me.mfilePageSetup.Text = "Page Set&up..."
        '
        '_mFile_5
        '
        Me._mFile_5.Name = "_mFile_5"
        '
        'mfileQuit
        '
        Me.mfileQuit.Name = "mfileQuit"
        Me.mfileQuit.Text = "&Quit"
        '
        '_menuRadio_0
        '
        Me._menuRadio_0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mradioRead, Me.mradioProgram, Me.AutoRead, Me._mRadio_3, Me.mradioTerminal, Me.tsmradioFirmware})
        Me._menuRadio_0.Name = "_menuRadio_0"
        Me._menuRadio_0.Text = "&Radio"
        '
        'mradioRead
        '
        Me.mradioRead.Name = "mradioRead"
        Me.mradioRead.Text = "&Read"
        '
        'mradioProgram
        '
        Me.mradioProgram.Name = "mradioProgram"
        Me.mradioProgram.Text = "&Program"
        '
        'AutoRead
        '
        Me.AutoRead.Name = "AutoRead"
        Me.AutoRead.Text = "&Auto Read"
        '
        '_mRadio_3
        '
        Me._mRadio_3.Name = "_mRadio_3"
        '
        'mradioTerminal
        '
        Me.mradioTerminal.Name = "mradioTerminal"
        Me.mradioTerminal.Text = "&Terminal"
        '
        'tsmradioFirmware
        '
        Me.tsmradioFirmware.Name = "tsmradioFirmware"
        Me.tsmradioFirmware.Text = "&Firmware Update..."
        '
        '_menuEdit_0
        '
        Me._menuEdit_0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mEdit_Frequency, Me.mEditNXDN, Me.mFrequency_Table, Me.ToolStripSeparator2, Me.mEditMessages, Me.mRadioID, Me.ToolStripSeparator3, Me.mTuneRadio})
        Me._menuEdit_0.Name = "_menuEdit_0"
        Me._menuEdit_0.Text = "&Edit"
        '
        'mEdit_Frequency
        '
        Me.mEdit_Frequency.Name = "mEdit_Frequency"
        Me.mEdit_Frequency.Text = "&Frequency..."
        '
        'mEditNXDN
        '
        Me.mEditNXDN.Name = "mEditNXDN"
        Me.mEditNXDN.Text = "&NXDN Channel..."
        '
        'mFrequency_Table
        '
        Me.mFrequency_Table.Name = "mFrequency_Table"
        Me.mFrequency_Table.Text = "Frequency &Table..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'mEditMessages
        '
        Me.mEditMessages.Name = "mEditMessages"
        Me.mEditMessages.Text = "&Messages..."
        '
        'mRadioID
        '
        Me.mRadioID.Name = "mRadioID"
        Me.mRadioID.Text = "Radio &ID..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'mTuneRadio
        '
        Me.mTuneRadio.Name = "mTuneRadio"
        Me.mTuneRadio.Text = "T&une Radio..."
        '
        'menuHelp
        '
        Me.menuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmQ_Series, Me.tsmNXDN_Series, Me.tsmDMR_Series})
        Me.menuHelp.Name = "menuHelp"
        Me.menuHelp.Text = "&Help"
        '
        'tsmQ_Series
        '
        Me.tsmQ_Series.Name = "tsmQ_Series"
        Me.tsmQ_Series.Text = "&Q Series"
        '
        'tsmNXDN_Series
        '
        Me.tsmNXDN_Series.Name = "tsmNXDN_Series"
        Me.tsmNXDN_Series.Text = "&NXDN Series"
        '
        'tsmDMR_Series
        '
        Me.tsmDMR_Series.Name = "tsmDMR_Series"
        Me.tsmDMR_Series.Text = "&DMR Series"
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 2400
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "Radio Settings"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.Document = Me.PrintDocument1
        '
        'pnlStatus
        '
        Me.pnlStatus.Controls.Add(Me.ProgressBar1)
        Me.pnlStatus.Controls.Add(Me.LabelStatus2)
        Me.pnlStatus.Controls.Add(Me.LabelStatus)
        Me.pnlStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlStatus.Size = New System.Drawing.Size(800, 52)
        Me.pnlStatus.Visible = False
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.TabIndex = 0
        '
        'LabelStatus
        '
        Me.LabelStatus.AutoSize = True
        Me.LabelStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatus.Location = New System.Drawing.Point(8, 6)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.TabIndex = 0
        Me.LabelStatus.Text = ""
        '
        'LabelStatus2
        '
        Me.LabelStatus2.AutoSize = True
        Me.LabelStatus2.Location = New System.Drawing.Point(8, 28)
        Me.LabelStatus2.Name = "LabelStatus2"
        Me.LabelStatus2.TabIndex = 1
        Me.LabelStatus2.Text = ""
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(420, 14)
        Me.ProgressBar1.Size = New System.Drawing.Size(360, 22)
        Me.ProgressBar1.Visible = False
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.TabIndex = 2
        '
        'pnlStatus2
        '
        Me.pnlStatus2.Controls.Add(Me.cmdExit)
        Me.pnlStatus2.Controls.Add(Me.lblComStatus)
        Me.pnlStatus2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlStatus2.Size = New System.Drawing.Size(800, 34)
        Me.pnlStatus2.Name = "pnlStatus2"
        Me.pnlStatus2.TabIndex = 1
        '
        'lblComStatus
        '
        Me.lblComStatus.AutoSize = True
        Me.lblComStatus.Location = New System.Drawing.Point(8, 10)
        Me.lblComStatus.Name = "lblComStatus"
        Me.lblComStatus.TabIndex = 0
        Me.lblComStatus.Text = "Dis-Connected"
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.Location = New System.Drawing.Point(712, 3)
        Me.cmdExit.Size = New System.Drawing.Size(80, 28)
        Me.cmdExit.UseVisualStyleBackColor = True
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.TabIndex = 1
        Me.cmdExit.Text = "E&xit"
        '
        'rtbTerminal
        '
        Me.rtbTerminal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbTerminal.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbTerminal.Visible = False
        Me.rtbTerminal.Name = "rtbTerminal"
        Me.rtbTerminal.TabIndex = 2
        Me.rtbTerminal.Text = ""
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.flpMain)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.TabIndex = 3
        '
        'flpMain
        '
        Me.flpMain.Controls.Add(Me.pnlType)
        Me.flpMain.Controls.Add(Me.pnlOptions)
        Me.flpMain.Controls.Add(Me.pnlBatteryOpt)
        Me.flpMain.AutoScroll = True
        Me.flpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpMain.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpMain.WrapContents = False
        Me.flpMain.Name = "flpMain"
        Me.flpMain.TabIndex = 0
        '
        'pnlType
        '
        Me.pnlType.Controls.Add(Me.cmdFreqTone)
        Me.pnlType.Controls.Add(Me.rtbCustID)
        Me.pnlType.Controls.Add(Me.lblCustID)
        Me.pnlType.Controls.Add(Me.cmbType)
        Me.pnlType.Controls.Add(Me._lbl1_10)
        Me.pnlType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlType.Size = New System.Drawing.Size(770, 74)
        Me.pnlType.Name = "pnlType"
        Me.pnlType.TabIndex = 0
        '
        '_lbl1_10
        '
        Me._lbl1_10.AutoSize = True
        Me._lbl1_10.Location = New System.Drawing.Point(12, 12)
        Me._lbl1_10.Name = "_lbl1_10"
        Me._lbl1_10.TabIndex = 0
        Me._lbl1_10.Text = "Model:"
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.Location = New System.Drawing.Point(100, 8)
        Me.cmbType.Size = New System.Drawing.Size(200, 21)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.TabIndex = 1
        '
        'lblCustID
        '
        Me.lblCustID.AutoSize = True
        Me.lblCustID.Location = New System.Drawing.Point(12, 43)
        Me.lblCustID.Name = "lblCustID"
        Me.lblCustID.TabIndex = 2
        Me.lblCustID.Text = "Customer ID:"
        '
        'rtbCustID
        '
        Me.rtbCustID.AccessibleName = "Customer ID"
        Me.rtbCustID.Location = New System.Drawing.Point(100, 39)
        Me.rtbCustID.MaxLength = 35
        Me.rtbCustID.Multiline = False
        Me.rtbCustID.Size = New System.Drawing.Size(300, 22)
        Me.rtbCustID.Name = "rtbCustID"
        Me.rtbCustID.TabIndex = 3
        Me.rtbCustID.Text = ""
        '
        'cmdFreqTone
        '
        Me.cmdFreqTone.Location = New System.Drawing.Point(430, 37)
        Me.cmdFreqTone.Size = New System.Drawing.Size(150, 28)
        Me.cmdFreqTone.UseVisualStyleBackColor = True
        Me.cmdFreqTone.Name = "cmdFreqTone"
        Me.cmdFreqTone.TabIndex = 4
        Me.cmdFreqTone.Text = "Frequency / Tone..."
        '
        'pnlOptions
        '
        Me.pnlOptions.Controls.Add(Me.lblWeatherAlertTimeoutUOM)
        Me.pnlOptions.Controls.Add(Me.rtbWeatherAlertTimeout)
        Me.pnlOptions.Controls.Add(Me.lblWeatherAlertTimeout)
        Me.pnlOptions.Controls.Add(Me.cmbWxFreq)
        Me.pnlOptions.Controls.Add(Me.lblWxFreq)
        Me.pnlOptions.Controls.Add(Me.chkWeatherAlertRelayEn)
        Me.pnlOptions.Controls.Add(Me.chkWeatherAlertEn)
        Me.pnlOptions.Controls.Add(Me.lblUOMSpkrVol)
        Me.pnlOptions.Controls.Add(Me.rtbSpkrVol)
        Me.pnlOptions.Controls.Add(Me.lblSpkrVo)
        Me.pnlOptions.Controls.Add(Me.chkPTTProg)
        Me.pnlOptions.Controls.Add(Me.rtbPreAnnounceTone)
        Me.pnlOptions.Controls.Add(Me.lblUOMPreAnnounceTone)
        Me.pnlOptions.Controls.Add(Me.chkPreAnnounceToneEn)
        Me.pnlOptions.Controls.Add(Me.chkSensorOffMsgEn)
        Me.pnlOptions.Controls.Add(Me.chkSensorOnMsgEn)
        Me.pnlOptions.Controls.Add(Me.cmbRecordPlayRepeats)
        Me.pnlOptions.Controls.Add(Me.lblRecordPlayRepeats)
        Me.pnlOptions.Controls.Add(Me.lblUOMDelayMessagePlayback)
        Me.pnlOptions.Controls.Add(Me.rtbDelayMessagePlayback)
        Me.pnlOptions.Controls.Add(Me.lblDelayMessagePlayback)
        Me.pnlOptions.Controls.Add(Me.chkRecord_n_Play)
        Me.pnlOptions.Controls.Add(Me.chkInterruptModeEn)
        Me.pnlOptions.Controls.Add(Me.lblUOMMinimumRelayTime)
        Me.pnlOptions.Controls.Add(Me.rtbMinimumRelayTime)
        Me.pnlOptions.Controls.Add(Me.lblMinimumRelayTime)
        Me.pnlOptions.Controls.Add(Me.chkRelayOp)
        Me.pnlOptions.Controls.Add(Me.lblOptions)
        Me.pnlOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOptions.Size = New System.Drawing.Size(770, 228)
        Me.pnlOptions.Name = "pnlOptions"
        Me.pnlOptions.TabIndex = 1
        '
        'lblOptions
        '
        Me.lblOptions.AutoSize = True
        Me.lblOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOptions.Location = New System.Drawing.Point(8, 4)
        Me.lblOptions.Name = "lblOptions"
        Me.lblOptions.TabIndex = 0
        Me.lblOptions.Text = "Options"
        '
        'chkRelayOp
        '
        Me.chkRelayOp.Location = New System.Drawing.Point(12, 28)
        Me.chkRelayOp.Size = New System.Drawing.Size(140, 20)
        Me.chkRelayOp.UseVisualStyleBackColor = True
        Me.chkRelayOp.Name = "chkRelayOp"
        Me.chkRelayOp.TabIndex = 1
        Me.chkRelayOp.Text = "Relay Latched"
        '
        'lblMinimumRelayTime
        '
        Me.lblMinimumRelayTime.AutoSize = True
        Me.lblMinimumRelayTime.Location = New System.Drawing.Point(220, 31)
        Me.lblMinimumRelayTime.Name = "lblMinimumRelayTime"
        Me.lblMinimumRelayTime.TabIndex = 2
        Me.lblMinimumRelayTime.Text = "Minimum Relay Time"
        '
        'rtbMinimumRelayTime
        '
        Me.rtbMinimumRelayTime.AccessibleName = "Minimum Relay Time"
        Me.rtbMinimumRelayTime.Location = New System.Drawing.Point(350, 27)
        Me.rtbMinimumRelayTime.MaxLength = 3
        Me.rtbMinimumRelayTime.Multiline = False
        Me.rtbMinimumRelayTime.Size = New System.Drawing.Size(50, 22)
        Me.rtbMinimumRelayTime.Tag = "0,255"
        Me.rtbMinimumRelayTime.Name = "rtbMinimumRelayTime"
        Me.rtbMinimumRelayTime.TabIndex = 3
        Me.rtbMinimumRelayTime.Text = ""
        '
        'lblUOMMinimumRelayTime
        '
        Me.lblUOMMinimumRelayTime.AutoSize = True
        Me.lblUOMMinimumRelayTime.Location = New System.Drawing.Point(405, 31)
        Me.lblUOMMinimumRelayTime.Name = "lblUOMMinimumRelayTime"
        Me.lblUOMMinimumRelayTime.TabIndex = 4
        Me.lblUOMMinimumRelayTime.Text = "sec"
        '
        'chkInterruptModeEn
        '
        Me.chkInterruptModeEn.Location = New System.Drawing.Point(12, 56)
        Me.chkInterruptModeEn.Size = New System.Drawing.Size(140, 20)
        Me.chkInterruptModeEn.UseVisualStyleBackColor = True
        Me.chkInterruptModeEn.Name = "chkInterruptModeEn"
        Me.chkInterruptModeEn.TabIndex = 5
        Me.chkInterruptModeEn.Text = "Interrupt Mode"
        '
        'chkRecord_n_Play
        '
        Me.chkRecord_n_Play.Location = New System.Drawing.Point(12, 84)
        Me.chkRecord_n_Play.Size = New System.Drawing.Size(140, 20)
        Me.chkRecord_n_Play.UseVisualStyleBackColor = True
        Me.chkRecord_n_Play.Name = "chkRecord_n_Play"
        Me.chkRecord_n_Play.TabIndex = 6
        Me.chkRecord_n_Play.Text = "Record and Play"
        '
        'lblDelayMessagePlayback
        '
        Me.lblDelayMessagePlayback.AutoSize = True
        Me.lblDelayMessagePlayback.Location = New System.Drawing.Point(220, 87)
        Me.lblDelayMessagePlayback.Name = "lblDelayMessagePlayback"
        Me.lblDelayMessagePlayback.TabIndex = 7
        Me.lblDelayMessagePlayback.Text = "Playback Delay"
        '
        'rtbDelayMessagePlayback
        '
        Me.rtbDelayMessagePlayback.AccessibleName = "Playback Delay"
        Me.rtbDelayMessagePlayback.Location = New System.Drawing.Point(350, 83)
        Me.rtbDelayMessagePlayback.MaxLength = 3
        Me.rtbDelayMessagePlayback.Multiline = False
        Me.rtbDelayMessagePlayback.Size = New System.Drawing.Size(50, 22)
        Me.rtbDelayMessagePlayback.Tag = "0,255"
        Me.rtbDelayMessagePlayback.Name = "rtbDelayMessagePlayback"
        Me.rtbDelayMessagePlayback.TabIndex = 8
        Me.rtbDelayMessagePlayback.Text = ""
        '
        'lblUOMDelayMessagePlayback
        '
        Me.lblUOMDelayMessagePlayback.AutoSize = True
        Me.lblUOMDelayMessagePlayback.Location = New System.Drawing.Point(405, 87)
        Me.lblUOMDelayMessagePlayback.Name = "lblUOMDelayMessagePlayback"
        Me.lblUOMDelayMessagePlayback.TabIndex = 9
        Me.lblUOMDelayMessagePlayback.Text = "sec"
        '
        'lblRecordPlayRepeats
        '
        Me.lblRecordPlayRepeats.AutoSize = True
        Me.lblRecordPlayRepeats.Location = New System.Drawing.Point(460, 87)
        Me.lblRecordPlayRepeats.Name = "lblRecordPlayRepeats"
        Me.lblRecordPlayRepeats.TabIndex = 10
        Me.lblRecordPlayRepeats.Text = "Repeats"
        '
        'cmbRecordPlayRepeats
        '
        Me.cmbRecordPlayRepeats.AccessibleName = "Playback Repeats"
        Me.cmbRecordPlayRepeats.FormattingEnabled = True
        Me.cmbRecordPlayRepeats.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cmbRecordPlayRepeats.Location = New System.Drawing.Point(530, 83)
        Me.cmbRecordPlayRepeats.Size = New System.Drawing.Size(60, 21)
        Me.cmbRecordPlayRepeats.Name = "cmbRecordPlayRepeats"
        Me.cmbRecordPlayRepeats.TabIndex = 11
        '
        'chkSensorOnMsgEn
        '
        Me.chkSensorOnMsgEn.Location = New System.Drawing.Point(12, 112)
        Me.chkSensorOnMsgEn.Size = New System.Drawing.Size(180, 20)
        Me.chkSensorOnMsgEn.UseVisualStyleBackColor = True
        Me.chkSensorOnMsgEn.Name = "chkSensorOnMsgEn"
        Me.chkSensorOnMsgEn.TabIndex = 12
        Me.chkSensorOnMsgEn.Text = "Sensor On Message"
        '
        'chkSensorOffMsgEn
        '
        Me.chkSensorOffMsgEn.Location = New System.Drawing.Point(220, 112)
        Me.chkSensorOffMsgEn.Size = New System.Drawing.Size(180, 20)
        Me.chkSensorOffMsgEn.UseVisualStyleBackColor = True
        Me.chkSensorOffMsgEn.Name = "chkSensorOffMsgEn"
        Me.chkSensorOffMsgEn.TabIndex = 13
        Me.chkSensorOffMsgEn.Text = "Sensor Off Message"
        '
        'chkPreAnnounceToneEn
        '
        Me.chkPreAnnounceToneEn.Location = New System.Drawing.Point(12, 140)
        Me.chkPreAnnounceToneEn.Size = New System.Drawing.Size(180, 20)
        Me.chkPreAnnounceToneEn.UseVisualStyleBackColor = True
        Me.chkPreAnnounceToneEn.Name = "chkPreAnnounceToneEn"
        Me.chkPreAnnounceToneEn.TabIndex = 14
        Me.chkPreAnnounceToneEn.Text = "Pre-announce Tone"
        '
        'lblUOMPreAnnounceTone
        '
        Me.lblUOMPreAnnounceTone.AutoSize = True
        Me.lblUOMPreAnnounceTone.Location = New System.Drawing.Point(220, 143)
        Me.lblUOMPreAnnounceTone.Name = "lblUOMPreAnnounceTone"
        Me.lblUOMPreAnnounceTone.TabIndex = 15
        Me.lblUOMPreAnnounceTone.Text = "Tone Level"
        '
        'rtbPreAnnounceTone
        '
        Me.rtbPreAnnounceTone.AccessibleName = "Pre-announce Tone Level"
        Me.rtbPreAnnounceTone.Location = New System.Drawing.Point(350, 139)
        Me.rtbPreAnnounceTone.MaxLength = 2
        Me.rtbPreAnnounceTone.Multiline = False
        Me.rtbPreAnnounceTone.Size = New System.Drawing.Size(50, 22)
        Me.rtbPreAnnounceTone.Tag = "0,15"
        Me.rtbPreAnnounceTone.Name = "rtbPreAnnounceTone"
        Me.rtbPreAnnounceTone.TabIndex = 16
        Me.rtbPreAnnounceTone.Text = ""
        '
        'chkPTTProg
        '
        Me.chkPTTProg.Location = New System.Drawing.Point(12, 168)
        Me.chkPTTProg.Size = New System.Drawing.Size(180, 20)
        Me.chkPTTProg.UseVisualStyleBackColor = True
        Me.chkPTTProg.Name = "chkPTTProg"
        Me.chkPTTProg.TabIndex = 17
        Me.chkPTTProg.Text = "PTT Programming"
        '
        'lblSpkrVo
        '
        Me.lblSpkrVo.AutoSize = True
        Me.lblSpkrVo.Location = New System.Drawing.Point(220, 171)
        Me.lblSpkrVo.Name = "lblSpkrVo"
        Me.lblSpkrVo.TabIndex = 18
        Me.lblSpkrVo.Text = "Speaker Volume"
        '
        'rtbSpkrVol
        '
        Me.rtbSpkrVol.AccessibleName = "Speaker Volume"
        Me.rtbSpkrVol.Location = New System.Drawing.Point(350, 167)
        Me.rtbSpkrVol.MaxLength = 2
        Me.rtbSpkrVol.Multiline = False
        Me.rtbSpkrVol.Size = New System.Drawing.Size(50, 22)
        Me.rtbSpkrVol.Tag = "0,15"
        Me.rtbSpkrVol.Name = "rtbSpkrVol"
        Me.rtbSpkrVol.TabIndex = 19
        Me.rtbSpkrVol.Text = ""
        '
        'lblUOMSpkrVol
        '
        Me.lblUOMSpkrVol.AutoSize = True
        Me.lblUOMSpkrVol.Location = New System.Drawing.Point(405, 171)
        Me.lblUOMSpkrVol.Name = "lblUOMSpkrVol"
        Me.lblUOMSpkrVol.TabIndex = 20
        Me.lblUOMSpkrVol.Text = "0-15"
        '
        'chkWeatherAlertEn
        '
        Me.chkWeatherAlertEn.Location = New System.Drawing.Point(12, 196)
        Me.chkWeatherAlertEn.Size = New System.Drawing.Size(130, 20)
        Me.chkWeatherAlertEn.UseVisualStyleBackColor = True
        Me.chkWeatherAlertEn.Name = "chkWeatherAlertEn"
        Me.chkWeatherAlertEn.TabIndex = 21
        Me.chkWeatherAlertEn.Text = "Weather Alert"
        '
        'chkWeatherAlertRelayEn
        '
        Me.chkWeatherAlertRelayEn.Location = New System.Drawing.Point(150, 196)
        Me.chkWeatherAlertRelayEn.Size = New System.Drawing.Size(150, 20)
        Me.chkWeatherAlertRelayEn.UseVisualStyleBackColor = True
        Me.chkWeatherAlertRelayEn.Name = "chkWeatherAlertRelayEn"
        Me.chkWeatherAlertRelayEn.TabIndex = 22
        Me.chkWeatherAlertRelayEn.Text = "Weather Alert Relay"
        '
        'lblWxFreq
        '
        Me.lblWxFreq.AutoSize = True
        Me.lblWxFreq.Location = New System.Drawing.Point(310, 199)
        Me.lblWxFreq.Name = "lblWxFreq"
        Me.lblWxFreq.TabIndex = 23
        Me.lblWxFreq.Text = "Channel"
        '
        'cmbWxFreq
        '
        Me.cmbWxFreq.AccessibleName = "Weather Channel"
        Me.cmbWxFreq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWxFreq.FormattingEnabled = True
        Me.cmbWxFreq.Items.AddRange(New Object() {"WX1 162.550", "WX2 162.400", "WX3 162.475", "WX4 162.425", "WX5 162.450", "WX6 162.500", "WX7 162.525"})
        Me.cmbWxFreq.Location = New System.Drawing.Point(370, 195)
        Me.cmbWxFreq.Size = New System.Drawing.Size(110, 21)
        Me.cmbWxFreq.Name = "cmbWxFreq"
        Me.cmbWxFreq.TabIndex = 24
        '
        'lblWeatherAlertTimeout
        '
        Me.lblWeatherAlertTimeout.AutoSize = True
        Me.lblWeatherAlertTimeout.Location = New System.Drawing.Point(490, 199)
        Me.lblWeatherAlertTimeout.Name = "lblWeatherAlertTimeout"
        Me.lblWeatherAlertTimeout.TabIndex = 25
        Me.lblWeatherAlertTimeout.Text = "Timeout"
        '
        'rtbWeatherAlertTimeout
        '
        Me.rtbWeatherAlertTimeout.AccessibleName = "Weather Alert Timeout"
        Me.rtbWeatherAlertTimeout.Location = New System.Drawing.Point(550, 195)
        Me.rtbWeatherAlertTimeout.MaxLength = 3
        Me.rtbWeatherAlertTimeout.Multiline = False
        Me.rtbWeatherAlertTimeout.Size = New System.Drawing.Size(50, 22)
        Me.rtbWeatherAlertTimeout.Tag = "0,255"
        Me.rtbWeatherAlertTimeout.Name = "rtbWeatherAlertTimeout"
        Me.rtbWeatherAlertTimeout.TabIndex = 26
        Me.rtbWeatherAlertTimeout.Text = ""
        '
        'lblWeatherAlertTimeoutUOM
        '
        Me.lblWeatherAlertTimeoutUOM.AutoSize = True
        Me.lblWeatherAlertTimeoutUOM.Location = New System.Drawing.Point(605, 199)
        Me.lblWeatherAlertTimeoutUOM.Name = "lblWeatherAlertTimeoutUOM"
        Me.lblWeatherAlertTimeoutUOM.TabIndex = 27
        Me.lblWeatherAlertTimeoutUOM.Text = "min"
        '
        'pnlBatteryOpt
        '
        Me.pnlBatteryOpt.Controls.Add(Me.lblUOMBattSvrDelayTm)
        Me.pnlBatteryOpt.Controls.Add(Me.rtbBattSvrDelayTm)
        Me.pnlBatteryOpt.Controls.Add(Me.lblBattSvrDelayTm)
        Me.pnlBatteryOpt.Controls.Add(Me.LblUOMBattSvrSleepTm)
        Me.pnlBatteryOpt.Controls.Add(Me.rtbBattSvrSleepTm)
        Me.pnlBatteryOpt.Controls.Add(Me.lblBattSvrSleepTm)
        Me.pnlBatteryOpt.Controls.Add(Me.chkBatterySaverEn)
        Me.pnlBatteryOpt.Controls.Add(Me.chkLowBatAlert)
        Me.pnlBatteryOpt.Controls.Add(Me.rbSolarPowered)
        Me.pnlBatteryOpt.Controls.Add(Me.rbBatBackUp)
        Me.pnlBatteryOpt.Controls.Add(Me.lblBatteryOpt)
        Me.pnlBatteryOpt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBatteryOpt.Size = New System.Drawing.Size(770, 90)
        Me.pnlBatteryOpt.Name = "pnlBatteryOpt"
        Me.pnlBatteryOpt.TabIndex = 2
        '
        'lblBatteryOpt
        '
        Me.lblBatteryOpt.AutoSize = True
        Me.lblBatteryOpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBatteryOpt.Location = New System.Drawing.Point(8, 4)
        Me.lblBatteryOpt.Name = "lblBatteryOpt"
        Me.lblBatteryOpt.TabIndex = 0
        Me.lblBatteryOpt.Text = "Battery"
        '
        'rbBatBackUp
        '
        Me.rbBatBackUp.Location = New System.Drawing.Point(12, 28)
        Me.rbBatBackUp.Size = New System.Drawing.Size(130, 20)
        Me.rbBatBackUp.UseVisualStyleBackColor = True
        Me.rbBatBackUp.Name = "rbBatBackUp"
        Me.rbBatBackUp.TabIndex = 1
        Me.rbBatBackUp.Text = "Battery Back-up"
        '
        'rbSolarPowered
        '
        Me.rbSolarPowered.Location = New System.Drawing.Point(150, 28)
        Me.rbSolarPowered.Size = New System.Drawing.Size(130, 20)
        Me.rbSolarPowered.UseVisualStyleBackColor = True
        Me.rbSolarPowered.Name = "rbSolarPowered"
        Me.rbSolarPowered.TabIndex = 2
        Me.rbSolarPowered.Text = "Solar Powered"
        '
        'chkLowBatAlert
        '
        Me.chkLowBatAlert.Location = New System.Drawing.Point(300, 28)
        Me.chkLowBatAlert.Size = New System.Drawing.Size(150, 20)
        Me.chkLowBatAlert.UseVisualStyleBackColor = True
        Me.chkLowBatAlert.Name = "chkLowBatAlert"
        Me.chkLowBatAlert.TabIndex = 3
        Me.chkLowBatAlert.Text = "Low Battery Alert"
        '
        'chkBatterySaverEn
        '
        Me.chkBatterySaverEn.Location = New System.Drawing.Point(12, 58)
        Me.chkBatterySaverEn.Size = New System.Drawing.Size(130, 20)
        Me.chkBatterySaverEn.UseVisualStyleBackColor = True
        Me.chkBatterySaverEn.Name = "chkBatterySaverEn"
        Me.chkBatterySaverEn.TabIndex = 4
        Me.chkBatterySaverEn.Text = "Battery Saver"
        '
        'lblBattSvrSleepTm
        '
        Me.lblBattSvrSleepTm.AutoSize = True
        Me.lblBattSvrSleepTm.Location = New System.Drawing.Point(150, 61)
        Me.lblBattSvrSleepTm.Name = "lblBattSvrSleepTm"
        Me.lblBattSvrSleepTm.TabIndex = 5
        Me.lblBattSvrSleepTm.Text = "Sleep Time"
        '
        'rtbBattSvrSleepTm
        '
        Me.rtbBattSvrSleepTm.AccessibleName = "Battery Saver Sleep Time"
        Me.rtbBattSvrSleepTm.Location = New System.Drawing.Point(230, 57)
        Me.rtbBattSvrSleepTm.MaxLength = 3
        Me.rtbBattSvrSleepTm.Multiline = False
        Me.rtbBattSvrSleepTm.Size = New System.Drawing.Size(50, 22)
        Me.rtbBattSvrSleepTm.Tag = "0,255"
        Me.rtbBattSvrSleepTm.Name = "rtbBattSvrSleepTm"
        Me.rtbBattSvrSleepTm.TabIndex = 6
        Me.rtbBattSvrSleepTm.Text = ""
        '
        'LblUOMBattSvrSleepTm
        '
        Me.LblUOMBattSvrSleepTm.AutoSize = True
        Me.LblUOMBattSvrSleepTm.Location = New System.Drawing.Point(285, 61)
        Me.LblUOMBattSvrSleepTm.Name = "LblUOMBattSvrSleepTm"
        Me.LblUOMBattSvrSleepTm.TabIndex = 7
        Me.LblUOMBattSvrSleepTm.Text = "sec"
        '
        'lblBattSvrDelayTm
        '
        Me.lblBattSvrDelayTm.AutoSize = True
        Me.lblBattSvrDelayTm.Location = New System.Drawing.Point(330, 61)
        Me.lblBattSvrDelayTm.Name = "lblBattSvrDelayTm"
        Me.lblBattSvrDelayTm.TabIndex = 8
        Me.lblBattSvrDelayTm.Text = "Delay Time"
        '
        'rtbBattSvrDelayTm
        '
        Me.rtbBattSvrDelayTm.AccessibleName = "Battery Saver Delay Time"
        Me.rtbBattSvrDelayTm.Location = New System.Drawing.Point(410, 57)
        Me.rtbBattSvrDelayTm.MaxLength = 3
        Me.rtbBattSvrDelayTm.Multiline = False
        Me.rtbBattSvrDelayTm.Size = New System.Drawing.Size(50, 22)
        Me.rtbBattSvrDelayTm.Tag = "0,255"
        Me.rtbBattSvrDelayTm.Name = "rtbBattSvrDelayTm"
        Me.rtbBattSvrDelayTm.TabIndex = 9
        Me.rtbBattSvrDelayTm.Text = ""
        '
        'lblUOMBattSvrDelayTm
        '
        Me.lblUOMBattSvrDelayTm.AutoSize = True
        Me.lblUOMBattSvrDelayTm.Location = New System.Drawing.Point(465, 61)
        Me.lblUOMBattSvrDelayTm.Name = "lblUOMBattSvrDelayTm"
        Me.lblUOMBattSvrDelayTm.TabIndex = 10
        Me.lblUOMBattSvrDelayTm.Text = "sec"
        '
        'pnlTune
        '
        Me.pnlTune.Controls.Add(Me.flpAlign)
        Me.pnlTune.Controls.Add(Me.tlpTX_Analog_Digital)
        Me.pnlTune.Controls.Add(Me._lblFreq_0)
        Me.pnlTune.Controls.Add(Me.rtbFreq)
        Me.pnlTune.Controls.Add(Me.chkSetFreq)
        Me.pnlTune.Controls.Add(Me.pnlSelect)
        Me.pnlTune.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTune.Visible = False
        Me.pnlTune.Name = "pnlTune"
        Me.pnlTune.TabIndex = 4
        '
        'pnlSelect
        '
        Me.pnlSelect.Controls.Add(Me.flpSelect)
        Me.pnlSelect.Controls.Add(Me.lblSelect)
        Me.pnlSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSelect.Location = New System.Drawing.Point(4, 4)
        Me.pnlSelect.Size = New System.Drawing.Size(170, 320)
        Me.pnlSelect.Name = "pnlSelect"
        Me.pnlSelect.TabIndex = 0
        '
        'lblSelect
        '
        Me.lblSelect.AutoSize = True
        Me.lblSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelect.Location = New System.Drawing.Point(8, 4)
        Me.lblSelect.Name = "lblSelect"
        Me.lblSelect.TabIndex = 0
        Me.lblSelect.Text = "Select"
        '
        'flpSelect
        '
        Me.flpSelect.Controls.Add(Me.cmdFreq)
        Me.flpSelect.Controls.Add(Me.cmdTone)
        Me.flpSelect.Controls.Add(Me.cmdPower)
        Me.flpSelect.Controls.Add(Me.cmdModBal)
        Me.flpSelect.Controls.Add(Me.cmdDev)
        Me.flpSelect.Controls.Add(Me.cmdDTMF)
        Me.flpSelect.Controls.Add(Me.cmdUser)
        Me.flpSelect.Controls.Add(Me.cmdReset)
        Me.flpSelect.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpSelect.Location = New System.Drawing.Point(4, 24)
        Me.flpSelect.Size = New System.Drawing.Size(160, 290)
        Me.flpSelect.Name = "flpSelect"
        Me.flpSelect.TabIndex = 1
        '
        'cmdFreq
        '
        Me.cmdFreq.Size = New System.Drawing.Size(150, 30)
        Me.cmdFreq.UseVisualStyleBackColor = True
        Me.cmdFreq.Name = "cmdFreq"
        Me.cmdFreq.TabIndex = 0
        Me.cmdFreq.Text = "Frequency"
        '
        'cmdTone
        '
        Me.cmdTone.Size = New System.Drawing.Size(150, 30)
        Me.cmdTone.UseVisualStyleBackColor = True
        Me.cmdTone.Name = "cmdTone"
        Me.cmdTone.TabIndex = 1
        Me.cmdTone.Text = "Tone Deviation"
        '
        'cmdPower
        '
        Me.cmdPower.Size = New System.Drawing.Size(150, 30)
        Me.cmdPower.UseVisualStyleBackColor = True
        Me.cmdPower.Name = "cmdPower"
        Me.cmdPower.TabIndex = 2
        Me.cmdPower.Text = "Power"
        '
        'cmdModBal
        '
        Me.cmdModBal.Size = New System.Drawing.Size(150, 30)
        Me.cmdModBal.UseVisualStyleBackColor = True
        Me.cmdModBal.Name = "cmdModBal"
        Me.cmdModBal.TabIndex = 3
        Me.cmdModBal.Text = "Mod Balance"
        '
        'cmdDev
        '
        Me.cmdDev.Size = New System.Drawing.Size(150, 30)
        Me.cmdDev.UseVisualStyleBackColor = True
        Me.cmdDev.Name = "cmdDev"
        Me.cmdDev.TabIndex = 4
        Me.cmdDev.Text = "Voice Deviation"
        '
        'cmdDTMF
        '
        Me.cmdDTMF.Size = New System.Drawing.Size(150, 30)
        Me.cmdDTMF.UseVisualStyleBackColor = True
        Me.cmdDTMF.Name = "cmdDTMF"
        Me.cmdDTMF.TabIndex = 5
        Me.cmdDTMF.Text = "DTMF"
        '
        'cmdUser
        '
        Me.cmdUser.Size = New System.Drawing.Size(150, 30)
        Me.cmdUser.UseVisualStyleBackColor = True
        Me.cmdUser.Name = "cmdUser"
        Me.cmdUser.TabIndex = 6
        Me.cmdUser.Text = "User Values"
        '
        'cmdReset
        '
        Me.cmdReset.Size = New System.Drawing.Size(150, 30)
        Me.cmdReset.UseVisualStyleBackColor = True
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.TabIndex = 7
        Me.cmdReset.Text = "Factory Defaults"
        '
        'chkSetFreq
        '
        Me.chkSetFreq.Location = New System.Drawing.Point(190, 10)
        Me.chkSetFreq.Size = New System.Drawing.Size(70, 20)
        Me.chkSetFreq.UseVisualStyleBackColor = True
        Me.chkSetFreq.Name = "chkSetFreq"
        Me.chkSetFreq.TabIndex = 1
        Me.chkSetFreq.Text = "Tune on"
        '
        'rtbFreq
        '
        Me.rtbFreq.Location = New System.Drawing.Point(262, 7)
        Me.rtbFreq.MaxLength = 10
        Me.rtbFreq.Multiline = False
        Me.rtbFreq.Size = New System.Drawing.Size(100, 22)
        Me.rtbFreq.Name = "rtbFreq"
        Me.rtbFreq.TabIndex = 2
        Me.rtbFreq.Text = ""
        '
        '_lblFreq_0
        '
        Me._lblFreq_0.AutoSize = True
        Me._lblFreq_0.Location = New System.Drawing.Point(366, 11)
        Me._lblFreq_0.Name = "_lblFreq_0"
        Me._lblFreq_0.TabIndex = 3
        Me._lblFreq_0.Text = "MHz"
        '
        'tlpTX_Analog_Digital
        '
        Me.tlpTX_Analog_Digital.Controls.Add(Me.rbAnalogTX, 0, 0)
        Me.tlpTX_Analog_Digital.Controls.Add(Me.rbNXDN_DMR_TX, 1, 0)
        Me.tlpTX_Analog_Digital.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTX_Analog_Digital.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTX_Analog_Digital.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTX_Analog_Digital.ColumnCount = 2
        Me.tlpTX_Analog_Digital.Location = New System.Drawing.Point(420, 4)
        Me.tlpTX_Analog_Digital.RowCount = 1
        Me.tlpTX_Analog_Digital.Size = New System.Drawing.Size(220, 28)
        Me.tlpTX_Analog_Digital.Visible = False
        Me.tlpTX_Analog_Digital.Name = "tlpTX_Analog_Digital"
        Me.tlpTX_Analog_Digital.TabIndex = 4
        '
        'rbAnalogTX
        '
        Me.rbAnalogTX.Checked = True
        Me.rbAnalogTX.Location = New System.Drawing.Point(3, 3)
        Me.rbAnalogTX.Size = New System.Drawing.Size(100, 20)
        Me.rbAnalogTX.UseVisualStyleBackColor = True
        Me.rbAnalogTX.Name = "rbAnalogTX"
        Me.rbAnalogTX.TabIndex = 0
        Me.rbAnalogTX.Text = "Analog"
        '
        'rbNXDN_DMR_TX
        '
        Me.rbNXDN_DMR_TX.Location = New System.Drawing.Point(113, 3)
        Me.rbNXDN_DMR_TX.Size = New System.Drawing.Size(100, 20)
        Me.rbNXDN_DMR_TX.UseVisualStyleBackColor = True
        Me.rbNXDN_DMR_TX.Name = "rbNXDN_DMR_TX"
        Me.rbNXDN_DMR_TX.TabIndex = 1
        Me.rbNXDN_DMR_TX.Text = "Digital"
        '
        'flpAlign
        '
        Me.flpAlign.Controls.Add(Me.pnlFreq)
        Me.flpAlign.Controls.Add(Me.pnlTone)
        Me.flpAlign.Controls.Add(Me.pnlPower)
        Me.flpAlign.Controls.Add(Me.pnlDev)
        Me.flpAlign.Controls.Add(Me.pnl2Tone)
        Me.flpAlign.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpAlign.Location = New System.Drawing.Point(180, 40)
        Me.flpAlign.Size = New System.Drawing.Size(600, 420)
        Me.flpAlign.WrapContents = False
        Me.flpAlign.Name = "flpAlign"
        Me.flpAlign.TabIndex = 5
        '
        'pnlFreq
        '
        Me.pnlFreq.Controls.Add(Me.pnlFreq2)
        Me.pnlFreq.Controls.Add(Me.lblFreq)
        Me.pnlFreq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFreq.Size = New System.Drawing.Size(580, 190)
        Me.pnlFreq.Visible = False
        Me.pnlFreq.Name = "pnlFreq"
        Me.pnlFreq.TabIndex = 0
        '
        'lblFreq
        '
        Me.lblFreq.AutoSize = True
        Me.lblFreq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFreq.Location = New System.Drawing.Point(8, 4)
        Me.lblFreq.Name = "lblFreq"
        Me.lblFreq.TabIndex = 0
        Me.lblFreq.Text = "Frequency"
        '
        'pnlFreq2
        '
        Me.pnlFreq2.Controls.Add(Me.cmdCancel_1)
        Me.pnlFreq2.Controls.Add(Me._cmdSave_1)
        Me.pnlFreq2.Controls.Add(Me._cmdTune_1)
        Me.pnlFreq2.Controls.Add(Me._hsbAdjust_1)
        Me.pnlFreq2.Controls.Add(Me.rtbDigFreqAdj)
        Me.pnlFreq2.Controls.Add(Me.rbDigFreqAdj)
        Me.pnlFreq2.Controls.Add(Me.rtbFreqAdj)
        Me.pnlFreq2.Controls.Add(Me._OptSelect_1)
        Me.pnlFreq2.Location = New System.Drawing.Point(4, 24)
        Me.pnlFreq2.Size = New System.Drawing.Size(570, 160)
        Me.pnlFreq2.Name = "pnlFreq2"
        Me.pnlFreq2.TabIndex = 1
        '
        '_OptSelect_1
        '
        Me._OptSelect_1.Location = New System.Drawing.Point(10, 8)
        Me._OptSelect_1.Size = New System.Drawing.Size(230, 20)
        Me._OptSelect_1.Tag = "1"
        Me._OptSelect_1.UseVisualStyleBackColor = True
        Me._OptSelect_1.Name = "_OptSelect_1"
        Me._OptSelect_1.TabIndex = 0
        Me._OptSelect_1.Text = "Frequency Reference"
        '
        'rtbFreqAdj
        '
        Me.rtbFreqAdj.Location = New System.Drawing.Point(260, 6)
        Me.rtbFreqAdj.MaxLength = 3
        Me.rtbFreqAdj.Multiline = False
        Me.rtbFreqAdj.ReadOnly = True
        Me.rtbFreqAdj.Size = New System.Drawing.Size(60, 22)
        Me.rtbFreqAdj.Name = "rtbFreqAdj"
        Me.rtbFreqAdj.TabIndex = 1
        Me.rtbFreqAdj.Text = ""
        '
        'rbDigFreqAdj
        '
        Me.rbDigFreqAdj.Location = New System.Drawing.Point(10, 36)
        Me.rbDigFreqAdj.Size = New System.Drawing.Size(230, 20)
        Me.rbDigFreqAdj.Tag = "2"
        Me.rbDigFreqAdj.UseVisualStyleBackColor = True
        Me.rbDigFreqAdj.Name = "rbDigFreqAdj"
        Me.rbDigFreqAdj.TabIndex = 2
        Me.rbDigFreqAdj.Text = "Frequency Reference 2"
        '
        'rtbDigFreqAdj
        '
        Me.rtbDigFreqAdj.Location = New System.Drawing.Point(260, 34)
        Me.rtbDigFreqAdj.MaxLength = 3
        Me.rtbDigFreqAdj.Multiline = False
        Me.rtbDigFreqAdj.ReadOnly = True
        Me.rtbDigFreqAdj.Size = New System.Drawing.Size(60, 22)
        Me.rtbDigFreqAdj.Name = "rtbDigFreqAdj"
        Me.rtbDigFreqAdj.TabIndex = 3
        Me.rtbDigFreqAdj.Text = ""
        '
        '_hsbAdjust_1
        '
        Me._hsbAdjust_1.LargeChange = 1
        Me._hsbAdjust_1.Location = New System.Drawing.Point(10, 68)
        Me._hsbAdjust_1.Maximum = 255
        Me._hsbAdjust_1.Size = New System.Drawing.Size(400, 20)
        Me._hsbAdjust_1.Name = "_hsbAdjust_1"
        Me._hsbAdjust_1.TabIndex = 4
        '
        '_cmdTune_1
        '
        Me._cmdTune_1.Location = New System.Drawing.Point(10, 98)
        Me._cmdTune_1.Size = New System.Drawing.Size(80, 28)
        Me._cmdTune_1.UseVisualStyleBackColor = True
        Me._cmdTune_1.Name = "_cmdTune_1"
        Me._cmdTune_1.TabIndex = 5
        Me._cmdTune_1.Text = "Tune"
        '
        '_cmdSave_1
        '
        Me._cmdSave_1.Location = New System.Drawing.Point(100, 98)
        Me._cmdSave_1.Size = New System.Drawing.Size(80, 28)
        Me._cmdSave_1.UseVisualStyleBackColor = True
        Me._cmdSave_1.Name = "_cmdSave_1"
        Me._cmdSave_1.TabIndex = 6
        Me._cmdSave_1.Text = "Save"
        '
        'cmdCancel_1
        '
        Me.cmdCancel_1.Location = New System.Drawing.Point(190, 98)
        Me.cmdCancel_1.Size = New System.Drawing.Size(80, 28)
        Me.cmdCancel_1.UseVisualStyleBackColor = True
        Me.cmdCancel_1.Name = "cmdCancel_1"
        Me.cmdCancel_1.TabIndex = 7
        Me.cmdCancel_1.Text = "Cancel"
        '
        'pnlTone
        '
        Me.pnlTone.Controls.Add(Me.pnlTone2)
        Me.pnlTone.Controls.Add(Me.lblTone)
        Me.pnlTone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTone.Size = New System.Drawing.Size(580, 190)
        Me.pnlTone.Visible = False
        Me.pnlTone.Name = "pnlTone"
        Me.pnlTone.TabIndex = 1
        '
        'lblTone
        '
        Me.lblTone.AutoSize = True
        Me.lblTone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTone.Location = New System.Drawing.Point(8, 4)
        Me.lblTone.Name = "lblTone"
        Me.lblTone.TabIndex = 0
        Me.lblTone.Text = "Tone Deviation"
        '
        'pnlTone2
        '
        Me.pnlTone2.Controls.Add(Me.cmdCancel_3)
        Me.pnlTone2.Controls.Add(Me._cmdSave_3)
        Me.pnlTone2.Controls.Add(Me._cmdTune_3)
        Me.pnlTone2.Controls.Add(Me._hsbAdjust_3)
        Me.pnlTone2.Controls.Add(Me.rtbQCDevNB)
        Me.pnlTone2.Controls.Add(Me._OptSelect_5)
        Me.pnlTone2.Controls.Add(Me.rtbQCDevWB)
        Me.pnlTone2.Controls.Add(Me._OptSelect_4)
        Me.pnlTone2.Location = New System.Drawing.Point(4, 24)
        Me.pnlTone2.Size = New System.Drawing.Size(570, 160)
        Me.pnlTone2.Name = "pnlTone2"
        Me.pnlTone2.TabIndex = 1
        '
        '_OptSelect_4
        '
        Me._OptSelect_4.Location = New System.Drawing.Point(10, 8)
        Me._OptSelect_4.Size = New System.Drawing.Size(230, 20)
        Me._OptSelect_4.Tag = "4"
        Me._OptSelect_4.UseVisualStyleBackColor = True
        Me._OptSelect_4.Name = "_OptSelect_4"
        Me._OptSelect_4.TabIndex = 0
        Me._OptSelect_4.Text = "Wideband"
        '
        'rtbQCDevWB
        '
        Me.rtbQCDevWB.Location = New System.Drawing.Point(260, 6)
        Me.rtbQCDevWB.MaxLength = 3
        Me.rtbQCDevWB.Multiline = False
        Me.rtbQCDevWB.ReadOnly = True
        Me.rtbQCDevWB.Size = New System.Drawing.Size(60, 22)
        Me.rtbQCDevWB.Name = "rtbQCDevWB"
        Me.rtbQCDevWB.TabIndex = 1
        Me.rtbQCDevWB.Text = ""
        '
        '_OptSelect_5
        '
        Me._OptSelect_5.Location = New System.Drawing.Point(10, 36)
        Me._OptSelect_5.Size = New System.Drawing.Size(230, 20)
        Me._OptSelect_5.Tag = "5"
        Me._OptSelect_5.UseVisualStyleBackColor = True
        Me._OptSelect_5.Name = "_OptSelect_5"
        Me._OptSelect_5.TabIndex = 2
        Me._OptSelect_5.Text = "Narrowband"
        '
        'rtbQCDevNB
        '
        Me.rtbQCDevNB.Location = New System.Drawing.Point(260, 34)
        Me.rtbQCDevNB.MaxLength = 3
        Me.rtbQCDevNB.Multiline = False
        Me.rtbQCDevNB.ReadOnly = True
        Me.rtbQCDevNB.Size = New System.Drawing.Size(60, 22)
        Me.rtbQCDevNB.Name = "rtbQCDevNB"
        Me.rtbQCDevNB.TabIndex = 3
        Me.rtbQCDevNB.Text = ""
        '
        '_hsbAdjust_3
        '
        Me._hsbAdjust_3.LargeChange = 1
        Me._hsbAdjust_3.Location = New System.Drawing.Point(10, 68)
        Me._hsbAdjust_3.Maximum = 255
        Me._hsbAdjust_3.Size = New System.Drawing.Size(400, 20)
        Me._hsbAdjust_3.Name = "_hsbAdjust_3"
        Me._hsbAdjust_3.TabIndex = 4
        '
        '_cmdTune_3
        '
        Me._cmdTune_3.Location = New System.Drawing.Point(10, 98)
        Me._cmdTune_3.Size = New System.Drawing.Size(80, 28)
        Me._cmdTune_3.UseVisualStyleBackColor = True
        Me._cmdTune_3.Name = "_cmdTune_3"
        Me._cmdTune_3.TabIndex = 5
        Me._cmdTune_3.Text = "Tune"
        '
        '_cmdSave_3
        '
        Me._cmdSave_3.Location = New System.Drawing.Point(100, 98)
        Me._cmdSave_3.Size = New System.Drawing.Size(80, 28)
        Me._cmdSave_3.UseVisualStyleBackColor = True
        Me._cmdSave_3.Name = "_cmdSave_3"
        Me._cmdSave_3.TabIndex = 6
        Me._cmdSave_3.Text = "Save"
        '
        'cmdCancel_3
        '
        Me.cmdCancel_3.Location = New System.Drawing.Point(190, 98)
        Me.cmdCancel_3.Size = New System.Drawing.Size(80, 28)
        Me.cmdCancel_3.UseVisualStyleBackColor = True
        Me.cmdCancel_3.Name = "cmdCancel_3"
        Me.cmdCancel_3.TabIndex = 7
        Me.cmdCancel_3.Text = "Cancel"
        '
        'pnlPower
        '
        Me.pnlPower.Controls.Add(Me.pnlPower2)
        Me.pnlPower.Controls.Add(Me.lblPower)
        Me.pnlPower.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPower.Size = New System.Drawing.Size(580, 246)
        Me.pnlPower.Visible = False
        Me.pnlPower.Name = "pnlPower"
        Me.pnlPower.TabIndex = 2
        '
        'lblPower
        '
        Me.lblPower.AutoSize = True
        Me.lblPower.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPower.Location = New System.Drawing.Point(8, 4)
        Me.lblPower.Name = "lblPower"
        Me.lblPower.TabIndex = 0
        Me.lblPower.Text = "Power and Mod Balance"
        '
        'pnlPower2
        '
        Me.pnlPower2.Controls.Add(Me.cmdCancel_5)
        Me.pnlPower2.Controls.Add(Me._cmdSave_5)
        Me.pnlPower2.Controls.Add(Me._cmdTune_5)
        Me.pnlPower2.Controls.Add(Me._hsbAdjust_5)
        Me.pnlPower2.Controls.Add(Me.rtbLowPwrBal)
        Me.pnlPower2.Controls.Add(Me._OptSelect_23)
        Me.pnlPower2.Controls.Add(Me.rtbHighPwrBal)
        Me.pnlPower2.Controls.Add(Me._OptSelect_22)
        Me.pnlPower2.Controls.Add(Me.rtbLowPwr)
        Me.pnlPower2.Controls.Add(Me._OptSelect_21)
        Me.pnlPower2.Controls.Add(Me.rtbHighPwr)
        Me.pnlPower2.Controls.Add(Me._OptSelect_20)
        Me.pnlPower2.Location = New System.Drawing.Point(4, 24)
        Me.pnlPower2.Size = New System.Drawing.Size(570, 216)
        Me.pnlPower2.Name = "pnlPower2"
        Me.pnlPower2.TabIndex = 1
        '
        '_OptSelect_20
        '
        Me._OptSelect_20.Location = New System.Drawing.Point(10, 8)
        Me._OptSelect_20.Size = New System.Drawing.Size(230, 20)
        Me._OptSelect_20.Tag = "20"
        Me._OptSelect_20.UseVisualStyleBackColor = True
        Me._OptSelect_20.Name = "_OptSelect_20"
        Me._OptSelect_20.TabIndex = 0
        Me._OptSelect_20.Text = "High Power"
        '
        'rtbHighPwr
        '
        Me.rtbHighPwr.Location = New System.Drawing.Point(260, 6)
        Me.rtbHighPwr.MaxLength = 3
        Me.rtbHighPwr.Multiline = False
        Me.rtbHighPwr.ReadOnly = True
        Me.rtbHighPwr.Size = New System.Drawing.Size(60, 22)
        Me.rtbHighPwr.Name = "rtbHighPwr"
        Me.rtbHighPwr.TabIndex = 1
        Me.rtbHighPwr.Text = ""
        '
        '_OptSelect_21
        '
        Me._OptSelect_21.Location = New System.Drawing.Point(10, 36)
        Me._OptSelect_21.Size = New System.Drawing.Size(230, 20)
        Me._OptSelect_21.Tag = "21"
        Me._OptSelect_21.UseVisualStyleBackColor = True
        Me._OptSelect_21.Name = "_OptSelect_21"
        Me._OptSelect_21.TabIndex = 2
        Me._OptSelect_21.Text = "Low Power"
        '
        'rtbLowPwr
        '
        Me.rtbLowPwr.Location = New System.Drawing.Point(260, 34)
        Me.rtbLowPwr.MaxLength = 3
        Me.rtbLowPwr.Multiline = False
        Me.rtbLowPwr.ReadOnly = True
        Me.rtbLowPwr.Size = New System.Drawing.Size(60, 22)
        Me.rtbLowPwr.Name = "rtbLowPwr"
        Me.rtbLowPwr.TabIndex = 3
        Me.rtbLowPwr.Text = ""
        '
        '_OptSelect_22
        '
        Me._OptSelect_22.Location = New System.Drawing.Point(10, 64)
        Me._OptSelect_22.Size = New System.Drawing.Size(230, 20)
        Me._OptSelect_22.Tag = "22"
        Me._OptSelect_22.UseVisualStyleBackColor = True
        Me._OptSelect_22.Name = "_OptSelect_22"
        Me._OptSelect_22.TabIndex = 4
        Me._OptSelect_22.Text = "Mod Balance"
        '
        'rtbHighPwrBal
        '
        Me.rtbHighPwrBal.Location = New System.Drawing.Point(260, 62)
        Me.rtbHighPwrBal.MaxLength = 3
        Me.rtbHighPwrBal.Multiline = False
        Me.rtbHighPwrBal.ReadOnly = True
        Me.rtbHighPwrBal.Size = New System.Drawing.Size(60, 22)
        Me.rtbHighPwrBal.Name = "rtbHighPwrBal"
        Me.rtbHighPwrBal.TabIndex = 5
        Me.rtbHighPwrBal.Text = ""
        '
        '_OptSelect_23
        '
        Me._OptSelect_23.Location = New System.Drawing.Point(10, 92)
        Me._OptSelect_23.Size = New System.Drawing.Size(230, 20)
        Me._OptSelect_23.Tag = "23"
        Me._OptSelect_23.UseVisualStyleBackColor = True
        Me._OptSelect_23.Name = "_OptSelect_23"
        Me._OptSelect_23.TabIndex = 6
        Me._OptSelect_23.Text = "Balance Slope"
        '
        'rtbLowPwrBal
        '
        Me.rtbLowPwrBal.Location = New System.Drawing.Point(260, 90)
        Me.rtbLowPwrBal.MaxLength = 3
        Me.rtbLowPwrBal.Multiline = False
        Me.rtbLowPwrBal.ReadOnly = True
        Me.rtbLowPwrBal.Size = New System.Drawing.Size(60, 22)
        Me.rtbLowPwrBal.Name = "rtbLowPwrBal"
        Me.rtbLowPwrBal.TabIndex = 7
        Me.rtbLowPwrBal.Text = ""
        '
        '_hsbAdjust_5
        '
        Me._hsbAdjust_5.LargeChange = 1
        Me._hsbAdjust_5.Location = New System.Drawing.Point(10, 124)
        Me._hsbAdjust_5.Maximum = 255
        Me._hsbAdjust_5.Size = New System.Drawing.Size(400, 20)
        Me._hsbAdjust_5.Name = "_hsbAdjust_5"
        Me._hsbAdjust_5.TabIndex = 8
        '
        '_cmdTune_5
        '
        Me._cmdTune_5.Location = New System.Drawing.Point(10, 154)
        Me._cmdTune_5.Size = New System.Drawing.Size(80, 28)
        Me._cmdTune_5.UseVisualStyleBackColor = True
        Me._cmdTune_5.Name = "_cmdTune_5"
        Me._cmdTune_5.TabIndex = 9
        Me._cmdTune_5.Text = "Tune"
        '
        '_cmdSave_5
        '
        Me._cmdSave_5.Location = New System.Drawing.Point(100, 154)
        Me._cmdSave_5.Size = New System.Drawing.Size(80, 28)
        Me._cmdSave_5.UseVisualStyleBackColor = True
        Me._cmdSave_5.Name = "_cmdSave_5"
        Me._cmdSave_5.TabIndex = 10
        Me._cmdSave_5.Text = "Save"
        '
        'cmdCancel_5
        '
        Me.cmdCancel_5.Location = New System.Drawing.Point(190, 154)
        Me.cmdCancel_5.Size = New System.Drawing.Size(80, 28)
        Me.cmdCancel_5.UseVisualStyleBackColor = True
        Me.cmdCancel_5.Name = "cmdCancel_5"
        Me.cmdCancel_5.TabIndex = 11
        Me.cmdCancel_5.Text = "Cancel"
        '
        'pnlDev
        '
        Me.pnlDev.Controls.Add(Me.pnlDev2)
        Me.pnlDev.Controls.Add(Me.lblDev)
        Me.pnlDev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDev.Size = New System.Drawing.Size(580, 302)
        Me.pnlDev.Visible = False
        Me.pnlDev.Name = "pnlDev"
        Me.pnlDev.TabIndex = 3
        '
        'lblDev
        '
        Me.lblDev.AutoSize = True
        Me.lblDev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDev.Location = New System.Drawing.Point(8, 4)
        Me.lblDev.Name = "lblDev"
        Me.lblDev.TabIndex = 0
        Me.lblDev.Text = "Voice Deviation"
        '
        'pnlDev2
        '
        Me.pnlDev2.Controls.Add(Me.cmdCancel_4)
        Me.pnlDev2.Controls.Add(Me._cmdSave_4)
        Me.pnlDev2.Controls.Add(Me._cmdTune_4)
        Me.pnlDev2.Controls.Add(Me._hsbAdjust_4)
        Me.pnlDev2.Controls.Add(Me.rtbDigitalSuperDev)
        Me.pnlDev2.Controls.Add(Me.rbDigitalSuperDev)
        Me.pnlDev2.Controls.Add(Me.rtbDigitalDev)
        Me.pnlDev2.Controls.Add(Me.rbDigitalDev)
        Me.pnlDev2.Controls.Add(Me.rtbVoiceQCNB)
        Me.pnlDev2.Controls.Add(Me._OptSelect_13)
        Me.pnlDev2.Controls.Add(Me.rtbVoiceNB)
        Me.pnlDev2.Controls.Add(Me._OptSelect_12)
        Me.pnlDev2.Controls.Add(Me.rtbVoiceQCWB)
        Me.pnlDev2.Controls.Add(Me._OptSelect_11)
        Me.pnlDev2.Controls.Add(Me.rtbVoiceWB)
        Me.pnlDev2.Controls.Add(Me._OptSelect_10)
        Me.pnlDev2.Location = New System.Drawing.Point(4, 24)
        Me.pnlDev2.Size = New System.Drawing.Size(570, 272)
        Me.pnlDev2.Name = "pnlDev2"
        Me.pnlDev2.TabIndex = 1
        '
        '_OptSelect_10
        '
        Me._OptSelect_10.Location = New System.Drawing.Point(10, 8)
        Me._OptSelect_10.Size = New System.Drawing.Size(230, 20)
        Me._OptSelect_10.Tag = "10"
        Me._OptSelect_10.UseVisualStyleBackColor = True
        Me._OptSelect_10.Name = "_OptSelect_10"
        Me._OptSelect_10.TabIndex = 0
        Me._OptSelect_10.Text = "Voice Wideband"
        '
        'rtbVoiceWB
        '
        Me.rtbVoiceWB.Location = New System.Drawing.Point(260, 6)
        Me.rtbVoiceWB.MaxLength = 3
        Me.rtbVoiceWB.Multiline = False
        Me.rtbVoiceWB.ReadOnly = True
        Me.rtbVoiceWB.Size = New System.Drawing.Size(60, 22)
        Me.rtbVoiceWB.Name = "rtbVoiceWB"
        Me.rtbVoiceWB.TabIndex = 1
        Me.rtbVoiceWB.Text = ""
        '
        '_OptSelect_11
        '
        Me._OptSelect_11.Location = New System.Drawing.Point(10, 36)
        Me._OptSelect_11.Size = New System.Drawing.Size(230, 20)
        Me._OptSelect_11.Tag = "11"
        Me._OptSelect_11.UseVisualStyleBackColor = True
        Me._OptSelect_11.Name = "_OptSelect_11"
        Me._OptSelect_11.TabIndex = 2
        Me._OptSelect_11.Text = "Voice and Tone Wideband"
        '
        'rtbVoiceQCWB
        '
        Me.rtbVoiceQCWB.Location = New System.Drawing.Point(260, 34)
        Me.rtbVoiceQCWB.MaxLength = 3
        Me.rtbVoiceQCWB.Multiline = False
        Me.rtbVoiceQCWB.ReadOnly = True
        Me.rtbVoiceQCWB.Size = New System.Drawing.Size(60, 22)
        Me.rtbVoiceQCWB.Name = "rtbVoiceQCWB"
        Me.rtbVoiceQCWB.TabIndex = 3
        Me.rtbVoiceQCWB.Text = ""
        '
        '_OptSelect_12
        '
        Me._OptSelect_12.Location = New System.Drawing.Point(10, 64)
        Me._OptSelect_12.Size = New System.Drawing.Size(230, 20)
        Me._OptSelect_12.Tag = "12"
        Me._OptSelect_12.UseVisualStyleBackColor = True
        Me._OptSelect_12.Name = "_OptSelect_12"
        Me._OptSelect_12.TabIndex = 4
        Me._OptSelect_12.Text = "Voice Narrowband"
        '
        'rtbVoiceNB
        '
        Me.rtbVoiceNB.Location = New System.Drawing.Point(260, 62)
        Me.rtbVoiceNB.MaxLength = 3
        Me.rtbVoiceNB.Multiline = False
        Me.rtbVoiceNB.ReadOnly = True
        Me.rtbVoiceNB.Size = New System.Drawing.Size(60, 22)
        Me.rtbVoiceNB.Name = "rtbVoiceNB"
        Me.rtbVoiceNB.TabIndex = 5
        Me.rtbVoiceNB.Text = ""
        '
        '_OptSelect_13
        '
        Me._OptSelect_13.Location = New System.Drawing.Point(10, 92)
        Me._OptSelect_13.Size = New System.Drawing.Size(230, 20)
        Me._OptSelect_13.Tag = "13"
        Me._OptSelect_13.UseVisualStyleBackColor = True
        Me._OptSelect_13.Name = "_OptSelect_13"
        Me._OptSelect_13.TabIndex = 6
        Me._OptSelect_13.Text = "Voice and Tone Narrowband"
        '
        'rtbVoiceQCNB
        '
        Me.rtbVoiceQCNB.Location = New System.Drawing.Point(260, 90)
        Me.rtbVoiceQCNB.MaxLength = 3
        Me.rtbVoiceQCNB.Multiline = False
        Me.rtbVoiceQCNB.ReadOnly = True
        Me.rtbVoiceQCNB.Size = New System.Drawing.Size(60, 22)
        Me.rtbVoiceQCNB.Name = "rtbVoiceQCNB"
        Me.rtbVoiceQCNB.TabIndex = 7
        Me.rtbVoiceQCNB.Text = ""
        '
        'rbDigitalDev
        '
        Me.rbDigitalDev.Location = New System.Drawing.Point(10, 120)
        Me.rbDigitalDev.Size = New System.Drawing.Size(230, 20)
        Me.rbDigitalDev.Tag = "14"
        Me.rbDigitalDev.UseVisualStyleBackColor = True
        Me.rbDigitalDev.Name = "rbDigitalDev"
        Me.rbDigitalDev.TabIndex = 8
        Me.rbDigitalDev.Text = "Digital"
        '
        'rtbDigitalDev
        '
        Me.rtbDigitalDev.Location = New System.Drawing.Point(260, 118)
        Me.rtbDigitalDev.MaxLength = 3
        Me.rtbDigitalDev.Multiline = False
        Me.rtbDigitalDev.ReadOnly = True
        Me.rtbDigitalDev.Size = New System.Drawing.Size(60, 22)
        Me.rtbDigitalDev.Name = "rtbDigitalDev"
        Me.rtbDigitalDev.TabIndex = 9
        Me.rtbDigitalDev.Text = ""
        '
        'rbDigitalSuperDev
        '
        Me.rbDigitalSuperDev.Location = New System.Drawing.Point(10, 148)
        Me.rbDigitalSuperDev.Size = New System.Drawing.Size(230, 20)
        Me.rbDigitalSuperDev.Tag = "15"
        Me.rbDigitalSuperDev.UseVisualStyleBackColor = True
        Me.rbDigitalSuperDev.Name = "rbDigitalSuperDev"
        Me.rbDigitalSuperDev.TabIndex = 10
        Me.rbDigitalSuperDev.Text = "Digital Super Narrow"
        '
        'rtbDigitalSuperDev
        '
        Me.rtbDigitalSuperDev.Location = New System.Drawing.Point(260, 146)
        Me.rtbDigitalSuperDev.MaxLength = 3
        Me.rtbDigitalSuperDev.Multiline = False
        Me.rtbDigitalSuperDev.ReadOnly = True
        Me.rtbDigitalSuperDev.Size = New System.Drawing.Size(60, 22)
        Me.rtbDigitalSuperDev.Name = "rtbDigitalSuperDev"
        Me.rtbDigitalSuperDev.TabIndex = 11
        Me.rtbDigitalSuperDev.Text = ""
        '
        '_hsbAdjust_4
        '
        Me._hsbAdjust_4.LargeChange = 1
        Me._hsbAdjust_4.Location = New System.Drawing.Point(10, 180)
        Me._hsbAdjust_4.Maximum = 255
        Me._hsbAdjust_4.Size = New System.Drawing.Size(400, 20)
        Me._hsbAdjust_4.Name = "_hsbAdjust_4"
        Me._hsbAdjust_4.TabIndex = 12
        '
        '_cmdTune_4
        '
        Me._cmdTune_4.Location = New System.Drawing.Point(10, 210)
        Me._cmdTune_4.Size = New System.Drawing.Size(80, 28)
        Me._cmdTune_4.UseVisualStyleBackColor = True
        Me._cmdTune_4.Name = "_cmdTune_4"
        Me._cmdTune_4.TabIndex = 13
        Me._cmdTune_4.Text = "Tune"
        '
        '_cmdSave_4
        '
        Me._cmdSave_4.Location = New System.Drawing.Point(100, 210)
        Me._cmdSave_4.Size = New System.Drawing.Size(80, 28)
        Me._cmdSave_4.UseVisualStyleBackColor = True
        Me._cmdSave_4.Name = "_cmdSave_4"
        Me._cmdSave_4.TabIndex = 14
        Me._cmdSave_4.Text = "Save"
        '
        'cmdCancel_4
        '
        Me.cmdCancel_4.Location = New System.Drawing.Point(190, 210)
        Me.cmdCancel_4.Size = New System.Drawing.Size(80, 28)
        Me.cmdCancel_4.UseVisualStyleBackColor = True
        Me.cmdCancel_4.Name = "cmdCancel_4"
        Me.cmdCancel_4.TabIndex = 15
        Me.cmdCancel_4.Text = "Cancel"
        '
        'pnl2Tone
        '
        Me.pnl2Tone.Controls.Add(Me.pnl2Tone2)
        Me.pnl2Tone.Controls.Add(Me.lbl2Tone)
        Me.pnl2Tone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl2Tone.Size = New System.Drawing.Size(580, 330)
        Me.pnl2Tone.Visible = False
        Me.pnl2Tone.Name = "pnl2Tone"
        Me.pnl2Tone.TabIndex = 4
        '
        'lbl2Tone
        '
        Me.lbl2Tone.AutoSize = True
        Me.lbl2Tone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2Tone.Location = New System.Drawing.Point(8, 4)
        Me.lbl2Tone.Name = "lbl2Tone"
        Me.lbl2Tone.TabIndex = 0
        Me.lbl2Tone.Text = "DTMF"
        '
        'pnl2Tone2
        '
        Me.pnl2Tone2.Controls.Add(Me.cmdCancel_7)
        Me.pnl2Tone2.Controls.Add(Me._cmdSave_7)
        Me.pnl2Tone2.Controls.Add(Me._cmdTune_7)
        Me.pnl2Tone2.Controls.Add(Me._hsbAdjust_7)
        Me.pnl2Tone2.Controls.Add(Me.rtbSidetoneLvl)
        Me.pnl2Tone2.Controls.Add(Me._OptSelect_36)
        Me.pnl2Tone2.Controls.Add(Me.rtb2ToneStartDly)
        Me.pnl2Tone2.Controls.Add(Me._OptSelect_35)
        Me.pnl2Tone2.Controls.Add(Me.rtbDTMFStartDly)
        Me.pnl2Tone2.Controls.Add(Me._OptSelect_34)
        Me.pnl2Tone2.Controls.Add(Me.rtbDTMFOffTime)
        Me.pnl2Tone2.Controls.Add(Me._OptSelect_33)
        Me.pnl2Tone2.Controls.Add(Me.rtbDTMFOnTime)
        Me.pnl2Tone2.Controls.Add(Me._OptSelect_32)
        Me.pnl2Tone2.Controls.Add(Me.rtb2toneNBDev)
        Me.pnl2Tone2.Controls.Add(Me._OptSelect_31)
        Me.pnl2Tone2.Controls.Add(Me.rtb2toneWBDev)
        Me.pnl2Tone2.Controls.Add(Me._OptSelect_30)
        Me.pnl2Tone2.Location = New System.Drawing.Point(4, 24)
        Me.pnl2Tone2.Size = New System.Drawing.Size(570, 300)
        Me.pnl2Tone2.Name = "pnl2Tone2"
        Me.pnl2Tone2.TabIndex = 1
        '
        '_OptSelect_30
        '
        Me._OptSelect_30.Location = New System.Drawing.Point(10, 8)
        Me._OptSelect_30.Size = New System.Drawing.Size(230, 20)
        Me._OptSelect_30.Tag = "30"
        Me._OptSelect_30.UseVisualStyleBackColor = True
        Me._OptSelect_30.Name = "_OptSelect_30"
        Me._OptSelect_30.TabIndex = 0
        Me._OptSelect_30.Text = "DTMF Deviation Wideband"
        '
        'rtb2toneWBDev
        '
        Me.rtb2toneWBDev.Location = New System.Drawing.Point(260, 6)
        Me.rtb2toneWBDev.MaxLength = 3
        Me.rtb2toneWBDev.Multiline = False
        Me.rtb2toneWBDev.ReadOnly = True
        Me.rtb2toneWBDev.Size = New System.Drawing.Size(60, 22)
        Me.rtb2toneWBDev.Name = "rtb2toneWBDev"
        Me.rtb2toneWBDev.TabIndex = 1
        Me.rtb2toneWBDev.Text = ""
        '
        '_OptSelect_31
        '
        Me._OptSelect_31.Location = New System.Drawing.Point(10, 36)
        Me._OptSelect_31.Size = New System.Drawing.Size(230, 20)
        Me._OptSelect_31.Tag = "31"
        Me._OptSelect_31.UseVisualStyleBackColor = True
        Me._OptSelect_31.Name = "_OptSelect_31"
        Me._OptSelect_31.TabIndex = 2
        Me._OptSelect_31.Text = "DTMF Deviation Narrowband"
        '
        'rtb2toneNBDev
        '
        Me.rtb2toneNBDev.Location = New System.Drawing.Point(260, 34)
        Me.rtb2toneNBDev.MaxLength = 3
        Me.rtb2toneNBDev.Multiline = False
        Me.rtb2toneNBDev.ReadOnly = True
        Me.rtb2toneNBDev.Size = New System.Drawing.Size(60, 22)
        Me.rtb2toneNBDev.Name = "rtb2toneNBDev"
        Me.rtb2toneNBDev.TabIndex = 3
        Me.rtb2toneNBDev.Text = ""
        '
        '_OptSelect_32
        '
        Me._OptSelect_32.Location = New System.Drawing.Point(10, 64)
        Me._OptSelect_32.Size = New System.Drawing.Size(230, 20)
        Me._OptSelect_32.Tag = "32"
        Me._OptSelect_32.UseVisualStyleBackColor = True
        Me._OptSelect_32.Name = "_OptSelect_32"
        Me._OptSelect_32.TabIndex = 4
        Me._OptSelect_32.Text = "DTMF On Time"
        '
        'rtbDTMFOnTime
        '
        Me.rtbDTMFOnTime.AccessibleName = "DTMF On Time"
        Me.rtbDTMFOnTime.Location = New System.Drawing.Point(260, 62)
        Me.rtbDTMFOnTime.MaxLength = 3
        Me.rtbDTMFOnTime.Multiline = False
        Me.rtbDTMFOnTime.Size = New System.Drawing.Size(60, 22)
        Me.rtbDTMFOnTime.Tag = "0,255"
        Me.rtbDTMFOnTime.Name = "rtbDTMFOnTime"
        Me.rtbDTMFOnTime.TabIndex = 5
        Me.rtbDTMFOnTime.Text = ""
        '
        '_OptSelect_33
        '
        Me._OptSelect_33.Location = New System.Drawing.Point(10, 92)
        Me._OptSelect_33.Size = New System.Drawing.Size(230, 20)
        Me._OptSelect_33.Tag = "33"
        Me._OptSelect_33.UseVisualStyleBackColor = True
        Me._OptSelect_33.Name = "_OptSelect_33"
        Me._OptSelect_33.TabIndex = 6
        Me._OptSelect_33.Text = "DTMF Off Time"
        '
        'rtbDTMFOffTime
        '
        Me.rtbDTMFOffTime.AccessibleName = "DTMF Off Time"
        Me.rtbDTMFOffTime.Location = New System.Drawing.Point(260, 90)
        Me.rtbDTMFOffTime.MaxLength = 3
        Me.rtbDTMFOffTime.Multiline = False
        Me.rtbDTMFOffTime.Size = New System.Drawing.Size(60, 22)
        Me.rtbDTMFOffTime.Tag = "0,255"
        Me.rtbDTMFOffTime.Name = "rtbDTMFOffTime"
        Me.rtbDTMFOffTime.TabIndex = 7
        Me.rtbDTMFOffTime.Text = ""
        '
        '_OptSelect_34
        '
        Me._OptSelect_34.Location = New System.Drawing.Point(10, 120)
        Me._OptSelect_34.Size = New System.Drawing.Size(230, 20)
        Me._OptSelect_34.Tag = "34"
        Me._OptSelect_34.UseVisualStyleBackColor = True
        Me._OptSelect_34.Name = "_OptSelect_34"
        Me._OptSelect_34.TabIndex = 8
        Me._OptSelect_34.Text = "DTMF Start Delay"
        '
        'rtbDTMFStartDly
        '
        Me.rtbDTMFStartDly.AccessibleName = "DTMF Start Delay"
        Me.rtbDTMFStartDly.Location = New System.Drawing.Point(260, 118)
        Me.rtbDTMFStartDly.MaxLength = 3
        Me.rtbDTMFStartDly.Multiline = False
        Me.rtbDTMFStartDly.Size = New System.Drawing.Size(60, 22)
        Me.rtbDTMFStartDly.Tag = "0,255"
        Me.rtbDTMFStartDly.Name = "rtbDTMFStartDly"
        Me.rtbDTMFStartDly.TabIndex = 9
        Me.rtbDTMFStartDly.Text = ""
        '
        '_OptSelect_35
        '
        Me._OptSelect_35.Location = New System.Drawing.Point(10, 148)
        Me._OptSelect_35.Size = New System.Drawing.Size(230, 20)
        Me._OptSelect_35.Tag = "35"
        Me._OptSelect_35.UseVisualStyleBackColor = True
        Me._OptSelect_35.Name = "_OptSelect_35"
        Me._OptSelect_35.TabIndex = 10
        Me._OptSelect_35.Text = "2-Tone Start Delay"
        '
        'rtb2ToneStartDly
        '
        Me.rtb2ToneStartDly.Location = New System.Drawing.Point(260, 146)
        Me.rtb2ToneStartDly.MaxLength = 3
        Me.rtb2ToneStartDly.Multiline = False
        Me.rtb2ToneStartDly.ReadOnly = True
        Me.rtb2ToneStartDly.Size = New System.Drawing.Size(60, 22)
        Me.rtb2ToneStartDly.Name = "rtb2ToneStartDly"
        Me.rtb2ToneStartDly.TabIndex = 11
        Me.rtb2ToneStartDly.Text = ""
        '
        '_OptSelect_36
        '
        Me._OptSelect_36.Location = New System.Drawing.Point(10, 176)
        Me._OptSelect_36.Size = New System.Drawing.Size(230, 20)
        Me._OptSelect_36.Tag = "36"
        Me._OptSelect_36.UseVisualStyleBackColor = True
        Me._OptSelect_36.Name = "_OptSelect_36"
        Me._OptSelect_36.TabIndex = 12
        Me._OptSelect_36.Text = "Sidetone Level"
        '
        'rtbSidetoneLvl
        '
        Me.rtbSidetoneLvl.Location = New System.Drawing.Point(260, 174)
        Me.rtbSidetoneLvl.MaxLength = 3
        Me.rtbSidetoneLvl.Multiline = False
        Me.rtbSidetoneLvl.ReadOnly = True
        Me.rtbSidetoneLvl.Size = New System.Drawing.Size(60, 22)
        Me.rtbSidetoneLvl.Name = "rtbSidetoneLvl"
        Me.rtbSidetoneLvl.TabIndex = 13
        Me.rtbSidetoneLvl.Text = ""
        '
        '_hsbAdjust_7
        '
        Me._hsbAdjust_7.LargeChange = 1
        Me._hsbAdjust_7.Location = New System.Drawing.Point(10, 208)
        Me._hsbAdjust_7.Maximum = 255
        Me._hsbAdjust_7.Size = New System.Drawing.Size(400, 20)
        Me._hsbAdjust_7.Name = "_hsbAdjust_7"
        Me._hsbAdjust_7.TabIndex = 14
        '
        '_cmdTune_7
        '
        Me._cmdTune_7.Location = New System.Drawing.Point(10, 238)
        Me._cmdTune_7.Size = New System.Drawing.Size(80, 28)
        Me._cmdTune_7.UseVisualStyleBackColor = True
        Me._cmdTune_7.Name = "_cmdTune_7"
        Me._cmdTune_7.TabIndex = 15
        Me._cmdTune_7.Text = "Tune"
        '
        '_cmdSave_7
        '
        Me._cmdSave_7.Location = New System.Drawing.Point(100, 238)
        Me._cmdSave_7.Size = New System.Drawing.Size(80, 28)
        Me._cmdSave_7.UseVisualStyleBackColor = True
        Me._cmdSave_7.Name = "_cmdSave_7"
        Me._cmdSave_7.TabIndex = 16
        Me._cmdSave_7.Text = "Save"
        '
        'cmdCancel_7
        '
        Me.cmdCancel_7.Location = New System.Drawing.Point(190, 238)
        Me.cmdCancel_7.Size = New System.Drawing.Size(80, 28)
        Me.cmdCancel_7.UseVisualStyleBackColor = True
        Me.cmdCancel_7.Name = "cmdCancel_7"
        Me.cmdCancel_7.TabIndex = 17
        Me.cmdCancel_7.Text = "Cancel"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 560)
        Me.Controls.Add(Me.rtbTerminal)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlTune)
        Me.Controls.Add(Me.pnlStatus)
        Me.Controls.Add(Me.pnlStatus2)
        Me.Controls.Add(Me.MainMenu1)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LMPCPS"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlStatus.PerformLayout()
        Me.pnlStatus2.ResumeLayout(False)
        Me.pnlStatus2.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.flpMain.ResumeLayout(False)
        Me.flpMain.PerformLayout()
        Me.pnlType.ResumeLayout(False)
        Me.pnlType.PerformLayout()
        Me.pnlOptions.ResumeLayout(False)
        Me.pnlOptions.PerformLayout()
        Me.pnlBatteryOpt.ResumeLayout(False)
        Me.pnlBatteryOpt.PerformLayout()
        Me.pnlTune.ResumeLayout(False)
        Me.pnlTune.PerformLayout()
        Me.pnlSelect.ResumeLayout(False)
        Me.pnlSelect.PerformLayout()
        Me.flpSelect.ResumeLayout(False)
        Me.flpSelect.PerformLayout()
        Me.tlpTX_Analog_Digital.ResumeLayout(False)
        Me.tlpTX_Analog_Digital.PerformLayout()
        Me.flpAlign.ResumeLayout(False)
        Me.flpAlign.PerformLayout()
        Me.pnlFreq.ResumeLayout(False)
        Me.pnlFreq.PerformLayout()
        Me.pnlFreq2.ResumeLayout(False)
        Me.pnlFreq2.PerformLayout()
        Me.pnlTone.ResumeLayout(False)
        Me.pnlTone.PerformLayout()
        Me.pnlTone2.ResumeLayout(False)
        Me.pnlTone2.PerformLayout()
        Me.pnlPower.ResumeLayout(False)
        Me.pnlPower.PerformLayout()
        Me.pnlPower2.ResumeLayout(False)
        Me.pnlPower2.PerformLayout()
        Me.pnlDev.ResumeLayout(False)
        Me.pnlDev.PerformLayout()
        Me.pnlDev2.ResumeLayout(False)
        Me.pnlDev2.PerformLayout()
        Me.pnl2Tone.ResumeLayout(False)
        Me.pnl2Tone.PerformLayout()
        Me.pnl2Tone2.ResumeLayout(False)
        Me.pnl2Tone2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
