' Talks to the radio over frmMain.SerialPort1 and converts between the radio's memory image and
' the t_Radio structure the program edits. Reads go through SendCommandToRadio or SendChar, which
' leave the reply in the shared Echo string and the raw bytes in ByteBuffer. ListenForAllData
' checks a full image into inbuf, and InBuftoRadioData decodes it at fixed byte offsets. Writes
' run the other way: RadioDataToOutbuf starts outBuf as a copy of inbuf and overlays the edited
' fields, then ProgramRadio sends outBuf byte by byte to the addresses OKtoWriteHere allows. A
' read must therefore come before programming, since any byte that is not re-encoded keeps
' whatever inbuf held.
Option Strict Off
Option Explicit On

Imports System.Threading
Imports System.IO.Ports

Module Comm
    ''' <summary>
    ''' Blocks the calling thread for the given number of milliseconds; the short pauses after each
    ''' send give the radio time to answer before the next character goes out.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32.dll" (ByVal dwMilliseconds As Integer)
    ''' <summary>
    ''' Image of the radio's memory as last read. ListenForAllData fills it from index 0, and
    ''' RecallRadioData decodes whatever it holds after the disk read. The array has 65537 elements,
    ''' but the code below uses only the first EepromBytes and fixed offsets below 1024.
    ''' </summary>
    Public inbuf(0 To 65536) As Byte 'Global buffer to save radio memory
    ''' <summary>
    ''' Image to be sent. RadioDataToOutbuf copies all of inbuf here and then overwrites the fields
    ''' it encodes, and ProgramRadio transmits the first EepromBytes of it.
    ''' </summary>
    Public outBuf(0 To 65536) As Byte 'Global buffer to save radio memory
    ''' <summary>
    ''' Text of the most recent reply. SendChar empties it before every send and fills it only when
    ''' enough bytes arrive, so a short or missing reply leaves it empty. Each caller reads it
    ''' straight after its own call because the next send replaces it.
    ''' </summary>
    Public Echo As String
    ''' <summary>
    ''' Address that ProgramRadio is about to send. It runs from 0 up to EepromBytes and also drives
    ''' the progress bar.
    ''' </summary>
    Public outBufCtr As Integer

    ''' <summary>
    ''' Returns ListenForAllData's verdict, and only on success decodes inbuf into RadioData, so a
    ''' short or checksum-failing read leaves RadioData as it was. The result of InBuftoRadioData
    ''' itself is not checked.
    ''' </summary>
    Public Function readCurrRadioData() As Boolean
        'Reads The Whole Data From the Radio
        'Converts it from Byte data to Words
        'Moves to Working Radio Data (RadioData), so it can be used by the program

        readCurrRadioData = ListenForAllData()
        If readCurrRadioData = False Then Exit Function
        InBuftoRadioData(RadioData, inbuf)

    End Function

    ''' <summary>
    ''' Same pattern as readCurrRadioData, with the disk as the source: RadioData changes only when
    ''' DiskLayer.readRadioData reports success, and it is then decoded from inbuf.
    ''' </summary>
    Public Function RecallRadioData() As Boolean
        'Reads The Whole Data From the Disk
        'Converts it from Byte data to Words
        'Moves to Working Radio Data (RadioData), so it can be used by the program

        RecallRadioData = DiskLayer.readRadioData()
        If RecallRadioData = False Then Exit Function
        InBuftoRadioData(RadioData, inbuf)

    End Function

    ''' <summary>
    ''' Reads the radio's password into RadioData.Hidden.Password and returns True straight away
    ''' when that password is empty or equals LastPW. Otherwise it shows diaPassword modally,
    ''' returns PWPPassed as it stands once the dialog closes, and disposes the dialog.
    ''' </summary>
    Public Function CheckPassword() As Boolean
        ' Cleared first so that a pass left over from an earlier check cannot carry into this
        ' result.
        PWPPassed = False
        CheckPassword = PWPPassed

        ' A False reply here means no radio answered; the user is told and the result stays False.
        If ListenForPSWD() = False Then
            Beep()
            MsgBox("Radio is not detected!", MsgBoxStyle.Critical, "No Radio!")
            Exit Function
        End If
        If Not (RadioData.Hidden.Password = "" Or RadioData.Hidden.Password = LastPW) Then
            diaPassword.ShowDialog()
            CheckPassword = PWPPassed
            Call diaPassword.Dispose()
            Exit Function
        End If
        Return True
    End Function

    ''' <summary>
    ''' The radio echoes "?" as "??", and four consecutive echoes mean it is ready. Any other reply
    ''' resets that count, and a good echo resets the failure count. The loop gives up after 4
    ''' seconds, or after the fourth send failure without a good echo in between. A single "!!"
    ''' reply means the radio is running its loader.
    ''' </summary>
    Public Function PingRadio() As Boolean
        'ping radio at COM port set up to configure mode
        Dim tries As Int16 = 0
        Dim Errcnt As Int16 = 0
        Dim Timeout As Single

        PingRadio = False
        InBoot = False 'assume radio is good

        ' DateAndTime.Timer counts seconds since midnight. Timeout is reset after each send
        ' failure, so every failure restarts the 4-second window.
        Timeout = DateAndTime.Timer
        Do
            ' When a send fails and the status label reads "Dis-Connected", the ping ends at once.
            ' Any other failure asks the user to replug the cable and counts toward the limit of
            ' four.
            If Not SendChar("?", 2, 1, Echo) Then
                If frmMain.lblComStatus.Text = "Dis-Connected" Then
                    PingRadio = False
                    Exit Function
                Else
                    MsgBox("Try unplugging and plugging back in the USB cable")
                    frmMain.Refresh()
                    Timeout = DateAndTime.Timer
                    Errcnt += 1
                End If
            End If
            Sleep(15)
            If Echo = "??" Then
                tries = tries + 1
                Errcnt = 0
                Sleep(50)
            ElseIf Echo = "!!" Then         'One shot response for Radio in boot mode
                GoTo Radio_In_Loader
            Else
                tries = 0
            End If
        Loop Until Errcnt = 4 Or tries = 4 Or DateAndTime.Timer >= Timeout + 4

        If tries = 4 Then           'Radio is Good
            ' Once four good echoes are in, a space is sent and its reply is not checked; the
            ' function then returns True.
            SendChar(" ", 2, 1, Echo)
            Sleep(15)
            PingRadio = True
            Exit Function
        Else
            PingRadio = False           'Radio is uncommunicative
            Exit Function
        End If
Radio_In_Loader:
        ' PingRadio returns False whether or not the user agrees to re-flash, because its result
        ' was set False at the start. Answering Yes sets InBoot and hands over to
        ' EnterUpgradeFirmware.
        If MsgBox("Firmware in the radio is corrupt. A re-flash of the radio is needed." & vbCrLf & "Please contact Customer Service for assistance. Do you wish to" & vbCrLf & "re-flash the radio at this time?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Bad Firmware!") = MsgBoxResult.Yes Then
            InBoot = True
            EnterUpgradeFirmware()
        End If
    End Function 'PingRadio

    ''' <summary>
    ''' Pings the radio, asks "*07" for the identity and "*06" for the firmware revision, then looks
    ''' the result up in RadioList. Returns False only when the ping fails. An unknown radio still
    ''' returns True, with Name "Unrecognized" and mem_map_id left at 0, and OKtoWriteHere treats
    ''' map 0 as having no writable address.
    ''' </summary>
    Public Function ListenForModel(ByRef RType As Byte, ByRef Name As String, ByRef Rev As Single, ByRef mem_map_id As Int16) As Boolean
        Dim RadioID, i As Int16
        Dim strRev As String
        ListenForModel = False

        mem_map_id = 0
        UpdateStatusBarText("Pinging Radio", "Retrieving Model Information and Firmware Rev...")
        HideStatusBar()
        If PingRadio() = False Then
            ResetStatusBar()
            Beep()
            Exit Function
        End If

        SendCommandToRadio("*07", 8, Echo, 6)
        ' Characters 3 and 4 of the reply carry the identity, converted by str2num. Characters 5
        ' and 6 carry the model number as two hex digits.
        RadioID = str2num(Mid(Echo, 3, 2)) 'get icom radio id byte
        ' The identity is masked to seven bits, printed in hex and read back as decimal, so its
        ' hex digits become the type. For example, 0x81 gives "1" and RType 1, and 0x12 gives "12"
        ' and RType 12. The mask clears the same high bit that RadioDataToOutbuf sets on
        ' DestRadio.RadioType.
        RType = Val(Hex(RadioID And &H7F)) 'clear high bit of response
        ' If the reply is too short, Mid returns an empty string and Val("&H") gives 0, so the
        ' model number becomes 0 rather than raising an error.
        i = Val("&H" & Mid(Echo, 5, 2)) 'get model number byte
        ModelNumber = i
        SendCommandToRadio("*06", 6, Echo, 6)
        strRev = Mid(Echo, 3, 2)
        ' Rev is RType plus the two revision characters read as hundredths; for RType 1 the
        ' revision is first offset by 50, so "03" becomes 1.53. A one-character string counts as
        ' tenths. A missing or non-numeric revision counts as 0.
        If RType = &H1 Then strRev = (Val(strRev) + 50).ToString 'UHF
        If Len(strRev) = 1 Then
            Rev = RType + (Val(strRev) / 10)
        Else
            Rev = RType + (Val(strRev) / 100)
        End If
        ' SearchBy_Radio_Info is given the revision, type and model number. When it returns True,
        ' SearchResult is used as the RadioList index for the memory map and the trimmed name.
        If SearchBy_Radio_Info(Rev, RType, i) Then
            mem_map_id = RadioList(SearchResult).MemMapId
            Name = (RTrim(RadioList(SearchResult).Name))
        Else
            Name = "Unrecognized"
        End If
        ListenForModel = True
    End Function 'ListenForModel

    ''' <summary>
    ''' Reads the nine password bytes kept at 187 to 195 through five "*0300" reads, at 187, 189,
    ''' 191, 193 and 195. Each reply carries two bytes as hex digits, at characters 4-5 and 6-7;
    ''' only the first byte of the last read is used, so 195 ends the string. Bytes 0 and 255 are
    ''' dropped wherever they occur, which removes the 0xFF padding RadioDataToOutbuf writes after a
    ''' short password. The result is trimmed, and the function returns True in every case.
    ''' </summary>
    Public Function ListenForPSWD() As Boolean
        'This function retrieves the password from the radio and stores it in RadioData.
        Dim Radio_Response_Data As String = ""
        Dim bytval As Byte

        SendCommandToRadio("????*0300" & formattedHex(187, 2), 9, Echo, 6)
        bytval = Val("&H" & Mid(Echo, 4, 2))
        ' A short reply makes Val read "&H" followed by nothing, which gives 0, so a missing byte
        ' is skipped like an empty cell.
        If bytval <> 0 And bytval <> 255 Then Radio_Response_Data = Radio_Response_Data & Chr(bytval)
        bytval = Val("&H" & Mid(Echo, 6, 2))
        If bytval <> 0 And bytval <> 255 Then Radio_Response_Data = Radio_Response_Data & Chr(bytval)
        SendCommandToRadio("*0300" & formattedHex(189, 2), 9, Echo, 6)
        bytval = Val("&H" & Mid(Echo, 4, 2))
        If bytval <> 0 And bytval <> 255 Then Radio_Response_Data = Radio_Response_Data & Chr(bytval)
        bytval = Val("&H" & Mid(Echo, 6, 2))
        If bytval <> 0 And bytval <> 255 Then Radio_Response_Data = Radio_Response_Data & Chr(bytval)
        SendCommandToRadio("*0300" & formattedHex(191, 2), 9, Echo, 6)
        bytval = Val("&H" & Mid(Echo, 4, 2))
        If bytval <> 0 And bytval <> 255 Then Radio_Response_Data = Radio_Response_Data & Chr(bytval)
        bytval = Val("&H" & Mid(Echo, 6, 2))
        If bytval <> 0 And bytval <> 255 Then Radio_Response_Data = Radio_Response_Data & Chr(bytval)
        SendCommandToRadio("*0300" & formattedHex(193, 2), 9, Echo, 6)
        bytval = Val("&H" & Mid(Echo, 4, 2))
        If bytval <> 0 And bytval <> 255 Then Radio_Response_Data = Radio_Response_Data & Chr(bytval)
        bytval = Val("&H" & Mid(Echo, 6, 2))
        If bytval <> 0 And bytval <> 255 Then Radio_Response_Data = Radio_Response_Data & Chr(bytval)
        SendCommandToRadio("*0300" & formattedHex(195, 2), 9, Echo, 6)
        bytval = Val("&H" & Mid(Echo, 4, 2))
        If bytval <> 0 And bytval <> 255 Then Radio_Response_Data = Radio_Response_Data & Chr(bytval)
        RadioData.Hidden.Password = Trim(Radio_Response_Data)
        Return True
    End Function

    ''' <summary>
    ''' Requests the whole image with "*08" and expects EepromBytes + 5 characters: two leading
    ''' characters, the data from character 3 on, then a checksum character at position EepromBytes
    ''' + 3. The checksum is the low byte of the sum of all data bytes; for example, data 1, 2 and
    ''' 255 sum to 258 and need a checksum of 2. Returns True only when both the length and the
    ''' checksum hold.
    ''' </summary>
    Public Function ListenForAllData() As Boolean
        Dim crcbyte As Integer = 0
        Dim chksum As Int16
        Dim i As Integer

        ListenForAllData = False

        UpdateStatusBarText("Reading Radio", "Reading Data from Radio...")

        SendCommandToRadio("*08", EepromBytes + 5, Echo, 6)
        ' The length is checked before inbuf is touched, so an incomplete reply leaves the
        ' previous image intact. A checksum mismatch, by contrast, is found only after inbuf has
        ' been overwritten.
        If Len(Echo) < EepromBytes + 5 Then
            ListenForAllData = False            'Incomplete download...
            Exit Function
        End If
        For i = 0 To EepromBytes - 1
            inbuf(i) = Asc(Mid(Echo, i + 3, 1)) 'streams in memory
            crcbyte += inbuf(i)
        Next
        ' The checksum character follows the data directly. The two characters after it are
        ' counted in the expected length but are not read.
        chksum = Asc(Mid(Echo, EepromBytes + 3, 1))
        If crcbyte Mod 256 = chksum Then            'data is good
            ListenForAllData = True              'don't get confused, used as a flag
        Else
            ListenForAllData = False            'data is not good
        End If
    End Function

    Sub Get_NXDN_fwrev()
    End Sub

    Sub Get_DMR_fwrev()
    End Sub

    ''' <summary>
    ''' Stamps CurrFingerCode into crd, encodes crd into outBuf, and streams outBuf to the radio.
    ''' "*02" followed by a four-hex-digit address opens a write there, a CrLf ends it, and each
    ''' byte goes out as two hex characters. Writes restart at every 256-byte boundary and after
    ''' each run of addresses that OKtoWriteHere refuses, and a closing CR and "*00" end the
    ''' session. Replies to individual sends are not checked, so True means only that the loop ran
    ''' to its end. False comes only from RadioDataToOutbuf.
    ''' </summary>
    Public Function ProgramRadio(ByRef crd As t_Radio, ByRef RType As Byte, ByRef Name As String, ByRef Rev As Single, ByRef mem_map_id As Int16) As Boolean
        'Converts the Working Radio Data(RadioData) (converting bytes to words)
        'And then  downloading it memory.
        Dim h1 As String

        UpdateStatusBarText("Programming Radio", "Sending Current Data to Radio...")
        SetStatusBar()

        ' Set on crd before encoding so that RadioDataToOutbuf writes this code into bytes
        ' 196-198.
        crd.Hidden.FINGER = CurrFingerCode

        If RadioDataToOutbuf(crd, RType, Name, Rev, mem_map_id) = False Then
            Beep()
            Exit Function
        End If
        ' When address 0 is writable, the boundary branch below immediately sends a CrLf and
        ' reopens the write at 0000.
        SendCommandToRadio("*020000", 2, Echo, 6)
        outBufCtr = 0
        Do Until outBufCtr >= EepromBytes
            If OKtoWriteHere(outBufCtr, RType, Name, Rev, mem_map_id) Then
                If outBufCtr Mod 256 = 0 Then           'Ask for new address every time we are getting into new block address
                    ' The address is zero-padded to four hex digits; for example, 512 gives Hex
                    ' "200" and h1 "0200".
                    h1 = Right("000" & Hex(outBufCtr), 4)
                    SendChar(vbCrLf, 4, 1, Echo)      'tell radio to abort current programming
                    Sleep(15)
                    Debug.Print(outBufCtr)
                    SendCommandToRadio("*02" & h1, 2, Echo, 6)
                End If

                'Basic low level protocol
                SendChar(Left(formattedHex(outBuf(outBufCtr), 2), 1), 2, 1, Echo)
                Sleep(15)
                ' This sends the low hex digit, for example "A" for 0x3A, after the high digit
                ' taken from formattedHex. Each character is its own SendChar followed by a 15 ms
                ' pause.
                SendChar(Right(Hex(outBuf(outBufCtr)), 1), 2, 1, Echo)
                Sleep(15)
                ' DoEvents lets the form repaint and handle input between bytes, since the whole
                ' transfer runs inside this call.
                Application.DoEvents()
                Debug.Print(outBufCtr)
                outBufCtr += 1

            Else
                ' Ends the open write so that the refused bytes are not written; the radio is then
                ' given a fresh start address.
                SendChar(vbCrLf, 4, 1, Echo)      'tell radio to abort current programming
                Sleep(15)
                Debug.Print(outBufCtr)
                ' The scan stops at the next writable address, or at 1024 where the Else branch
                ' below ends the transfer; a map with no writable address reaches 1024 at once.
                Do Until outBufCtr >= EepromBytes OrElse OKtoWriteHere(outBufCtr, RType, Name, Rev, mem_map_id)
                    outBufCtr += 1
                Loop
                ' Writing resumes at the first allowed address, which is sent in the same format
                ' as the boundary address above. If no allowed address remains, the loop ends
                ' without reopening.
                If outBufCtr < EepromBytes Then
                    h1 = Right("000" & Hex(outBufCtr), 4)
                    SendCommandToRadio("*02" & h1, 2, Echo, 6)      'ask radio to prepare radio for writting
                Else
                    Exit Do
                End If
            End If
            ' Progress is a truncated percentage of EepromBytes; for example, with 1024 bytes,
            ' address 512 shows 50. ResetStatusBar restores Maximum to 100, which this percentage
            ' assumes.
            frmMain.ProgressBar1.Value = CInt(Int((outBufCtr / EepromBytes) * 100))
        Loop
        ' A lone CR closes the last write, and after 45 ms "*00" is sent with its reply read into
        ' Echo; neither reply is checked.
        SendChar(vbCr, 2, 1, Echo)      'close writting
        Sleep(45)
        SendCommandToRadio("*00", 10, Echo, 6)
        ResetStatusBar()
        Return True
    End Function 'ProgramRadio

    ''' <summary>
    ''' Only memory map 46 allows writes. For every other id, including the 0 that ListenForModel
    ''' leaves for an unknown radio, every address is refused. Under map 46 the writable addresses
    ''' are 0-1, 5, 7-9, 12-17, 32-41, 152-200, 208-211, 461-510, 711-719, 800-831, 930-959 and
    ''' anything from 1024 up. ProgramRadio leaves outBuf bytes outside these ranges unsent, though
    ''' RadioDataToOutbuf still copies them into DestRadio.Buf.
    ''' </summary>
    Private Function OKtoWriteHere(ByRef addr As Int16, ByRef RType As Byte, ByRef Name As String, ByRef Rev As Single, ByRef mem_map_id As Int16) As Boolean
        ' The Memory holds many CONSTANTS and other non-usable info... These should not be altered.
        ' So when one tries to Flash the radio with data this function can be used to protect
        '   Those sensitive memory locations from being over written.
        OKtoWriteHere = True
        Select Case mem_map_id
            Case 46 'Negative Memory Table... Reject writes to Altered Memory space...
                Select Case addr
                    Case 2 To 4, &H6, &HA, &HB, 18 To 31, 42 To 151, 201 To 207
                        OKtoWriteHere = False
                    Case 212 To 223, 224 To 335, 336 To 460, 511 To 710
                        OKtoWriteHere = False
                    Case 720 To 799, 832 To 929, 960 To 1022, &H3FF
                        OKtoWriteHere = False
                End Select
            Case Else
                OKtoWriteHere = False
        End Select
    End Function 'OKtoWriteHere

    ''' <summary>
    ''' Closes the port if it is open, then sets COM plus CurrComPort to 2400 baud, 8 data bits, no
    ''' parity, one stop bit, no handshake, DTR on and a 3-second write timeout, and opens it. On
    ''' the first open failure the user chooses: No sets CurrComPort to -1 and ends the application,
    ''' while Yes jumps back to ComPortCheck to close, reconfigure and reopen. A second failure
    ''' returns False, and because trys is local, that two-attempt limit holds per call.
    ''' </summary>
    Public Function SetSerialPort() As Boolean
        Dim trys As Int16 = 0
        Dim ret As Short

        ' Stays True unless a Close fails, and that failure leaves the result False even if the
        ' port then opens.
        SetSerialPort = True
        If frmMain.SerialPort1.IsOpen Then
            Try
                frmMain.SerialPort1.DiscardInBuffer()
                frmMain.SerialPort1.DiscardOutBuffer()
            Catch ex As Exception
                ' The port of a cable that was pulled out cannot be cleared; it is closed below.
            End Try
            Application.DoEvents()
ComPortCheck:
            Try
                frmMain.SerialPort1.Close()
            Catch ex As Exception
                MsgBox("Serial Port Error", MsgBoxStyle.Exclamation, "TRYAGAIN Serial Port Error")
                SetSerialPort = False
            Finally
                Application.DoEvents()
            End Try
        End If
        frmMain.SerialPort1.PortName = "COM" & CStr(CurrComPort)
        frmMain.SerialPort1.BaudRate = 2400
        frmMain.SerialPort1.DtrEnable = True
        frmMain.SerialPort1.Parity = Parity.None
        frmMain.SerialPort1.DataBits = 8
        frmMain.SerialPort1.WriteTimeout = 3000
        frmMain.SerialPort1.StopBits = StopBits.One
        frmMain.SerialPort1.Handshake = Handshake.None
        ' Strings passed to Write are encoded with Windows code page 1252.
        frmMain.SerialPort1.Encoding = System.Text.Encoding.GetEncoding(1252)
        Try
            frmMain.SerialPort1.Open()
        Catch ex As Exception
            trys = trys + 1
            If trys < 2 Then
                ret = MsgBox("Comport Error! Try cycling the power on the radio?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Comport Error!")
                If ret = vbNo Then
                    CurrComPort = -1 'Setting this will force user to re-pick a new comport
                    Application.DoEvents()
                    End
                Else
                    GoTo ComPortCheck
                End If
            Else
                Return False
            End If
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Decodes inbuf into crd at fixed offsets. Flag bytes become booleans, single bytes copy
    ''' across, strings are built with Chr, and two-byte values are read high byte first. The layout
    ''' read at 461 and 711 depends on the signalling bits in byte 36. RadioDataToOutbuf encodes the
    ''' same offsets in reverse, so a change to one offset has to be made in both. Returns True once
    ''' every field is decoded.
    ''' </summary>
    Function InBuftoRadioData(ByRef crd As t_Radio, ByRef inbuf() As Byte) As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim flg As Boolean
        Dim cde As Integer
        Dim cde2 As Integer
        Dim cFreq As Single
        Dim cde3 As Integer
        Dim CdeNumber As Byte

        InBuftoRadioData = False

        ' Byte 0 holds five flags, in bits 0, 1, 3, 4 and 7. RadioDataToOutbuf rebuilds the byte
        ' from these flags alone, so bits 2, 5 and 6 are written back as 0.
        crd.UserPrefs.EFlag0 = inbuf(0)
        crd.UserPrefs.InterruptModeEn = IIf(crd.UserPrefs.EFlag0 And &H1, True, False)
        crd.UserPrefs.Record_n_Play = IIf(crd.UserPrefs.EFlag0 And &H2, True, False)
        crd.UserPrefs.SensorOnMsgEn = IIf(crd.UserPrefs.EFlag0 And &H8, True, False)
        crd.UserPrefs.SensorOffMsgEn = IIf(crd.UserPrefs.EFlag0 And &H10, True, False)
        crd.UserPrefs.RelayOp = IIf(crd.UserPrefs.EFlag0 And &H80, True, False)

        ' Byte 1 holds seven flags. Bit 5 (0x20) has no field and is likewise written back as 0.
        crd.UserPrefs.EFlag1 = inbuf(1)
        crd.UserPrefs.BatBackUpEn = IIf(crd.UserPrefs.EFlag1 And &H1, True, False)
        crd.UserPrefs.SolarPoweredEn = IIf(crd.UserPrefs.EFlag1 And &H2, True, False)
        crd.UserPrefs.WeatherAlertRelayEn = IIf(crd.UserPrefs.EFlag1 And &H4, True, False)
        crd.UserPrefs.WeatherAlertEn = IIf(crd.UserPrefs.EFlag1 And &H8, True, False)
        crd.UserPrefs.PTTPROGMDENA = IIf(crd.UserPrefs.EFlag1 And &H10, True, False)
        crd.UserPrefs.BatterySaverEn = IIf(crd.UserPrefs.EFlag1 And &H40, True, False)
        crd.UserPrefs.PreAnnounceToneEn = IIf(crd.UserPrefs.EFlag1 And &H80, True, False)

        crd.UserPrefs.WeatherCh = inbuf(5)
        crd.UserPrefs.PwrStrobActiveDelay = inbuf(7)
        crd.UserPrefs.PWRSTRBOFFTIM = inbuf(8)
        crd.UserPrefs.InbandDecodeResetTime = inbuf(9)

        crd.UserPrefs.WeatherAlertTimeout = inbuf(12)
        crd.UserPrefs.MinimumRelayTime = inbuf(13)
        crd.UserPrefs.ProgVol = inbuf(14)
        crd.UserPrefs.BeepVol = inbuf(15)
        crd.UserPrefs.RecordPlayDelay = inbuf(16)
        crd.UserPrefs.RecordPlayRepeats = inbuf(17)


        ' Bits 4 and 5 of byte 36 select the signalling mode: 0x10 gives two-tone, 0x20 or 0x30
        ' gives the DTMF layout, and 0 gives neither. Byte 36 is also ChanStruct(0, 4), which is
        ' read below from the same byte.
        crd.UserPrefs.InbandSignal = inbuf(36) And &H30
        crd.UserPrefs.EECust = ""
        ' EECust takes bytes 152-186, 35 in all, skipping every zero byte, not just trailing ones.
        ' RadioDataToOutbuf pads it back to 35 bytes with zeros.
        For i = 152 To 186
            If inbuf(i) <> 0 Then
                crd.UserPrefs.EECust = crd.UserPrefs.EECust & Chr(inbuf(i))
            End If
        Next
        'RO's
        crd.ReadOnlys.EERADMOD = inbuf(896) And &HFF 'RADIO_MODEL
        ' FCC_ID starts with byte 900 written as hex digits, followed by bytes 901-907 as
        ' characters.
        crd.ReadOnlys.FCC_ID = formattedHex(inbuf(900), 2) 'was an lword!!!
        For i = 901 To 907
            crd.ReadOnlys.FCC_ID = crd.ReadOnlys.FCC_ID & Chr(inbuf(i)) 'Service Number
        Next
        crd.ReadOnlys.CaseSerNum = ""
        ' Both serial numbers take ten bytes each, 224-233 and 234-243, with no filtering, so any
        ' zero byte stays in the string as Chr(0).
        For i = 224 To 233
            crd.ReadOnlys.CaseSerNum = crd.ReadOnlys.CaseSerNum & Chr(inbuf(i))
        Next
        crd.ReadOnlys.PCBSerNum = ""
        For i = 234 To 243
            crd.ReadOnlys.PCBSerNum = crd.ReadOnlys.PCBSerNum & Chr(inbuf(i))
        Next


        ' start copying read only paramaters
        crd.ReadOnlys.UHF_Hard_RADFRQL = &H4C80 '402.5
        crd.ReadOnlys.UHF_Hard_RADFRQH = &H7E80 '512.5
        ' The band limits and alignment values are 16-bit and high byte first; for example, bytes
        ' 0x4C and 0x80 give 0x4C80, which is 19584. The hard limits above are fixed constants,
        ' not read from the image.
        crd.ReadOnlys.UHFRADFRQL = (inbuf(911) * 256) + inbuf(912)
        crd.ReadOnlys.UHFRADFRQH = (inbuf(913) * 256) + inbuf(914)
        crd.ReadOnlys.UHFALGNFREQ = (inbuf(915) * 256) + inbuf(916)


        crd.ReadOnlys.VHF_Hard_RADFRQL = &H2700 '148
        crd.ReadOnlys.VHF_Hard_RADFRQH = &H55E0 '172
        crd.ReadOnlys.VHFRADFRQL = (inbuf(917) * 256) + inbuf(918)
        crd.ReadOnlys.VHFRADFRQH = (inbuf(919) * 256) + inbuf(920)
        crd.ReadOnlys.VHFALGNFREQ = (inbuf(921) * 256) + inbuf(922)

        crd.Hidden.FINGER = ""

        ' FINGER is the three bytes at 196-198 with spaces dropped. RadioDataToOutbuf pads it with
        ' spaces, so a short code round-trips unchanged.
        For i = 0 To 2
            If Chr(inbuf(196 + i)) <> " " Then crd.Hidden.FINGER = crd.Hidden.FINGER & Chr(inbuf(196 + i))
        Next

        crd.Hidden.EEDLFW = (inbuf(199) * 256) + inbuf(200)


        crd.ReadOnlys.EEDOMYR = inbuf(923)
        crd.ReadOnlys.EEDOMWK = inbuf(924)
        Dim LocalLockKey As String = ""
        ' Password bytes 187-195 follow the same rule as ListenForPSWD: 0 and 255 are skipped and
        ' the result is trimmed, so the 0xFF padding after a short password disappears.
        For i = 187 To 195 'locklocal
            If inbuf(i) <> 0 And inbuf(i) <> 255 Then
                LocalLockKey = LocalLockKey & Chr(inbuf(i))
            End If
        Next
        crd.Hidden.Password = Trim(LocalLockKey)

        'next
        Dim Start_Addr, Base_Addr As Int16
        ' ChanStruct is a 10 by 10 grid over bytes 32-131, with entry (i, j) at 32 + 10i + j; for
        ' example, (2, 3) is byte 55. RadioDataToOutbuf writes the grid back before it re-applies
        ' the signalling bits of byte 36.
        For i = 0 To 9
            Base_Addr = (i * 10) + 32
            For j = 0 To 9
                Start_Addr = Base_Addr + j
                crd.ChanStruct(i, j) = inbuf(Start_Addr)
            Next
        Next

        ' DigitalMode is a shared flag, reset on every decode whatever the image holds.
        DigitalMode = False 'digital board is gone for all models


        crd.UserPrefs.DtmfDel = inbuf(861)
        crd.UserPrefs.DtmfOn = inbuf(862)
        crd.UserPrefs.DtmfOff = inbuf(863)


        '' Does the radio Have A/A Old/A-A Spyder/A+T-A Spyder/2 tone
        If crd.UserPrefs.InbandSignal = &H20 Or crd.UserPrefs.InbandSignal = &H30 Then 'Only DTMF/Fleetsync support...
            Base_Addr = 461
            For i = 0 To 0
                Start_Addr = (i * 25) + Base_Addr
                For j = 0 To 6
                    crd.ANIList(i).DTMFData(j) = inbuf(Start_Addr + j + 1)
                Next
                crd.PrimaryInfo(i).AllCall = IIf(inbuf(Start_Addr + 8) And &H80, True, False)
                crd.PrimaryInfo(i).GroupCall = IIf(inbuf(Start_Addr + 8) And &H20, True, False)
                crd.PrimaryInfo(i).MonTrip = IIf(inbuf(Start_Addr + 8) And &H10, True, False)
                crd.PrimaryInfo(i).DecodeNoDeEmphsis = IIf(inbuf(Start_Addr + 8) And &H8, True, False)
                crd.PrimaryInfo(i).Decod_w_Subtone = IIf(inbuf(Start_Addr + 8) And &H2, True, False)
                crd.ANIList(i).DTMF_NumDigits = inbuf(Start_Addr)

                For j = 0 To 6
                    crd.ANIList(i).DTMF_All_Data(j) = inbuf(Start_Addr + j + 10)
                Next
                crd.ANIList(i).DTMF_All_NumDigits = inbuf(Start_Addr + 9)
                For j = 0 To 6
                    crd.ANIList(i).DTMF_Group_Data(j) = inbuf(Start_Addr + j + 18)
                Next
                crd.ANIList(i).DTMF_Group_NumDigits = inbuf(Start_Addr + 17)
                crd.PrimaryInfo(i).Tone1 = 7317
                crd.PrimaryInfo(i).Duration1 = &H20
                crd.PrimaryInfo(i).Tone2 = 4243
                crd.PrimaryInfo(i).Duration2 = &H20

                crd.PrimaryInfo(i).ToneAll = 6326
                crd.PrimaryInfo(i).DurationAll = &H40
            Next

            'backup machine
            Base_Addr = 711
            ' The secondary block at 711 uses +0 for the count, +1 to +7 for the digits, and only
            ' bit 1 of +8; its tones are also fixed.
            For i = 0 To 0
                Start_Addr = (i * 9) + Base_Addr

                crd.ANIList(i).DTMF_Sec_NumDigits = inbuf(Start_Addr)
                For j = 0 To 6
                    crd.ANIList(i).DTMF_Sec_Data(j) = inbuf(Start_Addr + j + 1)
                Next
                crd.PrimaryInfo(i).Decod_w_SubtoneTurnOff = (inbuf(Start_Addr + 8) And &H2) <> 0
                crd.PrimaryInfo(i).Sec_Tone1 = 7317
                crd.PrimaryInfo(i).Sec_Duration1 = &H20
                crd.PrimaryInfo(i).Sec_Tone2 = 4243
                crd.PrimaryInfo(i).Sec_Duration2 = &H20
            Next

        ElseIf crd.UserPrefs.InbandSignal = &H10 Then 'Do 2-Tone Setup
            Base_Addr = 461
            For i = 0 To 0
                Start_Addr = (i * 10) + Base_Addr
                If inbuf(Start_Addr + 0) = 2 Then
                    crd.PrimaryInfo(i).TwoToneEn = True
                Else
                    crd.PrimaryInfo(i).TwoToneEn = False
                End If
                j = inbuf(Start_Addr + 1)
                If j <> 0 And j <= 9 Then
                    crd.PrimaryInfo(i).DecodeTableNumber = j
                Else
                    crd.PrimaryInfo(i).DecodeTableNumber = False
                End If
                crd.PrimaryInfo(i).AllCall = (inbuf(Start_Addr + 8) And &H80) <> 0
                crd.PrimaryInfo(i).GroupCall = (inbuf(Start_Addr + 8) And &H20) <> 0
                crd.PrimaryInfo(i).MonTrip = (inbuf(Start_Addr + 8) And &H10) <> 0
                crd.PrimaryInfo(i).Decod_w_Subtone = (inbuf(Start_Addr + 8) And &H2) <> 0
                crd.PrimaryInfo(i).Tone1 = (inbuf(i * 10 + Start_Addr + 2) * 256) + inbuf(Start_Addr + 3)
                crd.PrimaryInfo(i).Duration1 = inbuf(Start_Addr + 4)
                crd.PrimaryInfo(i).Tone2 = (inbuf(Start_Addr + 5) * 256) + inbuf(Start_Addr + 6)
                crd.PrimaryInfo(i).Duration2 = inbuf(Start_Addr + 7)
                crd.PrimaryInfo(i).ToneAll = (inbuf(Start_Addr + 9) * 256) + inbuf(Start_Addr + 10)
                crd.PrimaryInfo(i).DurationAll = inbuf(Start_Addr + 11)
            Next

            ' The secondary block at 711 repeats the layout from +1, without an enable byte or an
            ' all-call tone.
            Base_Addr = 711
            For i = 0 To 0
                Start_Addr = (i * 9) + Base_Addr
                j = inbuf(Start_Addr + 1)
                If j <> 0 And j <= 9 Then
                    crd.PrimaryInfo(i).Sec_DecodeTableNumber = j
                Else
                    crd.PrimaryInfo(i).Sec_DecodeTableNumber = False
                End If
                crd.PrimaryInfo(i).Decod_w_SubtoneTurnOff = (inbuf(Start_Addr + 8) And &H2) <> 0
                crd.PrimaryInfo(i).Sec_Tone1 = (inbuf(i * 10 + Start_Addr + 2) * 256) + inbuf(Start_Addr + 3)
                crd.PrimaryInfo(i).Sec_Duration1 = inbuf(Start_Addr + 4)
                crd.PrimaryInfo(i).Sec_Tone2 = (inbuf(Start_Addr + 5) * 256) + inbuf(Start_Addr + 6)
                crd.PrimaryInfo(i).Sec_Duration2 = inbuf(Start_Addr + 7)
            Next
        Else
            'All other inband signaling prtocols used to have data for two tones... set quiet bit to off
            Base_Addr = 461
            ' Any other mode only clears both enable flags; crd's other signalling fields keep
            ' their previous values.
            For i = 0 To 0
                Start_Addr = (i * 25) + Base_Addr
                crd.PrimaryInfo(i).TwoToneEn = False
            Next
            Base_Addr = 711
            For i = 0 To 0
                Start_Addr = (i * 9) + Base_Addr
                crd.PrimaryInfo(i).Sec_TwoToneEn = False
            Next
        End If

        ' Two tone table does not work for the L/M and Q series. It was three tone... Now it is a 6 tone table
        If DMR_model = False Then 'this mode uses 3 tones (20 bytes)
            Base_Addr = 960
            flg = False
            For i = 0 To 8
                Start_Addr = (i * 7) + Base_Addr
                crd.TwoToneTable(i).RingTone = IIf(inbuf(Start_Addr) And &H1, True, False)
                crd.TwoToneTable(i).MonTrip = IIf(inbuf(Start_Addr) And &H10, True, False)
                crd.TwoToneTable(i).Xpond = IIf(inbuf(Start_Addr) And &H4, True, False)
                cde = (inbuf(Start_Addr + 1) * 256) + inbuf(Start_Addr + 2)
                ' A zero word leaves cFreq at its previous value. In the first entry that value is
                ' 0, which is flagged as out of range; in later entries it repeats the tone
                ' before.
                If cde <> 0 Then cFreq = 3000000 / cde
                If cFreq < 300 Or cFreq > 1500 Then flg = True
                crd.TwoToneTable(i).Tone1 = cFreq
                cde2 = (inbuf(Start_Addr + 4) * 256) + inbuf(Start_Addr + 5)
                If cde2 <> 0 Then cFreq = 3000000 / cde2
                If cFreq < 300 Or cFreq > 1500 Then flg = True
                crd.TwoToneTable(i).Tone2 = cFreq
                cde3 = inbuf(Start_Addr + 3)
                If cde3 < 8 Then flg = True
                CdeNumber = inbuf(Start_Addr + 6)
                If CdeNumber < 8 Then flg = True
                crd.TwoToneTable(i).Duration1 = cde3
                crd.TwoToneTable(i).Duration2 = CdeNumber
            Next
            If flg = True Then
                MsgBox("Out of range value in Two Tone Table. Default values will be used!", , "Bad Two Tone Table")
                frmMain.Init_TwoTone_Table()
            End If
        End If


        ' Byte 208 is read here but not encoded by RadioDataToOutbuf, so it goes back to the radio
        ' as read. Byte 209 holds six message flags in bits 0-5.
        crd.MessageData.SensorOnEndMessageLoc = inbuf(208)
        'audiomemory no longer in scope
        crd.MessageData.MessagesEnabled = inbuf(209)
        crd.MessageData.VoiceAlertMessageEnabled = IIf(inbuf(209) And &H1, True, False)
        crd.MessageData.GreetingMessageEnabled = IIf(inbuf(209) And &H2, True, False)
        crd.MessageData.SensorOnMessageEnabled = IIf(inbuf(209) And &H4, True, False)
        crd.MessageData.SensorOffMessageEnabled = IIf(inbuf(209) And &H8, True, False)
        crd.MessageData.LowBatteryMessageEnabled = IIf(inbuf(209) And &H10, True, False)
        crd.MessageData.PowerFailMessageEnabled = IIf(inbuf(209) And &H20, True, False)
        crd.UserPrefs.Retries = inbuf(210)

        ' ID timing bytes count 1/32-second steps and are converted to milliseconds and truncated;
        ' for example, 16 gives 500 and 1 gives 31. RadioDataToOutbuf converts back, so 31 ms
        ' becomes 0.992 and is stored as 1.
        crd.IDCodeTable.IDDelay = Int((inbuf(800) / 32) * 1000)
        crd.IDCodeTable.IDDuration = Int((inbuf(801) / 32) * 1000)

        Base_Addr = 802
        ' The fifteen ID codes are words at 802-831, high byte first, divided by 10; for example,
        ' 0x11 0x30 is 4400, giving 440. The default table at 930-959 uses the same format and
        ' feeds Init_ID_table.
        For i = 0 To 14
            Start_Addr = (i * 2) + Base_Addr
            crd.IDCodeTable.IDCODE(i) = ((inbuf(Start_Addr) * 256) + inbuf(Start_Addr + 1)) / 10
        Next

        Base_Addr = 930
        For i = 0 To 14
            Start_Addr = (i * 2) + Base_Addr
            crd.IDCodeTableDef.IDCODE(i) = ((inbuf(Start_Addr) * 256) + inbuf(Start_Addr + 1)) / 10
        Next

        On Error GoTo 0

        InBuftoRadioData = True
    End Function 'InBuftoRadioData

    ''' <summary>
    ''' Resets the ID table in RadioData to a 300 ms delay, a 100 ms duration and the default codes
    ''' that InBuftoRadioData decoded from bytes 930-959. Without a prior decode, those defaults are
    ''' whatever RadioData already holds.
    ''' </summary>
    Sub Init_ID_table()
        Dim i As Int16
        RadioData.IDCodeTable.IDDelay = 300
        RadioData.IDCodeTable.IDDuration = 100
        For i = 0 To 14
            RadioData.IDCodeTable.IDCODE(i) = RadioData.IDCodeTableDef.IDCODE(i)
        Next
    End Sub

    ''' <summary>
    ''' Builds outBuf by copying all of inbuf and then re-encoding each edited field at the offsets
    ''' InBuftoRadioData reads, so any byte it does not encode keeps its last read value; a read or
    ''' recall must come first. It also stores the setup day count, copies the first EepromBytes
    ''' into DestRadio along with the type, name and revision, and returns True. RType, Name and Rev
    ''' feed only DestRadio.
    ''' </summary>
    Public Function RadioDataToOutbuf(ByRef crd As t_Radio, ByRef RType As Byte, ByRef Name As String, ByRef Rev As Single, ByRef mem_map_id As Int16) As Boolean 'this just takes radiodata t-type and puts it into outbuf
        Dim i, j As Integer
        Dim cde As Integer
        Dim BaseDate As DateTime
        Dim ts As Integer

        For i = 0 To 65536
            outBuf(i) = inbuf(i) 'copy the current radio data to the output buffer
        Next
        ' Flag bytes are cleared and rebuilt from crd alone, so any bit without a field is written
        ' back as 0.
        outBuf(0) = &H0 'clear bitwise set flags
        If crd.UserPrefs.InterruptModeEn Then outBuf(0) = outBuf(0) Or &H1
        If crd.UserPrefs.Record_n_Play Then outBuf(0) = outBuf(0) Or &H2
        If crd.UserPrefs.SensorOnMsgEn Then outBuf(0) = outBuf(0) Or &H8
        If crd.UserPrefs.SensorOffMsgEn Then outBuf(0) = outBuf(0) Or &H10
        If crd.UserPrefs.RelayOp Then outBuf(0) = outBuf(0) Or &H80
        outBuf(1) = &H0 'clear bitwise set flags
        If crd.UserPrefs.BatBackUpEn Then outBuf(1) = outBuf(1) Or &H1
        If crd.UserPrefs.SolarPoweredEn Then outBuf(1) = outBuf(1) Or &H2
        If crd.UserPrefs.WeatherAlertRelayEn Then outBuf(1) = outBuf(1) Or &H4
        If crd.UserPrefs.WeatherAlertEn Then outBuf(1) = outBuf(1) Or &H8
        If crd.UserPrefs.PTTPROGMDENA Then outBuf(1) = outBuf(1) Or &H10
        If crd.UserPrefs.BatterySaverEn Then outBuf(1) = outBuf(1) Or &H40
        If crd.UserPrefs.PreAnnounceToneEn Then outBuf(1) = outBuf(1) Or &H80

        outBuf(5) = crd.UserPrefs.WeatherCh

        outBuf(7) = crd.UserPrefs.PwrStrobActiveDelay
        outBuf(8) = crd.UserPrefs.PWRSTRBOFFTIM
        outBuf(9) = crd.UserPrefs.InbandDecodeResetTime
        outBuf(12) = crd.UserPrefs.WeatherAlertTimeout
        outBuf(210) = crd.UserPrefs.Retries
        outBuf(13) = crd.UserPrefs.MinimumRelayTime
        outBuf(14) = crd.UserPrefs.ProgVol
        outBuf(15) = crd.UserPrefs.BeepVol
        outBuf(16) = crd.UserPrefs.RecordPlayDelay
        outBuf(17) = crd.UserPrefs.RecordPlayRepeats
        Dim Base_Addr, Start_Addr As Int16
        ' The channel grid goes back over bytes 32-131, including byte 36, whose signalling bits
        ' are reset just below.
        For i = 0 To 9
            For j = 0 To 9
                outBuf(32 + (i * 10) + j) = crd.ChanStruct(i, j)
            Next
        Next

        ' 0xCF clears bits 4 and 5. Only modes 0x10, 0x20 and 0x30 set them again, so any other
        ' InbandSignal value leaves them 0.
        outBuf(36) = outBuf(36) And &HCF 'remove signalling (DTMF-pocsag-TTT)
        Select Case crd.UserPrefs.InbandSignal
            Case &H10
                outBuf(36) = outBuf(36) Or &H10 'add Signaling back (DTMF-pocsag-TTT)
            Case &H20
                outBuf(36) = outBuf(36) Or &H20 'add Signaling back (DTMF-pocsag-TTT)
            Case &H30
                outBuf(36) = outBuf(36) Or &H30 'add Signaling back (DTMF-pocsag-TTT)
        End Select

        ' EECust fills 35 bytes from 152, padded with zeros; characters past the 35th are dropped.
        For i = 0 To 34
            If i + 1 <= Len(crd.UserPrefs.EECust) And Len(crd.UserPrefs.EECust) <> 0 Then
                outBuf(152 + i) = Asc(Mid(crd.UserPrefs.EECust, i + 1, 1))
            Else
                outBuf(152 + i) = 0
            End If
        Next

        ' Three spaces are appended so that Mid always finds a character. For example, "AB" is
        ' stored as A, B and a space, and anything past three characters is dropped.
        outBuf(196) = Asc(Mid(crd.Hidden.FINGER & "   ", 1, 1))
        outBuf(197) = Asc(Mid(crd.Hidden.FINGER & "   ", 2, 1))
        outBuf(198) = Asc(Mid(crd.Hidden.FINGER & "   ", 3, 1))

        ' These three bytes come from the global RadioData rather than from crd.
        outBuf(861) = RadioData.UserPrefs.DtmfDel
        outBuf(862) = RadioData.UserPrefs.DtmfOn
        outBuf(863) = RadioData.UserPrefs.DtmfOff

        '' Does the radio Have A/A Old/A-A Spyder/A+T-A Spyder/2 tone
        If crd.UserPrefs.InbandSignal = &H20 Or crd.UserPrefs.InbandSignal = &H30 Then 'Only DTMF/Fleetsync support...
            Base_Addr = 461
            For i = 0 To 0
                Start_Addr = (i * 25) + Base_Addr
                outBuf(Start_Addr) = crd.ANIList(i).DTMF_NumDigits

                For j = 0 To 6
                    outBuf(Start_Addr + j + 1) = crd.ANIList(i).DTMFData(j)
                Next
                cde = 0
                If crd.PrimaryInfo(i).AllCall Then cde = &H80
                If crd.PrimaryInfo(i).GroupCall Then cde = cde Or &H20
                If crd.PrimaryInfo(i).MonTrip Then cde = cde Or &H10
                If crd.PrimaryInfo(i).DecodeNoDeEmphsis Then cde = cde Or &H8
                If crd.PrimaryInfo(i).Decod_w_Subtone Then cde = cde Or &H2
                outBuf(Start_Addr + 8) = cde

                outBuf(Start_Addr + 9) = crd.ANIList(i).DTMF_All_NumDigits
                For j = 0 To 6
                    outBuf(Start_Addr + j + 10) = crd.ANIList(i).DTMF_All_Data(j)
                Next
                outBuf(Start_Addr + 17) = crd.ANIList(i).DTMF_Group_NumDigits
                For j = 0 To 6
                    outBuf(Start_Addr + j + 18) = crd.ANIList(i).DTMF_Group_Data(j)
                Next
            Next

            'backup machine
            Base_Addr = 711
            For i = 0 To 0
                ' This loop uses a stride of 25, while the read uses 9, but both give 711 while i
                ' is 0.
                Start_Addr = (i * 25) + Base_Addr

                outBuf(Start_Addr) = crd.ANIList(i).DTMF_Sec_NumDigits
                For j = 0 To 6
                    outBuf(Start_Addr + j + 1) = crd.ANIList(i).DTMF_Sec_Data(j)
                Next
                cde = 0
                If crd.PrimaryInfo(i).Decod_w_SubtoneTurnOff Then cde = cde Or &H2
                outBuf(Start_Addr + 8) = cde
            Next
        ElseIf crd.UserPrefs.InbandSignal = &H10 Then 'Do 2-Tone Setup

            ' Two-tone words are split high byte first; for example, tone 1000 stores 3 and 232.
            Base_Addr = 461
            For i = 0 To 0
                Start_Addr = (i * 25) + Base_Addr
                If crd.PrimaryInfo(i).TwoToneEn Then
                    outBuf(Start_Addr + 0) = 2
                Else
                    outBuf(Start_Addr + 0) = 0
                End If
                outBuf(Start_Addr + 1) = crd.PrimaryInfo(i).DecodeTableNumber
                cde = 0
                If crd.PrimaryInfo(i).AllCall Then cde = &H80
                If crd.PrimaryInfo(i).GroupCall Then cde = cde Or &H20
                If crd.PrimaryInfo(i).MonTrip Then cde = cde Or &H10
                If crd.PrimaryInfo(i).Decod_w_Subtone Then cde = cde Or &H2
                outBuf(Start_Addr + 8) = cde
                outBuf(Start_Addr + 2) = crd.PrimaryInfo(i).Tone1 \ 256
                outBuf(Start_Addr + 3) = crd.PrimaryInfo(i).Tone1 Mod 256
                outBuf(Start_Addr + 4) = crd.PrimaryInfo(i).Duration1
                outBuf(Start_Addr + 5) = crd.PrimaryInfo(i).Tone2 \ 256
                outBuf(Start_Addr + 6) = crd.PrimaryInfo(i).Tone2 Mod 256
                outBuf(Start_Addr + 7) = crd.PrimaryInfo(i).Duration2
                outBuf(Start_Addr + 9) = crd.PrimaryInfo(i).ToneAll \ 256
                outBuf(Start_Addr + 10) = crd.PrimaryInfo(i).ToneAll Mod 256
                outBuf(Start_Addr + 11) = crd.PrimaryInfo(i).DurationAll
            Next

            Base_Addr = 711
            For i = 0 To 0
                Start_Addr = (i * 9) + Base_Addr
                outBuf(Base_Addr + 1) = crd.PrimaryInfo(0).Sec_DecodeTableNumber
                outBuf(Start_Addr + 2) = crd.PrimaryInfo(i).Sec_Tone1 \ 256
                outBuf(Start_Addr + 3) = crd.PrimaryInfo(i).Sec_Tone1 Mod 256
                outBuf(Start_Addr + 4) = crd.PrimaryInfo(i).Sec_Duration1
                outBuf(Start_Addr + 5) = crd.PrimaryInfo(i).Sec_Tone2 \ 256
                outBuf(Start_Addr + 6) = crd.PrimaryInfo(i).Sec_Tone2 Mod 256
                outBuf(Start_Addr + 7) = crd.PrimaryInfo(i).Sec_Duration2
                cde = 0
                If crd.PrimaryInfo(i).Decod_w_SubtoneTurnOff Then cde = cde Or &H2
                outBuf(Start_Addr + 8) = cde
            Next
        Else
            ' Other modes clear only the enable bytes at 461 and 711; the remaining bytes of both
            ' blocks keep their read values.
            Base_Addr = 461
            For i = 0 To 0
                Start_Addr = (i * 25) + Base_Addr
                outBuf(Start_Addr + 0) = 0
            Next
            Base_Addr = 711
            For i = 0 To 0
                Start_Addr = (i * 9) + Base_Addr
                outBuf(Start_Addr + 0) = 0
            Next
        End If

        ' Milliseconds become 1/32-second steps, rounded when stored as a byte. For example, 300
        ' gives 9.6 and stores 10, and 100 gives 3.2 and stores 3.
        outBuf(800) = (crd.IDCodeTable.IDDelay / 1000) * 32
        outBuf(801) = (crd.IDCodeTable.IDDuration / 1000) * 32

        Base_Addr = 802
        For i = 0 To 14
            Start_Addr = (i * 2) + Base_Addr
            ' Each code is multiplied by 10 and split high byte first; for example, 440 becomes
            ' 4400, stored as 17 and 48.
            cde = crd.IDCodeTable.IDCODE(i) * 10
            outBuf(Start_Addr) = cde \ 256
            outBuf(Start_Addr + 1) = cde Mod 256
        Next

        'Save The Setup Date and time
        BaseDate = FrmtBasedate()
        ' The number of days from the base date to today goes into bytes 199-200, high byte first;
        ' InBuftoRadioData reads these same bytes as EEDLFW. For example, 16000 days is 0x3E80 and
        ' stores 62, 128. BaseDate is parsed from FrmtBasedate's string in the current culture.
        ts = CLng(Today.ToOADate()) - CLng(BaseDate.ToOADate())
        outBuf(199) = (ts \ 256) And &HFF
        outBuf(200) = ts And &HFF

        'Save the last Time Frequency was Changed
        Try
            ' The same day count is written to bytes 95-96. Any exception here is ignored, and
            ' those bytes keep the values copied from inbuf.
            BaseDate = FrmtBasedate()
            ts = Date.Today.ToOADate() - BaseDate.ToOADate()
            outBuf(95) = (ts \ 256) And &HFF
            outBuf(96) = ts And &HFF
        Catch ex As Exception
        End Try

        ' The password fills nine bytes from 187, padded with 0xFF, which both readers skip;
        ' characters past the ninth are dropped.
        For i = 1 To 9
            If i <= Len(crd.Hidden.Password) And Len(crd.Hidden.Password) <> 0 Then
                outBuf(187 + i - 1) = Asc(Mid(crd.Hidden.Password, i, 1))
            Else
                outBuf(187 + i - 1) = &HFF
            End If
        Next

        ' Message flags are rebuilt in bits 0-5, so bits 6 and 7 are written as 0.
        outBuf(209) = 0

        If crd.MessageData.VoiceAlertMessageEnabled Then outBuf(209) = outBuf(209) Or &H1
        If crd.MessageData.GreetingMessageEnabled Then outBuf(209) = outBuf(209) Or &H2
        If crd.MessageData.SensorOnMessageEnabled Then outBuf(209) = outBuf(209) Or &H4
        If crd.MessageData.SensorOffMessageEnabled Then outBuf(209) = outBuf(209) Or &H8
        If crd.MessageData.LowBatteryMessageEnabled Then outBuf(209) = outBuf(209) Or &H10
        If crd.MessageData.PowerFailMessageEnabled Then outBuf(209) = outBuf(209) Or &H20
        ' DestRadio.Buf receives the first EepromBytes of outBuf, including bytes that
        ' OKtoWriteHere would refuse.
        For i = 0 To EepromBytes - 1
            DestRadio.Buf(i) = outBuf(i)
        Next
        ' The high bit set here is the one ListenForModel masks off with 0x7F.
        DestRadio.RadioType = str2num(RType) Or &H80  'The display screen will show this is the current model is different from the destination model
        DestRadio.ModelName = Name
        DestRadio.fwrev = Rev
        DestRadio.BufLen = 512 'must pass this to the uP so it can process and eeprom download
        Return True
    End Function 'RadioDataToOutbuf

    ''' <summary>
    ''' Returns 31 December of the two-digit year 79 as text, in the order of the current culture's
    ''' short date pattern, always joined with "/". The separator is found by checking "/", "." and
    ''' "-" in that order. Each of the three parts is a month if it contains M, otherwise a day if
    ''' it contains D, otherwise the year. For example, "dd.MM.yyyy" gives "31/12/79" and "M/d/yyyy"
    ''' gives "12/31/79". Callers convert the string back to a date in the same culture, and the
    ''' century of 79 follows that culture's two-digit-year rule.
    ''' </summary>
    Public Function FrmtBasedate() As String ' Return The Base Date in Short Date format based on the region
        Dim DDesign, wstring, tstring, ltstring, usr_fmt As String
        usr_fmt = System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern
        wstring = "" 'This is the SEPERATOR Between DATA Used in all regions but one
        tstring = ""
        If InStr(usr_fmt, "/") > 0 Then
            wstring = "/"
        ElseIf InStr(usr_fmt, ".") > 0 Then
            wstring = "."
        ElseIf InStr(usr_fmt, "-") > 0 Then
            wstring = "-"
        Else
            'Do Nothing Base date can't be determined properly
        End If
        'First Part Month, Day, Year
        ltstring = usr_fmt
        DDesign = UCase(Left(ltstring, InStr(usr_fmt, wstring) - 1))
        If InStr(DDesign, "M") > 0 Then ' Is this The Month
            tstring = "12/"
        ElseIf InStr(DDesign, "D") > 0 Then ' Is this The Day
            tstring = "31/"
        Else 'Is this The Year
            tstring = "79/"
        End If
        'Second Part Month, Day, Year
        ltstring = Mid(ltstring, InStr(ltstring, wstring) + 1)
        DDesign = UCase(Left(ltstring, InStr(ltstring, wstring) - 1))
        If InStr(DDesign, "M") > 0 Then ' Is this The Month
            tstring = tstring & "12/"
        ElseIf InStr(DDesign, "D") > 0 Then ' Is this The Day
            tstring = tstring & "31/"
        Else 'Is this the year
            tstring = tstring & "79/"
        End If
        'Third Part Month, Day, Year
        DDesign = UCase(Mid(ltstring, InStr(ltstring, wstring) + 1))
        If InStr(DDesign, "M") > 0 Then ' Is this The Month
            tstring = tstring & "12"
        ElseIf InStr(DDesign, "D") > 0 Then ' Is this the Day
            tstring = tstring & "31"
        Else 'Must be the year
            tstring = tstring & "79"
        End If
        Return tstring

    End Function

    ''' <summary>
    ''' Writes Out and waits until count bytes are waiting or waittime seconds pass. It then reads
    ''' every waiting byte into ByteBuffer and puts the first count of them in Echo and Rsp. Fewer
    ''' than count bytes leave Echo empty and Rsp unassigned. It returns False only when a closed
    ''' port cannot be opened. An exception jumps to ComPortCheck, which reopens the port and
    ''' returns without resending, with the result still True.
    ''' </summary>
    Public Function SendChar(ByVal Out As String, Optional ByVal count As Int32 = 2, Optional ByVal waittime As Int32 = 1, Optional ByRef Rsp As String = "") As Boolean
        'Sends commands and waits for data returns after count is reached or after waittime has elapsed.
        Dim ncnt As Integer
        Dim indx As Integer
        Dim otimer As Double
        Dim ctimer As Double
        Dim ntrys As Int16

        ntrys = 1
        SendChar = True
        On Error GoTo ComPortCheck
        Echo = ""
        frmMain.Cursor = Windows.Forms.Cursors.WaitCursor

Check_Port:
        If frmMain.SerialPort1.IsOpen Then
        Else
            If SetSerialPort() = False Then Return False
        End If

        'send message to radio 
        frmMain.SerialPort1.DiscardInBuffer()
        frmMain.SerialPort1.DiscardOutBuffer()
        frmMain.SerialPort1.Write(Out)
        otimer = DateAndTime.Timer()
        Do
            ' Busy-waits on BytesToRead. Timer is in seconds, so the default waittime of 1 means
            ' about one second.
            ncnt = frmMain.SerialPort1.BytesToRead()
            ctimer = DateAndTime.Timer()
        Loop Until ncnt >= count Or ctimer > otimer + waittime
        ncnt = frmMain.SerialPort1.BytesToRead()
        ' A count of 0 skips this early exit, so the reply is read even when nothing arrived.
        If ncnt = 0 And count <> 0 Then
            Exit Function
        End If
        ' buf is one element longer than the bytes read. ByteBuffer receives every byte read,
        ' while Echo takes only the first count.
        Dim buf(ncnt) As Byte
        ByteBuffer = New Byte(ncnt) {}
        frmMain.SerialPort1.Read(buf, 0, ncnt)
        ByteBuffer = buf
        If ncnt < count Then Exit Function
        ' Bytes beyond count stay only in ByteBuffer.
        Echo = Chr(buf(0))
        For indx = 1 To count - 1
            Echo = Echo & Chr(buf(indx))
        Next
        Rsp = Echo
        Exit Function

ComPortCheck:
        If SetSerialPort() = False Then
            Debug.Print("trys " & ntrys)
        End If
    End Function 'SendChar

    ''' <summary>
    ''' Works like SendChar, but reads in chunks as they arrive and appends them to ByteBuffer,
    ''' stopping at count bytes or after waittime seconds. AUD_Dnld_Time records how long the wait
    ''' took, in seconds. Echo and Rsp receive the bytes from index 2 on only when at least count
    ''' bytes arrived; a short reply exits through ComPortCheck with Echo empty. On Error GoTo 0
    ''' lets exceptions reach the caller.
    ''' </summary>
    Public Sub SendCharAudio(ByVal Out As String, Optional ByVal count As Int32 = 2, Optional ByVal waittime As Int32 = 1, Optional ByRef Rsp As String = "")
        'Sends commands and waits for data returns after count is reached or after waittime has elapsed.
        Dim ncnt, indx As Integer
        Dim otimer As Double
        Dim ctimer As Double
        Dim Diff As Long = 0

        Dim bytebuf() As Byte
        On Error GoTo 0
        Echo = ""
        frmMain.Cursor = Windows.Forms.Cursors.WaitCursor

Check_Port:
        If frmMain.SerialPort1.IsOpen Then
        Else
            SetSerialPort()
        End If

        'send message to radio 
        frmMain.SerialPort1.DiscardInBuffer()
        frmMain.SerialPort1.DiscardOutBuffer()
        frmMain.SerialPort1.Write(Out)
        Application.DoEvents()
        otimer = DateAndTime.Timer()
        Do
            ' DoEvents inside the loop keeps the form responsive during long transfers.
            Application.DoEvents()
            ncnt = frmMain.SerialPort1.BytesToRead()
            ctimer = DateAndTime.Timer()
            If ncnt <> 0 Then
                ReDim bytebuf(ncnt)
                frmMain.SerialPort1.Read(bytebuf, 0, ncnt)
                Diff += ncnt
                ' Chunks are appended to ByteBuffer in arrival order, and Echo later skips its
                ' first two bytes.
                ReDim Preserve ByteBuffer(Diff)
                Array.Copy(bytebuf, 0, ByteBuffer, Diff - ncnt, ncnt)
            End If
        Loop Until Diff >= count Or ctimer > otimer + waittime

        AUD_Dnld_Time = ctimer - otimer
        If Diff = 0 And count <> 0 Then
            Exit Sub
        ElseIf Diff < count Then
            GoTo ComPortCheck
        End If

        Echo = ""
        For indx = 2 To ByteBuffer.Length - 1
            Echo = Echo & Chr(ByteBuffer(indx))
        Next indx
        Rsp = Echo
        Exit Sub

ComPortCheck:

    End Sub 'SendCharAudio

    ''' <summary>
    ''' Sends Out and collects the reply into ByteBuffer in the same way as SendCharAudio, but never
    ''' sets Echo or Rsp. Echo is emptied at the start, so callers read the result from ByteBuffer
    ''' only. The final check uses the size of the last poll, and the routine ends there either way.
    ''' </summary>
    Public Sub ProgramAudio(ByVal Out As String, Optional ByVal count As Int32 = 2, Optional ByVal waittime As Int32 = 1, Optional ByRef Rsp As String = "")
        'Sends commands and waits for data returns after count is reached or after waittime has elapsed.
        Dim ncnt As Integer
        Dim otimer As Double
        Dim ctimer As Double
        Dim Diff As Integer = 0

        Dim bytebuf() As Byte
        On Error GoTo 0
        Echo = ""
        frmMain.Cursor = Windows.Forms.Cursors.WaitCursor

Check_Port:
        If frmMain.SerialPort1.IsOpen Then
        Else
            SetSerialPort()
        End If

        'send message to radio 
        frmMain.SerialPort1.DiscardInBuffer()
        frmMain.SerialPort1.DiscardOutBuffer()
        frmMain.SerialPort1.Write(Out)
        Application.DoEvents()
        otimer = DateAndTime.Timer()
        Do
            ncnt = frmMain.SerialPort1.BytesToRead()
            ctimer = DateAndTime.Timer()
            If ncnt <> 0 Then
                ReDim bytebuf(ncnt)
                frmMain.SerialPort1.Read(bytebuf, 0, ncnt)
                Diff += ncnt
                ReDim Preserve ByteBuffer(Diff)
                Array.Copy(bytebuf, 0, ByteBuffer, Diff - ncnt, ncnt)
            End If
        Loop Until Diff >= count Or ctimer > otimer + waittime
        If ncnt = 0 And count <> 0 Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Sends Out and polls until ChkCHR appears in the reply or waittime seconds pass, then returns
    ''' the last text in Rsp. Echo is rebuilt from each poll's chunk alone, so ChkCHR must arrive
    ''' within one chunk. Because bytebuf has one element more than was read, Echo ends with that
    ''' extra element, and an empty poll makes Echo Chr(0). A timeout returns the same way as
    ''' success, so the caller must check Rsp. Exceptions reopen the port through ComPortCheck
    ''' without resending.
    ''' </summary>
    Public Sub SendCharFlash(ByVal Out As String, Optional ByVal count As Int32 = 2, Optional ByVal waittime As Int32 = 1, Optional ByRef Rsp As String = "", Optional ByVal ChkCHR As String = "1")
        'Sends commands and waits for data returns after count is reached or after waittime has elapsed.
        Dim numread As Integer
        Dim indx As Integer
        Dim otimer As Double
        Dim ctimer As Double
        Dim ntrys As Int16 = 1
        Dim bytebuf(2) As Byte

        On Error GoTo ComPortCheck
        Echo = ""
        frmMain.Cursor = Windows.Forms.Cursors.WaitCursor

Check_Port:
        If frmMain.SerialPort1.IsOpen Then
        Else
            ' If the port was closed, it is opened first; the call returns without sending only
            ' when it cannot be opened.
            If SetSerialPort() = False Then Exit Sub
        End If

        'send message to radio 
        frmMain.SerialPort1.DiscardInBuffer()
        frmMain.SerialPort1.DiscardOutBuffer()
        frmMain.SerialPort1.Write(Out)
        otimer = DateAndTime.Timer()
        Do
            numread = frmMain.SerialPort1.BytesToRead()
            ReDim bytebuf(numread)
            ' Mono's Read waits for data even when asked for none, which would stop the timeout.
            If numread > 0 Then frmMain.SerialPort1.Read(bytebuf, 0, numread)
            Echo = Chr(bytebuf(0))
            For indx = 1 To numread
                Echo = Echo & Chr(bytebuf(indx))
            Next
            ctimer = DateAndTime.Timer()
        Loop Until InStr(Echo, ChkCHR) <> 0 Or ctimer > otimer + waittime
        Rsp = Echo
        Exit Sub

ComPortCheck:
        If SetSerialPort() = False Then
            Debug.Print("trys " & ntrys)
        End If
    End Sub ' SendCharFlash

    ' read 32 bytes to buffer
    Private Sub rblock(ByRef faddr As Int32, ByRef fbuf() As Byte)
        Dim lo, blk As Byte
        Dim i As Byte
        Dim Command As String

        blk = faddr \ 256
        lo = faddr Mod 256
        Command = "J" & Chr(blk)
        SendCmd(Command, Echo)

        If Command <> Echo Then
            MsgBox("Bad response to command")
            For i = 0 To 31
                fbuf(i) = 0
            Next
            Exit Sub
        End If
        SendChar(Chr(lo), 3, 1, Echo)
        Sleep(15)
        If Mid(Echo, 1, 2) <> Chr(lo) & Chr(lo) Then
            MsgBox("Bad response to command")
            For i = 0 To 31
                fbuf(i) = 0
            Next
            Exit Sub
        End If
        fbuf(0) = Asc(Mid(Echo, 3, 1)) 'parse serial data
        For i = 1 To 31 Step 2
            SendChar(Chr(&H1A), 4, 1, Echo) 'send 4 chars
            Sleep(15)
            fbuf(i) = Asc(Mid(Echo, 3, 1))
            fbuf(i + 1) = Asc(Mid(Echo, 4, 1))
        Next i
    End Sub 'rblock

    ''' <summary>
    ''' Sends Cmd one character at a time. A character counts as accepted only when the radio echoes
    ''' it twice, as "JJ" for "J"; otherwise it is resent after a 50 ms pause. The whole attempt
    ''' stops after 4 seconds. Echo ends holding just the accepted prefix, so a caller compares it
    ''' with Cmd to tell whether every character got through, as rblock does.
    ''' </summary>
    Sub SendCmd(ByRef Cmd As String, ByRef Echo As String)
        Dim ccnt As Int16 = 0
        Dim timeout As Single
        Dim ncnt As Int16
        Dim schar, rchar As String
        Dim accepted As String = ""

        ncnt = Len(Cmd)
        timeout = DateAndTime.Timer()
        ccnt = 1
        Do
            rchar = Mid(Cmd, ccnt, 1)
            schar = rchar & rchar
            SendChar(rchar, 2, 1, Echo)
            Sleep(20)
            If Left(Echo, 2) = schar Then
                accepted = accepted & Left(schar, 1)
                ccnt = ccnt + 1
            Else
                Sleep(50)
            End If
        Loop Until ccnt > ncnt Or DateAndTime.Timer() >= timeout + 4
        Debug.Print(ccnt & " " & ncnt & "  " & (DateAndTime.Timer() - timeout))
        Echo = accepted
    End Sub 'SendCmd

    ''' <summary>
    ''' Shows the status panel on top and updates whichever of the two labels is given non-empty
    ''' text; an empty string keeps that label's current text.
    ''' </summary>
    Public Sub UpdateStatusBarText(ByRef inTxt As String, ByRef inTxt2 As String)
        frmMain.pnlStatus.Visible = True
        frmMain.pnlStatus.BringToFront()
        If inTxt <> "" Then
            frmMain.LabelStatus.Text = inTxt
        End If
        If inTxt2 <> "" Then
            frmMain.LabelStatus2.Text = inTxt2
        End If
        frmMain.Refresh()
    End Sub

    ''' <summary>
    ''' Shows the progress bar at 0 for a transfer; ProgramRadio then sets it as a percentage.
    ''' </summary>
    Public Sub SetStatusBar()
        frmMain.ProgressBar1.Visible = True
        frmMain.ProgressBar1.Value = 0
        frmMain.Refresh()
    End Sub

    ''' <summary>
    ''' Hides the panel and the bar together and restores Maximum to 100, the range that
    ''' ProgramRadio's percentage relies on.
    ''' </summary>
    Public Sub ResetStatusBar()
        frmMain.pnlStatus.Visible = False
        frmMain.ProgressBar1.Visible = False
        frmMain.ProgressBar1.Value = 0
        frmMain.ProgressBar1.Maximum = 100
    End Sub

    ''' <summary>
    ''' Hides only the progress bar and keeps the status panel visible, as ListenForModel does while
    ''' pinging.
    ''' </summary>
    Public Sub HideStatusBar()
        frmMain.ProgressBar1.Visible = False
        frmMain.ProgressBar1.Value = 0
        frmMain.Refresh()
    End Sub

    Public Function digitalBoardOK() As Int16
    End Function

End Module
