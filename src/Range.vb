''' <summary>
''' Range checks for the number boxes. A box's Tag holds its limits as "min,max"; a box with no
''' Tag takes any value.
''' </summary>
Module Range

    Private Function TagLimits(ByVal sender As Object, ByRef Min As Double, ByRef Max As Double) As Boolean
        Dim Limits() As String = Split(CStr(sender.Tag & ""), ",")
        If Limits.Length < 2 Then Return False
        Min = Val(Limits(0))
        Max = Val(Limits(1))
        Return True
    End Function

    ''' <summary>
    ''' Tells the user when the box's value is outside its limits and returns False; the caller
    ''' puts the last accepted value back.
    ''' </summary>
    Public Function CompareMinMaxRTB(ByVal sender As Object) As Boolean
        Dim Min, Max As Double
        If Not TagLimits(sender, Min, Max) Then Return True
        If Val(sender.Text) >= Min And Val(sender.Text) <= Max Then Return True
        MsgBox("Value must be between " & Min & " and " & Max & ".", MsgBoxStyle.Exclamation, "Out of Range!")
        Return False
    End Function

    ''' <summary>
    ''' Checks a value that was loaded rather than typed: one outside the limits is set to the
    ''' nearest limit without a message, and False is returned.
    ''' </summary>
    Public Function CompareMinMax2(ByVal sender As Object) As Boolean
        Dim Min, Max As Double
        If Not TagLimits(sender, Min, Max) Then Return True
        If Val(sender.Text) < Min Then
            sender.Text = CStr(Min)
        ElseIf Val(sender.Text) > Max Then
            sender.Text = CStr(Max)
        Else
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' The frequency must lie in the radio's own band limits (ReadOnlys, for the band VHFmodel
    ''' names) and in the box's Tag limits. Outside them the user is told and the box goes back to
    ''' OldValue.
    ''' </summary>
    Public Function FreqRangeCheck(ByVal sender As Object) As Boolean
        Dim Min, Max As Double
        Dim Freq As Double = Val(sender.Text)
        Dim RadioMin, RadioMax As Double
        If VHFmodel Then
            RadioMin = Val(freqToStr(RadioData.ReadOnlys.VHFRADFRQL, True))
            RadioMax = Val(freqToStr(RadioData.ReadOnlys.VHFRADFRQH, True))
        Else
            RadioMin = Val(freqToStr(RadioData.ReadOnlys.UHFRADFRQL, False))
            RadioMax = Val(freqToStr(RadioData.ReadOnlys.UHFRADFRQH, False))
        End If
        ' A radio that stores no limit (code 0) is held to the Tag alone.
        If Not TagLimits(sender, Min, Max) Then
            Min = RadioMin
            Max = RadioMax
        Else
            If RadioMin > Min Then Min = RadioMin
            If RadioMax <> 0 And RadioMax < Max Then Max = RadioMax
        End If
        If Freq >= Min And (Max = 0 Or Freq <= Max) Then Return True
        MsgBox("This radio takes frequencies between " & Min & " MHz and " & Max & " MHz.", MsgBoxStyle.Exclamation, "Out of Range!")
        sender.Text = OldValue
        Return False
    End Function

End Module
