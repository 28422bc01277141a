''' <summary>
''' Shows and edits the sensor-on and sensor-off message enables held in RadioData.MessageData, and
''' records, programs and plays those audio messages on the radio. On load, LoadMessageData copies
''' the flags into the check boxes, sets button states from Connected and then shows the form.
''' Clicking a check box writes both flags back and sends a combined flag mask to the radio. In .snd
''' mode a chosen file passes through GetAudioFileName, GetAudioFile (which fills AudioBuffer) and
''' ProgramAudio (which streams that buffer in 16-byte lines), and the new messages are then played
''' back. The rtb_ handlers share OldValue and MyLength to restore or validate a numeric text box.
''' </summary>
Public Class frmMessages

    ''' <summary>
    ''' Closes the form in every case; the error box appears only when CommitMessageFormData returns
    ''' False.
    ''' </summary>
    Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDone.Click
        'not going to save data...
        If CommitMessageFormData() = False Then
            MsgBox("Error saving form data...", MsgBoxStyle.Critical, "Form System Error")
        End If
        'always dispose the form after the [ok/cancel] button is pressed
        Me.Dispose()

    End Sub
    Private Sub frmMessages_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'always dispose the form after the [ok/cancel] button is pressed
        Me.Dispose()
    End Sub
    Private Sub frmMessages_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyValue = System.Windows.Forms.Keys.F1 Then
            ' F1 clicks a menu item on frmMain chosen by model flags: NXDN_model alone selects
            ' tsmNXDN_Series, and MURS or neither flag selects tsmQ_Series.
            If MURS = True Then
                frmMain.tsmQ_Series.PerformClick()
            ElseIf NXDN_model = True Then
                frmMain.tsmNXDN_Series.PerformClick()
            Else
                frmMain.tsmQ_Series.PerformClick()
            End If
            Exit Sub
        End If
        ' The comparison binds tighter than And, so this tests Alt held together with the F4 key.
        If e.Alt And e.KeyValue = Keys.F4 Then
            Me.Close()
            Exit Sub
        End If

        ' Tab on a focused check box reruns _Check_Click, so the flags are stored and resent to
        ' the radio as on a mouse click.
        If e.KeyValue = Keys.Tab Then
            If Me.chkSenDetOnEn.Focused = True Then

                Call _Check_Click(chkSenDetOnEn, New System.EventArgs())

                Exit Sub
            ElseIf Me.chkSenDetOffEn.Focused = True Then

                Call _Check_Click(chkSenDetOffEn, New System.EventArgs())

                Exit Sub
            End If

        End If

    End Sub
    Private Sub frmMessages_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call HideStatusBar()

        rbMic.Checked = True
        ' ModeSelect_Click reads only the radio buttons, so a dummy sender is enough here.
        Call ModeSelect_Click(New System.Object, New System.EventArgs)

        Call LoadMessageData()
    End Sub
    Public Sub LoadMessageData()
        Call LoadMessageFormData()
        ' Because this runs after Set_Screen, .snd mode leaves cmdSndSave enabled whatever
        ' Connected is.
        Call ModeSelect_Click(rbMic, New System.EventArgs)
        lblModel.Text = "Model:  " & ModelDescription
        lblCustID.Text = "Customer ID:  " & RTrim(RadioData.UserPrefs.EECust)


        ' The mic/.snd mode chooser only appears when DigitalAudioEn is set.
        flpRecMode.Visible = DigitalAudioEn
        lblRecMode.Visible = DigitalAudioEn

        ' Show comes last so the controls are filled before the form is displayed.
        Me.Show()
    End Sub
    Public Function CommitMessageFormData() As Boolean
        On Error GoTo CommitDataError

        Return True

CommitDataError:

        Return False
    End Function
    ''' <summary>
    ''' Fills the check boxes and then sets the button states; any error returns False, but
    ''' LoadMessageData discards the result.
    ''' </summary>
    Private Function LoadMessageFormData() As Boolean
        On Error GoTo LoadMessageFormDataError
        Call LoadMessages()

        Call Set_Screen()

        Return True
' The label sits after Return True, so the normal path never reaches Return False.
LoadMessageFormDataError:

        Return False
    End Function

    Public Sub LoadMessages()
        chkSenDetOnEn.Checked = RadioData.MessageData.SensorOnMessageEnabled
        chkSenDetOffEn.Checked = RadioData.MessageData.SensorOffMessageEnabled

    End Sub

    Public Sub Set_Screen()
        Dim flag As Boolean
        If Connected Then
            flag = True
        Else
            flag = False
        End If
        'buttons that are not related to tuning are always enabled
        cmdSndSave.Enabled = flag
        ' The check boxes only edit stored data, so they stay enabled even without a connected
        ' radio.
        chkSenDetOnEn.Enabled = True
        cmdSenDetOnRec.Enabled = flag
        cmdSenDetOnPlay.Enabled = flag
        chkSenDetOffEn.Enabled = True
        cmdSenDetOffRec.Enabled = flag
        cmdSenDetOffPlay.Enabled = flag

    End Sub


    Private Sub rtb_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The saved text is what Escape or a failed range check restores.
        OldValue = sender.Text
        sender.SelectionAlignment = HorizontalAlignment.Center

    End Sub

    ''' <summary>
    ''' On Enter, MaxLength is capped at the current length so the Enter keystroke cannot add a line
    ''' break; e.g. MaxLength 5 with text "12" becomes 2, and rtb_KeyPress later restores 5 from
    ''' MyLength.
    ''' </summary>
    Private Sub rtb_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        MyLength = sender.MaxLength
        If e.KeyCode = Keys.Enter Then
            sender.maxLength = sender.textLength

        End If
    End Sub

    Private Sub rtb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Backspace passes through unchanged, Escape reverts to OldValue, Enter commits the value,
        ' and any other non-digit key is swallowed.
        Select Case e.KeyChar
            Case Chr(Keys.Back)
            Case Chr(Keys.Escape)
                sender.text = OldValue
            Case Chr(Keys.Enter)

                e.Handled = True
                ' A box holding only a line break becomes "0".
                If sender.text = vbCr Or sender.text = vbLf Then
                    sender.text = "0"
                End If

                e.KeyChar = ""
                sender.MaxLength = MyLength
                ' rtb_Leave runs the range check first, then OldValue takes whatever text survived
                ' it.
                Call rtb_Leave(sender, New System.EventArgs)
                OldValue = sender.text
            Case Else
                If Char.IsDigit(e.KeyChar) = False Then
                    e.Handled = True
                End If

        End Select

        sender.SelectionAlignment = HorizontalAlignment.Center
    End Sub
    Private Sub rtb_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Zero counts as False here, so MaxLength is restored only when a length was recorded.
        If MyLength Then
            sender.maxLength = MyLength
        End If
        ' An in-range value becomes the new OldValue; an out-of-range value is replaced by the
        ' last accepted one.
        If Range.CompareMinMaxRTB(sender) = True Then
            OldValue = sender.text
        Else
            sender.text = OldValue
        End If
        ' An empty box is refilled and refocused, unless there was never a value to restore.
        If sender.Text = "" And OldValue <> "" Then
            sender.Text = OldValue
            sender.focus()
        End If
        sender.SelectionAlignment = HorizontalAlignment.Center

    End Sub
    Private Sub _Check_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSenDetOnEn.Click, chkSenDetOffEn.Click

        ' Both flags are read from both boxes, whichever one was clicked, and the new mask is sent
        ' after the screen is updated.
        RadioData.MessageData.SensorOnMessageEnabled = IIf(chkSenDetOnEn.Checked = True, True, False)
        RadioData.MessageData.SensorOffMessageEnabled = IIf(chkSenDetOffEn.Checked = True, True, False)
        Call Set_Screen()
        Call ProgEnMsgFlags()


    End Sub
    Private Sub cmd_Record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRecAll.Click, cmdSenDetOffRec.Click, cmdSenDetOnRec.Click
        Dim flag As Boolean
        Dim message As String

        Dim msg As String
        Dim rsp As String
        Dim echoFlag As Integer
        msgtext = "No message was programmed."
        msgtitle = "NO MESSAGE PROGRAMMED!"
        ' The same "????" command is sent with echo flag 0 before recording, just as cmdPlay_Click
        ' does before playing.
        msg = "????"
        echoFlag = 0
        Call SendCommandToRadio(msg, echoFlag, Echo, 6)
        If rbSnd.Checked = True Then
            flag = ProgramAudio(sender, GetAudioFileName)
            If flag = True Then
                ' AccessibleDescription "0" plays both messages in turn, "1" plays only sensor-on
                ' and "2" only sensor-off; each play is followed by a 3-second Sleep so it can
                ' finish.
                If sender.AccessibleDescription = "0" Then
                    message = "Playing " & chkSenDetOnEn.Text
                    rsp = ""
                    Call UpdateAudioStatusBarText(message, rsp)
                    cmdSenDetOnPlay.PerformClick()
                    Call Sleep(3000)
                    rsp = "Playing " & chkSenDetOffEn.Text
                    message = ""
                    Call UpdateAudioStatusBarText(rsp, message)
                    cmdSenDetOffPlay.PerformClick()
                    Call Sleep(3000)
                ElseIf sender.AccessibleDescription = "1" Then
                    message = "Playing " & chkSenDetOnEn.Text
                    rsp = ""
                    Call UpdateAudioStatusBarText(message, rsp)
                    cmdSenDetOnPlay.PerformClick()
                    Call Sleep(3000)
                ElseIf sender.AccessibleDescription = "2" Then
                    rsp = "Playing " & chkSenDetOffEn.Text
                    message = ""
                    Call UpdateAudioStatusBarText(rsp, message)
                    cmdSenDetOffPlay.PerformClick()
                    Call Sleep(3000)
                End If

                Call ResetStatusBar()
            Else
                ' Shown when no file was chosen or the file could not be loaded or programmed.
                MsgBox(msgtext, MsgBoxStyle.Critical, msgtitle)
            End If
        Else
            'old fashion way of direct recording from the microphone
            diaRecMsg.LoadForm(sender)
            ' diaRecMsg receives the pressed button and is disposed after LoadForm returns.
            diaRecMsg.Dispose()
        End If

    End Sub

    Function ProgramAudio(ByVal sender As Object, ByVal AudioFilename As String) As Boolean
        ' The result stays False when the file name is empty or GetAudioFile fails.
        ProgramAudio = False

        Dim txtailine As String
        Dim txtvalline As String
        Dim ii As Integer

        txtailine = ""
        txtvalline = ""
        Dim percentdone As Integer
        percentdone = 0
        If AudioFilename <> "" AndAlso GetAudioFile(sender, AudioFilename) Then

            Dim filename As String
            Dim message As String
            Dim rtnStatus As String
            message = "Programming Audio Data"
            rtnStatus = ""
            Call UpdateAudioStatusBarText(message, rtnStatus)

            ProgressBar1.Visible = True
            ' The command is "*96" followed by the button's AccessibleDescription, e.g. "*962" for
            ' a button described "2".
            rtnStatus = "*96" & sender.AccessibleDescription
            Call SendCommandToRadio(rtnStatus, 1, Echo, 6)

            ' Each 16-byte line is logged here with its index, its characters and their decimal
            ' values. A log that cannot be opened is reported, and programming goes on without it.
            filename = AppPath & "\image.txt"
            Dim Logging As Boolean = True
            Try
                ' The log uses file number 1, which the FileClose calls below also close.
                FileOpen(1, filename, OpenMode.Output)
            Catch ex As Exception
                MsgBox("Can not access " & filename & " " & ex.Message)
                FileClose(1)
                Logging = False
            End Try
            ii = 0
            ' Bytes 0 and 1 of AudioBuffer are skipped; the first line starts with byte 2.
            txtailine = Chr(AudioBuffer(ii + 2))
            txtvalline = AudioBuffer(ii + 2) & " "
            Do
                ii = ii + 1
                ' Every 16th step the finished line is sent. E.g. ii=0 starts with byte 2,
                ' ii=1..15 add bytes 3..17, and ii=16 sends those 16 and starts a new line with
                ' byte 18. Only complete lines are sent, so with BufLen 98306 (Length 98307) the
                ' loop stops at ii=98304 after sending bytes 2..98305 as 6144 lines.
                If (ii Mod 16) = 0 Then
                    Comm.ProgramAudio(txtailine, 1, 2, Echo)

                    If Logging Then Print(1, ii.ToString & "  " & txtailine & "  " & txtvalline & vbCrLf)
                    ' Int truncates the ratio; e.g. ii=49152 of 98307 gives 49. The clamp keeps
                    ' the progress bar within its 0..100 range.
                    percentdone = Int(ii / AudioBuffer.Length * 100)
                    If percentdone > 100 Then percentdone = 100
                    ProgressBar1.Value = percentdone
                    ProgressBar1.Refresh()

                    txtailine = Chr(AudioBuffer(ii + 2))
                    txtvalline = AudioBuffer(ii + 2) & " "
                Else
                    txtailine = txtailine & Chr(AudioBuffer(ii + 2))
                    txtvalline = txtvalline & AudioBuffer(ii + 2) & " "
                End If
            Loop While ii < AudioBuffer.Length - 3
            ProgressBar1.Visible = False
            FileClose(1)

            Return True
        End If
    End Function
    Function GetAudioFileName() As String

        ' Returns "" when the dialog is cancelled; otherwise it opens in the last-used folder or
        ' the startup folder.
        Dim ofd As OpenFileDialog = New OpenFileDialog()
        GetAudioFileName = ""
        If SNDFileLocation = "" Then
            ofd.InitialDirectory = Application.StartupPath()
        Else
            ofd.InitialDirectory = SNDFileLocation
        End If

        ofd.Filter = "Digital Audio Files (*.snd)|*.snd"

        ofd.FilterIndex = 2


        If (ofd.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            GetAudioFileName = ofd.FileName

            ' Stores the folder without the trailing separator; "C:\a\b.snd" has length 10 and
            ' file name length 5, so it keeps the first 4 characters, "C:\a".
            SNDFileLocation = Mid(ofd.FileName, 1, Len(ofd.FileName) - Len(ofd.SafeFileName) - 1)

        End If
    End Function
    Function GetAudioFile(ByVal sender As Object, ByVal AudioFilename As String) As Boolean
        Dim read_file As Short
        Dim buflen As Integer

        GetAudioFile = False
        read_file = FreeFile()
        Try
            FileOpen(read_file, AudioFilename, OpenMode.Binary, OpenAccess.Read)

        Catch ex As Exception
            MsgBox("Can not access " & AudioFilename & " " & ex.Message)
            FileClose(1)
            Exit Function
        End Try

        AudioData.FileID = New String(" ", 5)
        FileGet(read_file, AudioData.FileID)
        ' Only files whose first 5 characters are "RRAD1" are accepted.
        If AudioData.FileID = "RRAD1" Then
            FileClose(read_file)

            ' The file is reopened so the full AudioData record is read from the start, header
            ' included.
            FileOpen(read_file, AudioFilename, OpenMode.Binary, OpenAccess.Read)
            Try
                FileGet(read_file, AudioData)
            Catch ex As Exception
                MsgBox("Can not access " & AudioFilename & " " & ex.Message)
                FileClose(read_file)
                Exit Function
            End Try
            buflen = AudioData.Buf.Length
            ' A header length below the array size is raised to the array size plus 3.
            If AudioData.BufLen < buflen Then AudioData.BufLen = buflen + 3
            ' For any button other than "0" the length is fixed at 98306.
            If sender.AccessibleDescription <> "0" Then
                AudioData.BufLen = 98306
                buflen = AudioData.BufLen
            End If
            ' ReDim makes BufLen+1 elements, indices 0..BufLen.
            ReDim AudioBuffer(AudioData.BufLen)
            FileClose(read_file)

            Try

                ' A failed copy is only printed to debug output, and the function still returns
                ' True.
                Array.Copy(AudioData.Buf, 0, AudioBuffer, 0, buflen)
            Catch ex As Exception
                System.Diagnostics.Debug.Print("Array.Copy error: '" & ex.ToString & "'")
            End Try
        Else
            MsgBox("This doesn't appear to be a valid audio data file...Please try again.", MsgBoxStyle.Critical, "Invalid Data File")
            FileClose(read_file)
            Exit Function
        End If
        FileClose(read_file)
        GetAudioFile = True

    End Function

    Private Sub cmdPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSenDetOffPlay.Click, cmdSenDetOnPlay.Click
        Dim msg As String
        Dim echoFlag As Integer

        msg = "????"
        echoFlag = 0
        Call SendCommandToRadio(msg, echoFlag, Echo, 6)

        ' Sends "*61" plus the button's AccessibleDescription; cmd_Record_Click triggers this
        ' handler through PerformClick.
        msg = "*61" & sender.AccessibleDescription
        echoFlag = 0
        Call SendCommandToRadio(msg, echoFlag, Echo, 6)

    End Sub

    ''' <summary>
    ''' In .snd mode the record-all and save controls are enabled; in mic mode record-all is
    ''' disabled and _txtDescription_6 is hidden.
    ''' </summary>
    Private Sub ModeSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMic.Click, rbSnd.Click
        'Select the mode of recording.  Make sure we do the audio file if they select .snd file radio button
        If rbSnd.Checked = True Then
            cmdRecAll.Enabled = True
            cmdSndSave.Enabled = True
            lblAll.Enabled = True
        Else
            'record one message at a time, messages recorded at the radio
            cmdRecAll.Enabled = False
            lblAll.Enabled = False
            _txtDescription_6.Visible = False
        End If
    End Sub
    Public Sub UpdateAudioStatusBarText(ByRef inTxt As String, ByRef inTxt2 As String)
        Me.pnlStatus2.Visible = True
        Me.pnlStatus2.BringToFront()
        LabelStatus2.Text = inTxt2
        LabelStatus.Text = inTxt
        ' The refresh repaints the text right away, before the blocking Sleep and radio calls that
        ' follow.
        Me.Refresh()
    End Sub
    Public Sub SetStatusBar()
        Me.ProgressBar1.Visible = True

        Me.ProgressBar1.Value = 0
        Me.Refresh()
    End Sub
    Public Sub ResetStatusBar()
        Me.pnlStatus2.Visible = False
        Me.ProgressBar1.Visible = False

        Me.ProgressBar1.Value = 0
        Me.ProgressBar1.Maximum = 100
    End Sub

    Public Sub HideStatusBar()
        Me.pnlStatus2.Visible = False
        Me.ProgressBar1.Visible = False
        Me.ProgressBar1.Value = 0

        Me.Refresh()
    End Sub
    Private Sub SetRecord(ByVal sender As Object)

    End Sub

    Public Sub ProgRecMsgFlags()
        Dim FlagMask As Byte
        FlagMask = 0 'Recording

    End Sub
    Public Sub ProgEnMsgFlags()
        Dim FlagMask As Byte
        Dim msg As String
        Dim valrng As Integer
        Dim rsp As String


        FlagMask = 0
        ' Each enable is one bit: voice alert 1, greeting 2, sensor-on 4, sensor-off 8, low
        ' battery 16, power fail 32; e.g. both sensor messages alone give 12.
        If RadioData.MessageData.VoiceAlertMessageEnabled = True Then FlagMask = FlagMask Or 1
        If RadioData.MessageData.GreetingMessageEnabled = True Then FlagMask = FlagMask Or 2
        If RadioData.MessageData.SensorOnMessageEnabled = True Then FlagMask = FlagMask Or 4
        If RadioData.MessageData.SensorOffMessageEnabled = True Then FlagMask = FlagMask Or 8
        If RadioData.MessageData.LowBatteryMessageEnabled = True Then FlagMask = FlagMask Or 16
        If RadioData.MessageData.PowerFailMessageEnabled = True Then FlagMask = FlagMask Or 32

        ' The command is "??????*02", then &HD1 formatted to 4 hex digits, then the mask formatted
        ' to 2 hex digits, then CRLF.
        msg = "??????*02" & TuningComm.formattedHexint(&HD1, 4) & TuningComm.formattedHex(FlagMask, 2) & vbCrLf

        'Save the enable message
        valrng = 2
        rsp = "1"

        Call TuningComm.SendCommandToRadio(msg, valrng, rsp, 6)


    End Sub
    Private Sub cmdSndSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSndSave.Click
        ' The save dialog opens modally.
        diaDotSndSave.ShowDialog()

    End Sub


End Class
