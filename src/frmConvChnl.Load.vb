' Loads one conventional channel's settings from a working copy of the radio data into this
' dialog, checks typed receive frequencies, and commits the edits when the dialog is closed with
' Done. The Load handler copies RadioData into Temp_RadioData, sets the tooltips and fills the
' two-tone list before any channel values are shown. LoadConvData decodes the packed channel bytes
' and the per-channel records into the controls. The rich text boxes share MyLength and OldValue:
' rtb_Enter and rtb_KeyDown save them, and EnterFreqCR restores them or falls back to them.
' cmdDone_Click copies the working data back to RadioData only when validation and commit both
' succeed.
Option Explicit On


#Const DEBUG = 1

Imports System.IO
Imports System.Runtime.InteropServices

Partial Friend Class frmConvChnl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once every control reflects row SP of Temp_RadioData.ChanStruct plus the
    ''' channel's PrimaryInfo, ANIList and UserPrefs values. Any runtime error jumps to ErrorRoutine
    ''' and returns False, and the controls filled before the error keep their new values.
    ''' </summary>
    Public Function LoadConvData() As Boolean
        'loads data from RadioData structure
        On Error GoTo ErrorRoutine
#If DEBUG = 1 Then
        Debug.Print("loading data to dialog box")
#End If

        ' Only row 0 of the channel structure is read, because SP is reset here before any byte is
        ' used.
        SP = 0
        rtbRxFreq.Text = ""
        If MURS Then
            rtbRxFreq.Enabled = False
            chkQCDecodePol.Visible = False
        Else
            rtbRxFreq.Enabled = True
            chkQCDecodePol.Visible = True
        End If


        Dim strfwversion As String
        Dim i As Int16
        Dim temp As Byte
        Dim temp1 As String


        ' Firmware revisions below 2.0 are turned into the 46.xx form so that one numeric
        ' threshold (46.04) gates the no de-emphasis option for both numbering schemes.
        If fwrev < 2.0 Then
            strfwversion = "46" & Mid(fwrev.ToString, 2)
        Else
            strfwversion = fwrev
        End If
        If CDbl(strfwversion) >= 46.04 Then
            chkDecodeNoDeEmphisis.Visible = True
        Else
            chkDecodeNoDeEmphisis.Visible = False
        End If

        If WidebandEn Then
        End If
        ' The low three bits of byte 9 are the squelch list index.
        cmbSquelch.SelectedIndex = Temp_RadioData.ChanStruct(SP, 9) And &H7

        ' Bytes 0 and 1 are BCD and become a four-digit string; for example 0x12 and 0x34 give
        ' "1234". All zeros, a leading non-zero digit and a leading zero select the three branches
        ' below.
        temp1 = Format(Types.BcdToBin(Temp_RadioData.ChanStruct(SP, 0)), "00") & Format(Types.BcdToBin(Temp_RadioData.ChanStruct(SP, 1)), "00")
        If Val(temp1) = 0 Then
            cmbTableSelection.SelectedIndex = 5
            cmbRxFrqTable.SelectedIndex = 1
        ElseIf Microsoft.VisualBasic.Left(temp1, 1) <> "0" Then
            ' A leading non-zero digit means bytes 0 and 1 hold a direct frequency. After item 5
            ' is removed, index 5 refers to the item that followed it, and receive table index 0
            ' marks direct entry.
            cmbTableSelection.Items.RemoveAt(5)
            cmbTableSelection.SelectedIndex = 5
            cmbRxFrqTable.SelectedIndex = 0
            ' Bits 4-6 of byte 8 are read by dividing by 15 rather than shifting; for n from 0 to
            ' 7, n*16 \ 15 equals n, so &H60 (96) gives 6 and &H70 (112) gives 7.
            temp = CByte((Temp_RadioData.ChanStruct(SP, 8) And &H70) \ 15)
            If temp = 0 Or temp = 2 Then
                VHFmodel = True
            Else
                VHFmodel = False
            End If
            ' The two raw bytes are passed to freqToStr as one 16-bit value, for example 0x12 and
            ' 0x34 give 4660, together with the band decided just above.
            rtbRxFreq.Text = Types.freqToStr((Temp_RadioData.ChanStruct(SP, 0) * 256I + Temp_RadioData.ChanStruct(SP, 1)), VHFmodel)
        Else
            ' A leading zero digit means bytes 0 and 1 hold a table number. The band code in byte
            ' 8 picks the frequency-code entry (0, 7, 4, 6 and 2 map to indexes 0 to 4); any other
            ' code falls to index 5.
            temp = CByte((Temp_RadioData.ChanStruct(SP, 8) And &H70) \ 15)
            If temp = 0 Then
                cmbTableSelection.SelectedIndex = 0
            ElseIf temp = 7 Then
                cmbTableSelection.SelectedIndex = 1
            ElseIf temp = 4 Then
                cmbTableSelection.SelectedIndex = 2
            ElseIf temp = 6 Then
                cmbTableSelection.SelectedIndex = 3
            ElseIf temp = 2 Then
                cmbTableSelection.SelectedIndex = 4
            Else
                cmbTableSelection.SelectedIndex = 5
            End If

            ' Item 5 is kept only when it is the selection, so a listed code cannot be changed
            ' into that entry.
            If cmbTableSelection.SelectedIndex <> 5 Then
                cmbTableSelection.Items.RemoveAt(5)
            End If


            ' This branch does not set VHFmodel, so the value left by earlier code chooses which
            ' table is searched.
            If VHFmodel Then
                For i = 0 To VHF_Freq_Table.Count - 1
                    If Val(temp1) = VHF_Freq_Table(i) Then
                        Exit For
                    End If
                Next
                ' When no entry matches, the loop ends with i equal to Count, which is how a miss
                ' is detected; the first entry is then used.
                If i > VHF_Freq_Table.Count - 1 Then
                    MsgBox("Programmed Table Frequency is out of range. Table frequency is being changed.", , "Table Number Error!")
                    i = 0
                End If
            Else
                For i = 0 To UHF_Freq_Table.Count - 1
                    If Val(temp1) = UHF_Freq_Table(i) Then
                        Exit For
                    End If
                Next
                If i > UHF_Freq_Table.Count - 1 Then
                    MsgBox("Programmed Table Frequency is out of range. Table frequency is being changed.", , "Table Number Error!")
                    i = 0
                End If
            End If
            ' The receive list is offset by one because index 0 marks a direct frequency.
            cmbRxFrqTable.SelectedIndex = i + 1
            rtbRxFreq.Text = Types.FormatFreq(Types.RadioData.FreqTable(i))
        End If
        ' Bit 7 of byte 8 is the wideband flag.
        If (Temp_RadioData.ChanStruct(SP, 8) And &H80) = &H80 Then
            chkWideband.Checked = True
        Else
            chkWideband.Checked = False
        End If

        ' freqset keeps the receive list index that was chosen while loading.
        freqset = CByte(cmbRxFrqTable.SelectedIndex)


        rtbRxFreq.SelectionAlignment = HorizontalAlignment.Center
        ' Byte 4 bit 6 holds decode polarity. It is read after the table entry is selected, since
        ' selecting one clears the box.
        chkQCDecodePol.CheckState = IIf((Temp_RadioData.ChanStruct(SP, 4) And &H40), System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
        ' Bit 7 of byte 4 marks a digital code. Its 9-bit number is bit 0 of byte 4 times 256 plus
        ' byte 5; for example bytes 0x81 and 0x23 give 256 + 35 = 291. Otherwise byte 5 is a BCD
        ' tone index, and decode polarity is disabled because it only applies to digital codes.
        If (Temp_RadioData.ChanStruct(SP, 4) And &H80) Then
            cmbRxScc.SelectedIndex = Types.DQCIndexFromCode(CShort(Temp_RadioData.ChanStruct(SP, 4) And &H1I) * 256 + Temp_RadioData.ChanStruct(SP, 5))
        Else
            cmbRxScc.SelectedIndex = Types.BcdToBin(Temp_RadioData.ChanStruct(SP, 5))
            chkQCDecodePol.Enabled = False
        End If

        ChkDecod_w_SubtoneTurnOff.Checked = Temp_RadioData.PrimaryInfo(SP).Decod_w_Subtone
        chkAllCall.Checked = Temp_RadioData.PrimaryInfo(SP).AllCall
        chkGroupCall.Checked = Temp_RadioData.PrimaryInfo(SP).GroupCall

        ' The handlers are called directly because CheckedChanged fires only when the value
        ' changes. This keeps the dependent controls in step even when the loaded value equals the
        ' current state.
        chkAllCall_CheckedChanged(chkAllCall, New EventArgs())
        chkGroupCall_CheckedChanged(chkGroupCall, New EventArgs())

        ' InbandSignal holds 0 for none, 16 for two-tone, 32 for DTMF and 48 for Selcall; any
        ' other value shows as none.
        Select Case Temp_RadioData.UserPrefs.InbandSignal
            'radio button for tone signaling decode option
            Case 0 'no decode
                rbNone.Checked = True
                ' Outside two-tone decode, list index 1 (the first preset) is selected and the
                ' click handler is run so the tone fields follow that entry.
                cmbTwoToneTable.SelectedIndex = 1
                cmbTwoToneTable_Click(cmbTwoToneTable, New System.EventArgs())
            Case 16 '2-tone decode
                rb2Tone.Checked = True
                ' The stored table number is used directly as the list index, and index 0 is the
                ' "custom" entry added in the Load handler.
                cmbTwoToneTable.SelectedIndex = Temp_RadioData.PrimaryInfo(SP).DecodeTableNumber

                temp1 = ""
                If chkAllCall.Checked = True Then
                    ' The stored all-call value is converted to hertz as 3,000,000 divided by the
                    ' value, rounded to 0.1; a stored 3000 shows as 1000. A stored zero would give
                    ' an infinite result.
                    rtbDecodeAllCallTone.Text = CStr(Math.Round(3000000 / Temp_RadioData.PrimaryInfo(SP).ToneAll, 1))
                    rtbDecodeAllCallTone.SelectionAlignment = HorizontalAlignment.Center
                    ' Durations are stored in 1/32 second steps, so 64 shows as 2 seconds.
                    temp1 = CStr(Temp_RadioData.PrimaryInfo(SP).DurationAll / 32.0#)
                    If temp1 > "7.96" Then
                        rtbDecodeAllCallDur.Text = "8"
                    Else
                        rtbDecodeAllCallDur.Text = CStr(Math.Round(Temp_RadioData.PrimaryInfo(SP).DurationAll / 32.0#, 2))
                    End If
                    rtbDecodeAllCallDur.SelectionAlignment = HorizontalAlignment.Center
                End If
                temp1 = ""
                If chkGroupCall.Checked = True Then

                    temp1 = CStr(Temp_RadioData.PrimaryInfo(SP).DurationAll / 32.0#)
                    If temp1 > "7.96" Then
                        rtbDecodeAllCallDur.Text = "8"
                    Else
                        rtbDecodeAllCallDur.Text = CStr(Math.Round(Temp_RadioData.PrimaryInfo(SP).DurationAll / 32.0#, 2))
                    End If
                    rtbDecodeAllCallDur.SelectionAlignment = HorizontalAlignment.Center
                End If
            Case 32
                rbDTMF.Checked = True

                temp1 = ""
                ' Each stored DTMF value v is shown as character v + 1 of the key string, because
                ' Mid counts from 1; so 10 shows as "A" and 14 as "*".
                For i = 0 To Temp_RadioData.ANIList(SP).DTMF_NumDigits - 1
                    temp1 = temp1 & Mid("0123456789ABCD*#", Temp_RadioData.ANIList(SP).DTMFData(i) + 1, 1)
                Next i
                rtbPriUnit.Text = temp1
                rtbPriUnit.SelectionAlignment = HorizontalAlignment.Center

                temp1 = ""
                If chkAllCall.Checked = True Then
                    For i = 0 To Temp_RadioData.ANIList(SP).DTMF_All_NumDigits - 1
                        temp1 = temp1 & Mid("0123456789ABCD*#", Temp_RadioData.ANIList(SP).DTMF_All_Data(i) + 1, 1)
                    Next i
                    rtbAllCall.Text = temp1
                    rtbAllCall.SelectionAlignment = HorizontalAlignment.Center
                End If
                temp1 = ""
                If chkGroupCall.Checked = True Then
                    For i = 0 To Temp_RadioData.ANIList(SP).DTMF_Group_NumDigits - 1
                        temp1 = temp1 & Mid("0123456789ABCD*#", Temp_RadioData.ANIList(SP).DTMF_Group_Data(i) + 1, 1)
                    Next i
                    rtbGrpCall.Text = temp1
                    rtbGrpCall.SelectionAlignment = HorizontalAlignment.Center
                End If

                cmbTwoToneTable.SelectedIndex = 1
                cmbTwoToneTable_Click(cmbTwoToneTable, New System.EventArgs())

                ' The no de-emphasis flag is loaded only for firmware 46.04 or later. On older
                ' firmware the box is cleared and disabled so that no unsupported setting is
                ' shown.
                If CDbl(strfwversion) >= 46.04 Then
                    chkDecodeNoDeEmphisis.Checked = Temp_RadioData.PrimaryInfo(SP).DecodeNoDeEmphsis
                    chkDecodeNoDeEmphisis.Enabled = True
                Else
                    chkDecodeNoDeEmphisis.Enabled = False
                    chkDecodeNoDeEmphisis.Checked = False
                End If


            Case 48
                rbSelcall.Checked = True

                temp1 = ""
                ' For Selcall, each primary unit digit is shown as one hex character, so 11 shows
                ' as "B". The all-call and group digits below still use the DTMF key string.
                For i = 0 To Temp_RadioData.ANIList(SP).DTMF_NumDigits - 1
                    temp1 = temp1 & (Hex(Temp_RadioData.ANIList(SP).DTMFData(i)))
                Next i
                rtbPriUnit.Text = temp1
                rtbPriUnit.SelectionAlignment = HorizontalAlignment.Center

                temp1 = ""
                If chkAllCall.Checked = True Then
                    For i = 0 To Temp_RadioData.ANIList(SP).DTMF_All_NumDigits - 1
                        temp1 = temp1 & Mid("0123456789ABCD*#", Temp_RadioData.ANIList(SP).DTMF_All_Data(i) + 1, 1)
                    Next i
                    rtbAllCall.Text = temp1
                    rtbAllCall.SelectionAlignment = HorizontalAlignment.Center
                End If
                temp1 = ""
                If chkGroupCall.Checked = True Then
                    For i = 0 To Temp_RadioData.ANIList(SP).DTMF_Group_NumDigits - 1
                        temp1 = temp1 & Mid("0123456789ABCD*#", Temp_RadioData.ANIList(SP).DTMF_Group_Data(i) + 1, 1)
                    Next i
                    rtbGrpCall.Text = temp1
                    rtbGrpCall.SelectionAlignment = HorizontalAlignment.Center
                End If

                cmbTwoToneTable.SelectedIndex = 1
                cmbTwoToneTable_Click(cmbTwoToneTable, New System.EventArgs())
            Case Else
                rbNone.Checked = True
        End Select
        ' The reset time is a radio-wide user preference, so it is loaded here whatever the inband
        ' signalling mode is.
        rtbResetTime.Text = CStr(Temp_RadioData.UserPrefs.InbandDecodeResetTime)
        rtbResetTime.SelectionAlignment = HorizontalAlignment.Center

        LoadConvData = True
        Exit Function
ErrorRoutine:
        LoadConvData = False
        Exit Function
    End Function

    ''' <summary>
    ''' Done validates first with CheckConvData and shows msgtext with an OK/Cancel choice: OK keeps
    ''' the dialog open for editing and Cancel disposes it with no changes kept. Valid data is
    ''' committed, and RadioData takes the working copy only when CommitConvData succeeds; the
    ''' dialog is disposed whether or not that commit worked.
    ''' </summary>
    Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDone.Click
        Dim response As Int16

        msgtitle = "Form System Error"
        If Not CheckConvData() Then  'is the data in the form correct?
            response = MsgBox(msgtext & " Press ""OK"" to return to editing, or ""Cancel"" to exit discarding any changes.", MsgBoxStyle.OkCancel, msgtitle)
            If response = MsgBoxResult.Cancel Then
                Me.Dispose()
            End If
        Else
            If CommitConvData() Then         ' put data from dialog box to a file
                RadioData = Temp_RadioData
            Else
            End If

            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The form is disposed on every close, including closes that bypass the Done button.
    ''' </summary>
    Private Sub frmConvChnl_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmConvChnl_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim strToolTip As String
        Dim i As Integer

        ' Edits are made on Temp_RadioData so that RadioData changes only when cmdDone_Click
        ' commits them.
        Temp_RadioData = RadioData

        strToolTip = "Paging Decode will be reset after the programmed Decode Reset Time. Decode Reset Time can be programmed for 0-255 seconds, "
        ToolTip1.SetToolTip(rtbResetTime, strToolTip)
        strToolTip = "Select a number between -2 and 5 to adjust the receiver carrier squelch setting. A number" & vbCrLf & _
                     "-2 will set the squelch sensitivity to allow a weak, distant signal to be  received. A number" &
                     vbCrLf & "5 will set the squelch sensitivity to block out all but strong, near range signals."
        ToolTip1.SetToolTip(cmbSquelch, strToolTip)
        strToolTip = "Selects frequency and bandwidth from a list."
        ToolTip1.SetToolTip(cmbRxFrqTable, strToolTip)
        strToolTip = "Selects the frequency code from the list."
        ToolTip1.SetToolTip(cmbTableSelection, strToolTip)
        strToolTip = "Selects subaudible tone/code from list. If a tone/code is selected the received" & vbCrLf &
                     "signal must have the proper subaudible tone/code to be heard. None means no" & vbCrLf &
                     "subaudible tone/code is required for the signal to be heard."
        ToolTip1.SetToolTip(cmbRxScc, strToolTip)
        strToolTip = "Inverts polarity of digital signaling for use with other radios which require it."
        ToolTip1.SetToolTip(chkQCDecodePol, strToolTip)

        strToolTip = "Optimizes the unit for wideband (25 kHz Bandwidth, +/-5 kHz deviation operation.)"

        ToolTip1.SetToolTip(chkWideband, strToolTip)

        strToolTip = "When this field is filled in with DTMF codes (0-9,#,*,A,B,C,D) the sequence of 3 to 7 codes" & vbCrLf & _
                     "will be sent at the beginning of each transmission i.e. when the PTT button is pressed."
        ToolTip1.SetToolTip(rtbPriUnit, strToolTip)
        strToolTip = "The 1st tone of the 2-tone sequence can be programmed to any audio frequency between" & vbCrLf & _
                     "300 and 1500 Hz with 1 Hz resolution. In addition, its minimum on time for decoding" & vbCrLf & _
                     "can be programmed from .25 to 8 seconds."
        ToolTip1.SetToolTip(rtbDecode1stTone, strToolTip)
        ToolTip1.SetToolTip(rtbDecode1stDur, strToolTip)
        strToolTip = "The 2nd tone of the 2-tone sequence can be programmed to any audio frequency between" & vbCrLf & _
                     "300 and 1500 Hz with 1 Hz resolution. In addition, its minimum on time for decoding" & vbCrLf & _
                     "can be programmed from .25 to 8 seconds."
        ToolTip1.SetToolTip(rtbDecode2ndTone, strToolTip)
        ToolTip1.SetToolTip(rtbDecode2ndDur, strToolTip)
        strToolTip = "The All Call tone (all units respond) can be programmed to any frequency between 300" & vbCrLf & _
                     "and 1500 Hz. In addition, its minimum on time for decoding can be programmed from" & vbCrLf & _
                     ".25 to 8 seconds."
        ToolTip1.SetToolTip(rtbDecodeAllCallTone, strToolTip)
        ToolTip1.SetToolTip(rtbDecodeAllCallDur, strToolTip)
        strToolTip = "Nine predetermined 2-tone codes are preprogrammed into the unit and numbered." & vbCrLf & _
                     "These nine codes are supported by other Ralredor radio products which have 2-tone" & vbCrLf & _
                     "signaling as an option."
        ToolTip1.SetToolTip(cmbTwoToneTable, strToolTip)
        strToolTip = "Checking this box will enable Inband Decode w/Subtone."
        ToolTip1.SetToolTip(ChkDecod_w_SubtoneTurnOff, strToolTip)
        strToolTip = "Successful decode is recognized when the first tone of the two tone pair is received" & vbCrLf & _
                    "for the All Call duration. If this option is selected, the All Call time must be" & vbCrLf & _
                    "longer than the 1st Tone time."
        ToolTip1.SetToolTip(chkGroupCall, strToolTip)
        strToolTip = "Checking this box will enable All Call tone decode."
        ToolTip1.SetToolTip(chkAllCall, strToolTip)

        'Load combo box with table choices
        cmbTwoToneTable.Items.Clear()
        ' Index 0 is "custom" and indexes 1 to 9 show the nine stored presets, labelled 91 to 99.
        ' Each label gives tone 1 and duration 1, then tone 2 and duration 2, with durations
        ' converted from 1/32 second steps, so the preset at i = 0 reads "91".
        cmbTwoToneTable.Items.Insert(0, "custom")
        For i = 0 To 8
            Dim tone1a, tone1b, tone2a, tone2b As String

            tone1a = "    " & FormatNumber(Math.Round(Temp_RadioData.TwoToneTable(i).Tone1, 1), 1) & " Hz"
            tone1b = "  " & CStr(Math.Round((Temp_RadioData.TwoToneTable(i).Duration1) / 32.0#, 2)) & " Sec"
            tone2a = "    " & FormatNumber(Math.Round(Temp_RadioData.TwoToneTable(i).Tone2, 1), 1) & " Hz"
            tone2b = "  " & CStr(Math.Round((Temp_RadioData.TwoToneTable(i).Duration2) / 32.0#, 2)) & " Sec"
            cmbTwoToneTable.Items.Insert(i + 1, CStr(i + 91) & tone1a & tone1b & tone2a & tone2b)
        Next i

        Call EditConvChnlData(0S, False)
    End Sub

    ''' <summary>
    ''' Checks a typed receive frequency in MHz and snaps its text to six decimals. On any rejection
    ''' it restores OldValue, saved by rtb_Enter or by the last accepted entry.
    ''' </summary>
    Public Sub EnterFreqCR(ByRef sender As System.Windows.Forms.RichTextBox)
        Dim fmInput As String = ""
        Dim checkstr As String
        Dim thispos As Integer
        Dim TempFreq As Double
        Dim tMitteMHzBC, tChanSpaceBC, DeltaMitte, DeltaChanSpace As Long

        ' MaxLength is restored from MyLength because rtb_KeyDown shrinks it to the text length
        ' when Enter is pressed.
        sender.MaxLength = MyLength
        ' Each "-" placeholder becomes "0", so "151.8--" is checked as 151.800.
        For thispos = 1 To Len(sender.Text)
            checkstr = Mid(sender.Text, thispos, 1)
            If checkstr = "-" Then
                fmInput = fmInput & "0"
            Else
                fmInput = fmInput & checkstr
            End If
        Next thispos

        If IsNumeric(fmInput) Then

            ' The band is chosen by which hardware range holds the value, and VHFmodel is updated
            ' for the step checks that follow.
            If CDbl(fmInput) >= VHF_Hard_thisMin And CDbl(fmInput) <= VHF_Hard_thisMax Then
                VHFmodel = True
            ElseIf CDbl(fmInput) >= UHF_Hard_thisMin And CDbl(fmInput) <= UHF_Hard_thisMax Then
                VHFmodel = False
            Else
                MsgBox("Value must be between " & VHF_Hard_thisMin.ToString & "MHz and " & VHF_Hard_thisMax.ToString &
                       "MHz" & " or " & UHF_Hard_thisMin.ToString & "MHz and " & UHF_Hard_thisMax.ToString & "MHz", MsgBoxStyle.Exclamation, "Out of Range!")
                sender.Text = OldValue
                Exit Sub
            End If
            If VHFmodel Then
                TempFreq = Val(fmInput) * 1000000.0#
                ' Adding half a step before integer division rounds to the nearest channel. For
                ' 151.803125 MHz the 2.5 kHz check leaves a 625 Hz remainder, but the 3.125 kHz
                ' check leaves 0, so the value is accepted only on Narr_3125_Model units.
                tMitteMHzBC = ((TempFreq + 1562.5#) \ 3125&)
                tChanSpaceBC = ((TempFreq + 1250.0#) \ 2500&)
                DeltaMitte = CLng(Math.Abs(TempFreq - (tMitteMHzBC * 3125&)))
                DeltaChanSpace = CLng(Math.Abs(TempFreq - (tChanSpaceBC * 2500&)))

                If DeltaChanSpace = 0 Then 'Freq entered is 2.5 kHz divisable..good enough
                    sender.Text = Format(Val(sender.Text), "###.000000")
                ElseIf DeltaMitte = 0 Then 'Freq is 3.125 kHz divisable....good enough
                    If Narr_3125_Model Then
                        sender.Text = Format(Val(sender.Text), "###.000000")
                    Else
                        MsgBox("The frequency entered, " & sender.Text & ", is not a valid frequency.", MsgBoxStyle.Exclamation, "Invalid Frequency")
                        GoTo invalidfreqentry
                    End If
                Else
                    MsgBox("The frequency entered, " & sender.Text & ", is not a valid frequency.", MsgBoxStyle.Exclamation, "Invalid Frequency")
                    GoTo invalidfreqentry
                End If
            Else
                TempFreq = Val(fmInput) * 1000000.0#
                ' The UHF check uses 6.25 kHz steps instead of 2.5 kHz; for example 462.5625 MHz
                ' is exactly 74010 steps and is accepted.
                tMitteMHzBC = ((TempFreq + 1562.5#) \ 3125&)
                tChanSpaceBC = ((TempFreq + 3125.0#) \ 6250&)
                DeltaMitte = CLng(Math.Abs(TempFreq - (tMitteMHzBC * 3125&)))
                DeltaChanSpace = CLng(Math.Abs(TempFreq - (tChanSpaceBC * 6250&)))

                If DeltaChanSpace = 0 Then
                    'Freq entered is 6.25 kHz divisable..good enough
                    sender.Text = Format(Val(sender.Text), "###.000000")
                ElseIf DeltaMitte = 0 Then
                    'Freq entered is 3.125 kHz divisable..good enough
                    If Narr_3125_Model Then
                        sender.Text = Format(Val(sender.Text), "###.000000")
                    Else
                        MsgBox("The frequency entered, " & sender.Text & ", is not a valid frequency.", MsgBoxStyle.Exclamation, "Invalid Frequency")
                        GoTo invalidfreqentry
                    End If
                Else
                    'Freq entered is not 6.25 kHz or 3.125 kHz divisable
                    MsgBox("The frequency entered, " & sender.Text & ", is not a valid frequency.", MsgBoxStyle.Exclamation, "Invalid Frequency")
                    GoTo invalidfreqentry
                End If
            End If
            ' OldValue moves to the new text only when FreqRangeCheck also passes, so a later
            ' rejection falls back to the last accepted value.
            If Not FreqRangeCheck(sender) Then
            Else
                OldValue = sender.Text
            End If
        Else
' Non-numeric input and the step checks above both land here, and the previous text comes back.
invalidfreqentry:
            sender.Text = OldValue
        End If

        sender.SelectionAlignment = HorizontalAlignment.Center
    End Sub

    ''' <summary>
    ''' Filters key presses for a frequency box: backspace and digits pass, Enter is swallowed and
    ''' ends the entry through rtb_Leave, and any other key is dropped. A second decimal point is
    ''' refused.
    ''' </summary>
    Public Sub EnterFreq(ByRef e As System.Windows.Forms.KeyPressEventArgs, ByRef sender As System.Windows.Forms.RichTextBox)

        Select Case e.KeyChar
            Case ChrW(Keys.Back)
                'do nothing

            Case ChrW(Keys.Enter)
                e.KeyChar = Chr(0)
                rtb_Leave(sender, New System.EventArgs)

            Case "."c
                ' InStr returns 0 when no period is present, and comparing with Nothing tests for
                ' that 0.
                If InStr(1, sender.Text, ".", CompareMethod.Text) <> Nothing Then    'compare text
                    'there is already a period
                    e.KeyChar = Chr(0)
#If DEBUG = 1 Then
                    Debug.Print("found")
#End If
                End If
            Case Else
                ' When the caret reaches position 3 with no period yet, one is inserted after the
                ' third digit and the caret moves past it. Typing 1, 5, 1 and then 3 therefore
                ' gives "151.3".
                j = sender.SelectionStart()
                If j = 3 And InStr(1, sender.Text, ".", CompareMethod.Text) = Nothing Then
                    'automatically add a decimal point for MHz values.
                    sender.Text = Microsoft.VisualBasic.Left(sender.Text, j) & "." & Microsoft.VisualBasic.Right(sender.Text, (Len(sender.Text) - j))
                    sender.SelectionAlignment = HorizontalAlignment.Center
                    j = 4
                    sender.SelectionStart = j
                    If sender.SelectionLength > 0 Then
                        sender.SelectionLength = sender.SelectionLength - 1
                    End If
                End If
                ' Setting Handled drops the key, so letters and symbols never reach the text; the
                ' period case above does not set it, so the first period is accepted.
                If Not Char.IsDigit(e.KeyChar) Then
                    e.Handled = True
                End If
        End Select


    End Sub


    ''' <summary>
    ''' Saves the box's MaxLength into MyLength and its text into OldValue, which EnterFreqCR uses
    ''' to restore the length and to undo a rejected entry.
    ''' </summary>
    Private Sub rtb_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles rtbPriUnit.Enter, rtbAllCall.Enter,
                rtbGrpCall.Enter, rtbDecodeAllCallTone.Enter,
                rtbDecodeAllCallDur.Enter, rtbDecode2ndTone.Enter,
                rtbDecode2ndDur.Enter, rtbDecode1stTone.Enter,
                rtbDecode1stDur.Enter, rtbResetTime.Enter, rtbRxFreq.Enter
        MyLength = sender.MaxLength
        OldValue = sender.Text
        sender.SelectionAlignment = HorizontalAlignment.Center
    End Sub

    Private Sub rtb_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles rtbPriUnit.KeyDown, rtbAllCall.KeyDown,
                rtbGrpCall.KeyDown, rtbDecodeAllCallTone.KeyDown,
                rtbDecodeAllCallDur.KeyDown, rtbDecode2ndTone.KeyDown,
                rtbDecode2ndDur.KeyDown, rtbDecode1stTone.KeyDown,
                rtbDecode1stDur.KeyDown, rtbResetTime.KeyDown, rtbRxFreq.KeyDown
        ' MyLength is saved before MaxLength changes. On Enter, MaxLength shrinks to the current
        ' length so the pending key press cannot add a character, and EnterFreqCR restores it.
        MyLength = sender.MaxLength
        If e.KeyCode = Keys.Enter Then
            sender.MaxLength = sender.TextLength
        End If


    End Sub
End Class
