''' <summary>
''' The models this program knows, the flags frmMain.ModelProperties sets from them, and one
''' frequency table per band.
''' </summary>
Module ModelSupport

    ''' <summary>
    ''' The transmitter set-up that TuningComm uses while a model is tuned.
    ''' </summary>
    Public Enum t_Tunings
        VHF60W
        VHF150WS3100
        UHF
        UHFLOW38
        UHFLOW43
        UHFMICTYPEH4
        UHFMICTYPEH4_DIG
        NXDN_TX
        NXDN_DUALMODE
        NXDN_DUALMODE_TX
        _700M_NXDN_TX
        _700MNEW_NXDN_TX
        DMRTX
    End Enum

    Structure t_RadioModel
        Dim Name As String
        Dim Description As String
        Dim RType As Byte           'radio ID with its high bit cleared, read as decimal
        Dim ModelNumber As Integer
        Dim MinRev As Single        'oldest firmware this program supports
        Dim MemMapId As Int16       'only map 46 may be written
        Dim VHF As Boolean
        Dim NXDN As Boolean
        Dim DMR As Boolean
        Dim MURS As Boolean
        Dim Narr3125 As Boolean     '3.125 kHz channel steps
        Dim Wideband As Boolean
        Dim DigitalAudio As Boolean 'messages from .snd files
        Dim ProcType As Byte        '4 = KL25, 5 = KL27
        Dim Tuning As t_Tunings
    End Structure

    Public RadioList() As t_RadioModel = {
        New t_RadioModel With {.Name = "RQX-101", .Description = "RQX-101 VHF", .RType = 46, .ModelNumber = &H1, .MinRev = 46.0, .MemMapId = 46,
                               .VHF = True, .Narr3125 = True, .Wideband = True, .DigitalAudio = True, .ProcType = 4, .Tuning = t_Tunings.VHF60W},
        New t_RadioModel With {.Name = "RQX-111M", .Description = "RQX-111M VHF MURS", .RType = 46, .ModelNumber = &H11, .MinRev = 46.0, .MemMapId = 46,
                               .VHF = True, .MURS = True, .Wideband = True, .DigitalAudio = True, .ProcType = 4, .Tuning = t_Tunings.VHF60W},
        New t_RadioModel With {.Name = "RQX-117M", .Description = "RQX-117M VHF MURS", .RType = 46, .ModelNumber = &H17, .MinRev = 46.0, .MemMapId = 46,
                               .VHF = True, .MURS = True, .Wideband = True, .DigitalAudio = True, .ProcType = 5, .Tuning = t_Tunings.VHF60W},
        New t_RadioModel With {.Name = "RQX-121M-XT", .Description = "RQX-121M-XT VHF MURS", .RType = 46, .ModelNumber = &H21, .MinRev = 46.0, .MemMapId = 46,
                               .VHF = True, .MURS = True, .Wideband = True, .ProcType = 4, .Tuning = t_Tunings.VHF60W},
        New t_RadioModel With {.Name = "RQX-127M-XT", .Description = "RQX-127M-XT VHF MURS", .RType = 46, .ModelNumber = &H27, .MinRev = 46.0, .MemMapId = 46,
                               .VHF = True, .MURS = True, .Wideband = True, .ProcType = 5, .Tuning = t_Tunings.VHF60W},
        New t_RadioModel With {.Name = "RQX-401", .Description = "RQX-401 UHF", .RType = 1, .ModelNumber = &H41, .MinRev = 1.5, .MemMapId = 46,
                               .VHF = False, .Narr3125 = True, .Wideband = True, .DigitalAudio = True, .ProcType = 5, .Tuning = t_Tunings.UHF}}

    ''' <summary>
    ''' Index in RadioList of the last model found, or -1.
    ''' </summary>
    Public SearchResult As Integer = -1

    Public VHFmodel As Boolean = True
    Public NXDN_model As Boolean
    Public DMR_model As Boolean
    Public MURS As Boolean
    ''' <summary>
    ''' Set in a programmer that may only open MURS files; this one programs every model.
    ''' </summary>
    Public MURS_Programmer As Boolean = False
    Public Narr_3125_Model As Boolean
    Public WidebandEn As Boolean
    Public DigitalAudioEn As Boolean
    Public ProcType As Byte
    Public NowTuning As t_Tunings

    ' Hard band limits in MHz as freqToStr gives them, set by frmConvChnl from the ReadOnlys.
    Public VHF_Hard_thisMin As String
    Public VHF_Hard_thisMax As String
    Public UHF_Hard_thisMin As String
    Public UHF_Hard_thisMax As String

    ''' <summary>
    ''' Table codes, MHz and bandwidth (0 wide, 1 narrow) of each entry of a band's table. A
    ''' channel that uses an entry stores its code, which stays under 1000 so its first BCD digit
    ''' is 0.
    ''' </summary>
    Public N_Table_Freqs As Integer
    Public VHF_Freq_Table As New List(Of Integer)({1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12})
    Public VHF_Table_MHz() As Single = {151.82, 151.88, 151.94, 154.57, 154.6, 151.625, 151.955, 152.885, 152.915, 154.49, 154.515, 154.54}
    Public VHF_Table_BW() As Byte = {1, 1, 1, 0, 0, 1, 1, 1, 1, 1, 1, 1}
    Public UHF_Freq_Table As New List(Of Integer)({1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12})
    Public UHF_Table_MHz() As Single = {451.8, 456.8, 462.575, 462.625, 462.675, 464.5, 464.55, 467.85, 467.875, 467.9, 467.925, 469.5}
    Public UHF_Table_BW() As Byte = {1, 1, 0, 0, 0, 1, 1, 1, 1, 1, 1, 1}

    ''' <summary>
    ''' Finds the model a radio reports: its type, model number and a firmware it supports.
    ''' </summary>
    Public Function SearchBy_Radio_Info(ByVal Rev As Single, ByVal RType As Byte, ByVal ModelNum As Integer) As Boolean
        For SearchResult = 0 To RadioList.Length - 1
            With RadioList(SearchResult)
                If .RType = RType And .ModelNumber = ModelNum And Rev >= .MinRev Then Return True
            End With
        Next
        SearchResult = -1
        Return False
    End Function

    ''' <summary>
    ''' Finds the model a .rdf file was saved for: its name, type and a firmware it supports.
    ''' </summary>
    Public Function SearchBy_File_Info(ByVal Rev As Single, ByVal RType As Byte, ByVal Name As String) As Boolean
        For SearchResult = 0 To RadioList.Length - 1
            With RadioList(SearchResult)
                If .Name = RTrim(Name) And .RType = RType And Rev >= .MinRev Then Return True
            End With
        Next
        SearchResult = -1
        Return False
    End Function

End Module
