''' <summary>
''' State shared by the forms and modules: the cable, the model read or opened, the file records
''' and the audio buffers.
''' </summary>
Module Globals

#Region "Cable"
    Public CurrComPort As Short
    Public Searching4Com As Boolean
    Public USB_Conn As Integer
    Public Connected As Boolean
#End Region

#Region "Form editing"
    Public OldValue As String = ""
    Public MyLength As Integer
    Public msgtext As String = ""
    Public msgtitle As String = ""
    Public MyCancel As Boolean
    Public AppPath As String = Application.StartupPath

    Public Enum KeyAscii_Enum
        BACKSPACE = 8
        [RETURN] = 13
        ESCAPE = 27
    End Enum
#End Region

#Region "Radio"
    ' A full read is 1029 characters: the two echo characters, these bytes, the checksum and two
    ' more.
    Public Const EepromBytes As Integer = 1024
    Public RadioType As Byte
    Public ModelName As String = ""
    Public fwrev As Single
    Public ModelNumber As Integer
    Public ModelDescription As String = ""
    Public InBoot As Boolean
    Public PWPPassed As Boolean
    Public LastPW As String = ""
    Public CurrFingerCode As String = ""
    Public TXing As Boolean
    Public DigitalMode As Boolean
#End Region

#Region "Files"
    ''' <summary>
    ''' The .rdf record. readData checks the first five bytes for the file ID, and only the first
    ''' 1024 bytes of Buf are used.
    ''' </summary>
    Structure t_RadioFile
        <VBFixedString(5)> Dim FileID As String
        <VBFixedArray(12)> Dim Future() As Byte
        Dim RadioType As Byte
        <VBFixedString(20)> Dim ModelName As String
        Dim fwrev As Single
        Dim BufLen As Integer
        <VBFixedArray(EepromBytes - 1)> Dim Buf() As Byte
    End Structure

    ''' <summary>
    ''' The .snd record: the file ID "RRAD1", then the audio as read from the radio, echo included.
    ''' </summary>
    Structure t_AudioFile
        <VBFixedString(5)> Dim FileID As String
        Dim MessagesRecorded As Byte
        Dim MessagesEnabled As Byte
        Dim BufLen As Integer
        Dim Buf() As Byte
    End Structure

    Public DestRadio As t_RadioFile = New t_RadioFile With {.Future = New Byte(12) {}, .Buf = New Byte(EepromBytes - 1) {}}
    Public SourceRadio As t_RadioFile
    Public openFileDialog1 As New OpenFileDialog
    Public SaveFileDialog1 As New SaveFileDialog
    Public open_FW_FileDialog As New OpenFileDialog
#End Region

#Region "Audio"
    Public Audio_File_Name As String = ""
    Public WavFileLocation As String = ""
    Public SNDFileLocation As String = ""
    Public ByteBuffer() As Byte
    Public AudioBuffer() As Byte
    Public AudioData As t_AudioFile
    Public AUD_Dnld_Time As Double
    Public _diaDotSndSave As Boolean
#End Region

End Module
