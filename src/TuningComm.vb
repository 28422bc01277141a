' Runs a radio tuning session over a serial link: it sends command strings one character at a time
' and maps a received alignment buffer to and from the shared alignment record. Every command
' passes through SendCommandToRadio, which hands each character to SendChar. ReadAlignmentData
' fills inbuf through ListenForAllData, and ParseAlignmentInBuf copies fixed byte offsets from it
' into an alignment record and into RadioData.UserPrefs. The Program routines write those fields
' back as "*02" commands, each holding a four-digit hex offset followed by two-digit hex bytes.
' NowTuning, the model flags and form controls pick command variants, and TXing records that
' ActivateRadioTx ran without a later DeactivateRadioTx.
Option Explicit On

Imports System.IO.Ports

Module TuningComm
#Region " Variable declaration(s) "

    ''' <summary>
    ''' Copied into currAlignmentData by ResetToDefaultData; nothing in this module fills it.
    ''' </summary>
    Public DefaultAlignments As Types.t_Alignments

    Const END_ALIGNMENT_DATA As Integer = 1664
#End Region

#Region " LowLevel Radio Functions "

    ''' <summary>
    ''' The tunings listed in the first Case get one command and every other tuning gets the other;
    ''' after a 50 wait, TXing is set so that DeactivateRadioTx will send its stop command.
    ''' </summary>
    Public Sub ActivateRadioTx()
        Select Case NowTuning
            Case ModelSupport.t_Tunings.VHF60W,
                ModelSupport.t_Tunings.UHFLOW38,
                ModelSupport.t_Tunings.NXDN_TX,
                ModelSupport.t_Tunings.VHF150WS3100,
                ModelSupport.t_Tunings.UHFMICTYPEH4,
                ModelSupport.t_Tunings.UHFMICTYPEH4_DIG,
                ModelSupport.t_Tunings.UHFLOW43,
                ModelSupport.t_Tunings.UHF

                SendCommandToRadio("????*912", 3, Comm.Echo)   'BDC Image Reject
            Case Else
                SendCommandToRadio("????*911", 3, Comm.Echo)   'BDC Side Band Rejection/Part of an Image rejection
        End Select
        Sleep(50)
        TXing = True
    End Sub

    ''' <summary>
    ''' A lone carriage return is always sent first; "*910" follows only while TXing is set, so a
    ''' second call, or a call with no prior activation, sends just the carriage return.
    ''' </summary>
    Public Sub DeactivateRadioTx()
        SendCommandToRadio(vbCr, 2, Comm.Echo)
        If (TXing = True) Then
            SendCommandToRadio("*910", 3, Comm.Echo)
            TXing = False
        End If
    End Sub

    ''' <summary>
    ''' Builds a frequency command for the Tx or Rx channel, using the typed frequency when
    ''' chkSetFreq is checked and otherwise RadioData.ReadOnlys.VHFALGNFREQ; the value is sent twice
    ''' as four hex digits. A chnl that is neither Tx nor Rx sends nothing, and chnl is never
    ''' changed.
    ''' </summary>
    Public Sub SendInitRadio(Optional ByRef chnl As Byte = Types.eChnls.Tx)
        Dim DataString As String
        Dim t_str As String
        Dim StepSize As Integer
        Dim RT1Value As Integer
        ' Stays "00" for tunings that match none of the tests below; the Rx command does not use
        ' it.
        Dim ECMXOR As String = "00"
        Dim cmdstr As String


        If (frmMain.chkSetFreq.Checked) Then
            ' The step is 2500 Hz on VHF and 6250 Hz otherwise, so one unit of RT1Value stands for
            ' one step.
            If (VHFmodel) Then
                StepSize = 2500
            Else
                StepSize = 6250
            End If

            ' The entered MHz value becomes steps of StepSize less 47616 steps, as freqToStr reads
            ' it: UHF 400.000 MHz or VHF 160.000 MHz gives 64000 − 47616 = 16384, sent as "4000".
            ' Text that is not a number makes CDbl throw.
            RT1Value = CInt((CInt(CDbl(frmMain.rtbFreq.Text) * 1000000) / StepSize) - 47616)

            If (chnl = Types.eChnls.Tx) Then
                t_str = formattedHexint(RT1Value, 4)

                ' DMR models take "C0" whatever NowTuning is; for other models the three tests run
                ' in order, so a later match overwrites an earlier one.
                If (DMR_model) Then
                    ECMXOR = "C0"
                Else

                    If (NowTuning = ModelSupport.t_Tunings.UHFLOW38 Or
                        NowTuning = ModelSupport.t_Tunings._700MNEW_NXDN_TX Or
                        ((NowTuning = ModelSupport.t_Tunings.UHFMICTYPEH4 Or
                          NowTuning = ModelSupport.t_Tunings.UHFMICTYPEH4_DIG) And frmMain.rbNXDN_DMR_TX.Checked)) Then
                        ECMXOR = "40"
                    End If

                    If (NowTuning = ModelSupport.t_Tunings._700M_NXDN_TX) Then
                        ECMXOR = "C0"
                    End If

                    If (NowTuning = ModelSupport.t_Tunings.NXDN_TX Or
                        NowTuning = ModelSupport.t_Tunings.NXDN_DUALMODE_TX Or
                        NowTuning = ModelSupport.t_Tunings.NXDN_DUALMODE) Then
                        ECMXOR = "80"
                    End If
                End If

                ' The listed tunings put "00000001" before ECMXOR; UHFLOW38 and every other tuning
                ' build the same string with "00000000".
                Select Case NowTuning
                    Case ModelSupport.t_Tunings.NXDN_TX, ModelSupport.t_Tunings.VHF150WS3100,
                    ModelSupport.t_Tunings.NXDN_DUALMODE, ModelSupport.t_Tunings.DMRTX
                        DataString = "????*020084" & t_str & t_str & "00000001" & ECMXOR & "02" & vbCr 's20084
                    Case ModelSupport.t_Tunings.UHFLOW38
                        DataString = "????*020084" & t_str & t_str & "00000000" & ECMXOR & "02" & vbCr 's020084
                    Case Else
                        DataString = "????*020084" & t_str & t_str & "00000000" & ECMXOR & "02" & vbCr 's020084
                End Select

                ' The data command is sent with four echoes, then "*770B" follows it; the Rx
                ' branch pairs its "02008E" command with "*770C".
                SendCommandToRadio(DataString, 4, Comm.Echo)
                cmdstr = "*770B"
                SendCommandToRadio(cmdstr, 4, Comm.Echo)

            ElseIf (chnl = Types.eChnls.Rx) Then
                t_str = formattedHexint(RT1Value, 4)

                DataString = "????*02008E" & t_str & t_str & "000000000002" & vbCr 's20084

                SendCommandToRadio(DataString, 4, Comm.Echo)
                cmdstr = "*770C"
                SendCommandToRadio(cmdstr, 4, Comm.Echo)
            End If
        Else
            ' Same commands as above, but the frequency is the stored VHFALGNFREQ, which
            ' ParseAlignmentInBuf sets, so whatever value it last held is sent.
            If (chnl = Types.eChnls.Tx) Then
                t_str = formattedHexint(Types.RadioData.ReadOnlys.VHFALGNFREQ, 4)

                If (DMR_model) Then
                    ECMXOR = "C0"
                Else

                    If (NowTuning = ModelSupport.t_Tunings.UHFLOW38 Or
                        NowTuning = ModelSupport.t_Tunings._700MNEW_NXDN_TX Or
                        ((NowTuning = ModelSupport.t_Tunings.UHFMICTYPEH4 Or
                          NowTuning = ModelSupport.t_Tunings.UHFMICTYPEH4_DIG) And frmMain.rbNXDN_DMR_TX.Checked)) Then
                        ECMXOR = "40"
                    End If

                    If (NowTuning = ModelSupport.t_Tunings._700M_NXDN_TX) Then
                        ECMXOR = "C0"
                    End If

                    If (NowTuning = ModelSupport.t_Tunings.NXDN_TX Or
                        NowTuning = ModelSupport.t_Tunings.NXDN_DUALMODE_TX Or
                        NowTuning = ModelSupport.t_Tunings.NXDN_DUALMODE) Then
                        ECMXOR = "80"
                    End If
                End If

                Select Case NowTuning
                    Case ModelSupport.t_Tunings.NXDN_TX, ModelSupport.t_Tunings.VHF150WS3100,
                    ModelSupport.t_Tunings.NXDN_DUALMODE, ModelSupport.t_Tunings.DMRTX

                        DataString = "????*020084" & t_str & t_str & "00000001" & ECMXOR & "02" & vbCr 's20084
                    Case ModelSupport.t_Tunings.UHFLOW38
                        DataString = "????*020084" & t_str & t_str & "00000000" & ECMXOR & "02" & vbCr 's020084
                    Case Else
                        DataString = "????*020084" & t_str & t_str & "00000000" & ECMXOR & "02" & vbCr 's020084
                End Select

                SendCommandToRadio(DataString, 4, Comm.Echo)
                cmdstr = "*770B"
                SendCommandToRadio(cmdstr, 4, Comm.Echo)

            ElseIf (chnl = Types.eChnls.Rx) Then
                t_str = formattedHexint(Types.RadioData.ReadOnlys.VHFALGNFREQ, 4)

                DataString = "????*02008E" & t_str & t_str & "000000000002" & vbCr 's20084
                SendCommandToRadio(DataString, 4, Comm.Echo)
                cmdstr = "*770C"
                SendCommandToRadio(cmdstr, 4, Comm.Echo)
            End If
        End If

    End Sub

    ''' <summary>
    ''' All characters but the last are sent with 2 echoes and wait 1, pausing 15 after each; the
    ''' last character uses NumEcho and waittime. For "*910" with NumEcho 3, '*', '9' and '1' go
    ''' with 2 echoes and '0' with 3. A one-character string skips the loop, and none of the ByRef
    ''' arguments are changed.
    ''' </summary>
    Public Sub SendCommandToRadio(ByRef cmdstr As String, ByRef NumEcho As Integer, ByRef Echo As String, Optional ByVal waittime As Integer = 6)
        Dim i As Short
        For i = 1 To (Len(cmdstr) - 1)
            SendChar(Mid(cmdstr, i, 1), 2, 1, Echo)
            Sleep(15)
        Next i
        SendChar(Microsoft.VisualBasic.Right(cmdstr, 1), NumEcho, waittime, Echo)
        Sleep(15)
    End Sub

    ''' <summary>
    ''' Sends characters the same way as SendCommandToRadio, except that the final character goes
    ''' through SendCharAudio.
    ''' </summary>
    Public Sub SendAudioCommandToRadio(ByRef cmdstr As String, ByRef NumEcho As Integer, ByRef Echo As String, Optional ByVal waittime As Integer = 6)
        Dim i As Short
        For i = 1 To (Len(cmdstr) - 1)
            SendChar(Mid(cmdstr, i, 1), 2, 1, Echo)
            Sleep(15)
        Next i
        SendCharAudio(Microsoft.VisualBasic.Right(cmdstr, 1), NumEcho, waittime, Echo)
        Sleep(15)

    End Sub

    ''' <summary>
    ''' Only the first and last characters are sent, 2 then 6 echoes with a 35 pause after each, so
    ''' it suits two-character data; a one-character string is sent twice.
    ''' </summary>
    Public Sub SendDatatoRadio(ByRef cmdstr As String)
        SendChar(Microsoft.VisualBasic.Left(cmdstr, 1), 2, 1, Comm.Echo)
        Sleep(35)
        SendChar(Microsoft.VisualBasic.Right(cmdstr, 1), 6, 1, Comm.Echo)
        Sleep(35)
    End Sub

#End Region

#Region " Alignment Low Level Commands "

    ''' <summary>
    ''' On a failed listen it returns False and leaves currAlignmentData untouched; otherwise it
    ''' parses the module-level inbuf.
    ''' </summary>
    Public Function ReadAlignmentData() As Boolean


        If (ListenForAllData() = False) Then Return False

        currAlignmentData = ParseAlignmentInBuf(inbuf)

        Return True

    End Function

    ''' <summary>
    ''' Reads fixed offsets up to 922, so a shorter buffer throws IndexOutOfRangeException; besides
    ''' returning the record, it sets RadioData.UserPrefs and RadioData.ReadOnlys as side effects.
    ''' </summary>
    Public Function ParseAlignmentInBuf(ByRef inbuf() As Byte) As Types.t_Alignments

        Dim retalign As Types.t_Alignments
        Dim i As Short

        'Put TX frequency shift and Frequency reference here
        retalign.FREF1 = inbuf(832)
        retalign.FREF2 = inbuf(833)


        'Put power levels here
        retalign.PWRH_XT = inbuf(835)
        retalign.PWRH = inbuf(836)
        retalign.PWRL = inbuf(837)
        ' Offsets &H16 and &H17 are the address "0016" that ProgramModBalData writes.
        retalign.MODBAL = inbuf(&H16)
        retalign.EEBALSLP = inbuf(&H17)

        ' These offsets (842 to 847 and 855 to 858) match the addresses the Program routines
        ' write, so a read then write round-trips each field.
        retalign.NDTMFDEV = inbuf(842)
        retalign.NQCDEV = inbuf(843)
        retalign.NVDEV = inbuf(845)
        retalign.NVQCDEV = inbuf(846)
        retalign.WDTMFDEV = inbuf(855)
        retalign.WQCDEV = inbuf(856)
        retalign.WVDEV = inbuf(857)
        retalign.WVQCDEV = inbuf(858)
        retalign.DigSN_DEV = inbuf(844)
        retalign.DigN_DEV = inbuf(847)

        'Parse user preference data in the buffer the set the globals for the prefs

        RadioData.UserPrefs.DtmfDel = inbuf(861)
        RadioData.UserPrefs.DtmfOn = inbuf(862)
        RadioData.UserPrefs.DtmfOff = inbuf(863)

        ' Rebuilt from bytes 152 to 186; zero bytes are skipped, not treated as an end, so text
        ' after a zero is still appended.
        RadioData.UserPrefs.EECust = ""
        For i = 152 To 186
            If (inbuf(i) <> 0) Then RadioData.UserPrefs.EECust = RadioData.UserPrefs.EECust + Chr(inbuf(i))
        Next i

        ' Each pair is read high byte first, so bytes &H40 and &H00 give 16384; the value from 144
        ' and 145 is the one left in VHFALGNFREQ.
        RadioData.ReadOnlys.VHFALGNFREQ = (inbuf(921) * 256) + inbuf(922)
        RadioData.ReadOnlys.VHFALGNFREQ = (inbuf(144) * 256) + inbuf(145)

        Return retalign

    End Function

    ''' <summary>
    ''' Copies from the block 32 bytes past the live fields (864 against 832, 874 against 842, 887
    ''' against 855, 893 against 861) in the last buffer read. It changes memory only and sends
    ''' nothing, so a Program routine must follow to reach the radio. It always returns True.
    ''' </summary>
    Public Function RestoreAlignmentsToDefaults() As Boolean

        currAlignmentData.FREF1 = inbuf(864)
        currAlignmentData.FREF2 = inbuf(865)

        currAlignmentData.PWRH_XT = inbuf(867)
        currAlignmentData.PWRH = inbuf(868)
        currAlignmentData.PWRL = inbuf(869)
        currAlignmentData.NDTMFDEV = inbuf(874)
        currAlignmentData.NQCDEV = inbuf(875)
        currAlignmentData.DigSN_DEV = inbuf(876)
        currAlignmentData.NVDEV = inbuf(877)
        currAlignmentData.NVQCDEV = inbuf(878)
        currAlignmentData.DigN_DEV = inbuf(879)

        currAlignmentData.WDTMFDEV = inbuf(887)
        currAlignmentData.WQCDEV = inbuf(888)
        currAlignmentData.WVDEV = inbuf(889)
        currAlignmentData.WVQCDEV = inbuf(890)


        RadioData.UserPrefs.DtmfDel = inbuf(893)
        RadioData.UserPrefs.DtmfOn = inbuf(894)
        RadioData.UserPrefs.DtmfOff = inbuf(895)

        Return True

    End Function

#End Region

#Region " Defaults and hex formatting "

    Public Sub ResetToDefaultData()
        currAlignmentData = DefaultAlignments

    End Sub

    ''' <summary>
    ''' Left-pads with zeros to length and never truncates, so 10 gives "0A".
    ''' </summary>
    Public Function formattedHex(ByVal dataIn As Byte, Optional ByVal length As Byte = 2) As String

        formattedHex = Hex(dataIn)
        Do While Len(formattedHex) < length
            formattedHex = "0" & formattedHex
        Loop

    End Function

    ''' <summary>
    ''' Same padding for Integer: 843 with length 4 gives "034B", and a value with more digits than
    ''' length comes back longer.
    ''' </summary>
    Public Function formattedHexint(ByVal dataIn As Integer, Optional ByVal length As Byte = 2) As String

        formattedHexint = Hex(dataIn)
        Do While Len(formattedHexint) < length

            formattedHexint = "0" & formattedHexint

        Loop

    End Function

#End Region

#Region " Program Data To Radio Commands "

    ''' <summary>
    ''' A "????" command with 2 echoes comes first, then each "*02" command writes consecutive bytes
    ''' from its offset. Digital deviations go only to NXDN or DMR models, with DMR writing just
    ''' DigN_DEV at 847.
    ''' </summary>
    Public Sub ProgramDeviationData()

        Dim cmdstr As String
        cmdstr = "????"
        SendCommandToRadio(cmdstr, 2, Comm.Echo)

        ' For example NQCDEV &H20 gives "*02034B20" followed by a carriage return.
        cmdstr = "*02" & formattedHexint(843, 4) & formattedHex(currAlignmentData.NQCDEV, 2) & vbCr 'sDCS_nom
        SendCommandToRadio(cmdstr, 4, Comm.Echo)

        cmdstr = "*02" & formattedHexint(856, 4) & formattedHex(currAlignmentData.WQCDEV, 2) & formattedHex(currAlignmentData.WVDEV, 2) & formattedHex(currAlignmentData.WVQCDEV, 2) & vbCr 'sDCS+
        SendCommandToRadio(cmdstr, 4, Comm.Echo)

        cmdstr = "*02" & formattedHexint(845, 4) & formattedHex(currAlignmentData.NVDEV, 2) & formattedHex(currAlignmentData.NVQCDEV, 2) & vbCr 'sDCS_nom
        SendCommandToRadio(cmdstr, 4, Comm.Echo)

        If NXDN_model Then

            cmdstr = "*02" & formattedHexint(844, 4) & formattedHex(currAlignmentData.DigSN_DEV, 2) & vbCr 'sDCS_nom
            SendCommandToRadio(cmdstr, 4, Comm.Echo)


            cmdstr = "*02" & formattedHexint(847, 4) & formattedHex(currAlignmentData.DigN_DEV, 2) & vbCr 'sDCS_nom
            SendCommandToRadio(cmdstr, 4, Comm.Echo)
        ElseIf (DMR_model) Then
            cmdstr = "*02" & formattedHexint(847, 4) & formattedHex(currAlignmentData.DigN_DEV, 2) & vbCr 'sDCS_nom
            SendCommandToRadio(cmdstr, 4, Comm.Echo)
        End If

    End Sub

    ''' <summary>
    ''' Unlike the other Program routines, no "????" command is sent first; FREF1 and FREF2 go to
    ''' 832 and 833 in two separate commands.
    ''' </summary>
    Public Sub ProgramFrequencyData()

        Dim cmdstr As String
        cmdstr = "*02" & formattedHexint(832, 4) & formattedHex(currAlignmentData.FREF1, 2) & vbCr 'sFrefL
        SendCommandToRadio(cmdstr, 4, Comm.Echo)

        cmdstr = "*02" & formattedHexint(833, 4) & formattedHex(currAlignmentData.FREF2, 2) & vbCr 'sFrefH
        SendCommandToRadio(cmdstr, 4, Comm.Echo)

    End Sub

    Public Sub ProgramPowerData()
        Dim cmdstr As String = ""
        cmdstr = "????"
        SendCommandToRadio(cmdstr, 2, Comm.Echo)
        ' Starting at 835, PWRH_XT, PWRH and PWRL fill 835 to 837, where ParseAlignmentInBuf reads
        ' them.
        cmdstr = "*02" & formattedHexint(835, 4) & formattedHex(currAlignmentData.PWRH_XT, 2) & formattedHex(currAlignmentData.PWRH, 2) & formattedHex(currAlignmentData.PWRL, 2) & vbCr 'sPWR_H
        SendCommandToRadio(cmdstr, 4, Comm.Echo)

    End Sub

    Public Sub ProgramModBalData()
        Dim cmdstr As String

        cmdstr = "????"
        SendCommandToRadio(cmdstr, 2, Comm.Echo)
        ' "0016" is written literally and takes MODBAL then EEBALSLP, matching offsets &H16 and
        ' &H17.
        cmdstr = "*020016" & formattedHex(currAlignmentData.MODBAL, 2) & formattedHex(currAlignmentData.EEBALSLP, 2) & vbCr
        SendCommandToRadio(cmdstr, 4, Comm.Echo)

    End Sub

    Public Sub ProgramMiscData()

        Dim cmdstr As String

        cmdstr = "????"
        SendCommandToRadio(cmdstr, 2, Comm.Echo)
        cmdstr = "*02" & formattedHexint(842, 4) & formattedHex(currAlignmentData.NDTMFDEV, 2) & vbCr 'sDCS_nom
        SendCommandToRadio(cmdstr, 4, Comm.Echo)
        cmdstr = "*02" & formattedHexint(855, 4) & formattedHex(currAlignmentData.WDTMFDEV, 2) & vbCr 'sDCS+
        SendCommandToRadio(cmdstr, 4, Comm.Echo)

        ' The three DTMF timing bytes go to 861 to 863 in one command, where ParseAlignmentInBuf
        ' reads them.
        cmdstr = "*02" & formattedHexint(861, 4) & formattedHex(RadioData.UserPrefs.DtmfDel, 2) & formattedHex(RadioData.UserPrefs.DtmfOn, 2) & formattedHex(RadioData.UserPrefs.DtmfOff, 2) & vbCr
        SendCommandToRadio(cmdstr, 4, Comm.Echo)
    End Sub


#End Region

End Module
