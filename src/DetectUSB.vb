''' <summary>
''' Finds the COM port number of a USB serial device through WMI and reports it to the rest of the
''' program through shared Globals fields. FindPorts sets Globals.CurrComPort to 0 and calls
''' ScanPorts until that field is non-zero, then raises FoundUSB. ScanPorts walks every USB
''' controller dependent and accepts either a device whose ID contains VID_0425&amp;PID_041C or an
''' FTDIBUS device whose ID contains VID_0403+PID_6015, taking the port number from the device Name.
''' It sets Globals.USB_Conn to 0 or 1 to record which kind matched, and holds Globals.Searching4Com
''' True while it scans.
''' </summary>
Public Class DetectUSB
    Public Event FoundUSB()
    Public Sub FindPorts()
        Globals.CurrComPort = 0
        ' The loop has no exit other than ScanPorts writing a non-zero port, so this call blocks
        ' until a matching device appears.
        Do While (Globals.CurrComPort = 0)
            Call ScanPorts()
        Loop
        If Globals.CurrComPort > 0 Then
            RaiseEvent FoundUSB()
        End If
    End Sub
    Private Function ScanPorts() As Boolean

        Dim usbquery As New System.Management.ManagementObjectSearcher("Select * from Win32_USBControllerDevice")
        Dim usbdevice As System.Management.ManagementObject
        Dim x, pd, r As String
        Dim PortLoc As Integer
        Dim DP() As String
        Dim results As System.Management.ManagementObjectCollection
        Dim result As System.Management.ManagementObject
        Dim fnd As Boolean = False

        Globals.Searching4Com = True
        Dim usbresults As System.Management.ManagementObjectCollection = usbquery.Get
        For Each usbdevice In usbresults
            ' Dependent is a WMI object path ending in DeviceID="..."; once the quotes are
            ' removed, the text after the first '=' is the device ID.
            x = usbdevice.Properties("Dependent").Value.ToString
            r = Chr(34)
            x = Replace(x, r, "")
            DP = Split(x, "=")
            pd = DP(1)
            If InStr(pd, "VID_0425&PID_041C") Then
                ' Single quotes are escaped so the ID cannot end the WQL string literal.
                Dim q As New System.Management.ManagementObjectSearcher("Select * From Win32_PnPEntity Where DeviceID = '" & Replace(pd, "'", "\'") & "'")
                results = q.Get
                For Each result In results
                    x = result.Item("Name").ToString
                    If InStr(x, "COM") Then
                        If InStr(result.Item("DeviceID").ToString, "USB\VID_0425&PID_041C\") Then
                            fnd = True
                            ' For the Name "USB Serial Device (COM5)", "COM" starts at 20, so
                            ' PortLoc is 23, ")" is at 24 and Mid takes one character, giving port
                            ' 5.
                            PortLoc = InStr(x, "COM") + 3
                            Globals.CurrComPort = CShort(Mid(x, PortLoc, InStr(x, ")") - PortLoc))
                            Globals.Searching4Com = False
                            Globals.USB_Conn = 0
                            Return (fnd)
                        End If
                    End If
                Next
            ElseIf InStr(pd, "FTDIBUS") Then
                Dim q As New System.Management.ManagementObjectSearcher("Select * From Win32_PnPEntity Where DeviceID = '" & Replace(pd, "'", "\'") & "'")
                results = q.Get
                For Each result In results
                    x = result.Item("Name").ToString
                    If InStr(x, "COM") Then
                        ' FTDIBUS device IDs separate vendor and product with "+", not "&".
                        If InStr(result.Item("DeviceID").ToString, "VID_0403+PID_6015") Then
                            fnd = True
                            ' This branch needs the "(COM" form, so PortLoc is 4 past the bracket;
                            ' for "(COM12)" it reads "12".
                            PortLoc = InStr(x, "(COM") + 4
                            Globals.CurrComPort = CShort(Mid(x, PortLoc, InStr(x, ")") - PortLoc))
                            Globals.Searching4Com = False
                            Globals.USB_Conn = 1
                            Return (fnd)
                        End If
                    End If
                Next
            End If
        Next
        ' When no device matched, CurrComPort remains 0, which makes FindPorts scan again.
        Globals.Searching4Com = False
        Return (fnd)
    End Function
End Class
