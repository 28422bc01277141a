Imports System.Management
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.IO
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Components placed on the form at design time that need disposal, such as ToolTip1 and the
    ''' print dialogs, are added to this container so they are released together with the form.
    ''' </summary>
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
    Friend WithEvents _OptSelect_11 As System.Windows.Forms.RadioButton
    Friend WithEvents rtbVoiceQCNB As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbVoiceDevHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbVoiceNB As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdCancel_4 As System.Windows.Forms.Button
    Friend WithEvents _OptSelect_13 As System.Windows.Forms.RadioButton
    Friend WithEvents rbDigitalDev As System.Windows.Forms.RadioButton
    Friend WithEvents _cmdSave_4 As System.Windows.Forms.Button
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
    ''' <summary>
    ''' SerialPort raises DataReceived, ErrorReceived and PinChanged on a thread-pool thread, not
    ''' the UI thread. Any handler for these events must marshal through Invoke or BeginInvoke
    ''' before touching rtbTerminal, ProgressBar1 or any other control on this form.
    ''' </summary>
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents tsmNXDN_Firmware As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileSaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmQ_Series As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNXDN_Series As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtbDigitalSuperDev As System.Windows.Forms.RichTextBox
    Friend WithEvents rbDigitalSuperDev As System.Windows.Forms.RadioButton
    Friend WithEvents _hsbAdjust_3 As System.Windows.Forms.HScrollBar
    Friend WithEvents tsmDMR_Series As System.Windows.Forms.ToolStripMenuItem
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

    ''' <summary>
    ''' This is an instance field, not a Const, so it holds 0 until code assigns it. Window message
    ''' handling that compares against it sees 0 before that assignment.
    ''' </summary>
    Private WM_DEVICECHANGE As Integer
#Region "Declarations"

#Region "ShellExecute Codes"
    ''' <summary>
    ''' The Alias selects the ANSI entry point, and Declare passes String arguments as ANSI by
    ''' default. Paths or parameters containing characters outside the current code page are
    ''' therefore converted before the call and may not arrive unchanged. A return value greater
    ''' than 32 means the launch succeeded; 32 or less is one of the error codes below.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" _
    Alias "ShellExecuteA" (ByVal hWnd As Int32,
    ByVal lpszOp As String, ByVal lpszFile As String,
    ByVal lpszParams As String, ByVal lpszDir As String,
    ByVal FsShowCmd As Int32) As Int32

    ''' <summary>
    ''' The returned desktop handle fits the hWnd parameter of ShellExecute above when no form of
    ''' this program should own any message box the shell shows.
    ''' </summary>
    Private Declare Function GetDesktopWindow Lib "user32" () As Int32

    ''' <summary>
    ''' Passed as FsShowCmd, this activates the launched window and shows it at its normal size and
    ''' position, neither minimized nor maximized.
    ''' </summary>
    Const SW_SHOWNORMAL As Short = 1
    ''' <summary>
    ''' These are the ShellExecute failure results, all in the range 0 to 32. They are declared
    ''' Short while the function returns Int32, so comparisons widen the constant and still match.
    ''' </summary>
    Const SE_ERR_FNF As Short = 2 ' file not found
    Const SE_ERR_PNF As Short = 3 'path not found
    Const SE_ERR_ACCESSDENIED As Short = 5 'access denied
    Const SE_ERR_OOM As Short = 8 ' out of memory
    ''' <summary>
    ''' 32 itself is a failure value, so the success test must be strictly "greater than 32". For
    ''' example, a result of 33 succeeded and a result of 32 did not.
    ''' </summary>
    Const SE_ERR_DLLNOTFOUND As Short = 32 'DLL not found
    Const SE_ERR_SHARE As Short = 26 'cannot share an open file
    Const SE_ERR_ASSOCINCOMPLETE As Short = 27 'file association not complete
    Const SE_ERR_DDETIMEOUT As Short = 28 'DDE Time out
    Const SE_ERR_DDEFAIL As Short = 29 'DDE transaction failed
    Const SE_ERR_DDEBUSY As Short = 30 'DDE busy
    Const SE_ERR_NOASSOC As Short = 31 'no file association for the file type
    ''' <summary>
    ''' This shares the value 11 with the ordinary Win32 error code for a bad executable image,
    ''' because ShellExecute passes some system error numbers straight through as its result.
    ''' </summary>
    Const ERROR_BAD_FORMAT As Short = 11 'illegal format

#End Region

    Private WaitForModel As Boolean
    ''' <summary>
    ''' Stored as Short, while ComboBox.SelectedIndex is Integer. The no-selection value -1 fits,
    ''' but an index above 32767 would overflow when converted into this field.
    ''' </summary>
    Private cmbTypeLastIndex As Short
    Private loading As Boolean
    Private InProcess As Boolean

    ''' <summary>
    ''' Only one worker reference is kept here. Assigning a new Thread replaces the reference
    ''' without stopping or joining the previous thread, which keeps running if it was started.
    ''' </summary>
    Private Thread As Thread

#End Region

End Class
