Partial Friend Class frmConvChnl
    Inherits System.Windows.Forms.Form

#Region "Events and Methods"
    Private Sub rtb_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbRxFreq.Leave, rtbPriUnit.Leave, rtbAllCall.Leave, rtbGrpCall.Leave, rtbDecodeAllCallDur.Leave, rtbDecodeAllCallTone.Leave, rtbDecode2ndDur.Leave, rtbDecode1stDur.Leave, rtbDecode1stTone.Leave, rtbDecode2ndTone.Leave, rtbResetTime.Leave

        'This event checks for a valid entry in the number boxes and
        'if there is a problem with the data, it alerts the user.
        'if all is well, it loads the compare box with the revised number
        'and continues along.

        Dim Answer As MsgBoxResult
        Dim Temp As Integer

        ' Skip checks while the form is being filled, so loaded values are not checked or changed.
        If loading Then Exit Sub


        ' A nonzero MyLength caps how many characters the box accepts.
        If MyLength Then
            sender.MaxLength = MyLength

        End If

        'this tests that at least 3 characters are entered in required
        Select Case sender.name
            'PRIMARY UNIT CALL, GROUP CALL, ALL CALL
            Case "rtbPriUnit", "rtbGrpCall", "rtbAllCall"
                ' An empty call code is allowed, and only 1 or 2 characters raise the warning.
                If sender.TextLength <> 0 Then
                    If Len(sender.text) < 3 Then
                        Answer = MsgBox("The number of characters for " & sender.accessiblename & " is less than the 3 required.", MsgBoxStyle.OkOnly, "DTMF Code Length Error")
                    End If
                End If


                'an ID code needs to be the right length for submission   
            Case "rtbIDCode"
                If Len(sender.Text) < 3 And Len(sender.Text) <> 0 Then
                    sender.ForeColor = Color.Red
                    Answer = MsgBox("Error saving form data...ID Code must have 3 characters.", MsgBoxStyle.OkCancel, "Form System Error")
                    sender.ForeColor = Color.Black
                    sender.BackColor = Color.White
                    sender.Text = OldValue
                    sender.focus()
                End If

                sender.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center


            Case "rtbDecode1stDur", "rtbDecode2ndDur", "rtbDecodeAllCallDur"
                ' An empty box stays empty (CommitConvData then keeps the stored duration).
                If sender.Text = "" Then Exit Select
                ' Durations are kept in 1/32 second steps, so the entry snaps to the nearest step
                ' and is shown to two places, e.g. 1.1 gives 35.2, which CInt makes 35, shown as
                ' 1.09.
                Temp = CInt(Val(sender.Text) * 32)
                sender.Text = CStr(Math.Round(Temp / 32, 2))

                'test for range
                If sender.tag <> "" Then
                    ' Range checks run only when the box has a Tag. A value outside the range is
                    ' replaced by the last accepted one in OldValue.
                    If CompareMinMaxRTB(sender) Then
                        OldValue = sender.text
                    Else
                        sender.text = OldValue
                    End If
                End If
                sender.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center


            Case "rtbDecode1stTone", "rtbDecode2ndTone", "rtbDecodeAllCallTone", "rtbEncode1stTone", "rtbEncode2ndTone"
                'test for range
                If sender.text <> "" Then
                    If Val(sender.Text) = 0 Then
                        sender.Text = ""
                    End If
                End If
                Select Case sender.text
                    Case "0", "", vbLf
                        sender.text = ""
                    Case Else
                        ' A tone is held as 3,000,000 divided by its frequency, rounded to a whole
                        ' number, e.g. 1000 gives 3000. The text is then rebuilt from that whole
                        ' number so the box shows the stored value, not the typed one.
                        Temp = CInt(3000000 / Val(sender.Text))
                        sender.Text = frmMain.Conv2ToneFreq(Temp)


                        If sender.tag <> "" Then
                            If CompareMinMaxRTB(sender) Then
                                OldValue = sender.text
                            Else
                                sender.text = OldValue
                            End If
                        End If
                End Select

                sender.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center


            Case "rtbRxFreq"
                ' Typing a frequency by hand drops any table entry: the table goes back to "none"
                ' and is disabled. Only when no table entry was chosen is the typed value passed
                ' to EnterFreqCR.
                If cmbRxFrqTable.SelectedIndex <> 0 Then
                    cmbRxFrqTable.SelectedIndex = 0
                    cmbRxFrqTable.Enabled = False
                    cmbTableSelection.SelectedIndex = 5
                Else
                    '   SINGLE FREQUENCY
                    ' TABLE SELECTION CONTROL
                    EnterFreqCR(sender)
                End If

                If WidebandEn Then

                End If


            Case "rtbRepeaterAddress" 'Repeater Address

                ' Zero or non-numeric text clears the address, and the cleared value becomes the
                ' accepted one.
                If Val(sender.text) = 0 Then
                    sender.text = ""
                    OldValue = sender.text
                Else
                    ' test for in range

                    If CompareMinMaxRTB(sender) Then
                        sender.text = sender.Text
                        OldValue = sender.text
                    Else
                        sender.text = OldValue
                    End If

                    ' If the check left the box empty while a value was accepted before, the old
                    ' value is put back and focus stays here.
                    If sender.Text = "" And OldValue <> "" Then
                        sender.Text = OldValue
                        sender.focus()
                    End If
                End If
                sender.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center


            Case "rtbDTMF"
                If Len(sender.Text) < 3 And Len(sender.Text) <> 0 Then
                    sender.ForeColor = Color.Red
                    Answer = MsgBox("Error saving form data...DTMF ANI Code must have 3 characters.", MsgBoxStyle.OkCancel, "Form System Error")
                    sender.ForeColor = Color.Black
                    sender.BackColor = Color.White
                    sender.Text = OldValue
                    sender.focus()
                End If
                sender.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center

            Case Else
                ' Other boxes always get the range check. A value that fails is replaced by
                ' OldValue.
                If CompareMinMaxRTB(sender) Then
                    OldValue = sender.text
                Else
                    sender.text = OldValue
                End If

                If sender.Text = "" And OldValue <> "" Then
                    sender.Text = OldValue
                    sender.focus()
                End If
                sender.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center

        End Select

    End Sub

    Private Function DQCCodeFromIndex(ByRef Index As Short) As Integer

        Dim Temp As String

        Temp = "&O" & Trim(Microsoft.VisualBasic.Right(cmbRxScc.Items.Item(Index), 3))
        ' The "&O" prefix makes CInt read the last three characters of the list item as octal, and
        ' 32768 sets bit 15, e.g. "023" gives 19 + 32768 = 32787.
        DQCCodeFromIndex = 32768 + CInt(Temp)
    End Function

    Private Sub frmConvChnl_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 opens help for the current model. MURS and all other models open the Q series help,
        ' and only NXDN opens its own.
        If e.KeyValue = Keys.F1 Then
            ' HELP KEY WAS PRESSED
            ' DO CONTEXT SENSITIVE HELP
            If MURS Then
                frmMain.tsmQ_Series.PerformClick()
            ElseIf NXDN_model Then
                frmMain.tsmNXDN_Series.PerformClick()
            Else
                frmMain.tsmQ_Series.PerformClick()
            End If

        ElseIf e.Alt And e.KeyValue = Keys.F4 Then
            'Close the form
            Me.Close()
        End If
    End Sub

    Private Sub SetFrequencyTable()
        ' Preserve the current selection
        Dim SelectedIndex As Integer
        SelectedIndex = cmbRxFrqTable.SelectedIndex

        ' Clear the items, but DO NOT destroy the widget!
        ' Destroying the widget can crash the system
        cmbRxFrqTable.Items.Clear()

        ' "none" sits at index 0, so table entry i lands at index i and maps to FreqTable(i - 1)
        ' and BWTable(i - 1).
        cmbRxFrqTable.Items.Add("none")

        Dim i As Integer

        For i = 1 To N_Table_Freqs
            cmbRxFrqTable.Items.Add(frmMain.dot_star_tag(RadioData.FreqTable(i - 1), RadioData.BWTable(i - 1), "", ""))
        Next i

        ' The following code works around a problem with the QuickBasic emulator
        ' does not zero out unsused positions of the list box when you remove
        ' positions in the table. This code also purges those extra invalid
        ' entries

        i = cmbRxFrqTable.Items.Count - 1
        ' Anything past the last table entry is removed, leaving exactly N_Table_Freqs + 1 items.
        If (i > N_Table_Freqs) Then
            Do
                cmbRxFrqTable.Items.RemoveAt(i)
                i = i - 1
            Loop Until (i <= N_Table_Freqs)
        End If
    End Sub

    Private Sub rbSelcall_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSelcall.CheckedChanged, rbDTMF.CheckedChanged, rb2Tone.CheckedChanged, rbNone.CheckedChanged
        'This event sets the paired panels (DTMF & Selcall and 2 Tone) on this form
        'with the critical design that provides these two panels to the user for encode & decode in 
        'that both panels cannot be displayed during operation; only one may be focused by the user.
        'The following subroutine sets panel configuration on the form.

        Dim Notice As String, FirmwareVersion As String

        ' With no signalling the primary panel is disabled and group and all call are cleared, so
        ' no stale call flags stay set.
        If rbNone.Checked = True Then
            pnl2Tone.BringToFront()
            pnlPrimary.Enabled = False 'ref v 1.0.2
            chkGroupCall.Checked = False
            chkAllCall.Checked = False
            chkDecodeNoDeEmphisis.Enabled = False
            chkDecodeNoDeEmphisis.Checked = False
        ElseIf rb2Tone.Checked = True Then
            pnl2Tone.BringToFront()
            pnlPrimary.Enabled = True 'ref v 1.0.2 
            chkDecodeNoDeEmphisis.Enabled = False
            chkDecodeNoDeEmphisis.Checked = False
        ElseIf rbDTMF.Checked = True Then
            If fwrev < 2 Then
                ' Revisions below 2 get "46" in front of everything after their first character,
                ' e.g. 1.04 becomes "46.04", so both numbering forms can be compared against
                ' 46.04.
                FirmwareVersion = "46" & Mid(fwrev.ToString(), 2)
            Else
                FirmwareVersion = CStr(fwrev)
            End If

            ' The no de-emphasis option is only enabled from 46.04 upward.
            If CDbl(FirmwareVersion) >= 46.04 Then
                chkDecodeNoDeEmphisis.Enabled = True
            End If

            ' DTMF and selective calling share one panel. Two-tone and none share the other, and
            ' only the panel brought to the front is shown.
            pnlDTMF_SELCALL.BringToFront()
            pnlPrimary.Enabled = True 'ref v 1.0.2

            ' Each caption and AccessibleName is built from the chosen mode's
            ' AccessibleDescription plus the label's own. The length warning in rtb_Leave reads
            ' the AccessibleName, so it names the current mode.
            lblUnitCall.Text = rbDTMF.AccessibleDescription & lblUnitCall.AccessibleDescription
            rtbPriUnit.AccessibleName = rbDTMF.AccessibleDescription & lblUnitCall.AccessibleDescription

            lblGrpCall.Text = rbDTMF.AccessibleDescription & lblGrpCall.AccessibleDescription
            rtbGrpCall.AccessibleName = rbDTMF.AccessibleDescription & lblGrpCall.AccessibleDescription

            lblAllCall.Text = rbDTMF.AccessibleDescription & lblAllCall.AccessibleDescription
            rtbAllCall.AccessibleName = rbDTMF.AccessibleDescription & lblAllCall.AccessibleDescription

            Notice = "When this field is filled in with DTMF codes (0-9,# ,* ,A ,B ,C ,D) the sequence of 3 to 7 codes" & vbCrLf & "will be decoded at the beginning of each transmission."
            ToolTip1.SetToolTip(rtbPriUnit, Notice)
            ToolTip1.SetToolTip(rtbGrpCall, Notice)
            ToolTip1.SetToolTip(rtbAllCall, Notice)
        ElseIf rbSelcall.Checked = True Then
            pnlDTMF_SELCALL.BringToFront()
            pnlPrimary.Enabled = True 'ref v 1.0.2            

            lblUnitCall.Text = rbSelcall.AccessibleDescription & lblUnitCall.AccessibleDescription
            rtbPriUnit.AccessibleName = rbSelcall.AccessibleDescription & lblUnitCall.AccessibleDescription

            lblGrpCall.Text = rbSelcall.AccessibleDescription & lblGrpCall.AccessibleDescription
            rtbGrpCall.AccessibleName = rbSelcall.AccessibleDescription & lblGrpCall.AccessibleDescription

            lblAllCall.Text = rbSelcall.AccessibleDescription & lblAllCall.AccessibleDescription
            rtbAllCall.AccessibleName = rbSelcall.AccessibleDescription & lblAllCall.AccessibleDescription

            Notice = "When this field is filled in with ID codes (0-9, A, B, C, D) the sequence of 3 to 7 codes will " & vbCrLf & "decoded at the beginning of each transmission."
            ToolTip1.SetToolTip(rtbPriUnit, Notice)
            ToolTip1.SetToolTip(rtbGrpCall, Notice)
            ToolTip1.SetToolTip(rtbAllCall, Notice)
            chkDecodeNoDeEmphisis.Enabled = False
            chkDecodeNoDeEmphisis.Checked = False
        End If
    End Sub

    Private Sub cmbTwoToneTable_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTwoToneTable.SelectedIndexChanged
        Dim tablenum As Short
        Dim currentindex As Short
        Dim DV As String
        tablenum = CShort(cmbTwoToneTable.SelectedIndex)
        ' Index 0 is the custom table, taken from PrimaryInfo(SP). Any other index maps to
        ' TwoToneTable(tablenum - 1).
        If tablenum = 0 Then 'Custom Table
            ' the first tone table is kept in the primary fields.

            ' the critical value is:
            currentindex = SP 'this value locates the primary info field used by the 2 tone table to select the data from the  primary tones and their durations/codes, etc.
            ' A tone of Nothing (zero) is skipped instead of being divided into 3,000,000.
            If Temp_RadioData.PrimaryInfo(currentindex).Tone1 <> Nothing Then
                ' This turns the stored whole number back into a frequency, e.g. 3000 gives 1000.
                rtbDecode1stTone.Text = Math.Round(3000000 / Temp_RadioData.PrimaryInfo(currentindex).Tone1, 1)
                CompareMinMax2(rtbDecode1stTone)
            End If
            ' the second primary tone selection
            If Temp_RadioData.PrimaryInfo(currentindex).Tone2 <> Nothing Then
                rtbDecode2ndTone.Text = Math.Round(3000000 / Temp_RadioData.PrimaryInfo(currentindex).Tone2, 1)
                CompareMinMax2(rtbDecode2ndTone)
            End If
            ' duration 1
            ' the first tone table is kept in the primary fields.
            DV = CStr(Temp_RadioData.PrimaryInfo(currentindex).Duration1 / 32)
            If DV > "7.96" Then
                rtbDecode1stDur.Text = "8"
            Else
                rtbDecode1stDur.Text = Math.Round(Temp_RadioData.PrimaryInfo(currentindex).Duration1 / 32, 2)
                CompareMinMax2(rtbDecode1stDur)
            End If

            ' duration 2
            DV = CStr(Temp_RadioData.PrimaryInfo(currentindex).Duration2 / 32)
            If DV > "7.96" Then
                rtbDecode2ndDur.Text = "8"
            Else
                rtbDecode2ndDur.Text = Math.Round(Temp_RadioData.PrimaryInfo(currentindex).Duration2 / 32, 2)
                CompareMinMax2(rtbDecode2ndDur)
            End If

            ' Secondary tones can be edited only with the custom table, and they are locked for
            ' the standard ones.
            pnlSecondaryTones.Enabled = True
        Else 'Use One of the Standard Tables
            ' Tones from the standard tables are shown as they are, with no 3,000,000 conversion.
            rtbDecode1stTone.Text = Math.Round(Temp_RadioData.TwoToneTable(tablenum - 1).Tone1, 1)
            rtbDecode2ndTone.Text = Math.Round(Temp_RadioData.TwoToneTable(tablenum - 1).Tone2, 1)
            rtbDecode1stDur.Text = Math.Round(Temp_RadioData.TwoToneTable(tablenum - 1).Duration1 / 32, 2)
            rtbDecode2ndDur.Text = Math.Round(Temp_RadioData.TwoToneTable(tablenum - 1).Duration2 / 32, 2)
            pnlSecondaryTones.Enabled = False
        End If


        ' Every tone and duration box is centred again after its text is set here.
        rtbDecode1stTone.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        rtbDecode2ndTone.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        rtbDecodeAllCallTone.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        rtbDecode1stDur.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        rtbDecode2ndDur.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        rtbDecodeAllCallDur.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center

    End Sub
#End Region

    Private Sub chkAllCall_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllCall.CheckedChanged
        ' The all call code (DTMF/Selcall) and the all call tone can be edited only while All Call
        ' is checked. The duration box next to the tone serves Group Call as well.
        pnlDTMF_All.Enabled = chkAllCall.Checked
        rtbDecodeAllCallTone.Enabled = chkAllCall.Checked
        rtbDecodeAllCallDur.Enabled = chkAllCall.Checked Or chkGroupCall.Checked
    End Sub

    Private Sub chkGroupCall_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGroupCall.CheckedChanged
        ' The group call code can be edited only while Group Call is checked; in 2-tone mode the
        ' group call uses the all call duration.
        pnlDTMF_Group.Enabled = chkGroupCall.Checked
        rtbDecodeAllCallDur.Enabled = chkAllCall.Checked Or chkGroupCall.Checked
    End Sub

End Class
