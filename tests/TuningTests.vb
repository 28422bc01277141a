Imports System.Reflection

''' <summary>
''' Tune Radio, its panels and the Program routines they reach.
''' </summary>
<Collection("Radio")>
Public Class TuningTests
    ''' <summary>
    ''' The shared Harness; H.Radio exposes the radio's Memory bytes and the Transmit state that the
    ''' tests check.
    ''' </summary>
    Private ReadOnly H As Harness

    Public Sub New(ByVal Fixture As Harness)
        H = Fixture
    End Sub

    ''' <summary>Opens Tune Radio, runs Body, and leaves tuning again whatever Body did.</summary>
    Private Sub Tune(ByVal Body As Action(Of frmMain))
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  f.mTuneRadio.PerformClick()
                  Try
                      Assert.True(f.pnlTune.Visible)
                      Body(f)
                  Finally
                      ' Exit is clicked only while the panel still shows, so a Body that already
                      ' exited, as the first test does, is not exited twice, and a failed
                      ' assertion still leaves the main panel for the next test.
                      If f.pnlTune.Visible Then f.cmdExit.PerformClick()
                  End Try
              End Sub)
    End Sub

    ''' <summary>Moves a scroll bar as a user's drag does: Scroll first, then the value follows.</summary>
    Private Shared Sub Drag(ByVal Bar As HScrollBar, ByVal Value As Integer)
        Dim e As New ScrollEventArgs(ScrollEventType.ThumbPosition, Bar.Value, Value)
        ' OnScroll is protected, so it is reached by reflection on ScrollBar; handlers it raises
        ' may change NewValue, which is why the bar then takes e.NewValue rather than Value.
        GetType(ScrollBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Bar, {e})
        Bar.Value = e.NewValue
    End Sub

    <Fact>
    Public Sub Tune_KeysOnTheTuningChannelAtTheTypedFrequencyAndExitKeysOff()
        Tune(Sub(f As frmMain)
                 Assert.Equal("160.000000", f.rtbFreq.Text)
                 f.chkSetFreq.Checked = True
                 f.rtbFreq.Text = "155.000000"
                 f._cmdTune_1.PerformClick()
                 Assert.Equal("0B", H.Radio.TuningChannel)
                 Assert.NotEqual(0, H.Radio.Transmit)
                 ' 155 MHz in 2.5 kHz steps less 47616 is &H3830, sent twice at 0084.
                 Assert.Equal(New Byte() {&H38, &H30, &H38, &H30}, H.Radio.Memory.Skip(&H84).Take(4).ToArray())
                 f.chkSetFreq.Checked = False
                 f.cmdExit.PerformClick()
                 Assert.Equal(0, H.Radio.Transmit)
                 Assert.True(f.pnlMain.Visible)
                 Assert.False(f.pnlTune.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub Save_WritesEachGroupsMovedValueAtItsAddressAndKeysOff()
        Tune(Sub(f As frmMain)
                 ' Group, option, scroll bar, Save, and the address its Program routine writes.
                 For Each G In {Tuple.Create(f.cmdFreq, f.rbDigFreqAdj, f._hsbAdjust_1, f._cmdSave_1, 833),
                                Tuple.Create(f.cmdTone, f._OptSelect_5, f._hsbAdjust_3, f._cmdSave_3, 843),
                                Tuple.Create(f.cmdPower, f._OptSelect_21, f._hsbAdjust_5, f._cmdSave_5, 837),
                                Tuple.Create(f.cmdModBal, f._OptSelect_22, f._hsbAdjust_5, f._cmdSave_5, &H16),
                                Tuple.Create(f.cmdDev, f._OptSelect_12, f._hsbAdjust_4, f._cmdSave_4, 845),
                                Tuple.Create(f.cmdDTMF, f._OptSelect_31, f._hsbAdjust_7, f._cmdSave_7, 842)}
                     ' Power and the &H16 entry share scroll bar 5 and Save 5 and differ only in
                     ' the option chosen, so each option must send Save to its own address.
                     G.Item1.PerformClick()
                     G.Item2.PerformClick()
                     ' Before any drag, choosing the option must load the bar from the stored byte
                     ' at the group's address.
                     Assert.Equal(CInt(H.Radio.Memory(G.Item5)), G.Item3.Value)
                     ' The Tune button is found by its caption among the bar's sibling controls;
                     ' First throws if the caption changes or the bar moves to another container.
                     Dim Tune As Button = G.Item3.Parent.Controls.OfType(Of Button)().First(Function(b) b.Text = "Tune")
                     Tune.PerformClick()
                     ' 200 must lie within each bar's range, since setting Value outside it
                     ' throws.
                     Drag(G.Item3, 200)
                     G.Item4.PerformClick()
                     Assert.Equal(200, H.Radio.Memory(G.Item5))
                     ' Save by itself must also key the radio off.
                     Assert.Equal(0, H.Radio.Transmit)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub Cancel_KeysOffWritesNothingAndPutsTheValueBack()
        Tune(Sub(f As frmMain)
                 f.cmdPower.PerformClick()
                 f._cmdTune_5.PerformClick()
                 Drag(f._hsbAdjust_5, 200)
                 Assert.Equal("200", f.rtbHighPwr.Text)
                 ' A copy taken before Cancel, so the equality check below proves Cancel wrote no
                 ' byte.
                 Dim Before() As Byte = H.Radio.Memory.Clone()
                 f.cmdCancel_5.PerformClick()
                 Assert.Equal(0, H.Radio.Transmit)
                 Assert.Equal(Before, H.Radio.Memory)
                 ' Both the box and the bar go back to the byte at 836, not to the dragged 200.
                 Assert.Equal(H.Radio.Memory(836).ToString(), f.rtbHighPwr.Text)
                 Assert.Equal(CInt(H.Radio.Memory(836)), f._hsbAdjust_5.Value)
             End Sub)
    End Sub

    <Fact>
    Public Sub DTMFTimes_TypedInTheirBoxesAreSavedByTheDTMFPanel()
        Tune(Sub(f As frmMain)
                 f.cmdDTMF.PerformClick()
                 For Each Box In {Tuple.Create(f.rtbDTMFStartDly, "11"), Tuple.Create(f.rtbDTMFOnTime, "22"), Tuple.Create(f.rtbDTMFOffTime, "33")}
                     ' Focusing the box and then moving focus to rtbFreq mimics a user entering
                     ' and leaving it, so code that acts when focus leaves sees the typed value.
                     Box.Item1.Focus()
                     Box.Item1.Text = Box.Item2
                     f.rtbFreq.Focus()
                 Next
                 f._cmdSave_7.PerformClick()
                 ' The three times land at 861, 862 and 863 in the order of the boxes.
                 Assert.Equal(New Byte() {11, 22, 33}, H.Radio.Memory.Skip(861).Take(3).ToArray())
             End Sub)
    End Sub

    <Fact>
    Public Sub Defaults_AreShownThenWrittenOnlyByEachPanelsSave()
        Tune(Sub(f As frmMain)
                 f.cmdReset.PerformClick()
                 ' Reset shows the default at 864 and User the live value at 832, the same offset
                 ' of 32 that is checked at the end.
                 Assert.Equal(H.Radio.Memory(864).ToString(), f.rtbFreqAdj.Text)
                 f.cmdUser.PerformClick()
                 Assert.Equal(H.Radio.Memory(832).ToString(), f.rtbFreqAdj.Text)
                 f.cmdReset.PerformClick()
                 ' Showing defaults writes nothing by itself: memory still matches the harness's
                 ' plain image.
                 Assert.Equal(H.PlainImage, H.Radio.Memory)
                 For Each G In {Tuple.Create(f.cmdFreq, f._cmdSave_1), Tuple.Create(f.cmdDev, f._cmdSave_4),
                                Tuple.Create(f.cmdPower, f._cmdSave_5), Tuple.Create(f.cmdDTMF, f._cmdSave_7)}
                     G.Item1.PerformClick()
                     ' Each panel's Save writes the defaults it now shows, so afterwards, for
                     ' example, byte 832 must equal byte 864.
                     G.Item2.PerformClick()
                 Next
                 ' The live alignment lies 32 bytes below its defaults (844 and 847 are digital models').
                 For Each Address As Integer In {832, 833, 835, 836, 837, 842, 843, 845, 846, 855, 856, 857, 858, 861, 862, 863}
                     Assert.Equal(H.Radio.Memory(Address + 32), H.Radio.Memory(Address))
                 Next
             End Sub)
    End Sub

End Class
