' Handles the program's disk files: radio data files (.rdf) are saved and loaded through file
' dialogs, firmware S-record files are picked and sent to the upgrade routine for the processor
' type, and audio (.snd) files are written. Loading first checks the file header, the MURS model
' rule and SearchBy_File_Info, then copies the buffer and model fields into the shared globals, so
' a rejected file leaves the current data in place. Writes go through the structures DestRadio and
' AudioData, each tagged with a five-character ID.
Imports System.IO

Module DiskLayer

#Region "Save/Load from Disk Data File"

    Public Function saveRadioData() As Boolean

        ' Cancelling the dialog returns True, so a cancelled save is not treated as a failure;
        ' only writeData's result can give False.
        saveRadioData = False

        Call frmMain.Refresh()

        SaveFileDialog1.Filter = "Radio Data Files (*.rdf)|*.rdf"
        SaveFileDialog1.FilterIndex = 2

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim fname As String = SaveFileDialog1.FileName
            saveRadioData = DiskLayer.writeData(Types.RadioData, fname)
        Else
            saveRadioData = True
        End If
    End Function

    ''' <summary>
    ''' Writes DestRadio, not dataIn, as one binary record; any I/O error jumps to writeDatafail,
    ''' which closes the handle and returns False.
    ''' </summary>
    Public Function writeData(ByRef dataIn As Types.t_Radio, ByRef path As String) As Boolean

        Dim ifn As Short
        Dim i As Short

        On Error GoTo writeDatafail

        ifn = FileSystem.FreeFile()
        DestRadio.FileID = "RRCP5"

        ' Fills the thirteen Future bytes with 50 through 62 (i + 50 for i = 0 to 12) before every
        ' write.
        For i = 0 To 12
            DestRadio.Future(i) = CByte(i + 50)
        Next i

        FileSystem.FileOpen(ifn, path, OpenMode.Binary)
        FileSystem.FilePut(ifn, DestRadio)
        FileSystem.FileClose(ifn)

        Return True

writeDatafail:
        FileSystem.FileClose(ifn)
        Return False

    End Function

    Public Function readRadioData() As Boolean

        readRadioData = False

        Call frmMain.Refresh()

        openFileDialog1.Filter = "Radio Data Files (*.rdf)|*.rdf"
        openFileDialog1.FilterIndex = 2

        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Keeps only the folder of the chosen file: for "C:\r\a.rdf" (10 chars) and "a.rdf"
            ' (5), 10 - 5 - 1 = 4 gives "C:\r", so the next dialog opens there.
            openFileDialog1.InitialDirectory = Mid(openFileDialog1.FileName, 1, Len(openFileDialog1.FileName) - Len(openFileDialog1.SafeFileName) - 1)
            Dim fname As String = openFileDialog1.FileName
            If fname <> "" Then readRadioData = DiskLayer.readData(Types.RadioData, fname)
        Else
            ' Cancel sets MyCancel and leaves the result False.
            MyCancel = True
        End If

    End Function

    Public Function readData(ByRef dataIn As Types.t_Radio, ByRef path As String) As Boolean

        Dim ifn As Short
        Dim fname As String
        Dim i As Integer
        Const MAX_BUFFER As Integer = 65536
        Dim LocalBuf(MAX_BUFFER) As Byte
        Dim is_MURS As Boolean = False
        Dim FileType As Byte, FileModel As String, FileRev As Single

        On Error GoTo readDatafail

        ifn = FileSystem.FreeFile()

        FileSystem.FileOpen(ifn, path, OpenMode.Binary, OpenAccess.Read)

        ' Reads just the five ID characters; the file is then reopened so the full SourceRadio
        ' record is read from the start.
        fname = Space(5)

        FileSystem.FileGet(ifn, fname)

        If fname = "RRCP5" Then
            FileSystem.FileClose(ifn)

            FileSystem.FileOpen(ifn, path, OpenMode.Binary, OpenAccess.Read)

            FileSystem.FileGet(ifn, SourceRadio)

            ' Only the first EepromBytes bytes are taken from the file buffer into the local copy.
            For i = 0 To EepromBytes - 1
                LocalBuf(i) = SourceRadio.Buf(i)
            Next

            FileType = SourceRadio.RadioType
            FileModel = SourceRadio.ModelName
            FileModel = RTrim(FileModel)
            FileRev = SourceRadio.fwrev

            FileSystem.FileClose(ifn)

        Else
            ' On a wrong ID the file is closed, MyCancel is set and nothing global is changed.
            MsgBox("This doesn't appear to be a valid Radio data file...Please try again.", MsgBoxStyle.Critical, "Invalid Data File")
            readData = False
            FileSystem.FileClose(ifn)
            MyCancel = True
            Exit Function
        End If

        ' Masks off the top bit and reads the hex digits as a decimal number: &H95 And &H7F =
        ' &H15, Hex gives "15", Val gives 15.
        FileType = CByte(Val(Hex(FileType And &H7F)))

        ' A MURS programmer accepts only the four model names listed; any other model sets
        ' MyCancel and fails before the globals are touched.
        If MURS_Programmer Then
            Select Case FileModel
                Case "RQX-111M", "RQX-121M-XT", "RQX-117M", "RQX-127M-XT"
                    is_MURS = True
            End Select
            If Not is_MURS Then
                Beep()
                MsgBox("File is not a MURS Model! This programmer is for MURS models only!", MsgBoxStyle.Critical, "File Not MURS Model!")
                MyCancel = True
                Return (False)
            End If
        End If

        If Not SearchBy_File_Info(FileRev, FileType, FileModel) Then Return False

        ' inbuf and the model are replaced only after the header, MURS and firmware checks pass,
        ' so a rejected file leaves the current data in place.
        inbuf = LocalBuf
        RadioType = FileType
        ModelName = FileModel
        fwrev = FileRev

        ' The model properties step runs after the new data is committed, and a False there makes
        ' the whole load return False.
        If Not frmMain.ModelProperties() Then Return False

        Return True
readDatafail:
        FileSystem.FileClose(ifn)

        Return False

    End Function

#End Region

    Public Sub GetFirmwareFile()
        Dim path As String = ""

        ' Display the OpenFile dialog.
        open_FW_FileDialog.Filter = "Radio Data Files (*.srec)|*.srec"
        open_FW_FileDialog.FilterIndex = 1

        If open_FW_FileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            open_FW_FileDialog.InitialDirectory = Mid(open_FW_FileDialog.FileName, 1, Len(open_FW_FileDialog.FileName) - Len(open_FW_FileDialog.SafeFileName) - 1)
            path = open_FW_FileDialog.FileName 'Get file name

            ' ProcType 5 sends the file to the KL27 routine and 4 to the KL25 routine; any other
            ' value only shows a message. Menus are disabled and the status panel shown before the
            ' transfer starts.
            If ProcType = 5 Then
                If Not path = "" Then
                    Call frmMain.DisableMenus()
                    frmMain.pnlStatus.Visible = True
                    UpgradeFirmware_KL27(path) ' Download the srecord file to the unit
                End If

            ElseIf ProcType = 4 Then
                If Not path = "" Then
                    Call frmMain.DisableMenus()
                    frmMain.pnlStatus.Visible = True
                    UpgradeFirmware_KL25(path) ' Download the srecord file to the unit
                End If

            Else
                MsgBox("Cannot Upgrade Firmware!,wrong radio type or older hardware version", MsgBoxStyle.Critical, "Cannot Upgrade Firmware!")
                Exit Sub
            End If
        Else

            Exit Sub
        End If

    End Sub

#Region "Audio Files"

    Public Function SaveAudioFileName() As String
        Dim SaveDialog As New System.Windows.Forms.SaveFileDialog

        SaveAudioFileName = ""
        SaveDialog.Filter = "Digital Audio Files (*.snd)|*.snd"
        SaveDialog.FilterIndex = 2

        ' Uses the last remembered audio folder, or the application's startup folder when none is
        ' set yet.
        If SNDFileLocation = "" Then
            SaveDialog.InitialDirectory = Application.StartupPath
        Else
            SaveDialog.InitialDirectory = SNDFileLocation
        End If

        If SaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            SaveAudioFileName = SaveDialog.FileName
            ' Saves the chosen file's folder for the next dialog, trimming the name and separator
            ' as in readRadioData.
            SNDFileLocation = Mid(SaveDialog.FileName, 1, Len(SaveDialog.FileName) - Len(Path.GetFileName(SaveDialog.FileName)) - 1)
        End If

    End Function

    Public Function SaveAudioFile() As Boolean
        Dim ifn As Short

        ifn = FileSystem.FreeFile()
        SaveAudioFile = False
        'Save Audio.File

        Try
            ' The old file is deleted first, and any error is ignored, since a binary open does
            ' not truncate and a shorter new record would otherwise leave old bytes at the end.
            FileSystem.Kill(Audio_File_Name)

        Catch ex As Exception

        End Try


        Try
            FileSystem.FileOpen(ifn, Audio_File_Name, OpenMode.Binary)

        Catch myExc As Exception
            MsgBox("Can not access " & Audio_File_Name & " " & myExc.Message)
            FileSystem.FileClose(ifn)
            Exit Function

        End Try

        ' The record carries the "RRAD1" ID, the radio's messages-enabled flag and the length of
        ' ByteBuffer along with its bytes.
        AudioData.FileID = "RRAD1"
        AudioData.MessagesEnabled = RadioData.MessageData.MessagesEnabled
        AudioData.BufLen = ByteBuffer.Length
        AudioData.Buf = ByteBuffer

        FileSystem.FilePut(ifn, AudioData)
        FileSystem.FileClose(ifn)
        SaveAudioFile = True

    End Function

#End Region

End Module
