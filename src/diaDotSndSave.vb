' Reads audio data from the radio and writes it to a file the user picks. The three save buttons
' share one handler: it takes a command suffix, record value and size from the clicked button's
' AccessibleDescription, shows the status panel and progress bar, sends the command, saves the
' file, then hides the status again.
Imports System.Threading.Thread

Public Class diaDotSndSave
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSenDetOn.Click, cmdSenDetOff.Click, cmdAll.Click
        Dim cmd As String
        Dim dwRec As Long
        Dim iSize As Integer
        Globals.Audio_File_Name = DiskLayer.SaveAudioFileName()
        ' An empty file name stops the handler before any status is shown or any command is sent.
        If Audio_File_Name = "" Then Return


        Me.Cursor = Cursors.WaitCursor
        UpdateAudioStatusBarText("Reading Radio", "Reading Audio Data from Radio...")
        SetStatusBar()
        Me.Refresh()
        ' For example, the All button gives "*970".
        cmd = "*97" & sender.AccessibleDescription
        ' Options "1" and "2" use the same record value and size, so only the command suffix
        ' differs. A description matching no case leaves both values at zero.
        Select Case sender.AccessibleDescription
            Case "0" 'All
                dwRec = &H30005
                iSize = 30
            Case "1" 'Sensor Detect on
                dwRec = &H18005
                iSize = 10
            Case "2" 'Sensor Detect off
                dwRec = &H18005
                iSize = 10
        End Select

        ' The shared flag stays true only while the radio read and file save run.
        _diaDotSndSave = True
        TuningComm.SendAudioCommandToRadio(cmd, dwRec, Echo, iSize) 'read from radio
        DiskLayer.SaveAudioFile()

        ResetStatusBar()
        _diaDotSndSave = False
        Me.Cursor = Cursors.Default

    End Sub
    Public Sub UpdateAudioStatusBarText(ByRef inTxt As String, ByRef inTxt2 As String)
        pnlStatus2.Visible = True
        pnlStatus2.BringToFront()
        LabelStatus2.Text = inTxt2
        LabelStatus.Text = inTxt
        Me.Refresh()
    End Sub
    Public Sub SetStatusBar()

        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Unlike HideStatusBar, this also restores the progress maximum to 100 but does not refresh
    ''' the form.
    ''' </summary>
    Public Sub ResetStatusBar()
        pnlStatus2.Visible = False
        ProgressBar1.Visible = False
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = 100
    End Sub

    Public Sub HideStatusBar()
        pnlStatus2.Visible = False
        ProgressBar1.Visible = False

        ProgressBar1.Value = 0

        Me.Refresh()

    End Sub

    Private Sub diaDotSndSave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' MURS and the fallback case both open the Q series help item.
        If e.KeyValue = Keys.F1 Then 'Display Help
            If MURS = True Then 'MURS
                frmMain.tsmQ_Series.PerformClick()

            ElseIf NXDN_model = True Then
                frmMain.tsmNXDN_Series.PerformClick()

            ElseIf DMR_model = True Then
                frmMain.tsmDMR_Series.PerformClick()

            Else 'EDACS
                frmMain.tsmQ_Series.PerformClick()
            End If
        ElseIf e.Alt And e.KeyValue = Keys.F4 Then
            Me.Close()
        End If
    End Sub

    Private Sub diaDotSndSave_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The status panel and progress bar start hidden until a save begins.
        HideStatusBar()
    End Sub

End Class
