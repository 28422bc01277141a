' Declares the form's buttons, radio buttons, scroll bars and labels as public WithEvents fields,
' so any code holding the form can reach them and Handles clauses can bind event procedures to
' them.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigning another control to a WithEvents field moves its Handles-bound procedures to the
    ''' new control, and assigning Nothing disconnects them.
    ''' </summary>
    Public WithEvents cmdDTMF As System.Windows.Forms.Button
    Public WithEvents cmdFreq As System.Windows.Forms.Button
    Public WithEvents cmdTone As System.Windows.Forms.Button
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents cmdPower As System.Windows.Forms.Button
    Public WithEvents cmdDev As System.Windows.Forms.Button
    Public WithEvents cmdModBal As System.Windows.Forms.Button
    Public WithEvents cmdUser As System.Windows.Forms.Button
    Public WithEvents cmdReset As System.Windows.Forms.Button

    ''' <summary>
    ''' Checking a radio button clears the others in the same parent container, so their parents,
    ''' not their numbers, decide which exclude each other.
    ''' </summary>
    Public WithEvents _OptSelect_30 As System.Windows.Forms.RadioButton
    Public WithEvents _OptSelect_36 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' By dragging, a user reaches at most Maximum minus LargeChange plus one, so Maximum 100 with
    ''' LargeChange 10 stops at 91.
    ''' </summary>
    Public WithEvents _hsbAdjust_7 As System.Windows.Forms.HScrollBar
    Public WithEvents _OptSelect_35 As System.Windows.Forms.RadioButton
    Public WithEvents cmdCancel_7 As System.Windows.Forms.Button
    Public WithEvents _cmdSave_7 As System.Windows.Forms.Button

    Public WithEvents _OptSelect_34 As System.Windows.Forms.RadioButton
    Public WithEvents _cmdTune_7 As System.Windows.Forms.Button

    Public WithEvents _OptSelect_31 As System.Windows.Forms.RadioButton
    Public WithEvents _OptSelect_33 As System.Windows.Forms.RadioButton
    Public WithEvents _OptSelect_32 As System.Windows.Forms.RadioButton

    Public WithEvents _lblFreq_0 As System.Windows.Forms.Label

    Public WithEvents _OptSelect_21 As System.Windows.Forms.RadioButton
    Public WithEvents _OptSelect_22 As System.Windows.Forms.RadioButton
    Public WithEvents _OptSelect_23 As System.Windows.Forms.RadioButton

    Public WithEvents _OptSelect_20 As System.Windows.Forms.RadioButton
    Public WithEvents cmdCancel_5 As System.Windows.Forms.Button
    Public WithEvents _cmdSave_5 As System.Windows.Forms.Button

    Public WithEvents _hsbAdjust_5 As System.Windows.Forms.HScrollBar
    Public WithEvents _cmdTune_5 As System.Windows.Forms.Button

    Public WithEvents _lbl2_1 As System.Windows.Forms.Label

    Public WithEvents _OptSelect_10 As System.Windows.Forms.RadioButton
End Class
