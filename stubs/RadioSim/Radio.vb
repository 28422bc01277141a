' Stands in for the radio on its programming cable: a pseudo-terminal linked as COM<n>, a
' 1024-byte memory image, two voice message slots and a firmware loader, answering LMPCPS's
' serial protocol; while it runs, its cable is plugged in as a USB device file for the
' System.Management stand-in.
Public Class Radio
    Implements IDisposable

    Public Const SlotBytes As Integer = &H18000

    ' Settings, read by Start.
    Public Folder As String = Environment.CurrentDirectory
    Public ComNumber As Integer = 5
    Public RadioID As Byte = &HC6
    Public ModelNumber As Byte = &H1
    Public Revision As String = "04"
    Public Loader As Boolean
    Public ImageFile As String = ""
    Public Password As String = ""
    ''' <summary>
    ''' Gets one line for each command acted on, when set.
    ''' </summary>
    Public Log As TextWriter

    ' State, for tests to read.
    Public ReadOnly Memory As Byte() = New Byte(1023) {}
    Public ReadOnly Audio As Byte()() = {Nothing, New Byte(SlotBytes - 1) {}, New Byte(SlotBytes - 1) {}}
    Public Transmit As Integer          '0 off, 1 or 2 as set by *911 / *912
    Public TuningChannel As String = "" '"0B" transmit, "0C" receive
    Public PlayedSlot As Integer
    Public FirmwareBytes As Integer     'data bytes of the S-records the loader took

    ''' <summary>
    ''' The .rdf record as LMPCPS writes it.
    ''' </summary>
    Structure RadioFile
        <VBFixedString(5)> Dim FileID As String
        <VBFixedArray(12)> Dim Future() As Byte
        Dim RadioType As Byte
        <VBFixedString(20)> Dim ModelName As String
        Dim fwrev As Single
        Dim BufLen As Integer
        <VBFixedArray(1023)> Dim Buf() As Byte
    End Structure

    Private master As Integer = -1
    Private slave As Integer = -1
    Private worker As Thread
    Private stopping As Boolean
    Private ReadOnly answer As New MemoryStream
    Private cmd As String = ""
    Private writeAt As Integer = -1     'next address of an open *02 block
    Private written As Integer
    Private pair As String = ""
    Private audioSlots As Integer()
    Private audioAt As Integer
    Private recordSlot As Integer = -1 'slot being recorded, -1 none
    Private recordDue As Date
    Private srec As Text.StringBuilder
    Private header As String = ""

    Public ReadOnly Property PortName As String
        Get
            Return "COM" & ComNumber
        End Get
    End Property

    Public ReadOnly Property PortPath As String
        Get
            Return Path.Combine(Folder, PortName)
        End Get
    End Property

    Public ReadOnly Property DeviceFile As String
        Get
            Dim devices As String = Environment.GetEnvironmentVariable("USB_DEVICES")
            If String.IsNullOrEmpty(devices) Then devices = Path.Combine(Path.GetTempPath(), "usb-devices")
            Return Path.Combine(devices, PortName)
        End Get
    End Property

#Region "Start and stop"
    Public Sub Start()
        If ImageFile = "" Then
            DefaultImage()
        ElseIf New FileInfo(ImageFile).Length = Memory.Length Then
            File.ReadAllBytes(ImageFile).CopyTo(Memory, 0)
        Else
            Dim rec As New RadioFile
            Dim n As Integer = FreeFile()
            FileOpen(n, ImageFile, OpenMode.Binary, OpenAccess.Read)
            FileGet(n, rec)
            FileClose(n)
            rec.Buf.CopyTo(Memory, 0)
        End If
        If Password <> "" Then
            For i As Integer = 0 To 8
                Memory(187 + i) = If(i < Password.Length, CByte(AscW(Password(i))), CByte(&HFF))
            Next
        End If

        master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then Throw New IOException("No pseudo-terminal")
        Dim slaveName As String = Marshal.PtrToStringAnsi(ptsname(master))
        ' Held open, raw, so the line discipline echoes nothing and the master never reads EIO.
        slave = open(slaveName, O_RDWR Or O_NOCTTY)
        Dim tio(255) As Byte
        tcgetattr(slave, tio)
        cfmakeraw(tio)
        tcsetattr(slave, 0, tio)
        File.Delete(PortPath)
        If symlink(slaveName, PortPath) <> 0 Then Throw New IOException("Cannot link " & PortPath)
        Directory.CreateDirectory(Path.GetDirectoryName(DeviceFile))
        File.WriteAllText(DeviceFile, "USB\VID_0425&PID_041C\5&2A1B&0&" & ComNumber & vbLf & "Programming Cable (" & PortName & ")" & vbLf)

        stopping = False
        worker = New Thread(AddressOf Run) With {.IsBackground = True}
        worker.Start()
    End Sub

    ''' <summary>
    ''' Unplugs the cable and removes the port.
    ''' </summary>
    Public Sub [Stop]()
        If worker Is Nothing Then Return
        stopping = True
        worker.Join(2000)
        worker = Nothing
        File.Delete(DeviceFile)
        File.Delete(PortPath)
        close(slave)
        close(master)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
    End Sub

    Private Sub DefaultImage()
        Array.Clear(Memory, 0, Memory.Length)
        ' Channel 0: 151.625 MHz directly stored (strToFreq code &H32EA) both ways, tone index
        ' &H13, squelch index 2.
        Poke(32, &H32, &HEA, &H32, &HEA, 0, &H13, 0, 0, 0, 2)
        Poke(144, &H40, &H0)             'VHF tuning frequency, 160 MHz
        PokeText(152, "DEMO CUSTOMER")
        For i As Integer = 187 To 195    'no password
            Memory(i) = &HFF
        Next
        PokeText(196, "123")             'finger code
        PokeText(224, "CS12345678PC87654321") 'case and board serial numbers
        For i As Integer = 0 To 31       'alignment values and their different defaults
            Memory(832 + i) = CByte(&H40 + i)
            Memory(864 + i) = CByte(&H60 + i)
        Next
        Memory(896) = ModelNumber
        Memory(900) = &HAB
        PokeText(901, "C123456")         'FCC ID
        ' Limits: UHF 450-470 MHz, aligned at 460; VHF 150-174 MHz, aligned at 160.
        Poke(911, &H5F, &H40, &H6B, &HC0, &H65, &H80, &H30, &H60, &H55, &HE0, &H40, &H0)
        Poke(923, 24, 12)                'made in week 12 of 2024
        ' Nine two-tone entries: flags, tone 1 divisor, duration, tone 2 divisor, duration;
        ' tone = 3000000 / divisor, here 500 to 600 Hz and 1000 Hz.
        For i As Integer = 0 To 8
            Dim divisor As Integer = 5000 + 100 * i
            Poke(960 + 7 * i, 0, divisor \ 256, divisor Mod 256, &H20, &HB, &HB8, &H20)
        Next
    End Sub

    Private Sub Poke(ByVal address As Integer, ByVal ParamArray values() As Integer)
        For i As Integer = 0 To values.Length - 1
            Memory(address + i) = CByte(values(i))
        Next
    End Sub

    Private Sub PokeText(ByVal address As Integer, ByVal s As String)
        Poke(address, s.Select(Function(c) AscW(c)).ToArray())
    End Sub
#End Region

#Region "Serial protocol"
    Private Sub Run()
        Dim buf(4095) As Byte
        Dim fds() As PollFd = {New PollFd With {.fd = master, .events = POLLIN}}
        Do Until stopping
            If recordSlot >= 0 AndAlso Now >= recordDue Then
                For Each s As Integer In Slots(recordSlot)
                    RecordTone(Audio(s))
                Next
                Report("*60" & recordSlot & " recorded")
                recordSlot = -1
                Put("0" & vbCr)
                Send()
            End If
            If poll(fds, 1, 50) > 0 Then
                Dim n As Integer = read(master, buf, New IntPtr(buf.Length))
                If n <= 0 Then Thread.Sleep(50)
                For i As Integer = 0 To n - 1
                    Take(buf(i))
                Next
                Send()
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Acts on one received byte; the answer collects in answer.
    ''' </summary>
    Private Sub Take(ByVal b As Byte)
        Dim c As Char = ChrW(b)
        If audioSlots IsNot Nothing Then
            Audio(audioSlots(audioAt \ SlotBytes))(audioAt Mod SlotBytes) = b
            audioAt += 1
            If audioAt Mod 16 = 0 Then Put("1")
            If audioAt = audioSlots.Length * SlotBytes Then
                Report("*96 took " & audioAt & " bytes")
                audioSlots = Nothing
            End If
        ElseIf srec IsNot Nothing Then
            If c <> ControlChars.Cr Then
                srec.Append(c)
            Else
                Dim good As Boolean = Record(srec.ToString())
                Report(Left(srec.ToString(), 2) & If(good, " record", " record bad") & If(Loader, "", ", restarted: revision " & Revision & ", " & FirmwareBytes & " bytes of firmware"))
                Put(If(good, "1", "0"))
                srec = Nothing
            End If
        ElseIf Loader AndAlso c = "S"c AndAlso cmd = "" AndAlso writeAt < 0 Then
            srec = New Text.StringBuilder("S")
        ElseIf Loader AndAlso c = "?"c Then
            Put("!!")
        ElseIf writeAt >= 0 AndAlso c = ControlChars.Cr Then
            Put(vbCr & vbCr & vbCr & vbLf)
            Report("*02" & (writeAt - written).ToString("X4") & " wrote " & written & " bytes")
            writeAt = -1
        Else
            Put(c & c)
            If writeAt >= 0 Then
                If Uri.IsHexDigit(c) Then pair &= c
                If pair.Length = 2 Then
                    If writeAt < Memory.Length Then Memory(writeAt) = Convert.ToByte(pair, 16)
                    writeAt += 1
                    written += 1
                    pair = ""
                End If
            ElseIf cmd <> "" OrElse c = "*"c Then
                cmd &= c
                Command()
            ElseIf recordSlot >= 0 AndAlso (c = "1"c OrElse c = "2"c) Then
                recordSlot = AscW(c) - 48   '*601 + slot: the microphone form
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts on cmd once it is complete; an unknown command is dropped.
    ''' </summary>
    Private Sub Command()
        Dim address As Integer
        Dim digit As Integer = AscW(cmd(cmd.Length - 1)) - 48
        Select Case Left(cmd, 3)
            Case "*", "*0", "*6", "*7", "*9"
                Return
            Case "*07"
                Put(RadioID.ToString("X2") & ModelNumber.ToString("X2") & vbCrLf)
            Case "*06"
                Put(Revision & vbCrLf)
            Case "*08"
                Put(Memory)
                Put(ChrW(Memory.Sum(Function(x) CInt(x)) Mod 256) & vbCrLf)
            Case "*00"
                Put(Space(6) & vbCrLf)
            Case "*99"
                Loader = True
                FirmwareBytes = 0
            Case "*02", "*03"
                If cmd.Length < 7 Then Return
                If Integer.TryParse(Mid(cmd, 4), Globalization.NumberStyles.AllowHexSpecifier, Nothing, address) Then
                    If cmd(2) = "3"c Then
                        Put(":" & Peek(address).ToString("X2") & Peek(address + 1).ToString("X2") & vbCrLf)
                    Else
                        writeAt = address
                        written = 0
                        pair = ""
                    End If
                End If
            Case "*77"
                If cmd.Length < 5 Then Return
                TuningChannel = Mid(cmd, 4)
                Put(vbCrLf)
            Case "*91"
                If cmd.Length < 4 Then Return
                Transmit = digit
                Put(vbCr)
            Case "*60", "*61", "*96", "*97"
                If cmd.Length < 4 Then Return
                If digit < 0 OrElse digit > 2 Then Exit Select
                If cmd(2) = "0"c Then
                    Put("1")
                    recordSlot = digit
                    recordDue = Now.AddSeconds(1)
                ElseIf cmd(2) = "1"c Then
                    PlayedSlot = digit
                ElseIf cmd(2) = "6"c Then
                    audioSlots = Slots(digit)
                    audioAt = 0
                Else
                    For Each s As Integer In Slots(digit)
                        Put(Audio(s))
                    Next
                    Put(vbCrLf & "0")
                End If
            Case Else
                cmd = ""
                Return
        End Select
        If Not cmd.StartsWith("*02") Then Report(cmd)
        cmd = ""
    End Sub

    Private Function Peek(ByVal address As Integer) As Byte
        Return If(address < Memory.Length, Memory(address), CByte(&HFF))
    End Function

    ''' <summary>
    ''' Slot 0 means both slots.
    ''' </summary>
    Private Shared Function Slots(ByVal slot As Integer) As Integer()
        Return If(slot = 0, {1, 2}, {slot})
    End Function

    ''' <summary>
    ''' Checks one S-record (S0-S9: hex pairs, byte count, ones' complement checksum) and takes
    ''' it; a good end record restarts the radio with the revision its S0 header named.
    ''' </summary>
    Private Function Record(ByVal line As String) As Boolean
        If line.Length < 6 Then Return False
        Dim kind As Integer = AscW(line(1)) - 48
        Dim hex As String = line.Substring(2)
        If kind < 0 OrElse kind > 9 OrElse hex.Length Mod 2 <> 0 OrElse Not hex.All(AddressOf Uri.IsHexDigit) Then Return False
        Dim bytes As Byte() = Enumerable.Range(0, hex.Length \ 2).Select(Function(i) Convert.ToByte(hex.Substring(2 * i, 2), 16)).ToArray()
        Dim data As Integer = bytes.Length - 2 - {2, 2, 3, 4, 2, 2, 3, 4, 3, 2}(kind)
        If bytes(0) <> bytes.Length - 1 OrElse data < 0 Then Return False
        If (Not bytes.Take(bytes.Length - 1).Sum(Function(x) CInt(x)) And &HFF) <> bytes(bytes.Length - 1) Then Return False
        Select Case kind
            Case 0
                header = New String(bytes.Skip(bytes.Length - 1 - data).Take(data).Select(Function(x) ChrW(x)).ToArray())
            Case 1 To 3
                ' Only the count of data bytes is kept here and the record itself is dropped,
                ' unlike the radio's loader, which writes each record before it answers "1"; the
                ' later "restart" only leaves loader mode and takes the last two characters of the
                ' S0 header as the new revision.
                FirmwareBytes += data
            Case 7 To 9
                Loader = False
                If header.Length >= 2 Then Revision = Right(header, 2)
        End Select
        Return True
    End Function

    ''' <summary>
    ''' An 8-bit tone at 8000 samples a second whose pitch tells when it was recorded.
    ''' </summary>
    Private Shared Sub RecordTone(ByVal slot As Byte())
        ' The slot gets a made-up sine wave rather than recorded sound. Its pitch, 300 to 1299 Hz
        ' taken from the tick count, only lets one recording be told apart from another.
        Dim hz As Integer = 300 + Environment.TickCount Mod 1000
        For i As Integer = 0 To slot.Length - 1
            slot(i) = CByte(128 + 100 * Math.Sin(2 * Math.PI * hz * i / 8000))
        Next
    End Sub

    Private Sub Put(ByVal s As String)
        Put(s.Select(Function(c) CByte(AscW(c))).ToArray())
    End Sub

    Private Sub Put(ByVal bytes As Byte())
        answer.Write(bytes, 0, bytes.Length)
    End Sub

    ''' <summary>
    ''' Sends the collected answer in one write, so the program finds it whole.
    ''' </summary>
    Private Sub Send()
        Dim bytes As Byte() = answer.ToArray()
        answer.SetLength(0)
        If bytes.Length = 0 Then Return
        Dim pin As GCHandle = GCHandle.Alloc(bytes, GCHandleType.Pinned)
        Dim done As Integer = 0
        Do While done < bytes.Length And Not stopping
            Dim n As Integer = write(master, pin.AddrOfPinnedObject() + done, New IntPtr(bytes.Length - done))
            If n > 0 Then done += n Else Thread.Sleep(10)
        Loop
        pin.Free()
    End Sub

    Private Sub Report(ByVal line As String)
        If Log IsNot Nothing Then Log.WriteLine(line)
    End Sub
#End Region

#Region "libc"
    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100
    Private Const POLLIN As Short = 1

    Private Structure PollFd
        Dim fd As Integer
        Dim events As Short
        Dim revents As Short
    End Structure

    Private Declare Function posix_openpt Lib "libc" (ByVal flags As Integer) As Integer
    Private Declare Function grantpt Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function unlockpt Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function ptsname Lib "libc" (ByVal fd As Integer) As IntPtr
    Private Declare Ansi Function open Lib "libc" (ByVal path As String, ByVal flags As Integer) As Integer
    Private Declare Function close Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function tcgetattr Lib "libc" (ByVal fd As Integer, ByVal termios As Byte()) As Integer
    Private Declare Sub cfmakeraw Lib "libc" (ByVal termios As Byte())
    Private Declare Function tcsetattr Lib "libc" (ByVal fd As Integer, ByVal action As Integer, ByVal termios As Byte()) As Integer
    Private Declare Ansi Function symlink Lib "libc" (ByVal target As String, ByVal link As String) As Integer
    Private Declare Function poll Lib "libc" (ByVal fds As PollFd(), ByVal count As Integer, ByVal timeout As Integer) As Integer
    Private Declare Function read Lib "libc" (ByVal fd As Integer, ByVal buf As Byte(), ByVal count As IntPtr) As Integer
    Private Declare Function write Lib "libc" (ByVal fd As Integer, ByVal buf As IntPtr, ByVal count As IntPtr) As Integer
#End Region

End Class
