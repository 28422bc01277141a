' Stands in for System.Management (WMI) where it is missing: answers the two queries
' DetectUSB makes from the USB devices the radio stand-in plugs in. Each device is a file in
' the folder USB_DEVICES (default <temp>/usb-devices): its DeviceID on line 1, its Name on line 2.
Namespace System.Management

    Public Class ManagementObjectSearcher
        Private ReadOnly query As String

        Public Sub New(ByVal queryString As String)
            query = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Const EntityQuery As String = "Select * From Win32_PnPEntity Where DeviceID = '"
            ' A WMI query takes time; DetectUSB.FindPorts repeats this without a pause until a
            ' cable appears, so take about as long.
            Threading.Thread.Sleep(50)
            If query.Equals("Select * from Win32_USBControllerDevice", StringComparison.OrdinalIgnoreCase) Then
                Dim entity As String = "\\" & Environment.MachineName & "\root\cimv2:Win32_PnPEntity.DeviceID="""
                Return New ManagementObjectCollection(Devices().Select(Function(d) New ManagementObject("Dependent", entity & d(0).Replace("\", "\\") & """")))
            End If
            If query.StartsWith(EntityQuery, StringComparison.OrdinalIgnoreCase) AndAlso query.EndsWith("'") Then
                ' The WQL literal escapes \ and ' with a backslash.
                Dim id As String = Regex.Replace(query.Substring(EntityQuery.Length, query.Length - EntityQuery.Length - 1), "\\(.)", "$1")
                Return New ManagementObjectCollection(Devices().Where(Function(d) d(0).Equals(id, StringComparison.OrdinalIgnoreCase)).Select(Function(d) New ManagementObject("DeviceID", d(0), "Name", d(1))))
            End If
            Throw New NotSupportedException("Query not supported: " & query)
        End Function

        ''' <summary>
        ''' The devices plugged in now: DeviceID and Name of each.
        ''' </summary>
        Private Shared Function Devices() As List(Of String())
            Dim folder As String = Environment.GetEnvironmentVariable("USB_DEVICES")
            If String.IsNullOrEmpty(folder) Then folder = Path.Combine(Path.GetTempPath(), "usb-devices")
            Dim found As New List(Of String())
            If Not Directory.Exists(folder) Then Return found
            For Each f As String In Directory.GetFiles(folder)
                Try
                    Dim lines As String() = File.ReadAllLines(f)
                    If lines.Length >= 2 Then found.Add(lines)
                Catch ex As IOException
                    ' Unplugged while being read.
                End Try
            Next
            Return found
        End Function
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable(Of ManagementObject)
        Private ReadOnly items As List(Of ManagementObject)

        Friend Sub New(ByVal found As IEnumerable(Of ManagementObject))
            items = found.ToList()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ManagementObject) Implements IEnumerable(Of ManagementObject).GetEnumerator
            Return items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.GetEnumerator()
        End Function
    End Class

    Public Class ManagementObject
        Private ReadOnly values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>
        ''' Takes name, value, name, value...
        ''' </summary>
        Friend Sub New(ByVal ParamArray pairs() As String)
            For i As Integer = 0 To pairs.Length - 1 Step 2
                values(pairs(i)) = pairs(i + 1)
            Next
        End Sub

        Public ReadOnly Property Properties As PropertyDataCollection
            Get
                Return New PropertyDataCollection(values)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return Properties(propertyName).Value
            End Get
        End Property
    End Class

    Public Class PropertyDataCollection
        Private ReadOnly values As Dictionary(Of String, Object)

        Friend Sub New(ByVal objectValues As Dictionary(Of String, Object))
            values = objectValues
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As PropertyData
            Get
                Return New PropertyData(values(propertyName))
            End Get
        End Property
    End Class

    Public Class PropertyData
        Public ReadOnly Property Value As Object

        Friend Sub New(ByVal propertyValue As Object)
            Value = propertyValue
        End Sub
    End Class

End Namespace
