''' <summary>
''' Holds the in-memory image of the radio's stored settings, plus helpers that convert between
''' displayed values and their stored encodings. t_Radio nests the preference, read-only, hidden,
''' table, ANI, NXDN and DMR structures. Its Initialize must run before any array field is used:
''' VBFixedArray only records a size, so each array stays Nothing until ReDim runs. RadioData and
''' currAlignmentData are public module fields, so every caller shares one copy of each. strToFreq
''' and freqToStr are inverses over a 16-bit channel word whose bit 15 selects a 3.125 kHz step, and
''' both depend on whether the VHF or UHF band is chosen.
''' </summary>
Module Types
    Public Const Not_Defined As Short = 0
    Public Const No_Switch As Short = 1
    Public Const Switch_On_When_Active As Short = 2
    Public Const GateGuard_Momentary As Short = 3
    Public Const GateGuard_Toggle As Short = 4
    Public Const GateGuard_On_Off As Short = 5
    Public Const Switch_On_When_Called As Short = 6
    Public Const Switch_On_When_Active_W_Turnoff As Short = 7

    ' The tuning channel that SendInitRadio sets up.
    Public Enum eChnls
        Tx
        Rx
    End Enum

#Region "Structure Declarations"

    '---- The t_Radio type contains the entire structure of the variables stored in the LM EEPROM
    Structure t_Radio
        Dim UserPrefs As t_UserPrefs
        Dim ReadOnlys As t_ReadOnlys
        Dim Hidden As t_Hidden                      'When adding/deleting fields, don't forget to change the initialization in the .Init function
        ''' <summary>
        ''' VBFixedArray(122) gives an upper bound of 122, so the array has 123 entries, indexed 0
        ''' to 122. Initialize allocates the same bounds.
        ''' </summary>
        <VBFixedArray(122)> Dim FreqTable() As Single
        <VBFixedArray(122)> Dim BWTable() As Byte
        <VBFixedArray(8)> Dim TwoToneTable() As t_TwoToneSignal
        Dim IDCodeTable As t_IDSignal
        Dim IDCodeTableDef As t_IDSignal
        ''' <summary>
        ''' Two-dimensional byte block of 11 rows (0–10) by 17 columns (0–16). It needs the ReDim in
        ''' Initialize before it can be indexed.
        ''' </summary>
        <VBFixedArray(10, 16)> Dim ChanStruct(,) As Byte
        <VBFixedArray(10)> Dim ANIList() As t_ANIEntry
        <VBFixedArray(10)> Dim PrimaryInfo() As t_PQCinfo
        <VBFixedArray(10)> Dim EncodeTableNumber() As Byte
        Dim MessageData As t_MessageData
        Dim NXDNPrefs As t_NXDNPrefs
        Dim DMRPrefs As t_DMRPrefs
        Public Sub Initialize()
            ReDim FreqTable(0 To 122)
            ReDim BWTable(0 To 122)
            ReDim TwoToneTable(0 To 8)
            IDCodeTable.Initialize()
            IDCodeTableDef.Initialize()
            ReDim ChanStruct(0 To 10, 0 To 16)
            ReDim ANIList(0 To 10)
            ' ANIList entries hold arrays of their own, so each element needs its own Initialize.
            ' TwoToneTable and PrimaryInfo elements have no array fields and need no such loop.
            For i = 0 To 10
                ANIList(i).Initialize()
            Next
            ReDim PrimaryInfo(0 To 10)
            ReDim EncodeTableNumber(0 To 10)
            ' The NXDN per-channel arrays get 11 slots (0–10), the same count as ANIList,
            ' PrimaryInfo and the rows of ChanStruct.
            ReDim NXDNPrefs.CallType(0 To 10)
            ReDim NXDNPrefs.SQType(0 To 10)
            ReDim NXDNPrefs.RXRAN(0 To 10)
            ReDim NXDNPrefs.TXRAN(0 To 10)
            ReDim NXDNPrefs.RXGroupVoice(0 To 10)
            ReDim NXDNPrefs.DigitalPrimary(0 To 10)
            ReDim NXDNPrefs.DigitalSecondary(0 To 10)
            ReDim NXDNPrefs.DestID(0 To 10)
            ' The DMR per-channel arrays get only 8 slots (0–7), fewer than the 11 used for NXDN.
            ' Indexing them past 7 raises an IndexOutOfRangeException.
            ReDim DMRPrefs.RxColorCode(0 To 7)
            ReDim DMRPrefs.SlotSelection(0 To 7)
            ReDim DMRPrefs.RepeaterAddress(0 To 7)
            ReDim DMRPrefs.RxSqMode(0 To 7)
            ReDim DMRPrefs.Replay(0 To 7)
            ReDim DMRPrefs.RecNPlayDelay(0 To 7)
            ReDim DMRPrefs.UnitID(0 To 7)
            ReDim DMRPrefs.GroupID(0 To 7)
            ReDim DMRPrefs.PreAnnToneTime(0 To 7)
            ReDim DMRPrefs.PreAnnToneLevel(0 To 7)
            ReDim DMRPrefs.PreAnnToneFreq(0 To 7)
            ReDim DMRPrefs.RelayEnable(0 To 7)
            ReDim DMRPrefs.PreAnnToneEn(0 To 7)
            ReDim DMRPrefs.RepeatEn(0 To 7)
        End Sub
    End Structure

    Structure t_Alignments
        Dim FREF1 As Byte
        Dim FREF2 As Byte
        Dim WVDEV As Byte
        Dim WVQCDEV As Byte
        Dim NVDEV As Byte
        Dim NVQCDEV As Byte
        Dim DigN_DEV As Byte
        Dim DigSN_DEV As Byte
        Dim WQCDEV As Byte
        Dim NQCDEV As Byte
        Dim WDTMFDEV As Byte
        Dim NDTMFDEV As Byte
        Dim MODBAL As Byte
        Dim EEBALSLP As Byte
        Dim PWRL As Byte
        Dim PWRLSLP As Byte
        Dim PWRH As Byte
        Dim PWRH_XT As Byte
        Dim PWRHSLP As Byte
        Dim WSQSET As Byte
        Dim NSQSET As Byte
        Dim SQHYST As Byte
        Dim BATLOW As Byte
        Dim PSOFF As Byte
        Dim WVDEVSLP As Byte
        Dim NVDEVSLP As Byte
        Dim WQCDEVSLP As Byte
        Dim NQCDEVSLP As Byte
    End Structure


    '--------- Alignment Data -----------
    Public RadioData As t_Radio
    Public currAlignmentData As t_Alignments

    Public Structure t_ConvChnl
        Dim TxEnableBeep As Boolean
        Dim RxRogerBeep As Boolean
        Dim BusyChanTXInhibit As Boolean
        Dim MonitorLO As Boolean
        Dim NarrowMode As String
        Dim TXPwr As Boolean
        Dim TXCompanding As Boolean
        Dim QCEncodePol As Boolean
        Dim QCDecodePol As Boolean
        Dim TwoTone As Boolean
        Dim TwoToneEnc As Boolean
        Dim SqTight As Byte
        Dim RxFreq As Integer
        Dim TxFreq As Integer
        Dim RxSCC As String
        Dim TxSCC As String
        Dim TableSelect As String
        Dim TableFreqIndex As Integer
        Dim TableFreq As Integer
        Dim DecodeANI As String
        Dim CallType As String
        Dim SQType As String
        Dim RXRAN As String
        Dim TXRAN As String
        Dim DestID As String
        Dim RXGroupVoice As String
        Dim DigitalPrimary As String
        Dim DigitalSecondary As String
        Dim RXColorCode As Byte
        Dim TXColorCode As Byte
        Dim RepeaterAddress As String
        Dim SlotSelection As String
        Dim RepeaterMode As String
    End Structure

    Structure t_DMRPrefs
        Dim FreqId As Byte
        Dim FreqBand As Byte
        Dim CustomFreq As Char
        Dim MinRelayTime As Byte
        Dim SpeakerVolume As Byte
        Dim FreqOffset As Byte
        Dim CarrierSenseThreshold As Char
        Dim RssiCalib As Char
        Dim LowVoltThreshold10 As Char
        Dim LowVoltThreshold12 As Char
        Dim RADFRQL As Integer
        Dim RADFRQH As Integer
        Dim SubBand As Byte
        Dim CaseSerNum As String
        Dim EECust As String
        Dim FirmwareRev As Single
        Dim DOMYRWK As String
        Dim Password As String
        Dim ProcessorName As String
        Dim dop As String
        Dim Slot As Byte
        Dim bs As Byte
        ''' <summary>
        ''' These arrays start as Nothing and are sized 0–7 only by t_Radio.Initialize. They are not
        ''' sized when a t_DMRPrefs is created on its own.
        ''' </summary>
        Dim RxSqMode() As Byte
        Dim RxColorCode() As Integer
        Dim Replay() As Char
        Dim RecNPlayDelay() As Char
        Dim UnitID() As Integer
        Dim GroupID() As Integer
        Dim PreAnnToneTime() As Char
        Dim PreAnnToneLevel() As Char
        Dim PreAnnToneFreq() As Char
        Dim RelayEnable() As Byte
        Dim PreAnnToneEn() As Byte
        Dim RepeatEn() As Byte
        Dim SlotSelection() As Byte
        Dim RepeaterAddress() As UInteger
        Dim HangTime As Integer
        Dim SUID As UInteger
    End Structure

    Structure t_MessageData
        Dim SensorOnEndMessageLoc As Byte
        Dim MessagesEnabled As Byte
        Dim VoiceAlertMessageEnabled As Boolean
        Dim GreetingMessageEnabled As Boolean
        Dim SensorOnMessageEnabled As Boolean
        Dim SensorOffMessageEnabled As Boolean
        Dim PowerFailMessageEnabled As Boolean
        Dim LowBatteryMessageEnabled As Boolean
    End Structure

    Structure t_NXDNPrefs
        Dim NXDN_Flag0 As Byte
        Dim NXDN_CD_Mode As Byte
        ''' <summary>
        ''' These arrays start as Nothing and are sized 0–10 only by t_Radio.Initialize.
        ''' </summary>
        Dim CallType() As Byte
        Dim SQType() As Byte
        Dim SUID As Integer
        Dim RXRAN() As Long
        Dim TXRAN() As Long
        Dim RXGroupVoice() As Long
        Dim DigitalPrimary() As Long
        Dim DigitalSecondary() As Long
        Dim DestID() As Integer
    End Structure

    Structure t_PQCinfo
        Dim TwoToneEn As Boolean
        Dim Sec_TwoToneEn As Boolean
        Dim AllCall As Boolean
        Dim GroupCall As Boolean
        Dim Decod_w_Subtone As Boolean
        Dim Decod_w_SubtoneTurnOff As Boolean
        Dim DecodeNoDeEmphsis As Boolean
        Dim AutoReset As Boolean
        Dim MonTrip As Boolean
        Dim MuteEnab As Boolean
        Dim GateGuard As Boolean
        Dim GateMethod As Byte
        Dim Tone1 As Single
        Dim Duration1 As Byte
        Dim Tone2 As Single
        Dim Duration2 As Byte
        Dim ToneAll As Integer
        Dim Sec_Tone1 As Single
        Dim Sec_Duration1 As Byte
        Dim Sec_Tone2 As Single
        Dim Sec_Duration2 As Byte
        Dim DurationAll As Byte
        Dim TX_Tone1 As Integer
        Dim TX_Duration1 As Byte
        Dim TX_Tone2 As Integer
        Dim TX_Duration2 As Byte
        Dim DecodeTableNumber As Byte
        Dim Sec_DecodeTableNumber As Byte
    End Structure

    Structure t_ReadOnlys
        Dim VHFALGNFREQ As Integer
        Dim VHFRADFRQL As Integer
        Dim VHFRADFRQH As Integer
        Dim VHF_Hard_RADFRQL As Integer
        Dim VHF_Hard_RADFRQH As Integer
        Dim UHFALGNFREQ As Integer
        Dim UHFRADFRQL As Integer
        Dim UHFRADFRQH As Integer
        Dim UHF_Hard_RADFRQL As Integer
        Dim UHF_Hard_RADFRQH As Integer
        Dim RMODEL As Integer
        Dim FCC_ID As String
        Dim PCBSerNum As String
        Dim CaseSerNum As String
        Dim EEDOMYR As Byte
        Dim EEDOMWK As Byte
        Dim EERADMOD As Byte
    End Structure

Structure t_UserPrefs
    Dim BeepVol As Byte
    Dim WeatherCh As Byte
    Dim WeatherAlertTimeout As Byte
    Dim DtmfDel As Byte
    Dim DtmfOn As Byte
    Dim DtmfOff As Byte
    Dim DTMFstl As Byte
    Dim TwoToneDel As Byte
    Dim EFlag0 As Byte
    Dim RelayOp As Boolean 'LM3 Relay operation, Latching or timed
    Dim SensorOnMsgEn As Boolean 'Enables LM3 repeater sensor open message
    Dim SensorOffMsgEn As Boolean
    Dim InterruptModeEn As Boolean 'Interrupt TX when duplex or monitored carrier detected.
    Dim Record_n_Play As Boolean 'Enables record and playback feature.
    Dim EFlag1 As Byte
    Dim PreAnnounceToneEn As Boolean 'Pre-announcement tone plays before Record_n_Play (or TX message???)
    Dim WeatherAlertEn As Boolean  'For future use. DRIVES WEATHER ALERT CIRCUIT VIA RELAY2
    Dim WeatherAlertRelayEn As Boolean    ' 0 = DTMF message interrupts scanning. 1 <= Return to receive mode.
    Dim SolarPoweredEn As Boolean  'BAT_SCAN performs periodic Low battery voltage checks if enabled.
    Dim BatBackUpEn As Boolean   'Indicates radio is in battery backup mode.
    Dim BatterySaverEn As Boolean    'Shuts off CPU when no activity is detected.
    Dim EFlag2 As Byte
    Dim EFlag3 As Byte
    Dim EFlag4 As Byte
    Dim TXBEEPENA As Boolean
    Dim RXBEEPENA As Boolean
    Dim AUTOTURNOFF As Boolean
    Dim CALLTONE As Boolean
    Dim CALLTONELevel As Boolean
    Dim RecordPlayDelay As Byte
    Dim RecordPlayRepeats As Byte
    Dim PTTPROGMDENA As Boolean
    Dim PSEB As Boolean
    Dim PWRSTRBOFFTIM As Byte
    Dim PwrStrobActiveDelay As Byte
    Dim ProgVol As Byte 'Speaker volume to be used while programming.
    Dim ChnlLim As Byte
    Dim EECust As String
    Dim InbandDecodeResetTime As Byte
    Dim Retries As Byte
    Dim MinimumRelayTime As Byte
    Dim InbandSignal As Byte
End Structure

    Structure t_Hidden
        Dim FINGER As String
        Dim EEDLFW As Integer
        Dim Password As String
    End Structure   'These fields not displayed, since they're handled elsewhere

    Structure t_TwoToneSignal
        Dim MonTrip As Boolean
        Dim Xpond As Boolean
        Dim RingTone As Boolean
        Dim Decod_w_Subtone As Boolean
        Dim Tone1 As Single
        Dim Duration1 As Byte
        Dim Tone2 As Single
        Dim Duration2 As Byte
        Dim EncodeFlags As Byte
    End Structure

    ''' <summary>
    ''' IDCODE holds 16 entries (0–15) and IDCodeData holds 8 (0–7). Both are allocated only by this
    ''' structure's own Initialize, which t_Radio.Initialize calls for IDCodeTable and
    ''' IDCodeTableDef.
    ''' </summary>
    Structure t_IDSignal
        <VBFixedArray(15)> Dim IDCODE() As Single
        Dim IDDelay As Single
        Dim IDDuration As Single
        Dim IDCodeLen As Short
        <VBFixedArray(7)> Dim IDCodeData() As Byte
        Sub Initialize()
            ReDim IDCODE(0 To 15)
            ReDim IDCodeData(0 To 7)
        End Sub
    End Structure

    ''' <summary>
    ''' The five byte arrays hold 10, 8, 8, 8 and 8 entries. Each pairs with the count field
    ''' declared just before it. They exist only after Initialize.
    ''' </summary>
    Structure t_ANIEntry
        Dim NumDigits As Byte
        <VBFixedArray(9)> Dim ANIData() As Byte
        Dim DTMF_NumDigits As Byte
        <VBFixedArray(7)> Dim DTMFData() As Byte
        Dim DTMF_All_NumDigits As Byte
        <VBFixedArray(7)> Dim DTMF_All_Data() As Byte
        Dim DTMF_Group_NumDigits As Byte
        <VBFixedArray(7)> Dim DTMF_Group_Data() As Byte
        Dim DTMF_Sec_NumDigits As Byte
        <VBFixedArray(7)> Dim DTMF_Sec_Data() As Byte

        Sub Initialize()
            ReDim ANIData(0 To 9)
            ReDim DTMFData(0 To 7)
            ReDim DTMF_All_Data(0 To 7)
            ReDim DTMF_Group_Data(0 To 7)
            ReDim DTMF_Sec_Data(0 To 7)
        End Sub

    End Structure

#End Region


    ''' <summary>
    ''' Turns a frequency string in MHz into the stored 16-bit word. When the value lies on the
    ''' band's primary step (2.5 kHz for VHF, 6.25 kHz for UHF), that form is used first. Otherwise,
    ''' if it lies on a 3.125 kHz step, the offset form is used with bit 15 set. A value on neither
    ''' step returns 0, the same result as a zero input.
    ''' </summary>
    Public Function strToFreq(ByRef inFreq As String) As Integer
        Dim OutFreq As Integer
        If Val(inFreq) = 0 Then     'Handle zero condition since I'm using a range of "frequencies" to handle BW codes
            Return 0
        End If
        OutFreq = 0
        Dim cFreq As Double
        Dim N1, N2, ModFrac1, modFrac2 As Long
        If VHFmodel = True Then
            cFreq = Val(inFreq) * 1000000
            ' The half-step is added before the integer division so that N1 and N2 are the nearest
            ' step numbers. ModFrac1 and modFrac2 are then 0 exactly when the frequency falls on
            ' that step.
            N1 = (cFreq + 1562.5) \ 3125
            N2 = (cFreq + 1250) \ 2500
            ModFrac1 = Math.Abs(cFreq - N1 * 3125)
            modFrac2 = Math.Abs(cFreq - N2 * 2500)
            If modFrac2 = 0 Then
                ' VHF 2.5 kHz example: "150.000" × 400 = 60000, minus 47616 gives 12384. A value
                ' such as 150.0125 lies on both steps, and this branch wins because it is tested
                ' first.
                OutFreq = CInt(inFreq * 400) - 47616
            ElseIf ModFrac1 = 0 Then
                ' VHF 3.125 kHz example: "150.003125" × 320 = 48001, minus 30000 gives 18001. Or
                ' &H8000 then sets bit 15, giving 50769.
                OutFreq = (CInt(inFreq * 320) - 30000) Or &H8000
            Else
                'This frequency doesn't match a valid 2.5kHz or 3.125kHz increment.  Maybe log it or display the event??
            End If
        Else
            cFreq = Val(inFreq) * 1000000
            N1 = (cFreq + 1562.5) \ 3125
            N2 = (cFreq + 3125) \ 6250
            ModFrac1 = Math.Abs(cFreq - N1 * 3125)
            modFrac2 = Math.Abs(cFreq - N2 * 6250)
            If modFrac2 = 0 Then
                ' UHF 6.25 kHz example: "450.000" × 160 = 72000, minus 47616 gives 24384.
                OutFreq = CInt(inFreq * 160) - 47616
            ElseIf ModFrac1 = 0 Then
                ' UHF 3.125 kHz example: "450.003125" × 320 = 144001, minus 125000 gives 19001.
                ' With bit 15 set the result is 51769.
                OutFreq = (CInt(inFreq * 320) - 125000) Or &H8000
            Else
                'This frequency doesn't match a valid 6.25kHz or 3.125kHz increment.  Maybe log it or display the event??
            End If
        End If
        Return OutFreq
    End Function


    ''' <summary>
    ''' Reverses strToFreq. The band comes from the VHF_Freq argument, not from VHFmodel. Zero or
    ''' negative input returns an empty string, and the text is formatted to six decimal places.
    ''' </summary>
    Public Function freqToStr(ByRef inFreq As Integer, ByVal VHF_Freq As Boolean) As String
        Dim F As Double
        Dim P As Double
        Dim N As Boolean = False

        If inFreq <= 0 Then
            Return ""
        End If
        ' Bit 15 marks the 3.125 kHz form. It is masked off before the offset is added back, for
        ' example 50769 And &H7FFF gives 18001, and (18001 + 30000) × 0.003125 gives 150.003125.
        N = IIf((inFreq And &H8000) <> 0, True, False)
        If N Then
            P = inFreq And &H7FFF
        Else : P = inFreq
        End If
        If VHF_Freq Then
            If N Then
                F = (P + 30000) * 0.003125
            Else
                F = (P + 47616) * 0.0025
            End If
        Else
            If N Then
                F = (P + 125000) * 0.003125
            Else
                F = (P + 47616) * 0.00625
            End If
        End If
        Return FormatNumber(F, 6)
    End Function

    ''' <summary>
    ''' Masks the code to 9 bits (0–511, three octal digits). It then scans the frmConvChnl.cmbRxScc
    ''' items from index 52 onward, reading each item's last three characters as octal. The function
    ''' name doubles as the loop variable, so Exit Function returns the matching index. For example,
    ''' code 23 is octal 027 and matches an item ending in "027".
    ''' </summary>
    Public Function DQCIndexFromCode(ByVal code As Integer) As Short
        code = code And &H1FF
        For DQCIndexFromCode = 52 To frmConvChnl.cmbRxScc.Items.Count - 1
            If CDbl("&O" & Right(frmConvChnl.cmbRxScc.Items.Item(DQCIndexFromCode), 3)) = code Then
                Exit Function
            End If
        Next DQCIndexFromCode
        ' When the loop ends with no match, the user is warned and index 0 is returned.
        MsgBox("DQC code not found in standard list.  Will be set to 'None'!", MsgBoxStyle.OkOnly)
        Return 0
    End Function

    ''' <summary>
    ''' Packed BCD to binary: &amp;H25 gives 2 × 10 + 5 = 25. BinToBcd reverses this, turning 25
    ''' into 2 × 16 + 5 = 37 (&amp;H25). The pair round-trips for values 0 to 99.
    ''' </summary>
    Public Function BcdToBin(ByVal x As Byte) As Byte
        Return (x \ &H10) * 10 + x Mod &H10
    End Function

    Public Function BinToBcd(ByVal x As Byte) As Byte
        Return (x \ 10) * &H10 + x Mod 10
    End Function

    ''' <summary>
    ''' Linear search of the band's frequency table, returning the position whose entry equals
    ''' Index.
    ''' </summary>
    Public Function TableFreqIndex(ByVal Index As Integer) As Integer
        Dim FreqSelected As Integer
        If VHFmodel = True Then
            For FreqSelected = 0 To VHF_Freq_Table.Count - 1
                If Index = VHF_Freq_Table(FreqSelected) Then
                    Exit For
                End If
            Next
            ' When no entry matches, the For loop leaves FreqSelected at Count, one past the last
            ' index. That case is reported to the user and replaced with position 0.
            If FreqSelected > VHF_Freq_Table.Count - 1 Then
                MsgBox("Programmed Table Frequency is out of range. Table frequency is being changed.", , "Table Number Error!")
                FreqSelected = 0
            End If
        Else
            For FreqSelected = 0 To UHF_Freq_Table.Count - 1
                If Index = UHF_Freq_Table(FreqSelected) Then
                    Exit For
                End If
            Next
            If FreqSelected > UHF_Freq_Table.Count - 1 Then
                MsgBox("Programmed Table Frequency is out of range. Table frequency is being changed.", , "Table Number Error!")
                FreqSelected = 0
            End If
        End If

        Return FreqSelected
    End Function

    ''' <summary>
    ''' Str puts a leading space before non-negative numbers, and FormatNumber then fixes the result
    ''' to five decimal places. Both branches produce the same text, so the output does not depend
    ''' on VHFmodel.
    ''' </summary>
    Public Function FormatFreq(ByVal freq As Single) As String
        If VHFmodel = True Then
            Return FormatNumber(Str(freq), 5)
        Else
            Return FormatNumber(Str(freq), 5)
        End If
    End Function

    ''' <summary>
    ''' Reads an uppercase hexadecimal string left to right, multiplying the running total by 16 for
    ''' each digit. For example, "1F" gives 1 × 16 + 15 = 31, and an empty string gives 0. InStr is
    ''' 1-based, hence the −1. Any character not in the digit string, including lowercase letters,
    ''' gives InStr 0 and so adds −1.
    ''' </summary>
    Public Function str2num(ByVal hexn As String) As Integer
        Dim Result As Integer = 0
        Dim i As Integer
        Dim hex2 As String = "0123456789ABCDEF"
        For i = 1 To Len(hexn)
            Result = (Result * 16 + (InStr(hex2, Mid(hexn, i, 1)) - 1))
        Next
        Return Result
    End Function

    ''' <summary>
    ''' Same calculation as str2num, but the Integer result is returned boxed as Object.
    ''' </summary>
    Public Function hex2num(ByVal hexn As String) As Object
        Dim Result As Integer = 0
        Dim i As Integer
        For i = 1 To Len(hexn)
            Result = (Result * 16 + (InStr("0123456789ABCDEF", Mid(hexn, i, 1)) - 1))
        Next
        Return Result
    End Function

    ''' <summary>
    ''' True maps to "Narrow" and False maps to "Wide".
    ''' </summary>
    Public Function BoolWideNarrow(ByRef var As Boolean) As String
        Return IIf(var = True, "Narrow", "Wide")
    End Function

End Module
