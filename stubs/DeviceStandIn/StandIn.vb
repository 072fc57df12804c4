' Device stand-in: stands for the serial devices the program drives (the central unit and the SX
' interfaces) at the other end of a pty pair, or talks to the program's virtual interfaces the way
' a client program would. Usage: DeviceStandIn MODE PORT, see Main.
Module StandIn

    Friend Port As PtyPort

    Function Main(ByVal args As String()) As Integer
        If args.Length <> 2 Then
            Console.Error.WriteLine("usage: DeviceStandIn central|polled|pushed|pushed2|dualbus|central-client|sx-client PORT")
            Return 2
        End If
        Port = New PtyPort(args(1))
        Console.WriteLine("# " & args(0) & " on " & args(1))
        Select Case args(0)
            Case "central" : Call New CentralUnit().Run()
            Case "polled" : Call New SxInterface(3, False).Run()
            Case "pushed" : Call New SxInterface(1, False).Run()
            Case "pushed2" : Call New SxInterface(2, False).Run()
            Case "dualbus" : Call New SxInterface(2, True).Run()
            Case "central-client" : RunClient(True)
            Case "sx-client" : RunClient(False)
            Case Else
                Console.Error.WriteLine("unknown mode " & args(0))
                Return 2
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Client of the program's virtual central (framed = True: each typed line of hex bytes is
    ''' sent as a packet 7D L line X) or virtual SX interface (typed bytes go out as they are).
    ''' Whatever comes back is printed. Ends one second after standard input ends.
    ''' </summary>
    Private Sub RunClient(ByVal framed As Boolean)
        Dim line As String, data As Byte()
        StartThread(Sub()
                        Dim buffer(511) As Byte
                        Do
                            If framed Then
                                ReadPacket()
                            Else
                                Console.WriteLine("< " & ToHex(buffer, Port.ReadSome(buffer)))
                            End If
                        Loop
                    End Sub, True)
        line = Console.ReadLine()
        Do While line IsNot Nothing
            data = ParseHex(line)
            If data Is Nothing Then
                Console.WriteLine("# not hex bytes: " & line)
            ElseIf data.Length > 0 Then
                Port.Write(If(framed, MakePacket(data), data))
            End If
            line = Console.ReadLine()
        Loop
        Thread.Sleep(1000)
    End Sub

    ''' <summary>
    ''' Runs body on its own thread; a closed or failed port ends the whole stand-in.
    ''' </summary>
    Friend Sub StartThread(ByVal body As Action, ByVal background As Boolean)
        Dim worker As New Thread(Sub()
                                     Try
                                         body()
                                     Catch ex As IOException
                                         Console.WriteLine("# port closed: " & ex.Message)
                                         Environment.Exit(1)
                                     End Try
                                 End Sub)
        worker.IsBackground = background
        worker.Start()
    End Sub

    ''' <summary>
    ''' Reads one packet 7D L cmd payload X (L = total length, X = XOR of all bytes before it),
    ''' prints it and returns cmd and payload; Nothing for a stray byte, a bad length or checksum.
    ''' </summary>
    Friend Function ReadPacket() As Byte()
        Dim packet(1) As Byte, body() As Byte
        packet(0) = Port.ReadByte()
        If packet(0) <> &H7D Then
            Console.WriteLine("< " & ToHex(packet, 1) & "  # not a packet start")
            Return Nothing
        End If
        packet(1) = Port.ReadByte()
        If packet(1) < 5 OrElse packet(1) > 20 Then
            Console.WriteLine("< " & ToHex(packet, 2) & "  # bad length")
            Return Nothing
        End If
        ReDim Preserve packet(packet(1) - 1)
        Port.ReadInto(packet, 2, packet.Length - 2)
        If Checksum(packet) <> packet(packet.Length - 1) Then
            Console.WriteLine("< " & ToHex(packet, packet.Length) & "  # bad checksum")
            Return Nothing
        End If
        Console.WriteLine("< " & ToHex(packet, packet.Length))
        ReDim body(packet.Length - 4)
        Array.Copy(packet, 2, body, 0, body.Length)
        Return body
    End Function

    Friend Function MakePacket(ByVal body As Byte()) As Byte()
        Dim packet(body.Length + 2) As Byte
        packet(0) = &H7D
        packet(1) = CByte(packet.Length)
        body.CopyTo(packet, 2)
        packet(packet.Length - 1) = Checksum(packet)
        Return packet
    End Function

    ''' <summary>
    ''' XOR of every byte but the last.
    ''' </summary>
    Private Function Checksum(ByVal packet As Byte()) As Byte
        Dim result As Byte = 0
        For index As Integer = 0 To packet.Length - 2
            result = result Xor packet(index)
        Next
        Return result
    End Function

    Friend Function ToHex(ByVal data As Byte(), ByVal count As Integer) As String
        Return String.Join(" ", data.Take(count).Select(Function(b) b.ToString("X2")))
    End Function

    ''' <summary>
    ''' "05 01 05 2A" gives {5, 1, 5, 42}; Nothing if a word is not a hex byte.
    ''' </summary>
    Friend Function ParseHex(ByVal line As String) As Byte()
        Dim words As String() = line.Split(New Char() {" "c, ","c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
        Dim data(words.Length - 1) As Byte
        For index As Integer = 0 To words.Length - 1
            If Not Byte.TryParse(words(index), Globalization.NumberStyles.HexNumber, Nothing, data(index)) Then
                Return Nothing
            End If
        Next
        Return data
    End Function

    ''' <summary>
    ''' Reads decimal numbers from the words of a typed line from index first on; Nothing if
    ''' count numbers 0-255 are not there.
    ''' </summary>
    Friend Function ParseNumbers(ByVal words As String(), ByVal first As Integer, ByVal count As Integer) As Byte()
        Dim numbers(count - 1) As Byte
        If words.Length <> first + count Then Return Nothing
        For index As Integer = 0 To count - 1
            If Not Byte.TryParse(words(first + index), numbers(index)) Then Return Nothing
        Next
        Return numbers
    End Function

End Module

''' <summary>
''' The device end of a pty pair, opened as a plain file (no modem lines needed): one stream for
''' reading, one for writing, so the reader thread and the writers don't share a buffer.
''' </summary>
Friend NotInheritable Class PtyPort
    Private ReadOnly _input As FileStream
    Private ReadOnly _output As FileStream
    Private ReadOnly _writeLock As New Object

    Public Sub New(ByVal path As String)
        _input = New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        _output = New FileStream(path, FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
    End Sub

    Public Function ReadByte() As Byte
        Dim value As Integer = _input.ReadByte()
        If value < 0 Then Throw New EndOfStreamException()
        Return CByte(value)
    End Function

    Public Sub ReadInto(ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer)
        For index As Integer = offset To offset + count - 1
            buffer(index) = ReadByte()
        Next
    End Sub

    ''' <summary>
    ''' Waits for input and returns how many bytes came (at least one).
    ''' </summary>
    Public Function ReadSome(ByVal buffer As Byte()) As Integer
        Dim count As Integer = _input.Read(buffer, 0, buffer.Length)
        If count <= 0 Then Throw New EndOfStreamException()
        Return count
    End Function

    Public Sub Write(ByVal data As Byte(), Optional ByVal quiet As Boolean = False)
        SyncLock _writeLock
            _output.Write(data, 0, data.Length)
            _output.Flush()
        End SyncLock
        If Not quiet Then Console.WriteLine("> " & ToHex(data, data.Length))
    End Sub
End Class
