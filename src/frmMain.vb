' Main window of a programming and alignment tool for a two-way radio. At start it fills the model
' list and starts a background search for the cable. Radio reads and opened files land in
' RadioData and the model globals, and LoadMainFormData copies them onto the screen.
' CommitMainFormData copies the screen back before a program or a save. Tuning works on
' currAlignmentData and RadioData.UserPrefs, with snapshots that Cancel restores. The InProcess
' and loading flags keep the read, program and model-change handlers from re-entering one another.
Imports System.Management
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.IO
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents rtbTerminal As System.Windows.Forms.RichTextBox
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents mFrequency_Table As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mEdit_Frequency As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents mfilePageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mfilePrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents AutoRead As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mEditMessages As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlType As System.Windows.Forms.Panel
    Friend WithEvents rtbCustID As System.Windows.Forms.RichTextBox
    Friend WithEvents mEditNXDN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtbBattSvrSleepTm As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbSpkrVol As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlOptions As System.Windows.Forms.Panel
    Friend WithEvents lblOptions As System.Windows.Forms.Label
    Friend WithEvents pnlStatus As System.Windows.Forms.Panel
    Friend WithEvents lblComStatus As System.Windows.Forms.Label
    Friend WithEvents flpMain As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlStatus2 As System.Windows.Forms.Panel
    Friend WithEvents pnlTune As System.Windows.Forms.Panel
    Friend WithEvents lblSelect As System.Windows.Forms.Label
    Friend WithEvents flpSelect As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pnlSelect As System.Windows.Forms.Panel
    Friend WithEvents rtbFreq As System.Windows.Forms.RichTextBox
    Friend WithEvents pnl2Tone As System.Windows.Forms.Panel
    Friend WithEvents lbl2Tone As System.Windows.Forms.Label
    Friend WithEvents pnl2Tone2 As System.Windows.Forms.Panel
    Friend WithEvents rtb2toneWBDev As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbDTMFDevHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents rtb2toneNBDev As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbDTMFOffTime As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbDTMFOnTime As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbDTMFStartDly As System.Windows.Forms.RichTextBox
    Friend WithEvents rtb2ToneStartDly As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbSidetoneLvl As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlPower As System.Windows.Forms.Panel
    Friend WithEvents lblPower As System.Windows.Forms.Label
    Friend WithEvents pnlPower2 As System.Windows.Forms.Panel
    Friend WithEvents rtbHighPwrBal As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbLowPwrBal As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbHighPwr As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbPowerHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbLowPwr As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlDev As System.Windows.Forms.Panel
    Friend WithEvents lblDev As System.Windows.Forms.Label
    Friend WithEvents pnlDev2 As System.Windows.Forms.Panel
    Friend WithEvents rtbVoiceQCWB As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbVoiceWB As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbDigitalDev As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' Each option button's Tag holds the number that TuneValue switches on. ShowTuneValues pairs
    ''' each button with the value box on its row.
    ''' </summary>
    Friend WithEvents _OptSelect_11 As System.Windows.Forms.RadioButton
    Friend WithEvents rtbVoiceQCNB As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbVoiceDevHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbVoiceNB As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdCancel_4 As System.Windows.Forms.Button
    Friend WithEvents _OptSelect_13 As System.Windows.Forms.RadioButton
    Friend WithEvents rbDigitalDev As System.Windows.Forms.RadioButton
    Friend WithEvents _cmdSave_4 As System.Windows.Forms.Button
    ''' <summary>
    ''' Each tuning panel has one scroll bar. ShowTuneValues and hsbAdjust_Scroll take the first
    ''' HScrollBar in the panel as that panel's bar.
    ''' </summary>
    Friend WithEvents _hsbAdjust_4 As System.Windows.Forms.HScrollBar
    Friend WithEvents _OptSelect_12 As System.Windows.Forms.RadioButton
    Friend WithEvents _cmdTune_4 As System.Windows.Forms.Button
    Friend WithEvents lblCustID As System.Windows.Forms.Label
    Friend WithEvents pnlTone As System.Windows.Forms.Panel
    Friend WithEvents lblTone As System.Windows.Forms.Label
    Friend WithEvents pnlTone2 As System.Windows.Forms.Panel
    Friend WithEvents rtbQCDevWB As System.Windows.Forms.RichTextBox
    Friend WithEvents _OptSelect_4 As System.Windows.Forms.RadioButton
    Friend WithEvents rtbQCDevNB As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbQCDevHlp As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdCancel_3 As System.Windows.Forms.Button
    Friend WithEvents _cmdTune_3 As System.Windows.Forms.Button
    Friend WithEvents _cmdSave_3 As System.Windows.Forms.Button
    Friend WithEvents _OptSelect_5 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlFreq As System.Windows.Forms.Panel
    Friend WithEvents lblFreq As System.Windows.Forms.Label
    Friend WithEvents pnlFreq2 As System.Windows.Forms.Panel
    Friend WithEvents _cmdTune_1 As System.Windows.Forms.Button
    Friend WithEvents rtbDigFreqAdj As System.Windows.Forms.RichTextBox
    Friend WithEvents rbDigFreqAdj As System.Windows.Forms.RadioButton
    Friend WithEvents rtbFreqAdj As System.Windows.Forms.RichTextBox
    Friend WithEvents _OptSelect_1 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdCancel_1 As System.Windows.Forms.Button
    Friend WithEvents rtbFreqHlp As System.Windows.Forms.RichTextBox
    Friend WithEvents _cmdSave_1 As System.Windows.Forms.Button
    Friend WithEvents _hsbAdjust_1 As System.Windows.Forms.HScrollBar
    Friend WithEvents lblModel As System.Windows.Forms.Label
    Friend WithEvents flpAlign As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents tsmSelcall_Table As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents tsmNXDN_Firmware As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileSaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmQ_Series As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNXDN_Series As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtbDigitalSuperDev As System.Windows.Forms.RichTextBox
    Friend WithEvents rbDigitalSuperDev As System.Windows.Forms.RadioButton
    Friend WithEvents _hsbAdjust_3 As System.Windows.Forms.HScrollBar
    Friend WithEvents tsmDMR_Series As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This group is shown only for NXDN or DMR models; mTuneRadio_Click sets its visibility.
    ''' </summary>
    Friend WithEvents tlpTX_Analog_Digital As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rbNXDN_DMR_TX As System.Windows.Forms.RadioButton
    Friend WithEvents rbAnalogTX As System.Windows.Forms.RadioButton
    Friend WithEvents tsmDMR_Firmware As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkSetFreq As System.Windows.Forms.CheckBox
    Friend WithEvents pnlBatteryOpt As System.Windows.Forms.Panel
    Friend WithEvents lblBatteryOpt As System.Windows.Forms.Label
    Friend WithEvents lblWeather As System.Windows.Forms.Label
    Friend WithEvents pnlWeather2 As System.Windows.Forms.Panel
    Friend WithEvents llblWX As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbWxFreq As System.Windows.Forms.ComboBox
    Friend WithEvents lblWxFreq As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkWeatherAlertEn As System.Windows.Forms.CheckBox
    Friend WithEvents chkRelayOp As System.Windows.Forms.CheckBox
    Friend WithEvents lblUOMRecordPlayRepeats As System.Windows.Forms.Label
    Friend WithEvents cmbRecordPlayRepeats As System.Windows.Forms.ComboBox
    Friend WithEvents rtbDelayMessagePlayback As System.Windows.Forms.RichTextBox
    Friend WithEvents lblUOMDelayMessagePlayback As System.Windows.Forms.Label
    Friend WithEvents lblDelayMessagePlayback As System.Windows.Forms.Label
    Friend WithEvents rtbPreAnnounceTone As System.Windows.Forms.RichTextBox
    Friend WithEvents lblUOMPreAnnounceTone As System.Windows.Forms.Label
    Friend WithEvents chkPreAnnounceToneEn As System.Windows.Forms.CheckBox
    Friend WithEvents rtbWeatherAlertTimeout As System.Windows.Forms.RichTextBox
    Friend WithEvents lblWeatherAlertTimeout As System.Windows.Forms.Label
    Friend WithEvents lblWeatherAlertTimeoutUOM As System.Windows.Forms.Label
    Friend WithEvents lblBattSvrDelayTm As System.Windows.Forms.Label
    Friend WithEvents lblUOMBattSvrDelayTm As System.Windows.Forms.Label
    Friend WithEvents rtbBattSvrDelayTm As System.Windows.Forms.RichTextBox
    Friend WithEvents chkLowBatAlert As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblRecordPlayRepeats As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblMinimumRelayTime As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkSensorOffMsgEn As System.Windows.Forms.CheckBox
    Friend WithEvents chkSensorOnMsgEn As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblUOMMinimumRelayTime As System.Windows.Forms.Label
    Friend WithEvents rtbMinimumRelayTime As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdPlaySensorOffMsg As System.Windows.Forms.Button
    Friend WithEvents cmdPlaySensorOnMsg As System.Windows.Forms.Button
    Friend WithEvents chkWeatherAlertRelayEn As System.Windows.Forms.CheckBox
    Friend WithEvents chkInterruptModeEn As System.Windows.Forms.CheckBox
    Friend WithEvents pnlBattSaver As System.Windows.Forms.Panel
    Friend WithEvents cmdRecSensorOnMsg As System.Windows.Forms.Button
    Friend WithEvents cmdRecSensorOffMsg As System.Windows.Forms.Button
    Friend WithEvents chkRecord_n_Play As System.Windows.Forms.CheckBox
    Friend WithEvents rbBatBackUp As System.Windows.Forms.RadioButton
    Friend WithEvents rbSolarPowered As System.Windows.Forms.RadioButton
    Friend WithEvents pnlLowBatAlert As System.Windows.Forms.Panel

    Private WM_DEVICECHANGE As Integer
#Region "Declarations"

#Region "ShellExecute Codes"
    Private Declare Function ShellExecute Lib "shell32.dll" _
    Alias "ShellExecuteA" (ByVal hWnd As Int32,
    ByVal lpszOp As String, ByVal lpszFile As String,
    ByVal lpszParams As String, ByVal lpszDir As String,
    ByVal FsShowCmd As Int32) As Int32

    Private Declare Function GetDesktopWindow Lib "user32" () As Int32

    Const SW_SHOWNORMAL As Short = 1
    Const SE_ERR_FNF As Short = 2 ' file not found
    Const SE_ERR_PNF As Short = 3 'path not found
    Const SE_ERR_ACCESSDENIED As Short = 5 'access denied
    Const SE_ERR_OOM As Short = 8 ' out of memory
    Const SE_ERR_DLLNOTFOUND As Short = 32 'DLL not found
    Const SE_ERR_SHARE As Short = 26 'cannot share an open file
    Const SE_ERR_ASSOCINCOMPLETE As Short = 27 'file association not complete
    Const SE_ERR_DDETIMEOUT As Short = 28 'DDE Time out
    Const SE_ERR_DDEFAIL As Short = 29 'DDE transaction failed
    Const SE_ERR_DDEBUSY As Short = 30 'DDE busy
    Const SE_ERR_NOASSOC As Short = 31 'no file association for the file type
    Const ERROR_BAD_FORMAT As Short = 11 'illegal format

#End Region

    Private WaitForModel As Boolean
    Private cmbTypeLastIndex As Short
    ''' <summary>
    ''' True while ModelProperties sets cmbType.SelectedIndex itself. cmbType_SelectedIndexChanged
    ''' then returns at once, so the model change is not applied a second time.
    ''' </summary>
    Private loading As Boolean
    ''' <summary>
    ''' Guards the read and program handlers against re-entry. An AutoRead PerformClick that arrives
    ''' while a read or program is running returns at once.
    ''' </summary>
    Private InProcess As Boolean

    ''' <summary>
    ''' Runs USBDetect.FindPorts off the UI thread so the window stays responsive while the cable is
    ''' searched for.
    ''' </summary>
    Private Thread As Thread

#End Region

    ' DetectUSB raises FoundUSB on the thread that searches for the cable.
    Private WithEvents USBDetect As New DetectUSB
    ' The alignment as it stood when a tuning panel was shown or saved; Cancel puts it back.
    Private TuneSaved As Types.t_Alignments
    ''' <summary>
    ''' Snapshot of the user settings. The DTMF panel's options 32 to 36 live in UserPrefs rather
    ''' than in the alignment, so Cancel must restore these too.
    ''' </summary>
    Private TunePrefsSaved As Types.t_UserPrefs

#Region "Start, the cable and quit"

    ''' <summary>
    ''' RadioData.Initialize runs before Init_TwoTone_Table because the latter writes into
    ''' RadioData.TwoToneTable. Models are added in RadioList order, so a cmbType index is also a
    ''' RadioList index. ModelProperties and cmbType_SelectedIndexChanged both rely on that.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RadioData.Initialize()
        Init_TwoTone_Table()
        For Each Model As t_RadioModel In RadioList
            cmbType.Items.Add(Model.Name)
        Next
        lblComStatus.Text = "Dis-Connected"
        Thread = New System.Threading.Thread(AddressOf USBDetect.FindPorts)
        ' A background thread does not keep the process alive once the form closes.
        Thread.IsBackground = True
        Thread.Start()
    End Sub

    Private Sub USBDetect_FoundUSB() Handles USBDetect.FoundUSB
        ' FoundUSB arrives on the search thread. BeginInvoke moves the update onto the UI thread
        ' without making the search thread wait. The update sets Connected, shows the status and
        ' may start a read.
        Me.BeginInvoke(New MethodInvoker(Sub()
                                             Connected = True
                                             lblComStatus.Text = "Connected"
                                             If AutoRead.Checked Then mradioRead.PerformClick()
                                         End Sub))
    End Sub

    ''' <summary>
    ''' While checked, the radio is read as soon as the cable is found, or at once when it already is.
    ''' </summary>
    Private Sub AutoRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoRead.Click
        ' The checked state is toggled here by hand. When not yet connected, the read waits for
        ' USBDetect_FoundUSB to start it.
        AutoRead.Checked = Not AutoRead.Checked
        If AutoRead.Checked And Connected Then mradioRead.PerformClick()
    End Sub

    Private Sub mfileQuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mfileQuit.Click
        Me.Close()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' The same button either leaves tuning or closes the window, depending on which screen is
        ' showing.
        If pnlTune.Visible Then
            ' Leaves tuning: transmitter off, back to the main screen.
            DeactivateRadioTx()
            pnlTune.Visible = False
            pnlMain.Visible = True
            Cursor = Cursors.Default
        Else
            Me.Close()
        End If
    End Sub

    Public Sub DisableMenus()
        MainMenu1.Enabled = False
    End Sub

    Public Sub EnableMenus()
        MainMenu1.Enabled = True
    End Sub

#End Region

#Region "Radio and file"

    ''' <summary>
    ''' Reads the model, asks for the radio's password where it has one, then reads its memory and
    ''' shows it. A read that fails or is refused leaves the data as it was.
    ''' </summary>
    Private Sub mradioRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mradioRead.Click
        ' These are filled ByRef by ListenForModel with the connected radio's own type, name,
        ' firmware revision and memory map ID. MapId is not used in this handler.
        Dim RType As Byte, Name As String = "", Rev As Single, MapId As Int16
        If InProcess Then Exit Sub
        InProcess = True
        If ListenForModel(RType, Name, Rev, MapId) Then
            ' A negative SearchResult means the radio matched no RadioList entry. This check comes
            ' before any model global is changed, so an unsupported radio leaves the current model
            ' and data as they were.
            If SearchResult < 0 Then
                MsgBox("This radio model is not supported by this program.", MsgBoxStyle.Critical, "Unrecognized Radio")
            ElseIf CheckPassword() Then
                ' The globals change only after the password check passes. ModelProperties then
                ' runs before readCurrRadioData, so the model flags and the band's default
                ' frequency table are set first. LoadMainFormData therefore shows the new model's
                ' data.
                RadioType = RType
                ModelName = Name
                fwrev = Rev
                ModelProperties()
                If readCurrRadioData() Then
                    LoadMainFormData()
                Else
                    MsgBox("The radio's data did not arrive complete. Please try again.", MsgBoxStyle.Critical, "Read Error")
                End If
            End If
        End If
        ' The cleanup below runs on every path through the handler, including unsupported, refused
        ' and failed reads. InProcess is cleared last.
        ResetStatusBar()
        Cursor = Cursors.Default
        InProcess = False
    End Sub

    ''' <summary>
    ''' Writes the screen's data to the radio that is connected, under that radio's memory map.
    ''' </summary>
    Private Sub mradioProgram_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mradioProgram.Click
        Dim RType As Byte, Name As String = "", Rev As Single, MapId As Int16
        If InProcess Then Exit Sub
        InProcess = True
        ' Screen edits are copied into RadioData first; otherwise ProgramRadio would write the
        ' values held before the edits.
        CommitMainFormData()
        ' The write passes the values the radio reports, not the globals. The memory map therefore
        ' follows the connected radio, even when cmbType shows another model.
        If ListenForModel(RType, Name, Rev, MapId) Then ProgramRadio(RadioData, RType, Name, Rev, MapId)
        ResetStatusBar()
        Cursor = Cursors.Default
        InProcess = False
    End Sub

    Private Sub mfileOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mfileOpen.Click
        ' MyCancel is cleared before the call. When it is True afterwards, the False result is
        ' taken as the user's cancel and no error is shown.
        MyCancel = False
        If RecallRadioData() Then
            LoadMainFormData()
        ElseIf Not MyCancel Then
            MsgBox("The file could not be read, or its radio model is not supported.", MsgBoxStyle.Critical, "Invalid Data File")
        End If
    End Sub

    Private Sub mfileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mfileSave.Click
        ' With no model selected, the file is written with map ID 0.
        Dim MapId As Int16 = 0
        If SearchResult >= 0 Then MapId = RadioList(SearchResult).MemMapId
        ' As in programming, the screen is committed before RadioDataToOutbuf builds the output
        ' from RadioData and the current model globals.
        CommitMainFormData()
        RadioDataToOutbuf(RadioData, RadioType, ModelName, fwrev, MapId)
        If Not saveRadioData() Then MsgBox("The file could not be written.", MsgBoxStyle.Critical, "Save Error")
    End Sub

    ''' <summary>
    ''' Sets the model flags and the band's frequency table from RadioList(SearchResult), and shows
    ''' the model. Returns False when no model was found.
    ''' </summary>
    Public Function ModelProperties() As Boolean
        If SearchResult < 0 Then Return False
        With RadioList(SearchResult)
            ModelDescription = .Description
            VHFmodel = .VHF
            NXDN_model = .NXDN
            DMR_model = .DMR
            MURS = .MURS
            Narr_3125_Model = .Narr3125
            WidebandEn = .Wideband
            DigitalAudioEn = .DigitalAudio
            ProcType = .ProcType
            NowTuning = .Tuning
        End With
        ' IIf evaluates both arrays and picks the VHF pair for a VHF model, otherwise the UHF
        ' pair. Both the MHz and the bandwidth tables follow the same flag.
        Dim TableMHz() As Single = IIf(VHFmodel, VHF_Table_MHz, UHF_Table_MHz)
        Dim TableBW() As Byte = IIf(VHFmodel, VHF_Table_BW, UHF_Table_BW)
        N_Table_Freqs = TableMHz.Length
        ' ReDim without Preserve discards the previous table and makes 123 entries, 0 to 122. The
        ' band's defaults fill the first N_Table_Freqs entries, and the rest stay 0.
        ReDim RadioData.FreqTable(122)
        ReDim RadioData.BWTable(122)
        Array.Copy(TableMHz, RadioData.FreqTable, N_Table_Freqs)
        Array.Copy(TableBW, RadioData.BWTable, N_Table_Freqs)
        ' Without the loading flag, setting the index would raise cmbType_SelectedIndexChanged.
        ' That handler would reset fwrev to the model's MinRev and call ModelProperties again.
        loading = True
        cmbType.SelectedIndex = SearchResult
        loading = False
        Return True
    End Function

#End Region

#Region "Main screen"

    ''' <summary>
    ''' Numbers from UserPrefs are converted to text implicitly when they are put in the boxes.
    ''' CommitMainFormData reverses this with Val.
    ''' </summary>
    Private Sub LoadMainFormData()
        With RadioData.UserPrefs
            rtbCustID.Text = .EECust
            chkRelayOp.Checked = .RelayOp
            rtbMinimumRelayTime.Text = .MinimumRelayTime
            chkInterruptModeEn.Checked = .InterruptModeEn
            chkRecord_n_Play.Checked = .Record_n_Play
            rtbDelayMessagePlayback.Text = .RecordPlayDelay
            cmbRecordPlayRepeats.Text = .RecordPlayRepeats
            chkSensorOnMsgEn.Checked = .SensorOnMsgEn
            chkSensorOffMsgEn.Checked = .SensorOffMsgEn
            chkPreAnnounceToneEn.Checked = .PreAnnounceToneEn
            rtbPreAnnounceTone.Text = .BeepVol
            chkPTTProg.Checked = .PTTPROGMDENA
            rtbSpkrVol.Text = .ProgVol
            chkWeatherAlertEn.Checked = .WeatherAlertEn
            chkWeatherAlertRelayEn.Checked = .WeatherAlertRelayEn
            cmbWxFreq.SelectedIndex = IIf(.WeatherCh < cmbWxFreq.Items.Count, .WeatherCh, -1)
            rtbWeatherAlertTimeout.Text = .WeatherAlertTimeout
            rbBatBackUp.Checked = .BatBackUpEn
            rbSolarPowered.Checked = .SolarPoweredEn
            chkBatterySaverEn.Checked = .BatterySaverEn
            rtbBattSvrSleepTm.Text = .PWRSTRBOFFTIM
            rtbBattSvrDelayTm.Text = .PwrStrobActiveDelay
        End With
        chkLowBatAlert.Checked = RadioData.MessageData.LowBatteryMessageEnabled
        ' Setting Checked in code does not raise Click. Calling the handler directly makes the
        ' saver time boxes' enabled state match the loaded setting.
        chkBatterySaverEn_Click(chkBatterySaverEn, New System.EventArgs())
    End Sub

    Private Sub CommitMainFormData()
        With RadioData.UserPrefs
            .EECust = rtbCustID.Text
            .RelayOp = chkRelayOp.Checked
            ' Val reads leading digits and gives 0 for empty text. For example, "" becomes 0 and
            ' "12a" becomes 12.
            .MinimumRelayTime = Val(rtbMinimumRelayTime.Text)
            .InterruptModeEn = chkInterruptModeEn.Checked
            .Record_n_Play = chkRecord_n_Play.Checked
            .RecordPlayDelay = Val(rtbDelayMessagePlayback.Text)
            ' The repeat count is capped at 255. For example, typing "300" in the combo stores
            ' 255.
            .RecordPlayRepeats = Math.Min(Val(cmbRecordPlayRepeats.Text), 255)
            .SensorOnMsgEn = chkSensorOnMsgEn.Checked
            .SensorOffMsgEn = chkSensorOffMsgEn.Checked
            .PreAnnounceToneEn = chkPreAnnounceToneEn.Checked
            .BeepVol = Val(rtbPreAnnounceTone.Text)
            .PTTPROGMDENA = chkPTTProg.Checked
            .ProgVol = Val(rtbSpkrVol.Text)
            .WeatherAlertEn = chkWeatherAlertEn.Checked
            .WeatherAlertRelayEn = chkWeatherAlertRelayEn.Checked
            ' A cleared selection (-1) leaves the previous WeatherCh in place.
            If cmbWxFreq.SelectedIndex >= 0 Then .WeatherCh = cmbWxFreq.SelectedIndex
            .WeatherAlertTimeout = Val(rtbWeatherAlertTimeout.Text)
            .BatBackUpEn = rbBatBackUp.Checked
            .SolarPoweredEn = rbSolarPowered.Checked
            .BatterySaverEn = chkBatterySaverEn.Checked
            .PWRSTRBOFFTIM = Val(rtbBattSvrSleepTm.Text)
            .PwrStrobActiveDelay = Val(rtbBattSvrDelayTm.Text)
        End With
        ' The low-battery alert is kept in MessageData, not in UserPrefs.
        RadioData.MessageData.LowBatteryMessageEnabled = chkLowBatAlert.Checked
    End Sub

    ''' <summary>
    ''' Another model makes the data on the screen that model's, for a save or a program; its
    ''' firmware is then the oldest the model supports.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        ' The handler returns when ModelProperties is setting the index itself, or when the
        ' selection is cleared.
        If loading Or cmbType.SelectedIndex < 0 Then Exit Sub
        SearchResult = cmbType.SelectedIndex
        ModelName = RadioList(SearchResult).Name
        RadioType = RadioList(SearchResult).RType
        ' A model chosen by hand has no firmware reading, so the model's minimum revision stands
        ' in as fwrev for a later save or program.
        fwrev = RadioList(SearchResult).MinRev
        ModelProperties()
    End Sub

    Private Sub chkBatterySaverEn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBatterySaverEn.Click
        ' The saver's times apply only while it is on.
        rtbBattSvrSleepTm.Enabled = chkBatterySaverEn.Checked
        rtbBattSvrDelayTm.Enabled = chkBatterySaverEn.Checked
    End Sub

    Private Sub rtb_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles rtbCustID.Enter, rtbSpkrVol.Enter, rtbBattSvrSleepTm.Enter, rtbBattSvrDelayTm.Enter,
                rtbMinimumRelayTime.Enter, rtbDelayMessagePlayback.Enter, rtbPreAnnounceTone.Enter,
                rtbWeatherAlertTimeout.Enter, rtbDTMFOnTime.Enter, rtbDTMFOffTime.Enter, rtbDTMFStartDly.Enter
        ' MyLength and OldValue are shared by all these boxes and hold only the box that has
        ' focus. Escape, and a failed range check in rtb_Leave, restore OldValue.
        MyLength = sender.MaxLength
        OldValue = sender.Text
    End Sub

    Private Sub rtb_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles rtbCustID.KeyDown, rtbSpkrVol.KeyDown, rtbBattSvrSleepTm.KeyDown, rtbBattSvrDelayTm.KeyDown,
                rtbMinimumRelayTime.KeyDown, rtbDelayMessagePlayback.KeyDown, rtbPreAnnounceTone.KeyDown,
                rtbWeatherAlertTimeout.KeyDown, rtbDTMFOnTime.KeyDown, rtbDTMFOffTime.KeyDown, rtbDTMFStartDly.KeyDown
        ' MyLength is taken before the Enter case shrinks MaxLength, so KeyPress can restore the
        ' box's own limit.
        MyLength = sender.MaxLength
        If e.KeyCode = Keys.Enter Then
            ' Enter must not add a line: the box is held at its length until KeyPress restores it.
            sender.MaxLength = sender.TextLength
        End If
    End Sub

    Private Sub rtb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles rtbCustID.KeyPress, rtbSpkrVol.KeyPress, rtbBattSvrSleepTm.KeyPress, rtbBattSvrDelayTm.KeyPress,
                rtbMinimumRelayTime.KeyPress, rtbDelayMessagePlayback.KeyPress, rtbPreAnnounceTone.KeyPress,
                rtbWeatherAlertTimeout.KeyPress, rtbDTMFOnTime.KeyPress, rtbDTMFOffTime.KeyPress, rtbDTMFStartDly.KeyPress
        Select Case e.KeyChar
            ' Backspace is let through with no action. Otherwise the Case Else digit test would
            ' block it in the numeric boxes.
            Case Chr(KeyAscii_Enum.BACKSPACE)
            Case Chr(KeyAscii_Enum.ESCAPE)
                sender.Text = OldValue
            ' Return is swallowed so no line break is added. The length limit comes back, and the
            ' entry is validated through rtb_Leave without focus leaving the box.
            Case Chr(KeyAscii_Enum.RETURN)
                e.Handled = True
                sender.MaxLength = MyLength
                rtb_Leave(sender, New System.EventArgs())
            Case Else
                ' The customer ID takes any text, the other boxes digits only.
                If sender.Name <> "rtbCustID" And Not Char.IsDigit(e.KeyChar) Then e.Handled = True
        End Select
    End Sub

    Private Sub rtb_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles rtbCustID.Leave, rtbSpkrVol.Leave, rtbBattSvrSleepTm.Leave, rtbBattSvrDelayTm.Leave,
                rtbMinimumRelayTime.Leave, rtbDelayMessagePlayback.Leave, rtbPreAnnounceTone.Leave,
                rtbWeatherAlertTimeout.Leave, rtbDTMFOnTime.Leave, rtbDTMFOffTime.Leave, rtbDTMFStartDly.Leave
        ' MyLength 0 means no limit was recorded, so MaxLength is left as it is.
        If MyLength <> 0 Then sender.MaxLength = MyLength
        ' When CompareMinMaxRTB accepts the text, that text becomes the new fallback value;
        ' otherwise the last accepted text returns.
        If CompareMinMaxRTB(sender) Then
            OldValue = sender.Text
        Else
            sender.Text = OldValue
        End If
        ' The DTMF times are the radio's user settings that ProgramMiscData sends.
        Select Case sender.Name
            ' Unlike the other boxes, which reach RadioData only in CommitMainFormData, the DTMF
            ' times are stored as soon as the entry is accepted.
            Case "rtbDTMFOnTime" : RadioData.UserPrefs.DtmfOn = Val(sender.Text)
            Case "rtbDTMFOffTime" : RadioData.UserPrefs.DtmfOff = Val(sender.Text)
            Case "rtbDTMFStartDly" : RadioData.UserPrefs.DtmfDel = Val(sender.Text)
        End Select
    End Sub

#End Region

#Region "Edit screens"

    ''' <summary>
    ''' Three controls share this handler. The channel editor opens non-modal, while the frequency
    ''' table below opens as a modal dialog.
    ''' </summary>
    Private Sub mEdit_Frequency_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mEdit_Frequency.Click, mEditNXDN.Click, cmdFreqTone.Click
        frmConvChnl.Show()
    End Sub

    Private Sub mFrequency_Table_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mFrequency_Table.Click
        diaFreqTable.ShowDialog()
    End Sub

    Private Sub mRadioID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mRadioID.Click
        frmReadOnlyHidden.Show()
    End Sub

    Private Sub mEditMessages_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mEditMessages.Click
        frmMessages.Show()
    End Sub

    Private Sub tsmradioFirmware_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmradioFirmware.Click
        GetFirmwareFile()
    End Sub

    ''' <summary>
    ''' A list entry: "*" for a wideband or "." for a narrowband frequency, a space, then the
    ''' frequency. Tag and bandwidth word are also handed back.
    ''' </summary>
    Public Function dot_star_tag(ByVal Freq As Single, ByVal BW As Byte, ByRef Tag As String, ByRef BWText As String) As String
        ' A bandwidth of 0 tags the frequency "*" and any other value "."; for example, BW 0 gives
        ' "* " followed by the formatted frequency.
        Tag = IIf(BW = 0, "*", ".")
        BWText = BoolWideNarrow(BW <> 0)
        Return Tag & " " & FormatFreq(Freq)
    End Function

    ''' <summary>
    ''' The nine preset two-tone codes, 91 to 99: 1st tone for 1 second, 2nd tone for 3 seconds.
    ''' </summary>
    Public Sub Init_TwoTone_Table()
        ' Code i pairs Tones(i) with Tones(i + 2). For example, code 0 is 349.0 then 389.0, and
        ' code 8 is 539.0 then 600.9. That is why the list holds eleven tones for nine codes.
        Dim Tones() As Single = {349.0, 368.5, 389.0, 410.8, 433.7, 457.9, 483.5, 510.5, 539.0, 569.1, 600.9}
        Dim i As Integer
        For i = 0 To 8
            ' The second duration is three times the first, matching the 1 and 3 seconds of the
            ' summary.
            RadioData.TwoToneTable(i) = New Types.t_TwoToneSignal With {.Tone1 = Tones(i), .Duration1 = 32, .Tone2 = Tones(i + 2), .Duration2 = 96}
        Next
    End Sub

    ''' <summary>
    ''' A two-tone frequency from its stored divisor: 3000 gives "1000".
    ''' </summary>
    Public Function Conv2ToneFreq(ByVal Divisor As Integer) As String
        ' The result is rounded to one decimal; for example, 7000 gives "428.6". The "/" operator
        ' divides as Double, so a zero divisor gives an infinite value rather than an exception.
        Return CStr(Math.Round(3000000 / Divisor, 1))
    End Function

#End Region

#Region "Tuning"

    Private Sub mTuneRadio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mTuneRadio.Click
        Dim RType As Byte, Name As String = "", Rev As Single, MapId As Int16
        ' AndAlso stops at the first failure. ModelProperties returns False for an unknown model,
        ' so ReadAlignmentData is never called for one.
        If ListenForModel(RType, Name, Rev, MapId) AndAlso ModelProperties() AndAlso ReadAlignmentData() Then
            ' The values as read; User Values brings them back.
            DefaultAlignments = currAlignmentData
            rtbFreq.Text = freqToStr(RadioData.ReadOnlys.VHFALGNFREQ, VHFmodel)
            ' The digital deviation controls show for NXDN and DMR models; the super deviation
            ' controls show for NXDN only.
            tlpTX_Analog_Digital.Visible = NXDN_model Or DMR_model
            rbDigitalDev.Visible = NXDN_model Or DMR_model
            rtbDigitalDev.Visible = NXDN_model Or DMR_model
            rbDigitalSuperDev.Visible = NXDN_model
            rtbDigitalSuperDev.Visible = NXDN_model
            pnlMain.Visible = False
            pnlTune.Visible = True
            ShowTunePanel(pnlFreq, _OptSelect_1)
        Else
            MsgBox("The radio's alignment could not be read.", MsgBoxStyle.Critical, "Tune Radio")
        End If
        ResetStatusBar()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The button name picks the panel and its first option. Power and modulation balance share
    ''' pnlPower but start on different options.
    ''' </summary>
    Private Sub cmdGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFreq.Click, cmdTone.Click, cmdPower.Click, cmdModBal.Click, cmdDev.Click, cmdDTMF.Click
        Select Case sender.Name
            Case "cmdFreq" : ShowTunePanel(pnlFreq, _OptSelect_1)
            Case "cmdTone" : ShowTunePanel(pnlTone, _OptSelect_4)
            Case "cmdPower" : ShowTunePanel(pnlPower, _OptSelect_20)
            Case "cmdModBal" : ShowTunePanel(pnlPower, _OptSelect_22)
            Case "cmdDev" : ShowTunePanel(pnlDev, _OptSelect_10)
            Case "cmdDTMF" : ShowTunePanel(pnl2Tone, _OptSelect_30)
        End Select
    End Sub

    ''' <summary>
    ''' Only the chosen group among flpAlign's children stays visible. The snapshots are retaken at
    ''' each showing, so Cancel returns to the values as they stood when the panel opened, not as
    ''' first read. Checking Opt raises CheckedChanged only if it was unchecked, so ShowTuneValues
    ''' is also called directly.
    ''' </summary>
    Private Sub ShowTunePanel(ByVal Panel As Panel, ByVal Opt As RadioButton)
        For Each Group As Control In flpAlign.Controls
            Group.Visible = Group Is Panel
        Next
        TuneSaved = currAlignmentData
        TunePrefsSaved = RadioData.UserPrefs
        Opt.Checked = True
        ShowTuneValues()
    End Sub

    ''' <summary>
    ''' The value an option button stands for, by the number in its Tag; a NewValue sets it first.
    ''' </summary>
    Private Function TuneValue(ByVal Opt As Integer, Optional ByVal NewValue As Integer = -1) As Integer
        ' Options 1 to 31 live in currAlignmentData and 32 to 36 in RadioData.UserPrefs. A
        ' NewValue of -1 means read only, so 0 can still be stored. For example, TuneValue(20,
        ' 150) sets PWRH to 150 and returns 150. A number matching no case returns 0 and changes
        ' nothing.
        With currAlignmentData
            Select Case Opt
                Case 1 : If NewValue >= 0 Then .FREF1 = NewValue
                    Return .FREF1
                Case 2 : If NewValue >= 0 Then .FREF2 = NewValue
                    Return .FREF2
                Case 4 : If NewValue >= 0 Then .WQCDEV = NewValue
                    Return .WQCDEV
                Case 5 : If NewValue >= 0 Then .NQCDEV = NewValue
                    Return .NQCDEV
                Case 10 : If NewValue >= 0 Then .WVDEV = NewValue
                    Return .WVDEV
                Case 11 : If NewValue >= 0 Then .WVQCDEV = NewValue
                    Return .WVQCDEV
                Case 12 : If NewValue >= 0 Then .NVDEV = NewValue
                    Return .NVDEV
                Case 13 : If NewValue >= 0 Then .NVQCDEV = NewValue
                    Return .NVQCDEV
                Case 14 : If NewValue >= 0 Then .DigN_DEV = NewValue
                    Return .DigN_DEV
                Case 15 : If NewValue >= 0 Then .DigSN_DEV = NewValue
                    Return .DigSN_DEV
                Case 20 : If NewValue >= 0 Then .PWRH = NewValue
                    Return .PWRH
                Case 21 : If NewValue >= 0 Then .PWRL = NewValue
                    Return .PWRL
                Case 22 : If NewValue >= 0 Then .MODBAL = NewValue
                    Return .MODBAL
                Case 23 : If NewValue >= 0 Then .EEBALSLP = NewValue
                    Return .EEBALSLP
                Case 30 : If NewValue >= 0 Then .WDTMFDEV = NewValue
                    Return .WDTMFDEV
                Case 31 : If NewValue >= 0 Then .NDTMFDEV = NewValue
                    Return .NDTMFDEV
            End Select
        End With
        With RadioData.UserPrefs
            Select Case Opt
                Case 32 : If NewValue >= 0 Then .DtmfOn = NewValue
                    Return .DtmfOn
                Case 33 : If NewValue >= 0 Then .DtmfOff = NewValue
                    Return .DtmfOff
                Case 34 : If NewValue >= 0 Then .DtmfDel = NewValue
                    Return .DtmfDel
                Case 35 : If NewValue >= 0 Then .TwoToneDel = NewValue
                    Return .TwoToneDel
                Case 36 : If NewValue >= 0 Then .DTMFstl = NewValue
                    Return .DTMFstl
            End Select
        End With
        Return 0
    End Function

    ''' <summary>
    ''' Fills the value box beside each option button, and sets each panel's scroll bar to the
    ''' value of its picked option.
    ''' </summary>
    Private Sub ShowTuneValues()
        ' Each option's value box is the RichTextBox in the same panel whose Top is within 10
        ' pixels of the button. Every option needs such a box on its row, or First throws.
        For Each Group As Panel In {pnlFreq2, pnlTone2, pnlPower2, pnlDev2, pnl2Tone2}
            For Each Opt As RadioButton In Group.Controls.OfType(Of RadioButton)()
                Group.Controls.OfType(Of RichTextBox)().First(Function(Box) Math.Abs(Box.Top - Opt.Top) < 10).Text = TuneValue(Opt.Tag)
                ' The checked option's value must lie within the scroll bar's Minimum to Maximum,
                ' or setting Value throws. Setting Value in code does not raise Scroll, so this
                ' does not loop back into hsbAdjust_Scroll.
                If Opt.Checked Then Group.Controls.OfType(Of HScrollBar)().First().Value = TuneValue(Opt.Tag)
            Next
        Next
    End Sub

    Private Sub OptSelect_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles _OptSelect_1.CheckedChanged, rbDigFreqAdj.CheckedChanged, _OptSelect_4.CheckedChanged, _OptSelect_5.CheckedChanged,
                _OptSelect_10.CheckedChanged, _OptSelect_11.CheckedChanged, _OptSelect_12.CheckedChanged, _OptSelect_13.CheckedChanged,
                rbDigitalDev.CheckedChanged, rbDigitalSuperDev.CheckedChanged, _OptSelect_20.CheckedChanged, _OptSelect_21.CheckedChanged,
                _OptSelect_22.CheckedChanged, _OptSelect_23.CheckedChanged, _OptSelect_30.CheckedChanged, _OptSelect_31.CheckedChanged,
                _OptSelect_32.CheckedChanged, _OptSelect_33.CheckedChanged, _OptSelect_34.CheckedChanged, _OptSelect_35.CheckedChanged,
                _OptSelect_36.CheckedChanged
        ' The scroll bar moves the value the picked option stands for.
        If sender.Checked Then ShowTuneValues()
    End Sub

    Private Sub hsbAdjust_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) _
        Handles _hsbAdjust_1.Scroll, _hsbAdjust_3.Scroll, _hsbAdjust_4.Scroll, _hsbAdjust_5.Scroll, _hsbAdjust_7.Scroll
        ' The scroll bar's parent panel holds the option buttons. The checked one names the value
        ' the bar moves.
        Dim Opt As RadioButton = CType(sender.Parent, Control).Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        If Opt Is Nothing Then Exit Sub
        ' The value changes only in memory. It reaches the radio only through the panel's Save.
        TuneValue(Opt.Tag, e.NewValue)
        ShowTuneValues()
    End Sub

    ''' <summary>
    ''' Keys the transmitter on the tuning channel, at the frequency typed when Tune On is checked.
    ''' </summary>
    Private Sub cmdTune_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles _cmdTune_1.Click, _cmdTune_3.Click, _cmdTune_4.Click, _cmdTune_5.Click, _cmdTune_7.Click
        ' The radio is first set up on the transmit channel, then keyed.
        SendInitRadio(Types.eChnls.Tx)
        ActivateRadioTx()
        Cursor = Cursors.Default
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles _cmdSave_1.Click, _cmdSave_3.Click, _cmdSave_4.Click, _cmdSave_5.Click, _cmdSave_7.Click
        ' Panels 3 and 4 both save through ProgramDeviationData. Panel 5 writes power and then
        ' modulation balance.
        Select Case sender.Name
            Case "_cmdSave_1" : ProgramFrequencyData()
            Case "_cmdSave_3", "_cmdSave_4" : ProgramDeviationData()
            Case "_cmdSave_5"
                ProgramPowerData()
                ProgramModBalData()
            Case "_cmdSave_7" : ProgramMiscData()
        End Select
        ' After a save the transmitter is keyed off. The saved values become the new point that
        ' Cancel returns to.
        DeactivateRadioTx()
        TuneSaved = currAlignmentData
        TunePrefsSaved = RadioData.UserPrefs
        Cursor = Cursors.Default
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdCancel_1.Click, cmdCancel_3.Click, cmdCancel_4.Click, cmdCancel_5.Click, cmdCancel_7.Click
        ' Cancel keys the transmitter off and restores both snapshots on screen. Nothing is
        ' written to the radio.
        DeactivateRadioTx()
        currAlignmentData = TuneSaved
        RadioData.UserPrefs = TunePrefsSaved
        ShowTuneValues()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' User Values puts back the alignment as read, Factory Defaults the radio's stored defaults;
    ''' either is written only by a panel's Save.
    ''' </summary>
    Private Sub cmdUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUser.Click, cmdReset.Click
        If sender Is cmdUser Then
            ResetToDefaultData()
        Else
            RestoreAlignmentsToDefaults()
        End If
        ' The boxes are refreshed only; nothing is sent until a Save.
        ShowTuneValues()
    End Sub

#End Region

#Region "Terminal and printing"

    Private Sub mradioTerminal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mradioTerminal.Click
        ' The menu check mark mirrors whether the terminal is showing.
        rtbTerminal.Visible = Not rtbTerminal.Visible
        mradioTerminal.Checked = rtbTerminal.Visible
        If rtbTerminal.Visible Then
            rtbTerminal.BringToFront()
            rtbTerminal.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Each key goes to the radio; what the radio answers is shown in its place.
    ''' </summary>
    Private Sub rtbTerminal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rtbTerminal.KeyPress
        Dim i As Integer
        ' The typed key is not shown locally; only the radio's answer appears.
        e.Handled = True
        ' Clearing the buffer first means an exchange that returns nothing shows nothing, rather
        ' than the previous answer.
        ByteBuffer = Nothing
        SendChar(e.KeyChar, 2, 1, Echo)
        If ByteBuffer IsNot Nothing Then
            ' The buffer holds one element past the bytes read.
            For i = 0 To ByteBuffer.Length - 2
                ' Each byte is turned into a character with Chr, one character per byte.
                rtbTerminal.AppendText(Chr(ByteBuffer(i)))
            Next
        End If
        Cursor = Cursors.Default
    End Sub

    Private Sub mfilePageSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mfilePageSetup.Click
        PageSetupDialog1.ShowDialog()
    End Sub

    Private Sub mfilePrintPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mfilePrintPreview.Click
        ' Under Mono a preview keeps the status-dialog controller a Print leaves, and so prints to the printer.
        PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub mfilePrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mfilePrint.Click
        ' A preview under Mono leaves its own controller on PrintDocument1.
        PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController
        If PrintDialog1.ShowDialog() = DialogResult.OK Then PrintDocument1.Print()
    End Sub

    ''' <summary>
    ''' The radio's settings as the main screen shows them: model, customer ID, the channel's
    ''' frequency and tone, then each option.
    ''' </summary>
    Public Function PrintLines() As List(Of String)
        Dim Lines As New List(Of String)
        ' The first two bytes of channel 0 each go through BcdToBin and are padded to two digits,
        ' then joined. For example, results 1 and 23 give "0123".
        Dim Digits As String = Format(BcdToBin(RadioData.ChanStruct(0, 0)), "00") & Format(BcdToBin(RadioData.ChanStruct(0, 1)), "00")
        Dim ToneIndex As Integer
        Lines.Add("Model:  " & ModelDescription)
        Lines.Add("Customer ID:  " & rtbCustID.Text)
        ' As in frmConvChnl.LoadConvData: a first digit 0 is a table code, any other a frequency.
        If Val(Digits) = 0 Then
            Lines.Add("Frequency:  none")
        ElseIf Strings.Left(Digits, 1) = "0" Then
            Lines.Add("Frequency:  " & FormatFreq(RadioData.FreqTable(TableFreqIndex(Val(Digits)))) & " MHz")
        Else
            ' Otherwise the two raw bytes form a big-endian number. For example, &H45 and &H67
            ' give 17767, which freqToStr formats for the model's band.
            Lines.Add("Frequency:  " & freqToStr(RadioData.ChanStruct(0, 0) * 256I + RadioData.ChanStruct(0, 1), VHFmodel) & " MHz")
        End If
        ' With the high bit of byte 4 set, the tone is a digital code: the low bit of byte 4 above
        ' byte 5. For example, &H81 and &H23 give 291. Otherwise byte 5 is a BCD tone index.
        If RadioData.ChanStruct(0, 4) And &H80 Then
            ToneIndex = DQCIndexFromCode((RadioData.ChanStruct(0, 4) And 1) * 256 + RadioData.ChanStruct(0, 5))
        Else
            ToneIndex = BcdToBin(RadioData.ChanStruct(0, 5))
        End If
        ' An index beyond the channel editor's tone list leaves the tone line out.
        If ToneIndex < frmConvChnl.cmbRxScc.Items.Count Then Lines.Add("Tone/Code:  " & frmConvChnl.cmbRxScc.Items(ToneIndex))
        For Each Group As Panel In {pnlOptions, pnlBatteryOpt}
            ' Only each panel's direct children are walked, in tab order. Check boxes and radio
            ' buttons print as On or Off. Any other control prints only if it has an
            ' AccessibleName, which serves as its caption.
            For Each Item As Control In Group.Controls.Cast(Of Control)().OrderBy(Function(c) c.TabIndex)
                If TypeOf Item Is CheckBox Then
                    Lines.Add(Item.Text & ":  " & IIf(CType(Item, CheckBox).Checked, "On", "Off"))
                ElseIf TypeOf Item Is RadioButton Then
                    Lines.Add(Item.Text & ":  " & IIf(CType(Item, RadioButton).Checked, "On", "Off"))
                ElseIf Item.AccessibleName <> "" Then
                    Lines.Add(Item.AccessibleName & ":  " & Item.Text)
                End If
            Next
        Next
        Return Lines
    End Function

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Lines start at the top margin and step down by one font height each. HasMorePages is
        ' never set, so the output is one page.
        Dim y As Single = e.MarginBounds.Top
        Using PrintFont As New Font("Arial", 10)
            For Each Line As String In PrintLines()
                e.Graphics.DrawString(Line, PrintFont, Brushes.Black, e.MarginBounds.Left, y)
                y += PrintFont.GetHeight(e.Graphics)
            Next
        End Using
    End Sub

#End Region

End Class
