' Lets the user view and edit one conventional radio channel: its receive frequency (typed by hand
' or picked from a table), QC code and decode polarity, squelch, frequency-table code and in-band
' decode settings. EditConvChnlData fills the lists, reads the chosen channel row of
' Temp_RadioData.ChanStruct and shows the form, with the module-level loading flag set while
' controls are filled so that change handlers which check it do nothing. The combo-box handlers
' keep the frequency-table list, the table-code list and the polarity checkbox consistent with
' each other. CheckConvData and CommitConvData then write the form back into row 0 of ChanStruct
' and related Temp_RadioData structures, returning False on failure.
#Region "Imports"

Imports VB = Microsoft.VisualBasic

#End Region

Partial Friend Class frmConvChnl
    Inherits System.Windows.Forms.Form
    Public Sub EditConvChnlData(ByRef WhichSystem As Short, ByRef NewChannel As Boolean)

        frmMain.pnlStatus.Visible = False

        ' SP selects the channel row that is read here; both write-back functions reset SP to 0
        ' before storing anything.
        SP = WhichSystem
        Me.Text = " Radio Frequency "
        Me.lblModel.Text = "Model:  " & ModelDescription
        Me.lblCustID.Text = "Customer ID:  " & Temp_RadioData.UserPrefs.EECust

        Dim index1, SquelchCount As Short
        ' NXDN and DMR models get 16 squelch entries and others get 8. The displayed values are
        ' offsets of the index: DMR lists -10 to 5, NXDN -2 to 13, and other models -2 to 5.
        If NXDN_model = True Or DMR_model = True Then
            SquelchCount = 16
        Else
            SquelchCount = 8
        End If
        Me.cmbSquelch.Items.Clear()
        For index1 = 0 To SquelchCount - 1
            If DMR_model = True Then
                cmbSquelch.Items.Add(CStr(index1 - 10))
            Else
                cmbSquelch.Items.Add(CStr(index1 - 2))
            End If
        Next

        ' Bytes 0 and 1 both zero mean no receive frequency is stored. The channel is then treated
        ' as new, and the caller sees NewChannel set through ByRef.
        If Temp_RadioData.ChanStruct(SP, 0) = 0 And Temp_RadioData.ChanStruct(SP, 1) = 0 Then
            ' new channel setup
            NewChannel = True
        Else
            SetFrequencyTable()
        End If

        ' The True/False argument to freqToStr differs between the VHF and UHF limits; the
        ' resulting strings are kept in shared fields.
        VHF_Hard_thisMax = freqToStr(Temp_RadioData.ReadOnlys.VHF_Hard_RADFRQH, True)
        VHF_Hard_thisMin = freqToStr(Temp_RadioData.ReadOnlys.VHF_Hard_RADFRQL, True)

        UHF_Hard_thisMax = freqToStr(Temp_RadioData.ReadOnlys.UHF_Hard_RADFRQH, False)
        UHF_Hard_thisMin = freqToStr(Temp_RadioData.ReadOnlys.UHF_Hard_RADFRQL, False)

        ' The form is shown before LoadConvData fills it.
        Me.Show()
        If Not NewChannel Then
            loading = True
            LoadConvData()
            loading = False
        Else
            ' New-channel defaults. Setting the table code to 5 runs its handler, because loading
            ' is False here, which moves the frequency list to manual entry and disables it. QC
            ' index 44 is at most 51, so the polarity checkbox is disabled. Squelch index 2
            ' displays "0" on most models and "-8" on DMR models.
            cmbTableSelection.SelectedIndex = 5
            cmbRxFrqTable.SelectedIndex = 0
            cmbRxScc.SelectedIndex = 44
            cmbSquelch.SelectedIndex = 2
        End If
        ' Focus is moved with loading set, so any handler that checks the flag ignores events
        ' raised by the focus change.
        loading = True
        cmdDone.Focus()
        loading = False
    End Sub
    Private Sub cmbRxFrqTable_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRxFrqTable.Enter

        ' Records the frequency-table index in the shared FreqSet on entering the control; the
        ' Leave handler below records it again.
        FreqSet = cmbRxFrqTable.SelectedIndex

    End Sub
    Private Sub cmbRxFrqTable_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRxFrqTable.Leave

        FreqSet = cmbRxFrqTable.SelectedIndex

    End Sub

    ''' <summary>
    ''' Item 0 is manual entry. Any other item N reads table entry N-1, so item 3 uses FreqTable(2)
    ''' and BWTable(2). Wideband is checked when that bandwidth entry is 0.
    ''' </summary>
    Private Sub cmbRxFrqTable_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbRxFrqTable.SelectedIndexChanged

        If cmbRxFrqTable.SelectedIndex <> 0 Then
            Me.chkQCDecodePol.CheckState = System.Windows.Forms.CheckState.Unchecked
            Me.rtbRxFreq.Text = FormatFreq(RadioData.FreqTable(cmbRxFrqTable.SelectedIndex - 1))
            Me.chkWideband.Checked = IIf(RadioData.BWTable(cmbRxFrqTable.SelectedIndex - 1) = 0, True, False)
        Else
            ' Choosing manual entry while a table code is active forces the table code to 5. If
            ' loading is False, that handler sets this list to 0 again, which raises no further
            ' change, and disables it.
            If cmbTableSelection.SelectedIndex <> 5 Then
                cmbRxFrqTable.Enabled = False
                cmbTableSelection.SelectedIndex = 5
            End If
        End If
        ' Setting new text loses the centred alignment, so it is applied again after each change.
        Me.rtbRxFreq.SelectionAlignment = HorizontalAlignment.Center

    End Sub

    Private Sub cmbTableSelection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTableSelection.SelectedIndexChanged
        ' While the form is filled, LoadConvData sets both lists itself.
        If loading Then Exit Sub

        ' Indexes 0 to 4 are table codes, and the table list is opened to choose an entry. Index 5
        ' ("none", or the item after it once "none" is removed) keeps the frequency typed by hand,
        ' so the table list goes back to manual entry and is disabled.
        Select Case cmbTableSelection.SelectedIndex
            Case 0 To 4
                cmbRxFrqTable.Enabled = True
            Case 5
                ' Setting index 0 raises cmbRxFrqTable's change handler, which sees the table code
                ' already at 5 and does not change it again.
                cmbRxFrqTable.SelectedIndex = 0
                cmbRxFrqTable.Enabled = False
        End Select
    End Sub

    Private Sub cmbRxScc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbRxScc.SelectedIndexChanged
        ' Indexes above 51 are the ones that the write-back functions convert with
        ' DQCCodeFromIndex. Only those indexes allow the polarity checkbox; for the others it is
        ' also unchecked, so bit 64 is never set for them.
        If Me.cmbRxScc.SelectedIndex > 51 Then
            Me.chkQCDecodePol.Enabled = True
        Else
            Me.chkQCDecodePol.CheckState = System.Windows.Forms.CheckState.Unchecked
            Me.chkQCDecodePol.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes frequency, QC code, polarity and squelch into ChanStruct row 0 and returns True. Any
    ''' runtime error jumps to OOPS and returns False without a message, and values already written
    ''' stay in place.
    ''' </summary>
    Public Function CheckConvData() As Boolean
        On Error GoTo OOPS

        CheckConvData = False

        Dim QCcode As Integer
        SP = 0
        msgtext = "Error saving form data..."
        'update temp TXData arrays from form information

        If cmbRxFrqTable.SelectedIndex <> 0 Then
            If VHFmodel = True Then
                ' Format pads the table value to four digits, and the two halves are converted
                ' separately. For example, 450 becomes "0450", so byte 0 gets BinToBcd(4) and byte
                ' 1 gets BinToBcd(50).
                Temp_RadioData.ChanStruct(SP, 0) = BinToBcd(CByte(VB.Left(Format(VHF_Freq_Table(cmbRxFrqTable.SelectedIndex - 1), "0000"), 2)))
                Temp_RadioData.ChanStruct(SP, 1) = BinToBcd(CByte(VB.Right(Format(VHF_Freq_Table(cmbRxFrqTable.SelectedIndex - 1), "0000"), 2)))
            Else
                Temp_RadioData.ChanStruct(SP, 0) = BinToBcd(CByte(VB.Left(Format(UHF_Freq_Table(cmbRxFrqTable.SelectedIndex - 1), "0000"), 2)))
                Temp_RadioData.ChanStruct(SP, 1) = BinToBcd(CByte(VB.Right(Format(UHF_Freq_Table(cmbRxFrqTable.SelectedIndex - 1), "0000"), 2)))
            End If
            ' Only the table path copies bytes 0 and 1 into bytes 2 and 3; manual entry leaves
            ' bytes 2 and 3 as they were.
            Temp_RadioData.ChanStruct(SP, 2) = Temp_RadioData.ChanStruct(SP, 0)
            Temp_RadioData.ChanStruct(SP, 3) = Temp_RadioData.ChanStruct(SP, 1)
        Else
            ' For manual entry, strToFreq's high eight bits go to byte 0 and its low eight bits to
            ' byte 1.
            Temp_RadioData.ChanStruct(SP, 0) = strToFreq(Me.rtbRxFreq.Text) \ 256 And &HFF
            ' For example, a strToFreq result of &H1234 stores &H12 in byte 0 and &H34 in byte 1.
            ' strToFreq is called once for each byte.
            Temp_RadioData.ChanStruct(SP, 1) = strToFreq(Me.rtbRxFreq.Text) And &HFF
        End If

        ' Indexes 0 to 51 are stored directly: byte 4 becomes 0 and byte 5 gets BinToBcd of the
        ' index, so index 23 stores BinToBcd(23). Higher indexes are mapped by DQCCodeFromIndex
        ' and split into a high byte and a low byte.
        QCcode = Me.cmbRxScc.SelectedIndex
        If QCcode > 51 Then
            QCcode = DQCCodeFromIndex(CShort(QCcode))
            Temp_RadioData.ChanStruct(SP, 4) = (QCcode \ 256) And &HFF
            Temp_RadioData.ChanStruct(SP, 5) = QCcode And &HFF
        Else
            Temp_RadioData.ChanStruct(SP, 4) = 0
            Temp_RadioData.ChanStruct(SP, 5) = BinToBcd(CByte(QCcode))
        End If

        ' put in D-QC decode pola
        If chkQCDecodePol.CheckState = System.Windows.Forms.CheckState.Checked Then
            ' OR keeps the code bits already in byte 4 and adds the polarity flag at bit 64.
            Temp_RadioData.ChanStruct(SP, 4) = Temp_RadioData.ChanStruct(SP, 4) Or 64
        End If

        ' The list index is stored, not the displayed value. On a DMR model, index 2 shows "-8"
        ' but stores 2.
        Temp_RadioData.ChanStruct(SP, 9) = cmbSquelch.SelectedIndex

        CheckConvData = True

        Exit Function
OOPS:
        CheckConvData = False
        Exit Function


    End Function
    ''' <summary>
    ''' Writes call flags, in-band decode settings, byte 8, reset time, frequency, QC code and
    ''' squelch into Temp_RadioData. Returns False when the user stops at a validation prompt, or
    ''' after telling the user that a value could not be stored.
    ''' </summary>
    Public Function CommitConvData() As Boolean
        ' Set before error handling starts, so every early Exit Function below, such as Abort or
        ' Retry, returns False.
        CommitConvData = False

        On Error GoTo OOPS

        SP = 0

        'update temp TXData arrays from form information

        Temp_RadioData.PrimaryInfo(SP).GroupCall = IIf(chkGroupCall.CheckState, True, False)
        ' Any nonzero CheckState gives True. The DTMF and Selcall branches below may overwrite
        ' GroupCall and AllCall.
        Temp_RadioData.PrimaryInfo(SP).AllCall = IIf(chkAllCall.CheckState, True, False)
        Temp_RadioData.PrimaryInfo(SP).Decod_w_Subtone = IIf(ChkDecod_w_SubtoneTurnOff.CheckState, True, False)
        Temp_RadioData.PrimaryInfo(SP).DecodeNoDeEmphsis = IIf(chkDecodeNoDeEmphisis.CheckState, True, False)

        ' Decode Inband Signal
        If rb2Tone.Checked Then
            ' InbandSignal records the decode mode: 16 for two-tone, 32 for DTMF, 48 for Selcall,
            ' and 0 when no mode button is checked.
            Temp_RadioData.UserPrefs.InbandSignal = 16

            Temp_RadioData.PrimaryInfo(SP).TwoToneEn = True

            ' Two-Tone Settings
            If rtbDecodeAllCallTone.Focused Then
                ' A field that still has focus has not had its Leave handling yet, so rtb_Leave is
                ' run directly before the text is read.
                rtb_Leave(rtbDecodeAllCallTone, New System.EventArgs())
            End If
            ' The Val test keeps the division away from zero. A tone of 1000 stores 3000000 / 1000
            ' = 3000.
            If Val(rtbDecodeAllCallTone.Text) <> 0 And rtbDecodeAllCallTone.Text <> "" Then
                Temp_RadioData.PrimaryInfo(SP).ToneAll = (3000000 / CDbl(rtbDecodeAllCallTone.Text))
            End If

            If rtbDecodeAllCallDur.Focused Then
                rtb_Leave(rtbDecodeAllCallDur, New System.EventArgs())
            End If
            If rtbDecodeAllCallDur.Text <> "" Then
                ' Durations are capped at 7.96 and multiplied by 32: 7.96 stores 254.72 and 2.5
                ' stores 80. The test uses Val, but the store uses CDbl, so text such as "3x"
                ' passes the test and then raises an error that goes to OOPS.
                If Val(rtbDecodeAllCallDur.Text) > 7.96 Then
                    Temp_RadioData.PrimaryInfo(SP).DurationAll = 7.96 * 32
                Else
                    Temp_RadioData.PrimaryInfo(SP).DurationAll = (CDbl(rtbDecodeAllCallDur.Text)) * 32
                End If
            End If

            If rtbDecode1stTone.Focused Then
                rtb_Leave(rtbDecode1stTone, New System.EventArgs())
            End If
            If Val(rtbDecode1stTone.Text) <> 0 And rtbDecode1stTone.Text <> "" Then
                Temp_RadioData.PrimaryInfo(SP).Tone1 = (3000000 / CDbl(rtbDecode1stTone.Text))
            End If

            If rtbDecode1stDur.Focused Then
                rtb_Leave(rtbDecode1stDur, New System.EventArgs())
            End If
            If rtbDecode1stDur.Text <> "" Then
                If Val(rtbDecode1stDur.Text) > 7.96 Then
                    Temp_RadioData.PrimaryInfo(SP).Duration1 = 7.96 * 32
                Else
                    Temp_RadioData.PrimaryInfo(SP).Duration1 = CDbl(rtbDecode1stDur.Text) * 32
                End If
            End If

            If rtbDecode2ndTone.Focused Then
                rtb_Leave(rtbDecode2ndTone, New System.EventArgs())
            End If
            If Val(rtbDecode2ndTone.Text) <> 0 And rtbDecode2ndTone.Text <> "" Then
                Temp_RadioData.PrimaryInfo(SP).Tone2 = (3000000 / CDbl(rtbDecode2ndTone.Text))
            End If

            If rtbDecode2ndDur.Focused Then
                rtb_Leave(rtbDecode2ndDur, New System.EventArgs())
            End If
            If rtbDecode2ndDur.Text <> "" Then
                If Val(rtbDecode2ndDur.Text) > 7.96 Then
                    Temp_RadioData.PrimaryInfo(SP).Duration2 = 7.96 * 32
                Else
                    Temp_RadioData.PrimaryInfo(SP).Duration2 = CDbl(rtbDecode2ndDur.Text) * 32
                End If
            End If

            ' The two-tone table list index is stored as the table number.
            Temp_RadioData.PrimaryInfo(SP).DecodeTableNumber = cmbTwoToneTable.SelectedIndex
        Else
            If rbDTMF.Checked Then
                Temp_RadioData.UserPrefs.InbandSignal = 32
                Temp_RadioData.PrimaryInfo(SP).TwoToneEn = False

                Dim i, result As Short
                ' Primary/Individual ID
                If Me.rtbPriUnit.Text = "" Then
                    msgtext = "DTMF Unit code was left blank. "
                    msgtitle = "DTMF Form Error"
                    ' Abort and Retry both return False, so the caller stays on or leaves the
                    ' form. Ignore stores a digit count of 0, because the text is empty, and goes
                    ' on.
                    result = MessageBox.Show(msgtext & "Select ""Abort"" to exit without saving changes, ""Retry"" to return to editing, or ""Ignore"" to continue and save the changes.", msgtitle, MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                    If result = DialogResult.Retry Then

                        Exit Function
                    ElseIf result = DialogResult.Ignore Then
                        Temp_RadioData.ANIList(SP).DTMF_NumDigits = CByte(Len(Me.rtbPriUnit.Text))
                    Else

                        Exit Function
                    End If
                Else
                    Temp_RadioData.ANIList(SP).DTMF_NumDigits = CByte(Len(Me.rtbPriUnit.Text))

                    For i = 0 To Len(Me.rtbPriUnit.Text) - 1
                        ' Each character is stored as its position in "0123456789ABCD*#" minus
                        ' one, so '5' gives 5, 'A' gives 10 and '#' gives 15. A character not in
                        ' that string, including lowercase letters, gives -1.
                        Temp_RadioData.ANIList(SP).DTMFData(i) = InStr("0123456789ABCD*#", (Mid(Me.rtbPriUnit.Text, i + 1, 1))) - 1
                    Next i
                End If

                ' Group Call
                If Me.chkGroupCall.Checked = True Then
                    If Me.rtbGrpCall.Text = "" Then
                        msgtext = "DTMF Group Call code must be entered when Group Call is checked. "
                        msgtitle = "DTMF Form Error"
                        result = MessageBox.Show(msgtext & "Select ""Abort"" to exit without saving changes, ""Retry"" to return to editing, or ""Ignore"" to continue and save the changes.", msgtitle, MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                        If result = DialogResult.Retry Then

                            Exit Function
                        ElseIf result = DialogResult.Ignore Then
                            Temp_RadioData.ANIList(SP).DTMF_Group_NumDigits = CByte(Len(Me.rtbGrpCall.Text))
                        Else

                            Exit Function
                        End If
                    Else
                        Temp_RadioData.ANIList(SP).DTMF_Group_NumDigits = CByte(Len(Me.rtbGrpCall.Text))

                        For i = 0 To Len(Me.rtbGrpCall.Text) - 1
                            Temp_RadioData.ANIList(SP).DTMF_Group_Data(i) = InStr("0123456789ABCD*#", (Mid(Me.rtbGrpCall.Text, i + 1, 1))) - 1
                        Next i
                        ' GroupCall is set here only when a code was stored. On the Ignore path it
                        ' keeps the value taken from the checkbox above.
                        Temp_RadioData.PrimaryInfo(SP).GroupCall = True
                    End If
                Else
                    Temp_RadioData.PrimaryInfo(SP).GroupCall = False
                    ' An unchecked option clears the flag and the digit count; digit data stored
                    ' earlier is not cleared.
                    Temp_RadioData.ANIList(SP).DTMF_Group_NumDigits = 0
                End If

                ' All Call
                If rtbAllCall.Focused Then
                    rtb_Leave(rtbAllCall, New System.EventArgs())
                End If
                If Me.chkAllCall.Checked = True Then
                    If Me.rtbAllCall.Text = "" Then
                        msgtext = "DTMF All Call code must be entered when All Call is checked. "
                        msgtitle = "DTMF Form Error"
                        result = MessageBox.Show(msgtext & "Select ""Abort"" to exit without saving changes, ""Retry"" to return to editing, or ""Ignore"" to continue and save the changes.", msgtitle, MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                        If result = DialogResult.Retry Then

                            Exit Function
                        ElseIf result = DialogResult.Ignore Then
                            Temp_RadioData.ANIList(SP).DTMF_All_NumDigits = CByte(Len(Me.rtbAllCall.Text))
                        Else

                            Exit Function
                        End If
                    Else
                        Temp_RadioData.ANIList(SP).DTMF_All_NumDigits = CByte(Len(Me.rtbAllCall.Text))

                        For i = 0 To Len(Me.rtbAllCall.Text) - 1
                            Temp_RadioData.ANIList(SP).DTMF_All_Data(i) = InStr("0123456789ABCD*#", Mid(Me.rtbAllCall.Text, i + 1, 1)) - 1
                        Next i
                        Temp_RadioData.PrimaryInfo(SP).AllCall = True
                    End If
                Else
                    Temp_RadioData.PrimaryInfo(SP).AllCall = False
                    Temp_RadioData.ANIList(SP).DTMF_All_NumDigits = 0
                End If
            ElseIf rbSelcall.Checked Then
                Temp_RadioData.UserPrefs.InbandSignal = 48
                Temp_RadioData.PrimaryInfo(SP).TwoToneEn = False

                Dim i, result As Short
                ' Primary/Individual ID
                If Me.rtbPriUnit.Text = "" Then
                    msgtext = "Selcall Unit code must be entered. "
                    msgtitle = "Selcall Form Error"
                    result = MessageBox.Show(msgtext & "Select ""Abort"" to exit without saving changes, ""Retry"" to return to editing, or ""Ignore"" to continue and save the changes.", msgtitle, MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                    If result = DialogResult.Retry Then

                        Exit Function
                    ElseIf result = DialogResult.Ignore Then
                        Temp_RadioData.ANIList(SP).DTMF_NumDigits = CByte(Len(Me.rtbPriUnit.Text))
                    Else

                        Exit Function
                    End If
                Else
                    Temp_RadioData.ANIList(SP).DTMF_NumDigits = CByte(Len(Me.rtbPriUnit.Text))

                    ' The Selcall path converts each character with hex2num. The loop counts from
                    ' 1 for Mid and stores at i - 1.
                    For i = 1 To Len(Me.rtbPriUnit.Text)
                        Temp_RadioData.ANIList(SP).DTMFData(i - 1) = hex2num(Mid(Me.rtbPriUnit.Text, i, 1))
                    Next i
                End If

                ' Group Call
                If Me.chkGroupCall.Checked = True Then
                    If Me.rtbGrpCall.Focused Then
                        rtb_Leave(rtbGrpCall, New System.EventArgs())
                    End If
                    If Me.rtbGrpCall.Text = "" Then
                        msgtext = "Selcall Group Call code must be entered when Group Call is checked. "
                        msgtitle = "Selcall Form Error"
                        result = MessageBox.Show(msgtext & "Select ""Abort"" to exit without saving changes, ""Retry"" to return to editing, or ""Ignore"" to continue and save the changes.", msgtitle, MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                        If result = DialogResult.Retry Then

                            Exit Function
                        ElseIf result = DialogResult.Ignore Then
                            Temp_RadioData.ANIList(SP).DTMF_Group_NumDigits = CByte(Len(Me.rtbGrpCall.Text))
                        Else

                            Exit Function
                        End If
                    Else
                        Temp_RadioData.ANIList(SP).DTMF_Group_NumDigits = CByte(Len(Me.rtbGrpCall.Text))

                        For i = 1 To Len(Me.rtbGrpCall.Text)
                            Temp_RadioData.ANIList(SP).DTMF_Group_Data(i - 1) = hex2num(Mid(Me.rtbGrpCall.Text, i, 1))
                        Next i
                        Temp_RadioData.PrimaryInfo(SP).GroupCall = True
                    End If
                End If

                ' All Call
                If Me.chkAllCall.Checked = True Then
                    If rtbAllCall.Focused Then
                        rtb_Leave(rtbAllCall, New System.EventArgs())
                    End If
                    If Me.rtbAllCall.Text = "" Then
                        msgtext = "DTMF All Call code must be entered when All Call is checked. "
                        msgtitle = "DTMF Form Error"
                        result = MessageBox.Show(msgtext & "Select ""Abort"" to exit without saving changes, ""Retry"" to return to editing, or ""Ignore"" to continue and save the changes.", msgtitle, MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                        If result = DialogResult.Retry Then

                            Exit Function
                        ElseIf result = DialogResult.Ignore Then
                            Temp_RadioData.ANIList(SP).DTMF_All_NumDigits = CByte(Len(Me.rtbAllCall.Text))
                        Else

                            Exit Function
                        End If
                    Else
                        Temp_RadioData.ANIList(SP).DTMF_All_NumDigits = CByte(Len(Me.rtbAllCall.Text))

                        For i = 0 To Len(Me.rtbAllCall.Text) - 1
                            Temp_RadioData.ANIList(SP).DTMF_All_Data(i) = hex2num(Mid(Me.rtbAllCall.Text, i + 1, 1))
                        Next i
                        Temp_RadioData.PrimaryInfo(SP).AllCall = True
                    End If
                Else
                    Temp_RadioData.PrimaryInfo(SP).AllCall = False
                    Temp_RadioData.ANIList(SP).DTMF_All_NumDigits = 0
                End If
            Else
                ' When no in-band mode is chosen, TwoToneEn and the ID lists are left unchanged.
                Temp_RadioData.UserPrefs.InbandSignal = 0
            End If
        End If

        ' Byte 8 is rebuilt from zero on each commit: table-code bits, then wideband bit 128, then
        ' bit 64 for manual UHF entry. For example, the 20 CH table with wideband gives 96 Or 128
        ' = 224.
        Temp_RadioData.ChanStruct(SP, 8) = 0

        If cmbTableSelection.SelectedIndex = 0 Then
            'nothing required
        ElseIf cmbTableSelection.SelectedIndex = 1 Then ' 12 CH Table
            Temp_RadioData.ChanStruct(SP, 8) = Temp_RadioData.ChanStruct(SP, 8) Or 112
        ElseIf cmbTableSelection.SelectedIndex = 2 Then  ' 16 CH Table
            Temp_RadioData.ChanStruct(SP, 8) = Temp_RadioData.ChanStruct(SP, 8) Or 64
        ElseIf cmbTableSelection.SelectedIndex = 3 Then  ' 20 CH Table
            Temp_RadioData.ChanStruct(SP, 8) = Temp_RadioData.ChanStruct(SP, 8) Or 96
        ElseIf cmbTableSelection.SelectedIndex = 4 Then  ' 30 CH Table
            Temp_RadioData.ChanStruct(SP, 8) = Temp_RadioData.ChanStruct(SP, 8) Or 32
        Else
        End If

        ' Wideband
        If Me.chkWideband.Checked Then
            Temp_RadioData.ChanStruct(SP, 8) = Temp_RadioData.ChanStruct(SP, 8) Or 128
        End If

        ' CByte raises an error for empty text, text that is not a number, or a value above 255.
        ' That error jumps to OOPS.
        Temp_RadioData.UserPrefs.InbandDecodeResetTime = CByte(Me.rtbResetTime.Text)

        ' Unlike CheckConvData, this path does not copy the frequency into bytes 2 and 3.
        If cmbRxFrqTable.SelectedIndex <> 0 Then
            If VHFmodel = True Then
                Temp_RadioData.ChanStruct(SP, 0) = BinToBcd(CByte(VB.Left(Format(VHF_Freq_Table(cmbRxFrqTable.SelectedIndex - 1), "0000"), 2)))
                Temp_RadioData.ChanStruct(SP, 1) = BinToBcd(CByte(VB.Right(Format(VHF_Freq_Table(cmbRxFrqTable.SelectedIndex - 1), "0000"), 2)))
            Else
                Temp_RadioData.ChanStruct(SP, 0) = BinToBcd(CByte(VB.Left(Format(UHF_Freq_Table(cmbRxFrqTable.SelectedIndex - 1), "0000"), 2)))
                Temp_RadioData.ChanStruct(SP, 1) = BinToBcd(CByte(VB.Right(Format(UHF_Freq_Table(cmbRxFrqTable.SelectedIndex - 1), "0000"), 2)))
            End If
        Else
            Temp_RadioData.ChanStruct(SP, 0) = strToFreq(Me.rtbRxFreq.Text) \ 256 And &HFF
            Temp_RadioData.ChanStruct(SP, 1) = strToFreq(Me.rtbRxFreq.Text) And &HFF
            ' On non-VHF models, manual entry also sets bit 64. With the 30 CH code this gives 32
            ' Or 64 = 96; with the 16 or 20 CH codes, which already include bit 64, it changes
            ' nothing.
            If Not VHFmodel Then
                Temp_RadioData.ChanStruct(SP, 8) = Temp_RadioData.ChanStruct(SP, 8) Or 64
            End If
        End If

        ' The QC code, polarity and squelch are encoded the same way as in CheckConvData.
        Dim QCCODE As Integer = Me.cmbRxScc.SelectedIndex
        If QCCODE > 51 Then
            QCCODE = DQCCodeFromIndex(CShort(QCCODE))
            Temp_RadioData.ChanStruct(SP, 4) = (QCCODE \ 256) And &HFF
            Temp_RadioData.ChanStruct(SP, 5) = QCCODE And &HFF
        Else
            Temp_RadioData.ChanStruct(SP, 4) = 0
            Temp_RadioData.ChanStruct(SP, 5) = BinToBcd(CByte(QCCODE))
        End If

        ' put in D-QC decode pola
        If chkQCDecodePol.CheckState = System.Windows.Forms.CheckState.Checked Then
            Temp_RadioData.ChanStruct(SP, 4) = Temp_RadioData.ChanStruct(SP, 4) Or 64
        End If

        Temp_RadioData.ChanStruct(SP, 9) = cmbSquelch.SelectedIndex

        CommitConvData = True

        Exit Function
' Any runtime error above lands here. The user is shown a message and False is returned, but
' fields already written to Temp_RadioData before the error keep their new values.
OOPS:
        CommitConvData = False
        MsgBox("Error saving form data...", MsgBoxStyle.Critical, "Form System Error")
        Exit Function

    End Function
End Class
