Imports System.Drawing.Printing

''' <summary>
''' Jobs 13 and 14: the terminal and the printed settings.
''' </summary>
<Collection("Radio")>
Public Class TerminalPrintTests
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
                  Harness.Press(f.rtbTerminal, "?")
                  Assert.Equal("??", f.rtbTerminal.Text)
                  f.mradioTerminal.PerformClick()
                  Assert.False(f.rtbTerminal.Visible)
              End Sub)
    End Sub

    <Fact>
    Public Sub Print_ThePageHoldsTheModelAndFrequencyRead()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  f.mradioRead.PerformClick()
                  Dim Lines As List(Of String) = f.PrintLines()
                  Assert.Contains("Model:  RQX-101 VHF", Lines)
                  Assert.Contains("Frequency:  151.625000 MHz", Lines)
                  Assert.Contains("Customer ID:  DEMO CUSTOMER", Lines)
                  f.PrintDocument1.PrintController = New PreviewPrintController()
                  f.PrintDocument1.Print()
                  Assert.Single(CType(f.PrintDocument1.PrintController, PreviewPrintController).GetPreviewPageInfo())
              End Sub)
    End Sub

End Class
