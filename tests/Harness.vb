Imports System.Threading

''' <summary>
''' One radio stand-in and one UI thread serve every test, as one user with one program would.
''' Test bodies run on the UI thread through Run; the program's modal dialogs are answered by a
''' timer on that thread, with the steps a test queued or else by their first button.
''' </summary>
<CollectionDefinition("Radio")>
Public Class RadioCollection
    Implements ICollectionFixture(Of Harness)
End Class

Public Class Harness
    Implements IDisposable

    Public ReadOnly Radio As RadioSim.Radio
    Public ReadOnly PlainImage() As Byte
    ''' <summary>Titles of the dialogs shown since the last Run began.</summary>
    Public ReadOnly Dialogs As New List(Of String)
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private Dispatcher As Form
    Private Answered As Form

    Public Sub New()
        Environment.SetEnvironmentVariable("USB_DEVICES", Path.Combine(Path.GetTempPath(), "usb-devices-" & Diagnostics.Process.GetCurrentProcess().Id))
        Radio = New RadioSim.Radio With {.Folder = Environment.CurrentDirectory}
        Radio.Start()
        PlainImage = Radio.Memory.Clone()
        Dim Ready As New ManualResetEvent(False)
        Dim UIThread As New Thread(Sub()
                                       Dispatcher = New Form()
                                       Dim Handle As IntPtr = Dispatcher.Handle
                                       Dim Ticker As New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
                                       AddHandler Ticker.Tick, AddressOf AnswerDialog
                                       Ready.Set()
                                       Application.Run()
                                   End Sub)
        UIThread.SetApartmentState(ApartmentState.STA)
        UIThread.IsBackground = True
        UIThread.Start()
        Ready.WaitOne()
    End Sub

    ''' <summary>
    ''' Runs a test body on the UI thread, with the radio's memory and the program's data fresh.
    ''' </summary>
    Public Sub Run(ByVal Body As Action)
        Array.Copy(PlainImage, Radio.Memory, PlainImage.Length)
        Radio.Loader = False
        Dialogs.Clear()
        Answers.Clear()
        Answered = Nothing
        Dispatcher.Invoke(Body)
    End Sub

    ''' <summary>Queues what to do with the next dialogs the program shows, in order.</summary>
    Public Sub Answer(ByVal ParamArray Steps() As Action(Of Form))
        For Each S As Action(Of Form) In Steps
            Answers.Enqueue(S)
        Next
    End Sub

    ''' <summary>A step that clicks the dialog's button whose text holds Caption.</summary>
    Public Shared Function Click(ByVal Caption As String) As Action(Of Form)
        Return Sub(f As Form) Buttons(f).First(Function(b) b.Text.Replace("&", "").Contains(Caption)).PerformClick()
    End Function

    ''' <summary>A step that types Text into a file dialog and accepts it.</summary>
    Public Shared Function ChooseFile(ByVal FileName As String) As Action(Of Form)
        Return Sub(f As Form)
                   All(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                   Buttons(f).First(Function(b) b.Text.Replace("&", "") = "Open" Or b.Text.Replace("&", "") = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>Clicks a control that has no PerformClick, as the mouse would.</summary>
    Public Shared Sub ClickOn(ByVal Target As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Enters Box, types Text over what it holds (each key through KeyPress, which may change or
    ''' refuse it), then leaves for Next.
    ''' </summary>
    Public Shared Sub Type(ByVal Box As RichTextBox, ByVal Text As String, ByVal [Next] As Control)
        Dim OnKeyPress As Reflection.MethodInfo = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Box.Focus()
        Box.SelectAll()
        For Each Key As Char In Text
            Dim e As New KeyPressEventArgs(Key)
            OnKeyPress.Invoke(Box, {e})
            If Not e.Handled And e.KeyChar <> Chr(0) Then Box.SelectedText = e.KeyChar
        Next
        [Next].Focus()
    End Sub

    Public Shared Function All(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(All(c)))
    End Function

    Private Shared Function Buttons(ByVal f As Form) As IEnumerable(Of Button)
        Return All(f).OfType(Of Button)().Where(Function(b) b.Visible)
    End Function

    Private Sub AnswerDialog(ByVal sender As Object, ByVal e As EventArgs)
        Dim Shown As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal And f.Visible)
        If Answered IsNot Nothing AndAlso Not Answered.Visible Then Answered = Nothing
        If Shown Is Nothing OrElse Shown Is Answered Then Exit Sub
        Answered = Shown
        Dialogs.Add(Shown.Text)
        ' The step runs after this tick, since a dialog it opens would hold the timer.
        Dim [Step] As Action(Of Form) = If(Answers.Count > 0, Answers.Dequeue(), Sub(f As Form) Buttons(f).First().PerformClick())
        Dispatcher.BeginInvoke([Step], Shown)
    End Sub

    ''' <summary>The program's main window, shown once and connected to the radio's cable.</summary>
    Public Function Main() As frmMain
        Dim f As frmMain = LM_PCPS.My.MyProject.Forms.frmMain
        If Not f.Visible Then f.Show()
        Wait(Function() f.lblComStatus.Text = "Connected")
        Return f
    End Function

    ''' <summary>Lets the UI thread work until Condition holds, at most 20 seconds.</summary>
    Public Shared Sub Wait(ByVal Condition As Func(Of Boolean))
        Dim Until As Date = Now.AddSeconds(20)
        Do Until Condition() Or Now > Until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Assert.True(Condition(), "timed out")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Radio.Dispose()
    End Sub

End Class
