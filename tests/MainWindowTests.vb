Imports System.Text

''' <summary>
''' Start, the cable and auto read, read, program, .rdf files, the main screen and quit.
''' </summary>
<Collection("Radio")>
Public Class MainWindowTests
    Private ReadOnly H As Harness

    Public Sub New(ByVal Fixture As Harness)
        H = Fixture
    End Sub

    ''' <summary>
    ''' Writes Text at offset 152, padded with NUL bytes to 35; only the first 35 bytes are copied,
    ''' so longer text is cut.
    ''' </summary>
    Private Sub SetCustomerID(ByVal Text As String)
        Dim Bytes() As Byte = Encoding.ASCII.GetBytes(Text.PadRight(35, Chr(0)))
        Array.Copy(Bytes, 0, H.Radio.Memory, 152, 35)
    End Sub

    <Fact>
    Public Sub Start_ShowsTheMainWindowWithItsMenus()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  Assert.True(f.Visible)
                  ' Captions are compared in menu order with their access-key ampersands removed.
                  Assert.Equal({"File", "Radio", "Edit", "Help"}, f.MainMenu1.Items.Cast(Of ToolStripItem)().Select(Function(m) m.Text.Replace("&", "")))
                  Assert.Equal(RadioList.Length, f.cmbType.Items.Count)
              End Sub)
    End Sub

    <Fact>
    Public Sub Cable_IsFoundAndAutoReadReadsTheRadio()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  ' Runs the port search directly; FoundUSB must fire, and the chosen port must be
                  ' the simulator's COM number.
                  Dim Detect As New DetectUSB
                  Dim Found As Boolean
                  AddHandler Detect.FoundUSB, Sub() Found = True
                  Detect.FindPorts()
                  Assert.True(Found)
                  Assert.Equal(H.Radio.ComNumber, CInt(CurrComPort))
                  Harness.Wait(Function() f.lblComStatus.Text = "Connected")
                  SetCustomerID("AUTO READ")
                  ' Checking AutoRead reads the radio at once, so the new ID shows with no Read
                  ' click; the second click turns it back off.
                  f.AutoRead.PerformClick()
                  Assert.Equal("AUTO READ", f.rtbCustID.Text)
                  f.AutoRead.PerformClick()
                  Assert.False(f.AutoRead.Checked)
              End Sub)
    End Sub

    <Fact>
    Public Sub Read_ShowsTheRadiosModelAndCustomerID()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  SetCustomerID("READ TEST")
                  f.mradioRead.PerformClick()
                  Assert.Equal("READ TEST", f.rtbCustID.Text)
                  Assert.Equal("RQX-101", f.cmbType.Text)
                  ' The speaker volume box shows byte 14 as a decimal number.
                  Assert.Equal(H.Radio.Memory(14).ToString(), f.rtbSpkrVol.Text)
                  ' With the cable pulled out, the read gives up after four failed sends; were it to
                  ' go on, the cable comes back at the fifth.
                  H.Radio.Stop()
                  Dim Plugged As Boolean
                  Try
                      ' Nine dialogs are expected: the first Yes, then an OK and a Yes for each of
                      ' four failed sends. The tenth step, which plugs the radio back in, must
                      ' stay unused.
                      H.Answer(Harness.Click("Yes"), Harness.Click("Yes"), Harness.Click("OK"), Harness.Click("Yes"), Harness.Click("OK"),
                               Harness.Click("Yes"), Harness.Click("OK"), Harness.Click("Yes"), Harness.Click("OK"),
                               Sub(d As Form)
                                   H.Radio.Start()
                                   Plugged = True
                                   Harness.Click("Yes")(d)
                               End Sub)
                      f.mradioRead.PerformClick()
                  Finally
                      ' Restarts the radio when the tenth step never ran, so later tests find it
                      ' plugged in.
                      If Not Plugged Then H.Radio.Start()
                  End Try
                  Assert.False(Plugged, "the read went on past four failed sends")
                  Assert.Equal(9, H.Dialogs.Count)
              End Sub)
    End Sub

    <Fact>
    Public Sub Read_WithAWrongPasswordLeavesTheDataAsItWas()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  SetCustomerID("BEFORE")
                  f.mradioRead.PerformClick()
                  ' The ID changes after the first read, so a read that got past the password
                  ' would show AFTER.
                  SetCustomerID("AFTER")
                  ' Six ASCII bytes at offset 187 set the password the prompt's answer is then
                  ' checked against.
                  Array.Copy(Encoding.ASCII.GetBytes("SECRET"), 0, H.Radio.Memory, 187, 6)
                  LastPW = ""
                  ' Types WRONG into the prompt's first text box, acknowledges the error, then
                  ' cancels the next prompt.
                  H.Answer(Sub(d As Form)
                               Harness.All(d).OfType(Of TextBox)().First().Text = "WRONG"
                               Harness.Click("OK")(d)
                           End Sub, Harness.Click("OK"), Harness.Click("Cancel"))
                  f.mradioRead.PerformClick()
                  Assert.Contains("Wrong Password", H.Dialogs)
                  ' Both the stored preference and the screen keep the first read's value.
                  Assert.Equal("BEFORE", RadioData.UserPrefs.EECust)
                  Assert.Equal("BEFORE", f.rtbCustID.Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub Program_WritesAChangedOptionToTheRadio()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  ' Byte 0 is cleared so its top bit can be set only by this programming.
                  H.Radio.Memory(0) = 0
                  f.mradioRead.PerformClick()
                  f.chkRelayOp.Checked = True
                  f.rtbCustID.Text = "PROGRAMMED"
                  f.mradioProgram.PerformClick()
                  Assert.Equal(&H80, H.Radio.Memory(0) And &H80)
                  ' Ten bytes, the length of PROGRAMMED, read from the offset SetCustomerID
                  ' writes.
                  Assert.Equal("PROGRAMMED", Encoding.ASCII.GetString(H.Radio.Memory, 152, 10))
                  ' Where the short date runs year-month-day with hyphens, the day count still goes
                  ' to bytes 199-200.
                  Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                  Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("sv-SE")
                  Try
                      f.mradioProgram.PerformClick()
                  Finally
                      Threading.Thread.CurrentThread.CurrentCulture = Culture
                  End Try
                  ' The day count from the base date is stored high byte first at 199: 300 days
                  ' would give 1 and 44.
                  Assert.Equal((Today - #12/31/1979#).Days, H.Radio.Memory(199) * 256 + H.Radio.Memory(200))
                  ' A model this program does not know takes no write, and programming ends.
                  H.Radio.ModelNumber = &H99
                  Try
                      f.rtbCustID.Text = "UNKNOWN"
                      f.mradioProgram.PerformClick()
                  Finally
                      ' The shared radio keeps its model number across tests, so it goes back to
                      ' 1.
                      H.Radio.ModelNumber = 1
                  End Try
                  ' Still PROGRAMMED, not UNKNOWN: nothing was written for the unknown model.
                  Assert.Equal("PROGRAMMED", Encoding.ASCII.GetString(H.Radio.Memory, 152, 10))
              End Sub)
    End Sub

    <Fact>
    Public Sub SaveThenOpen_GivesBackTheSameSettings()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  Dim FileName As String = Path.Combine(Path.GetTempPath(), "saved.rdf")
                  ' Deleted first so File.Exists shows that this save made the file.
                  File.Delete(FileName)
                  f.mradioRead.PerformClick()
                  f.rtbCustID.Text = "SAVED"
                  ' Flipped so the saved value differs from what the read gave, and the open must
                  ' restore it.
                  f.chkPTTProg.Checked = Not f.chkPTTProg.Checked
                  Dim PTT As Boolean = f.chkPTTProg.Checked
                  H.Answer(Harness.ChooseFile(FileName))
                  f.mfileSave.PerformClick()
                  Assert.True(File.Exists(FileName))
                  ' Both settings change before the open, so matching values can only come from
                  ' the file.
                  f.rtbCustID.Text = "CHANGED"
                  f.chkPTTProg.Checked = Not PTT
                  H.Answer(Harness.ChooseFile(FileName))
                  f.mfileOpen.PerformClick()
                  Assert.Equal("SAVED", f.rtbCustID.Text)
                  Assert.Equal(PTT, f.chkPTTProg.Checked)
                  Assert.Equal("RQX-101", f.cmbType.Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub Open_RefusesAFileThatIsNotRadioData()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  Dim FileName As String = Path.Combine(Path.GetTempPath(), "notes.rdf")
                  File.WriteAllText(FileName, "These are not radio settings.")
                  f.rtbCustID.Text = "KEPT"
                  H.Answer(Harness.ChooseFile(FileName))
                  f.mfileOpen.PerformClick()
                  Assert.Contains("Invalid Data File", H.Dialogs)
                  Assert.Equal("KEPT", f.rtbCustID.Text)
                  ' A file of a model this program does not know leaves the model as it was.
                  f.mradioRead.PerformClick()
                  FileName = Path.Combine(Path.GetTempPath(), "other.rdf")
                  H.Answer(Harness.ChooseFile(FileName))
                  f.mfileSave.PerformClick()
                  Dim Saved() As Byte = File.ReadAllBytes(FileName)
                  ' Overwrites seven bytes at offset 19 of the saved file with a model name the
                  ' program does not list.
                  Encoding.ASCII.GetBytes("RQX-999").CopyTo(Saved, 19)
                  File.WriteAllBytes(FileName, Saved)
                  H.Answer(Harness.ChooseFile(FileName))
                  f.mfileOpen.PerformClick()
                  ' The program's model stays the one the read set.
                  Assert.Equal("RQX-101", ModelName)
              End Sub)
    End Sub

    <Fact>
    Public Sub MainScreen_BatterySaverTimesFollowItAndABoxKeepsItsRange()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  ' Set directly so the box starts checked; ClickOn runs the checkbox's own click
                  ' handling, so the first call unchecks it, disabling the sleep-time box, and the
                  ' second checks it again.
                  f.chkBatterySaverEn.Checked = True
                  Harness.ClickOn(f.chkBatterySaverEn)
                  Assert.False(f.rtbBattSvrSleepTm.Enabled)
                  Harness.ClickOn(f.chkBatterySaverEn)
                  Assert.True(f.rtbBattSvrSleepTm.Enabled)
                  ' 5 is set before the box is entered, so it is the value in force when the edit
                  ' starts; 99 is out of range, and leaving the box shows the warning and puts 5
                  ' back.
                  f.rtbSpkrVol.Text = "5"
                  f.rtbSpkrVol.Focus()
                  f.rtbSpkrVol.Text = "99"
                  f.rtbCustID.Focus()
                  Assert.Contains("Out of Range!", H.Dialogs)
                  Assert.Equal("5", f.rtbSpkrVol.Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub Quit_ClosesTheProgramFromTheMenuAndFromExit()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  ' Quit disposes the form; H.Main then gets a new default instance, since
                  ' My.Forms makes one when the old is disposed.
                  f.mfileQuit.PerformClick()
                  Assert.True(f.IsDisposed)
                  f = H.Main()
                  f.cmdExit.PerformClick()
                  Assert.True(f.IsDisposed)
              End Sub)
    End Sub

End Class
