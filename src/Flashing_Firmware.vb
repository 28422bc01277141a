Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Sends a firmware file of Motorola S-records to the radio's loader. A working radio goes to its
''' loader on "*99"; the loader answers "!!" to "?", takes one record a line, ended by CR, and
''' answers "1" for each record it has written. After the end record it starts the new firmware.
''' </summary>
Module Flashing_Firmware
    Public Filename As String = ""

    ' Flash size of each processor; a data record must lie inside it.
    Private Const KL25_FLASH As Integer = &H20000
    Private Const KL27_FLASH As Integer = &H10000

    Public Sub UpgradeFirmware_KL25(ByVal path As String)
        UpgradeFirmware(path, KL25_FLASH)
    End Sub

    Public Sub UpgradeFirmware_KL27(ByVal path As String)
        UpgradeFirmware(path, KL27_FLASH)
    End Sub

    ''' <summary>
    ''' Reached when the ping finds the radio in its loader. With no model read yet the loader's
    ''' own model answer names the processor, then the user picks the file.
    ''' </summary>
    Public Sub EnterUpgradeFirmware()
        If ProcType <> 4 And ProcType <> 5 Then
            SendCommandToRadio("*07", 8, Echo, 6)
            For Each Model As t_RadioModel In RadioList
                If Model.ModelNumber = Val("&H" & Mid(Echo, 5, 2)) Then ProcType = Model.ProcType
            Next
        End If
        GetFirmwareFile()
    End Sub

    ''' <summary>
    ''' Returns the index of the first record that is not a well-formed S-record inside the flash,
    ''' -1 when all are good and the last one ends the file.
    ''' </summary>
    Public Function BadRecord(ByVal Records() As String, ByVal FlashSize As Integer) As Integer
        Dim i, j, Sum, AddrLen, Addr As Integer
        For i = 0 To Records.Length - 1
            If Not Regex.IsMatch(Records(i), "^S[0-35-9]([0-9A-Fa-f]{2}){3,}$") Then Return i
            Dim Bytes(Len(Records(i)) \ 2 - 2) As Integer
            Sum = 0
            For j = 0 To Bytes.Length - 1
                Bytes(j) = Convert.ToInt32(Mid(Records(i), 3 + j * 2, 2), 16)
                Sum += Bytes(j)
            Next
            ' The count covers address, data and checksum; the checksum makes the sum end in FF.
            If Bytes(0) <> Bytes.Length - 1 Or Sum Mod 256 <> 255 Then Return i
            AddrLen = Val(Mid("2234023432", Val(Mid(Records(i), 2, 1)) + 1, 1))
            If AddrLen > Bytes.Length - 2 Then Return i
            If InStr("123", Mid(Records(i), 2, 1)) > 0 Then
                Addr = 0
                For j = 1 To AddrLen
                    Addr = Addr * 256 + Bytes(j)
                Next
                If Addr + Bytes.Length - 2 - AddrLen > FlashSize Then Return i
            End If
        Next
        If Records.Length = 0 OrElse InStr("789", Mid(Records(Records.Length - 1), 2, 1)) = 0 Then Return Records.Length - 1
        Return -1
    End Function

    Private Sub UpgradeFirmware(ByVal path As String, ByVal FlashSize As Integer)
        Dim Records() As String
        Dim i As Integer
        Filename = path
        Try
            Records = File.ReadAllLines(path).Select(Function(l) Trim(l)).Where(Function(l) l <> "").ToArray()
        Catch ex As Exception
            MsgBox("Can not read " & path & " " & ex.Message, MsgBoxStyle.Critical, "Cannot Upgrade Firmware!")
            EndUpgrade()
            Exit Sub
        End Try
        i = BadRecord(Records, FlashSize)
        If i >= 0 Then
            MsgBox("Line " & (i + 1) & " of " & path & " is not a valid firmware record for this radio. Nothing was sent.", MsgBoxStyle.Critical, "Cannot Upgrade Firmware!")
            EndUpgrade()
            Exit Sub
        End If

        ' A working radio answers "??" and is sent to its loader first.
        SendChar("?", 2, 1, Echo)
        If Echo = "??" Then
            SendCommandToRadio("*99", 2, Echo, 6)
            Sleep(100)
            SendChar("?", 2, 1, Echo)
        End If
        If Echo <> "!!" Then
            MsgBox("Radio is not detected!", MsgBoxStyle.Critical, "No Radio!")
            EndUpgrade()
            Exit Sub
        End If

        UpdateStatusBarText("Updating Firmware", "Sending " & System.IO.Path.GetFileName(path) & "...")
        SetStatusBar()
        For i = 0 To Records.Length - 1
            SendCharFlash(Records(i) & vbCr, 1, 5, Echo, "1")
            If InStr(Echo, "1") = 0 Then
                MsgBox("The radio did not take line " & (i + 1) & ". Please try the update again.", MsgBoxStyle.Critical, "Firmware Update Failed!")
                EndUpgrade()
                Exit Sub
            End If
            frmMain.ProgressBar1.Value = (i + 1) * 100 \ Records.Length
            Application.DoEvents()
        Next
        InBoot = False
        MsgBox("Firmware update complete. Read the radio to see its new firmware version.", MsgBoxStyle.Information, "Firmware Updated")
        EndUpgrade()
    End Sub

    Private Sub EndUpgrade()
        ResetStatusBar()
        frmMain.Cursor = Cursors.Default
        frmMain.EnableMenus()
    End Sub

End Module
