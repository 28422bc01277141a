''' <summary>
''' The terminal and the printed settings.
''' </summary>
<Collection("Radio")>
Public Class TerminalPrintTests
    ''' <summary>
    ''' The shared Harness that xUnit hands to every class in the Radio collection; the tests reach
    ''' the form and the radio only through it.
    ''' </summary>
    Private ReadOnly H As Harness

    Public Sub New(ByVal Fixture As Harness)
        H = Fixture
    End Sub

    <Fact>
    Public Sub Terminal_SendsTheKeyAndShowsTheRadiosAnswer()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  f.mradioTerminal.PerformClick()
                  Assert.True(f.rtbTerminal.Visible)
                  Harness.Type(f.rtbTerminal, "?", f.rtbTerminal)
                  ' One typed key must leave exactly two question marks, so a second character has
                  ' to arrive before the assertion passes.
                  Assert.Equal("??", f.rtbTerminal.Text)
                  ' The same menu item both shows and hides the terminal.
                  f.mradioTerminal.PerformClick()
                  Assert.False(f.rtbTerminal.Visible)
              End Sub)
    End Sub

    <Fact>
    Public Sub Print_AfterAPreviewThePrintedPageHoldsTheSettingsInScreenOrder()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  ' Printed pages are looked for as files in the PDF folder under HOME; Before
                  ' lets both the search and the final count ignore files already there.
                  Dim Folder As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
                  Directory.CreateDirectory(Folder)
                  Dim Before As Integer = Directory.GetFiles(Folder).Length
                  ' Each preview is closed once it has drawn its page, as a user sees it.
                  Dim Drawn As Boolean
                  ' Drawn is shared by both lambdas and must be reset before any later preview, or
                  ' ClosePreview would close that preview at once.
                  AddHandler f.PrintDocument1.EndPrint, Sub() Drawn = True
                  Dim ClosePreview As Action(Of Form) = Sub(p As Form)
                                                            Harness.Wait(Function() Drawn)
                                                            p.Close()
                                                        End Sub
                  f.mradioRead.PerformClick()
                  H.Answer(ClosePreview, Harness.Click("OK"))
                  f.mfilePrintPreview.PerformClick()
                  f.mfilePrint.PerformClick()
                  Dim Text As String = ""
                  Harness.Wait(Function()
                                   ' The newest file after the first Before is read, and the wait
                                   ' repeats until its text holds Tone/Code, so a file still being
                                   ' written is read again on the next poll.
                                   Dim Printed As String = Directory.GetFiles(Folder).OrderBy(Function(p) File.GetLastWriteTime(p)).Skip(Before).LastOrDefault()
                                   If Printed IsNot Nothing Then Text = PdfText(Printed)
                                   Return Text.Contains("Tone/Code")
                               End Function)
                  Assert.Contains("Model: RQX-101 VHF", Text)
                  Assert.Contains("Frequency: 151.625000 MHz", Text)
                  Assert.Contains("Customer ID: DEMO CUSTOMER", Text)
                  ' IndexOf gives -1 for a missing label, so the lower bound of 0 also requires
                  ' Relay Latched to be printed.
                  Assert.InRange(Text.IndexOf("Relay Latched"), 0, Text.IndexOf("Minimum Relay Time"))
                  ' A preview after the print sends nothing to the printer.
                  Drawn = False
                  H.Answer(ClosePreview)
                  f.mfilePrintPreview.PerformClick()
                  ' The fixed wait gives a stray print time to write its file; exactly one new
                  ' file may remain.
                  Threading.Thread.Sleep(3000)
                  Assert.Equal(Before + 1, Directory.GetFiles(Folder).Length)
              End Sub)
    End Sub

    Private Shared Function PdfText(ByVal Pdf As String) As String
        ' Passing - as the output name makes pdftotext write to standard output, which is read to
        ' the end before waiting for exit.
        Dim Reader As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & Pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        Dim Text As String = Reader.StandardOutput.ReadToEnd()
        Reader.WaitForExit()
        Return Text
    End Function

End Class
