Public Class diaRecMsg

    Dim finished As Boolean
    Dim MsgNumber As String
    '-- RecObject is the control that initiated the recording.
    Dim RecObject As New Object
    Dim RecBytes As Integer
    '--- Variables used in recording
    Dim RecordMicStarted As Boolean = False
    Dim Rdy2Rec As Boolean = False
    Dim RecordErrorTimer As Integer = 0
    '--- End variables used in recording


    'Takes user back to the previous screen.
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Stopping the timer first keeps FormClosing from sending "0" a second time.
        Timer1.Enabled = False

        '-- Prevent the board from being left in receive mode if the user hits cancel during the recording.
        If RecordMicStarted = True And Connected = True Then
            Call SendChar("0", 0, 1, Echo)
            MsgBox("Cancel was pressed without pushing the Program button on the board. No message was recorded.", MsgBoxStyle.Critical, "NO MESSAGE RECORDED!")
        End If

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub diaRecMsg_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close reports Cancel, including closes after a recording finishes, so callers
        ' cannot tell the two apart from the result.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        '--- Disable timer and make sure board isn't left in a receive state.
        If Me.Timer1.Enabled = True Then
            Me.Timer1.Enabled = False
            Call SendChar("0", 0, 1, Echo)
        End If
        '--- End Disable timer

    End Sub

    ''' -----------------
    ''' Function:   LoadForm
    ''' 
    ''' Parameters: sender - calling object
    ''' -----------------
    Public Sub LoadForm(ByVal sender As Object)

        pnlWav.BringToFront()

        ' The sender must expose AccessibleName and AccessibleDescription, and the latter is the
        ' slot number.
        RecObject = sender

        lblMsgRecord.Text = "Message to be recorded: " & sender.AccessibleName
        lblMsgLength.Text = "Length of message (Max.): 6 sec."

        MsgNumber = sender.AccessibleDescription

        Me.ShowDialog()

    End Sub

    Private Sub cmdRecordMic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRecordMic.Click

        Dim sCmd As String
        Dim bEnd As Integer

        ' -- Flag that allows app to not overload PC with null messages
        RecordMicStarted = True

        ' -- clear receive string
        Echo = ""
        ' -- Send command to board putting it into receive mode
        sCmd = "*601" & MsgNumber
        bEnd = 0
        Call SendCommandToRadio(sCmd, bEnd, Echo, 6)

        '-- Clears the input and output buffer before writting message.  
        '-- This prevents early commands from being sent to incorrect locations.

        frmMain.SerialPort1.DiscardInBuffer()
        frmMain.SerialPort1.DiscardOutBuffer()

        Timer1.Enabled = True
    End Sub
    Private Sub SetMicGain()

    End Sub

    Private Sub ResetMicGain()

    End Sub

    Private Sub SelectFile()
        Dim openFileDlg As New OpenFileDialog
        With openFileDlg

            openFileDlg.Filter = "Wav Audio Files (*.wav)|*.wav"
            openFileDlg.FilterIndex = 2

            If Globals.WavFileLocation = "" Then
                .InitialDirectory = Application.StartupPath
            Else
                .InitialDirectory = Globals.WavFileLocation
            End If

            If .ShowDialog() = DialogResult.OK Then
                ' Keeps only the folder: "C:\a\b.wav" is 10 long, "b.wav" is 5, so 10 - 5 - 1 = 4
                ' characters give "C:\a".
                Globals.WavFileLocation = Mid(.FileName, 1, Len(.FileName) - Len(.SafeFileName) - 1)
                Flashing_Firmware.Filename = .FileName
                cmdRecordMic.Enabled = True
            Else
                Flashing_Firmware.Filename = ""
            End If

        End With
    End Sub

    Private Sub SetRecord()

    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim lReturnedByte As Integer
        RecBytes = frmMain.SerialPort1.BytesToRead
        If RecBytes >= 1 Then

            If RecordMicStarted Then
                RecordErrorTimer = 0
                '--- Get the binary data from the com port
                ReDim ByteBuffer(RecBytes)

                '--- Read the binary data from the serial port
                frmMain.SerialPort1.Read(ByteBuffer, 0, RecBytes)
                Echo = Chr(ByteBuffer(0))
                For lReturnedByte = 1 To RecBytes - 1
                    Echo = Echo + Chr(ByteBuffer(lReturnedByte))
                Next lReturnedByte
                ' "0" is tested before "1", so a reply holding both ends the recording.
                If InStr(Echo, "0") > 0 Then
                    Timer1.Enabled = False
                    SetRecord()

                    Me.Close()

                ElseIf InStr(Echo, "1") > 0 Then

                    frmMain.SerialPort1.DiscardInBuffer()
                    frmMain.SerialPort1.DiscardOutBuffer()

                End If
            Else
                ' Data that arrives before recording has started stops polling and marks the unit
                ' ready.
                Rdy2Rec = True
                Timer1.Enabled = False
            End If
        Else
            ' Counts 10 ms ticks with no reply and is reset by any reply.
            RecordErrorTimer += 1
        End If
    End Sub

    Private Sub cmdRecordWav_Click(sender As System.Object, e As System.EventArgs) Handles cmdRecordWav.Click
        Dim byMsgAttributes As Byte = &H0
        Dim sCmd As String = ""
        Dim bEnd As Integer = 0

        If RadioData.UserPrefs.InterruptModeEn Then byMsgAttributes = byMsgAttributes Or &H1
        If RadioData.UserPrefs.SensorOnMsgEn Then byMsgAttributes = byMsgAttributes Or &H8
        If RadioData.UserPrefs.SensorOffMsgEn Then byMsgAttributes = byMsgAttributes Or &H10
        If RadioData.UserPrefs.RelayOp Then byMsgAttributes = byMsgAttributes Or &H80

        ' Builds the message-attribute byte from user preferences: interrupt &H1, sensor-on &H8,
        ' sensor-off &H10, relay &H80. With interrupt and relay set the byte is &H81, giving
        ' "*02000081" followed by CR LF.
        sCmd = "*020000" & formattedHex(byMsgAttributes, 2) & vbCrLf
        bEnd = 2
        SendCommandToRadio(sCmd, bEnd, Echo, 2)

        ' The attributes are sent before this record command, so the unit already has them when
        ' recording of this slot starts.
        sCmd = "*60" & RecObject.AccessibleDescription
        bEnd = 5
        SendCommandToRadio(sCmd, bEnd, Echo, 30)
        Me.Cursor = Cursors.Default

        Me.Close()
    End Sub

End Class
