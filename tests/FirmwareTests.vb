''' <summary>
''' Firmware update from the menu, and from a radio whose ping finds its loader.
''' </summary>
<Collection("Radio")>
Public Class FirmwareTests
    ''' <summary>
    ''' The one Harness shared by every class in the "Radio" collection, so the radio and UI thread
    ''' outlive each test, and any state that Run does not reset carries over to the next test.
    ''' </summary>
    Private ReadOnly H As Harness

    Public Sub New(ByVal Fixture As Harness)
        H = Fixture
    End Sub

    ''' <summary>
    ''' Writes an S-record file: an S0 header naming revision Rev, 16-byte S1 records, an S9 end.
    ''' </summary>
    Private Shared Function FirmwareFile(ByVal Rev As String, ByVal DataRecords As Integer, Optional ByVal BadLine As Integer = -1) As String
        Dim Records As New List(Of String)
        ' Builds one record: a count byte (the bytes plus one for the checksum), those bytes in
        ' hex, then the ones' complement of their sum's low byte. For the end record {&H10, 0}:
        ' All = {3, &H10, 0}, sum &H13, checksum &HEC, giving S9031000EC.
        Dim Record = Function(Kind As Integer, Bytes As IEnumerable(Of Integer))
                         Dim All As Integer() = {Bytes.Count() + 1}.Concat(Bytes).ToArray()
                         Return "S" & Kind & String.Concat(All.Select(Function(b) b.ToString("X2"))) & ((Not All.Sum()) And &HFF).ToString("X2")
                     End Function
        Records.Add(Record(0, {0, 0}.Concat(("FW" & Rev).Select(Function(c) AscW(c)))))
        For i As Integer = 0 To DataRecords - 1
            ' Record i carries bytes i to i+15 at address &H1000 + 16*i; for i = 17 the address
            ' bytes are &H11 and &H10.
            Records.Add(Record(1, {&H10 + i \ 16, (i Mod 16) * 16}.Concat(Enumerable.Range(i, 16))))
        Next
        Records.Add(Record(9, {&H10, 0}))
        ' Index 0 is the S0 header, so BadLine 2 is the second data record (i = 1); its checksum
        ' &H44 becomes 00 and no longer matches its bytes.
        If BadLine >= 0 Then Records(BadLine) = Records(BadLine).Substring(0, Records(BadLine).Length - 2) & "00"
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "fw" & Rev & ".srec")
        File.WriteAllLines(FileName, Records)
        Return FileName
    End Function

    ''' <summary>The firmware revision the Radio ID screen shows after a read.</summary>
    Private Shared Function RevisionShown(ByVal f As frmMain) As String
        ' Reads first so the Radio ID screen shows the radio's current revision, then closes that
        ' screen so the next call opens it afresh.
        f.mradioRead.PerformClick()
        f.mRadioID.PerformClick()
        Dim Info As frmReadOnlyHidden = LM_PCPS.My.MyProject.Forms.frmReadOnlyHidden
        Dim Shown As String = Info.lblFWRev.Text
        Info.Close()
        Return Shown
    End Function

    <Fact>
    Public Sub Menu_SendsTheFileWholeWithMenusOffAndTheRadioThenAnswersTheNewRevision()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  Dim MenusDuring As Boolean = True
                  Try
                      f.mradioRead.PerformClick()
                      ' The second step records whether the main menu is enabled while that dialog
                      ' is up, then dismisses it.
                      H.Answer(Harness.ChooseFile(FirmwareFile("07", 20)),
                               Sub(d As Form)
                                   MenusDuring = f.MainMenu1.Enabled
                                   Harness.Click("OK")(d)
                               End Sub)
                      f.tsmradioFirmware.PerformClick()
                      Assert.Contains("Firmware Updated", H.Dialogs)
                      ' Only data bytes reach the radio: 20 records of 16 bytes, 320 in all, none
                      ' from the S0 or S9 lines.
                      Assert.Equal(20 * 16, H.Radio.FirmwareBytes)
                      Assert.False(MenusDuring)
                      Assert.True(f.MainMenu1.Enabled)
                      Assert.EndsWith("46.07", RevisionShown(f))
                  Finally
                      ' Run resets the radio's memory and loader flag but not its revision, so the
                      ' revision the update set is put back for later tests.
                      H.Radio.Revision = "04"
                  End Try
              End Sub)
    End Sub

    <Fact>
    Public Sub Loader_ThePingsAnswerLeadsTheUserToTheSameUpdate()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  Try
                      H.Radio.Loader = True
                      ProcType = 0    'a program that has read no radio yet
                      H.Answer(Harness.Click("Yes"), Harness.ChooseFile(FirmwareFile("08", 4)), Harness.Click("OK"))
                      f.mradioRead.PerformClick()
                      Assert.Contains("Bad Firmware!", H.Dialogs)
                      Assert.Contains("Firmware Updated", H.Dialogs)
                      Assert.Equal(4 * 16, H.Radio.FirmwareBytes)
                      Assert.EndsWith("46.08", RevisionShown(f))
                  Finally
                      H.Radio.Revision = "04"
                  End Try
              End Sub)
    End Sub

    <Fact>
    Public Sub Update_RefusesAMalformedRecordBeforeSendingAnything()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  f.mradioRead.PerformClick()
                  ' Run does not reset this count, so it is zeroed to show that nothing at all
                  ' reaches the radio.
                  H.Radio.FirmwareBytes = 0
                  H.Answer(Harness.ChooseFile(FirmwareFile("09", 4, BadLine:=2)), Harness.Click("OK"))
                  f.tsmradioFirmware.PerformClick()
                  Assert.Contains("Cannot Upgrade Firmware!", H.Dialogs)
                  ' The radio never switched to its loader, so the refusal comes before any step
                  ' of the transfer.
                  Assert.False(H.Radio.Loader)
                  Assert.Equal(0, H.Radio.FirmwareBytes)
                  Assert.True(f.MainMenu1.Enabled)
              End Sub)
    End Sub

End Class
