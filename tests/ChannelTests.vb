Imports System.Text

''' <summary>
''' The channel editor, the frequency table list and the radio ID screen, then the channel
''' codes they rest on. Channel 0 is memory bytes 32 to 41.
''' </summary>
<Collection("Radio")>
Public Class ChannelTests
    Private ReadOnly H As Harness

    Public Sub New(ByVal Fixture As Harness)
        H = Fixture
    End Sub

    ''' <summary>Opens the channel editor from a menu item or button, as a user would.</summary>
    Private Function OpenChannel(ByVal Item As Object) As frmConvChnl
        Item.PerformClick()
        Dim c As frmConvChnl = LM_PCPS.My.MyProject.Forms.frmConvChnl
        Harness.Wait(Function() c.Visible)
        Return c
    End Function

    ''' <summary>
    ''' Widened to Integer so the result compares with the Integer array literals in the asserts; a
    ''' Byte array would not equal them.
    ''' </summary>
    Private Function Bytes(ByVal Address As Integer, ByVal Count As Integer) As Integer()
        Return H.Radio.Memory.Skip(Address).Take(Count).Select(Function(b) CInt(b)).ToArray()
    End Function

    <Fact>
    Public Sub Channel_FrequencyToneAndDtmfUnitAreProgrammedAndReadBack()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  ' The read loads the default image. Channel 0 holds code &H32EA both ways and
                  ' tone code &H13, shown as 151.625 MHz and 97.4 Hz.
                  f.mradioRead.PerformClick()
                  Dim c As frmConvChnl = OpenChannel(f.mEdit_Frequency)
                  Assert.Equal("151.625000", c.rtbRxFreq.Text)
                  Assert.Equal("97.4 Hz", c.cmbRxScc.Text)
                  ' &H32EA is 13034, 650 codes above 12384, the code
                  ' FrequencyCodes_RoundTripOnBothGridsAndBands gives 150.000000. At 2.5 kHz a
                  ' code that is 1.625 MHz. 154.6 is 1840 codes up: 12384 + 1840 = 14224 = &H3790,
                  ' checked below.
                  Harness.Type(c.rtbRxFreq, "154.6", c.cmbRxScc)
                  ' Index 16 is stored as &H16 in byte 37, three codes above the default &H13, and
                  ' reads back as 107.2 Hz.
                  c.cmbRxScc.SelectedIndex = 16
                  c.rbDTMF.Checked = True
                  ' Lower-case letters are taken and come back upper case. Each character becomes
                  ' one digit code.
                  Harness.Type(c.rtbPriUnit, "12a*#", c.rtbResetTime)
                  Harness.Type(c.rtbResetTime, "30", c.cmdDone)
                  c.cmdDone.PerformClick()
                  f.mradioProgram.PerformClick()
                  ' Bytes 34 and 35 keep the transmit code &H32EA. Byte 36 becomes &H20, the same
                  ' value as the InbandSignal 32 that DTMF gets in
                  ' DtmfAndSelcallCodes_AreStoredDigitByDigitAndShownAgain.
                  Assert.Equal({&H37, &H90, &H32, &HEA, &H20, &H16}, Bytes(32, 6))
                  ' The reset time is kept in byte 9, which the default image leaves at 0.
                  Assert.Equal(30, H.Radio.Memory(9))
                  ' Byte 461 holds the digit count, 5. Then comes one code per character: 1 and 2
                  ' as themselves, A as 10, * as 14 and # as 15.
                  Assert.Equal({5, 1, 2, 10, 14, 15}, Bytes(461, 6))
                  f.mradioRead.PerformClick()
                  ' A fresh read replaces what RadioData held with what the radio stored, so the
                  ' checks below prove the round trip. The button opens the same editor as the
                  ' menu item.
                  c = OpenChannel(f.cmdFreqTone)
                  Assert.Equal("154.600000", c.rtbRxFreq.Text)
                  Assert.Equal("107.2 Hz", c.cmbRxScc.Text)
                  Assert.True(c.rbDTMF.Checked)
                  Assert.Equal("12A*#", c.rtbPriUnit.Text)
                  Assert.Equal("30", c.rtbResetTime.Text)
                  c.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub FrequencyTable_ListsTheModelsTable()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  f.mradioRead.PerformClick()
                  Dim Rows As New List(Of String)
                  Dim Fits As Boolean
                  ' This handler is registered before the click that opens the dialog. It copies
                  ' each row as header mark, frequency and bandwidth. It checks that the grid is
                  ' as wide as its columns plus row headers, then closes with OK.
                  H.Answer(Sub(d As Form)
                               Dim g As DataGridView = Harness.All(d).OfType(Of DataGridView)().First()
                               For Each r As DataGridViewRow In g.Rows
                                   Rows.Add(r.HeaderCell.Value & " " & r.Cells(0).Value & " " & r.Cells(1).Value)
                               Next
                               Fits = g.Width >= g.Columns.Cast(Of DataGridViewColumn)().Sum(Function(col) col.Width) + g.RowHeadersWidth
                               Harness.Click("OK")(d)
                           End Sub)
                  f.mFrequency_Table.PerformClick()
                  Assert.Equal({"Frequency Table Reference List"}, H.Dialogs)
                  ' There is one row per entry of VHF_Table_MHz, so the listed table is the VHF
                  ' one.
                  Assert.Equal(VHF_Table_MHz.Length, Rows.Count)
                  Assert.Equal(". 151.82000 Narrow", Rows(0))
                  Assert.Equal("* 154.57000 Wide", Rows(3))
                  Assert.True(Fits, "the frequencies are cut off")
              End Sub)
    End Sub

    <Fact>
    Public Sub RadioID_ShowsTheRadiosDataAndProgramsFingerCodeAndPassword()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  f.mradioRead.PerformClick()
                  ' The values checked come from the default image. Bytes 224 to 243 hold the case
                  ' serial number, then the board serial number. The limit words from byte 911
                  ' hold 174 MHz as &H55E0 = 21984, 9600 codes of 2.5 kHz above 150 MHz's 12384.
                  ' They hold 460 MHz as &H6580 = 25984, 1600 codes of 6.25 kHz above 450 MHz's
                  ' 24384.
                  f.mRadioID.PerformClick()
                  Dim r As frmReadOnlyHidden = LM_PCPS.My.MyProject.Forms.frmReadOnlyHidden
                  Harness.Wait(Function() r.Visible)
                  Assert.Equal("PCB Serial Number:  PC87654321", r.lblPCBSernNum.Text)
                  Assert.Equal("VHF Maximum Frequency:  174.000000 MHz", r.lblVHFMaxFreq.Text)
                  Assert.Equal("UHF Alignment Frequency:  460.000000 MHz", r.lblUHFAlignFreq.Text)
                  Assert.Equal("123", r.rtbFinger.Text)
                  Harness.Type(r.rtbFinger, "ABC", r.rtbPw)
                  Harness.Type(r.rtbPw, "PW1", r.cmdDone)
                  r.cmdDone.PerformClick()
                  f.mradioProgram.PerformClick()
                  ' The finger code replaces the three bytes at 196.
                  Assert.Equal("ABC", Encoding.ASCII.GetString(H.Radio.Memory, 196, 3))
                  ' Password bytes 187 to 195 take the ASCII codes of PW1, then &HFF for each
                  ' unused byte.
                  Assert.Equal({&H50, &H57, &H31, &HFF}, Bytes(187, 4))
                  ' With a password now stored, the dialog raised on the next read or ID screen is
                  ' answered by typing PW1 into its first text box.
                  H.Answer(Sub(d As Form)
                               Harness.All(d).OfType(Of TextBox)().First().Text = "PW1"
                               Harness.Click("OK")(d)
                           End Sub)
                  f.mradioRead.PerformClick()
                  f.mRadioID.PerformClick()
                  r = LM_PCPS.My.MyProject.Forms.frmReadOnlyHidden
                  Harness.Wait(Function() r.Visible)
                  Assert.Equal("ABC", r.rtbFinger.Text)
                  Assert.Equal("PW1", r.rtbPw.Text)
                  ' A new password is not shown when the screen opens again, and OK keeps it.
                  Harness.Type(r.rtbPw, "PW2", r.cmdDone)
                  r.cmdDone.PerformClick()
                  f.mRadioID.PerformClick()
                  r = LM_PCPS.My.MyProject.Forms.frmReadOnlyHidden
                  Harness.Wait(Function() r.Visible)
                  Assert.Equal("", r.rtbPw.Text)
                  r.cmdDone.PerformClick()
                  Assert.Equal("PW2", RadioData.Hidden.Password)
              End Sub)
    End Sub

    <Fact>
    Public Sub FrequencyCodes_RoundTripOnBothGridsAndBands()
        ' The test sets the global VHFmodel for each case. The saved value is put back in Finally,
        ' so later tests keep the band their read set.
        Dim Band As Boolean = VHFmodel
        Try
            ' Each case is band, text and code. On the plain grid, VHF counts 2.5 kHz codes from
            ' 12384 at 150 MHz and UHF counts 6.25 kHz codes from 24384 at 450 MHz. A frequency
            ' 3.125 kHz off those grids gets a code with &H8000 set. 150.001 and 450.0025 get 0,
            ' which is not converted back.
            For Each c In {(True, "150.000000", 12384), (True, "150.003125", 18001 Or &H8000),
                           (False, "450.000000", 24384), (False, "450.003125", 19001 Or &H8000),
                           (True, "150.001000", 0), (False, "450.002500", 0)}
                VHFmodel = c.Item1
                Assert.Equal(c.Item3, strToFreq(c.Item2))
                If c.Item3 <> 0 Then Assert.Equal(c.Item2, freqToStr(c.Item3, c.Item1))
            Next
        Finally
            VHFmodel = Band
        End Try
    End Sub

    <Fact>
    Public Sub NewChannel_StartsFromDefaultsAndRefusesFrequenciesOffTheGrid()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  ' Zeroing bytes 32 to 41 empties channel 0 before the read, so the editor opens
                  ' with its defaults.
                  Array.Clear(H.Radio.Memory, 32, 10)
                  f.mradioRead.PerformClick()
                  Dim c As frmConvChnl = OpenChannel(f.mEditNXDN)
                  Assert.Equal("", c.rtbRxFreq.Text)
                  Assert.Equal("none", c.cmbTableSelection.Text)
                  Assert.Equal("210.7 Hz", c.cmbRxScc.Text)
                  Assert.Equal("0", c.cmbSquelch.Text)
                  Harness.Type(c.rtbRxFreq, "150.003125", c.cmbRxScc)
                  ' Each refused entry puts up one dialog and leaves the last accepted text,
                  ' 150.003125, in place. 154.601 lies on no step. 149 is below 150 MHz, the
                  ' image's lowest VHF limit.
                  Harness.Type(c.rtbRxFreq, "154.601", c.cmbRxScc)
                  Harness.Type(c.rtbRxFreq, "149", c.cmbRxScc)
                  ' With this global cleared, 150.009375, three 3.125 kHz steps above 150, is
                  ' refused as well.
                  Narr_3125_Model = False
                  Harness.Type(c.rtbRxFreq, "150.009375", c.cmbRxScc)
                  Assert.Equal({"Invalid Frequency", "Out of Range!", "Invalid Frequency"}, H.Dialogs)
                  Assert.Equal("150.003125", c.rtbRxFreq.Text)
                  c.cmdDone.PerformClick()
                  ' &HC651 is 18001 Or &H8000, the code
                  ' FrequencyCodes_RoundTripOnBothGridsAndBands expects for 150.003125.
                  Assert.Equal({&HC6, &H51}, {RadioData.ChanStruct(0, 0), RadioData.ChanStruct(0, 1)}.Select(Function(b) CInt(b)))
              End Sub)
    End Sub

    <Fact>
    Public Sub DigitalCode_CarriesThePolarityBitAndAToneClearsIt()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  f.mradioRead.PerformClick()
                  Dim c As frmConvChnl = OpenChannel(f.mEdit_Frequency)
                  ' The box is off for the analog tone that channel 0 reads with.
                  Assert.False(c.chkQCDecodePol.Enabled)
                  c.cmbRxScc.SelectedItem = "D754"
                  c.chkQCDecodePol.Checked = True
                  c.cmdDone.PerformClick()
                  ' D754 is octal 754 = 492 = &H1EC, held in the low bits of bytes 36 and 37. The
                  ' rest, &HC000, is set with the digital code and its checked polarity, giving
                  ' &HC1EC.
                  Assert.Equal({&HC1, &HEC}, {RadioData.ChanStruct(0, 4), RadioData.ChanStruct(0, 5)}.Select(Function(b) CInt(b)))
                  c = OpenChannel(f.mEdit_Frequency)
                  Assert.Equal("D754", c.cmbRxScc.Text)
                  Assert.True(c.chkQCDecodePol.Checked And c.chkQCDecodePol.Enabled)
                  ' Choosing a tone clears the polarity check. Done then stores 0 in byte 36 and
                  ' the tone as &H51.
                  c.cmbRxScc.SelectedItem = "254.1 Hz"
                  Assert.False(c.chkQCDecodePol.Checked)
                  c.cmdDone.PerformClick()
                  Assert.Equal({0, &H51}, {RadioData.ChanStruct(0, 4), RadioData.ChanStruct(0, 5)}.Select(Function(b) CInt(b)))
              End Sub)
    End Sub

    <Fact>
    Public Sub TableCodesAndBand_SetTheBitsOfByte8()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  f.mradioRead.PerformClick()
                  Dim c As frmConvChnl
                  ' Each pair is a table index and the bits it puts in byte 8: table 1 gives 112,
                  ' 2 gives 64, 3 gives 96, 4 gives 32, none gives 0. 128 is expected in every
                  ' case.
                  For Each t In {(1, 112), (2, 64), (3, 96), (4, 32), (0, 0)}
                      c = OpenChannel(f.mEdit_Frequency)
                      c.cmbTableSelection.SelectedIndex = t.Item1
                      Assert.True(c.cmbRxFrqTable.Enabled)
                      ' The table entry is stored by its index, not its frequency. Bytes 0 to 3
                      ' become 0, 4, 0, 4, while the editor still shows the entry's frequency.
                      c.cmbRxFrqTable.SelectedIndex = 4
                      Assert.Equal("154.57000", c.rtbRxFreq.Text)
                      c.cmdDone.PerformClick()
                      Assert.Equal({0, 4, 0, 4, t.Item2 Or 128}, {0, 1, 2, 3, 8}.Select(Function(i) CInt(RadioData.ChanStruct(0, i))))
                      c = OpenChannel(f.mEdit_Frequency)
                      Assert.Equal(t.Item1, c.cmbTableSelection.SelectedIndex)
                      Assert.Equal(4, c.cmbRxFrqTable.SelectedIndex)
                      c.Close()
                  Next
                  ' A UHF frequency typed by hand sets the band bit, and reads back as UHF.
                  c = OpenChannel(f.mEdit_Frequency)
                  c.chkWideband.Checked = False
                  ' 462.5625 gives &H671A = 26394, which is 2010 codes of 6.25 kHz above 24384 at
                  ' 450 MHz. Byte 8 then holds only 64.
                  Harness.Type(c.rtbRxFreq, "462.5625", c.cmbRxScc)
                  c.cmdDone.PerformClick()
                  c = OpenChannel(f.mEdit_Frequency)
                  Assert.Equal("462.562500", c.rtbRxFreq.Text)
                  c.cmdDone.PerformClick()
                  Assert.Equal({&H67, &H1A, 64}, {0, 1, 8}.Select(Function(i) CInt(RadioData.ChanStruct(0, i))))
              End Sub)
    End Sub

    <Fact>
    Public Sub DtmfAndSelcallCodes_AreStoredDigitByDigitAndShownAgain()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  f.mradioRead.PerformClick()
                  Dim c As frmConvChnl = OpenChannel(f.mEdit_Frequency)
                  c.rbDTMF.Checked = True
                  c.chkGroupCall.Checked = True
                  c.chkAllCall.Checked = True
                  ' Codes are 0 to 9 as themselves, A to D as 10 to 13, * as 14 and # as 15. So
                  ' 0*# is stored as 0, 14, 15 and D98 as 13, 9, 8.
                  Harness.Type(c.rtbPriUnit, "0*#", c.rtbGrpCall)
                  Harness.Type(c.rtbGrpCall, "abc", c.rtbAllCall)
                  Harness.Type(c.rtbAllCall, "D98", c.cmdDone)
                  c.cmdDone.PerformClick()
                  With RadioData.ANIList(0)
                      Assert.Equal({0, 14, 15}, .DTMFData.Take(.DTMF_NumDigits).Select(Function(b) CInt(b)))
                      Assert.Equal({10, 11, 12}, .DTMF_Group_Data.Take(.DTMF_Group_NumDigits).Select(Function(b) CInt(b)))
                      Assert.Equal({13, 9, 8}, .DTMF_All_Data.Take(.DTMF_All_NumDigits).Select(Function(b) CInt(b)))
                  End With
                  c = OpenChannel(f.mEdit_Frequency)
                  Assert.Equal({"0*#", "ABC", "D98"}, {c.rtbPriUnit.Text, c.rtbGrpCall.Text, c.rtbAllCall.Text})
                  c.rbSelcall.Checked = True
                  ' Selcall keeps digits and A to D but drops * and #. 1*a#bd is stored as 1, 10,
                  ' 11, 13 and shown as 1ABD. InbandSignal becomes 48, against 32 for DTMF.
                  Harness.Type(c.rtbPriUnit, "1*a#bd", c.cmdDone)
                  c.cmdDone.PerformClick()
                  Assert.Equal(48, RadioData.UserPrefs.InbandSignal)
                  Assert.Equal({1, 10, 11, 13}, RadioData.ANIList(0).DTMFData.Take(RadioData.ANIList(0).DTMF_NumDigits).Select(Function(b) CInt(b)))
                  c = OpenChannel(f.mEdit_Frequency)
                  Assert.True(c.rbSelcall.Checked)
                  Assert.Equal("1ABD", c.rtbPriUnit.Text)
                  c.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub TwoToneDecode_IsProgrammedWithItsTonesAndTimes()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  ' Byte 966 is the last byte of the first two-tone entry at 960. Times are in
                  ' 32nds of a second, so changing it from 32 to 96 makes that entry's second time
                  ' 3. List index 1 showing 1 and 3 ties that index to this entry.
                  H.Radio.Memory(966) = 96
                  f.mradioRead.PerformClick()
                  Dim c As frmConvChnl = OpenChannel(f.mEdit_Frequency)
                  c.rb2Tone.Checked = True
                  c.cmbTwoToneTable.SelectedIndex = 1
                  Assert.Equal({"1", "3"}, {c.rtbDecode1stDur.Text, c.rtbDecode2ndDur.Text})
                  c.cmbTwoToneTable.SelectedIndex = 0
                  ' Text that is no number is taken up to where it stops being one.
                  Harness.Type(c.rtbDecode1stTone, "1.2.3", c.rtbDecode1stDur)
                  ' The duration keeps 1.2 and stores it in 32nds: 1.2 × 32 = 38.4 is kept as 38,
                  ' and 38 / 32 = 1.1875 shows as 1.19.
                  Harness.Type(c.rtbDecode1stDur, "1.2.3", c.rtbDecode2ndTone)
                  Assert.Equal("1.19", c.rtbDecode1stDur.Text)
                  Harness.Type(c.rtbDecode1stTone, "600", c.rtbDecode1stDur)
                  Harness.Type(c.rtbDecode1stDur, "1", c.rtbDecode2ndTone)
                  Harness.Type(c.rtbDecode2ndTone, "1000", c.rtbDecode2ndDur)
                  Harness.Type(c.rtbDecode2ndDur, "3", c.chkAllCall)
                  c.chkAllCall.Checked = True
                  Harness.Type(c.rtbDecodeAllCallTone, "1500", c.rtbDecodeAllCallDur)
                  Harness.Type(c.rtbDecodeAllCallDur, "2", c.cmdDone)
                  c.cmdDone.PerformClick()
                  f.mradioProgram.PerformClick()
                  ' Bits &H30 of byte 36 read &H10 for two-tone, against &H20 for DTMF in
                  ' Channel_FrequencyToneAndDtmfUnitAreProgrammedAndReadBack.
                  Assert.Equal(&H10, H.Radio.Memory(36) And &H30)
                  ' Tones are stored as 3000000 / Hz: 600 Hz is 5000 = &H1388, 1000 Hz is 3000 =
                  ' &HBB8 and 1500 Hz is 2000 = &H7D0. Times of 1, 3 and 2 seconds are 32, 96 and
                  ' 64. These are the bytes that held the DTMF digits in the first test.
                  Assert.Equal({2, 0, &H13, &H88, 32, &HB, &HB8, 96, &H80, &H7, &HD0, 64}, Bytes(461, 12))
                  f.mradioRead.PerformClick()
                  c = OpenChannel(f.mEdit_Frequency)
                  Assert.True(c.rb2Tone.Checked)
                  Assert.Equal({"600", "1", "1000", "3", "1500", "2"}, {c.rtbDecode1stTone, c.rtbDecode1stDur, c.rtbDecode2ndTone, c.rtbDecode2ndDur, c.rtbDecodeAllCallTone, c.rtbDecodeAllCallDur}.Select(Function(b) b.Text))
                  c.Close()
                  ' The radio read next decodes nothing: no call flag of the 2-tone decode is left set.
                  H.Radio.Memory(36) = 0
                  f.mradioRead.PerformClick()
                  c = OpenChannel(f.mEdit_Frequency)
                  Assert.True(c.rbNone.Checked)
                  Assert.False(c.chkAllCall.Checked)
                  c.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub DecodeChecks_AskForAMissingUnitCodeAndKeepTheResetTimeInRange()
        H.Run(Sub()
                  Dim f As frmMain = H.Main()
                  ' With byte 36 cleared, the channel reads with no signalling, so an InbandSignal
                  ' of 0 below means Done kept none.
                  H.Radio.Memory(36) = 0
                  f.mradioRead.PerformClick()
                  ' A reset time left empty cannot be stored: Done says so and keeps no signalling.
                  Dim c As frmConvChnl = OpenChannel(f.mEdit_Frequency)
                  c.rb2Tone.Checked = True
                  c.rtbResetTime.Focus()
                  c.rtbResetTime.Text = ""
                  c.cmdDone.Focus()
                  c.cmdDone.PerformClick()
                  Assert.Equal({"Form System Error"}, H.Dialogs)
                  Assert.Equal(0, RadioData.UserPrefs.InbandSignal)
                  H.Dialogs.Clear()
                  c = OpenChannel(f.mEdit_Frequency)
                  ' 300 is refused with Out of Range! and the field is set to 0; 30 was taken in
                  ' the first test.
                  Harness.Type(c.rtbResetTime, "300", c.cmdDone)
                  Assert.Equal("0", c.rtbResetTime.Text)
                  c.rbDTMF.Checked = True
                  ' Done with DTMF and no unit code asks what to do. Abort leaves the signalling
                  ' at none, while Ignore stores DTMF, 32, with no digits.
                  H.Answer(Harness.Click("Abort"))
                  c.cmdDone.PerformClick()
                  Assert.Equal({"Out of Range!", "DTMF Form Error"}, H.Dialogs)
                  Assert.Equal(0, RadioData.UserPrefs.InbandSignal)
                  c = OpenChannel(f.mEdit_Frequency)
                  c.rbDTMF.Checked = True
                  H.Answer(Harness.Click("Ignore"))
                  c.cmdDone.PerformClick()
                  Assert.Equal(32, RadioData.UserPrefs.InbandSignal)
                  Assert.Equal(0, RadioData.ANIList(0).DTMF_NumDigits)
                  ' A stored tone code outside the list leaves none chosen: Done says so and goes
                  ' back to editing.
                  H.Radio.Memory(37) = &HFF
                  f.mradioRead.PerformClick()
                  c = OpenChannel(f.mEdit_Frequency)
                  ' The dialogs are cleared after the editor opens, so only the one that Done
                  ' raises is counted.
                  H.Dialogs.Clear()
                  H.Answer(Harness.Click("OK"))
                  c.cmdDone.PerformClick()
                  Assert.Equal({"Form System Error"}, H.Dialogs)
                  Assert.False(c.IsDisposed)
                  c.Close()
              End Sub)
    End Sub

End Class
