' Runs the radio stand-in as a program: options set the radio, standard input takes dump and
' quit, and each command the radio acts on is printed.
Module Program

    Private Const Usage As String = "RadioSim [--folder DIR] [--com N] [--id HEX] [--model HEX] [--rev XX] [--loader] [--image FILE] [--password TEXT]"

    Function Main(ByVal args As String()) As Integer
        Dim radio As New Radio With {.Log = Console.Out}
        Try
            For i As Integer = 0 To args.Length - 1
                Select Case args(i)
                    Case "--folder" : i += 1 : radio.Folder = args(i)
                    Case "--com" : i += 1 : radio.ComNumber = CInt(args(i))
                    Case "--id" : i += 1 : radio.RadioID = Convert.ToByte(args(i), 16)
                    Case "--model" : i += 1 : radio.ModelNumber = Convert.ToByte(args(i), 16)
                    Case "--rev" : i += 1 : radio.Revision = args(i)
                    Case "--loader" : radio.Loader = True
                    Case "--image" : i += 1 : radio.ImageFile = args(i)
                    Case "--password" : i += 1 : radio.Password = args(i)
                    Case Else : Throw New ArgumentException(args(i))
                End Select
            Next
        Catch ex As Exception
            Console.Error.WriteLine(Usage)
            Return 2
        End Try

        radio.Start()
        AddHandler Console.CancelKeyPress, Sub(sender, e)
                                               radio.Stop()
                                               Environment.Exit(0)
                                           End Sub
        Console.WriteLine(radio.PortName & " ready at " & radio.PortPath)
        Do
            Dim words As String() = (If(Console.ReadLine(), "quit")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            If words.Length = 0 Then Continue Do
            If words(0) = "quit" Then Exit Do
            If words(0) = "dump" Then
                Dim first As Integer = If(words.Length > 2, CInt(words(1)), 0)
                Dim last As Integer = If(words.Length > 2, CInt(words(2)), radio.Memory.Length - 1)
                For a As Integer = first To Math.Min(last, radio.Memory.Length - 1) Step 16
                    Console.WriteLine(a.ToString("D4") & ": " & String.Join(" ", radio.Memory.Skip(a).Take(Math.Min(16, last - a + 1)).Select(Function(b) b.ToString("X2"))))
                Next
            Else
                Console.WriteLine("commands: dump, dump FROM TO, quit")
            End If
        Loop
        radio.Stop()
        Return 0
    End Function

End Module
