''' <summary>
''' Voice messages, from Edit, Messages.
''' </summary>
<Collection("Radio")>
Public Class MessageTests
    Private ReadOnly H As Harness

    Public Sub New(ByVal Fixture As Harness)
        H = Fixture
    End Sub

    ''' <summary>
    ''' Reads the radio first so the messages window opens with its data, then opens it from the
    ''' Edit menu and returns its default instance.
    ''' </summary>
    Private Function Messages() As frmMessages
        Dim f As frmMain = H.Main()
        f.mradioRead.PerformClick()
        f.mEditMessages.PerformClick()
        Return LM_PCPS.My.MyProject.Forms.frmMessages
    End Function

    <Fact>
    Public Sub EnableBoxes_SendTheFlagsToByte209()
        H.Run(Sub()
                  ' With byte 209 at 4, chkSenDetOnEn starts checked; clicking chkSenDetOffEn adds
                  ' 8, giving 12, and clicking chkSenDetOnEn clears the 4, leaving 8. Each click
                  ' reaches the radio at once, with no Program step.
                  H.Radio.Memory(209) = 4
                  Dim m As frmMessages = Messages()
                  Assert.True(m.chkSenDetOnEn.Checked)
                  Harness.ClickOn(m.chkSenDetOffEn)
                  Assert.Equal(12, CInt(H.Radio.Memory(209)))
                  Harness.ClickOn(m.chkSenDetOnEn)
                  Assert.Equal(8, CInt(H.Radio.Memory(209)))
                  m.cmdDone.PerformClick()
              End Sub)
    End Sub

    <Fact>
    Public Sub SndFile_SavesTheRadiosAudioAndProgramsItBack()
        H.Run(Sub()
                  Dim FileName As String = Path.Combine(Path.GetTempPath(), "messages.snd")
                  File.Delete(FileName)
                  ' Seed 7 makes the audio repeatable; index 0 of Saved is left empty so its
                  ' indices match slot numbers.
                  Dim Random As New Random(7)
                  Random.NextBytes(H.Radio.Audio(1))
                  Random.NextBytes(H.Radio.Audio(2))
                  Dim Saved()() As Byte = {Nothing, H.Radio.Audio(1).Clone(), H.Radio.Audio(2).Clone()}
                  Dim m As frmMessages = Messages()
                  m.rbSnd.PerformClick()
                  ' Save All chooses saving both slots, then the file is chosen and the result
                  ' acknowledged.
                  H.Answer(Harness.Click("Save All"), Harness.ChooseFile(FileName), Harness.Click("OK"))
                  m.cmdSndSave.PerformClick()
                  ' A saved .snd file starts with the ASCII mark RRAD1.
                  Assert.Equal("RRAD1", Text.Encoding.ASCII.GetString(File.ReadAllBytes(FileName), 0, 5))
                  ' Both slots are cleared so only programming the file back can restore them.
                  Array.Clear(H.Radio.Audio(1), 0, RadioSim.Radio.SlotBytes)
                  Array.Clear(H.Radio.Audio(2), 0, RadioSim.Radio.SlotBytes)
                  ' The program's log cannot be written, which stops no programming.
                  Dim Log As String = Path.Combine(AppPath, "image.txt")
                  File.Delete(Log)
                  ' A folder named image.txt takes the log file's path, so writing the log fails.
                  Directory.CreateDirectory(Log)
                  Try
                      H.Answer(Harness.ChooseFile(FileName))
                      m.cmdRecAll.PerformClick()
                  Finally
                      Directory.Delete(Log)
                  End Try
                  Assert.Equal(Saved(1), H.Radio.Audio(1))
                  Assert.Equal(Saved(2), H.Radio.Audio(2))
                  m.cmdDone.PerformClick()
              End Sub)
    End Sub

    <Fact>
    Public Sub RecordThenPlay_TheRadioRecordsAndPlaysThatMessage()
        H.Run(Sub()
                  ' Slot 1 is zeroed and PlayedSlot reset, so non-zero audio and the played slot
                  ' can come only from these clicks.
                  Array.Clear(H.Radio.Audio(1), 0, RadioSim.Radio.SlotBytes)
                  H.Radio.PlayedSlot = 0
                  Dim m As frmMessages = Messages()
                  H.Answer(Harness.Click("Record"))
                  m.cmdSenDetOnRec.PerformClick()
                  Assert.Contains("Record Message", H.Dialogs)
                  Assert.Contains(H.Radio.Audio(1), Function(b) b <> 0)
                  m.cmdSenDetOnPlay.PerformClick()
                  Assert.Equal(1, H.Radio.PlayedSlot)
                  m.cmdDone.PerformClick()
              End Sub)
    End Sub

    <Fact>
    Public Sub Program_RefusesAFileThatIsNotSnd()
        H.Run(Sub()
                  Dim FileName As String = Path.Combine(Path.GetTempPath(), "notes.snd")
                  File.WriteAllText(FileName, "These are not voice messages.")
                  H.Radio.Audio(1)(0) = 77
                  Dim m As frmMessages = Messages()
                  m.rbSnd.PerformClick()
                  H.Answer(Harness.ChooseFile(FileName))
                  m.cmdSenDetOnRec.PerformClick()
                  ' After the file dialog, exactly these two titles follow, in this order.
                  Assert.Equal({"Invalid Data File", "NO MESSAGE PROGRAMMED!"}, H.Dialogs.Skip(1))
                  ' The marked byte is unchanged, so nothing reached slot 1.
                  Assert.Equal(77, CInt(H.Radio.Audio(1)(0)))
                  m.cmdDone.PerformClick()
              End Sub)
    End Sub

End Class
