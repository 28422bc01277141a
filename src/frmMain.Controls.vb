' Declares the form's controls as public WithEvents fields, so that methods in the rest of the
' partial frmMain class can handle their events with Handles clauses; Option Strict Off lets this
' file use late binding and implicit narrowing conversions.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic

Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Controls Added in frmMain.Designer.vb"

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves its Handles-bound
    ''' handlers to the new instance, and setting it to Nothing detaches them.
    ''' </summary>
    Public WithEvents LabelStatus2 As Label
    Public WithEvents LabelStatus As Label
    Public WithEvents MainMenu1 As MenuStrip
    Public WithEvents _menuFile_0 As ToolStripMenuItem
    Public WithEvents mfileOpen As ToolStripMenuItem
    Public WithEvents mfileSave As ToolStripMenuItem
    Public WithEvents _mFile_3 As ToolStripSeparator
    Public WithEvents mfilePrint As ToolStripMenuItem
    Public WithEvents _mFile_5 As ToolStripSeparator
    Public WithEvents mfileQuit As ToolStripMenuItem
    Public WithEvents _menuRadio_0 As ToolStripMenuItem
    Public WithEvents mradioRead As ToolStripMenuItem
    Public WithEvents mradioProgram As ToolStripMenuItem
    Public WithEvents _mRadio_3 As ToolStripSeparator
    Public WithEvents mradioTerminal As ToolStripMenuItem
    Public WithEvents tsmradioFirmware As ToolStripMenuItem
    Public WithEvents _menuEdit_0 As ToolStripMenuItem
    Public WithEvents mRadioID As ToolStripMenuItem
    Public WithEvents mTuneRadio As ToolStripMenuItem
    Public WithEvents menuHelp As ToolStripMenuItem
    Public WithEvents ToolTip1 As ToolTip
    Public WithEvents cmbType As ComboBox
    Public WithEvents _lbl1_10 As Label
    Public WithEvents _lbl1_11 As Label

    ''' <summary>
    ''' Public access lets code outside the form read and change these controls directly.
    ''' </summary>
    Public WithEvents chkBatterySaverEn As Windows.Forms.CheckBox
    Public WithEvents chkPTTProg As Windows.Forms.CheckBox
    Public WithEvents lblBattSvrSleepTm As Windows.Forms.Label
    Public WithEvents LblUOMBattSvrSleepTm As Windows.Forms.Label
    Public WithEvents lblSpkrVo As Windows.Forms.Label
    Public WithEvents lblUOMSpkrVol As Windows.Forms.Label
    Public WithEvents cmdFreqTone As Windows.Forms.Button
#End Region

End Class
