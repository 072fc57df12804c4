''' <summary>
''' Stands for the central unit on the central link (the program's DeviceLink; the same exchange
''' as the program's virtual central answers). It keeps its own state: power, watchdog, the SX
''' bus table (buses 0 and 1, 128 channels), the loco table with the SX address given to each loco,
''' the last drive commands per address and a programming memory. It knows no licence key: a
''' licence request (D0) gets sixteen zero bytes, which the program's check refuses.
''' Typed lines: "sx BUS CH VAL" (store, and report to the program while reports of that bus are
''' on), "power on|off", "send HEX..." (any packet body, framed here).
''' </summary>
Friend NotInheritable Class CentralUnit
    Private ReadOnly _lock As New Object
    Private ReadOnly _bus(127, 1) As Byte
    Private ReadOnly _reporting(1) As Boolean
    Private ReadOnly _locos As New SortedDictionary(Of Integer, Loco)
    Private ReadOnly _drives(127, 4) As Byte
    Private ReadOnly _memory As New Dictionary(Of Integer, Byte)
    Private ReadOnly _config(1) As Byte
    Private _power As Boolean
    Private _watchdog As Boolean
    Private _lastPacket As DateTime = Now
    Private _watchdogTimer As Timer

    Private NotInheritable Class Loco
        Public Group As Byte
        Public Kind As Byte
        Public Address As Byte
        Public Name As Byte()
    End Class

    Public Sub New()
        ' Bus 0 channel 109 bit 0: the unit is ready (the program reads it while connecting).
        _bus(109, 0) = 1
    End Sub

    Public Sub Run()
        StartThread(AddressOf Serve, False)
        _watchdogTimer = New Timer(AddressOf CheckWatchdog, Nothing, 1000, 1000)
        Dim line As String = Console.ReadLine()
        Do While line IsNot Nothing
            SyncLock _lock
                Typed(line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries), line)
            End SyncLock
            line = Console.ReadLine()
        Loop
    End Sub

    Private Sub Serve()
        Dim request As Byte()
        Do
            request = ReadPacket()
            If request IsNot Nothing Then
                SyncLock _lock
                    _lastPacket = Now
                    Try
                        Answer(request)
                    Catch ex As IndexOutOfRangeException
                        ' a request shorter than its command needs
                        Send(1, request(0))
                    End Try
                End SyncLock
            End If
        Loop
    End Sub

    Private Sub Typed(ByVal words As String(), ByVal line As String)
        Dim numbers, data As Byte()
        If words.Length = 0 Then Return
        Select Case words(0)
            Case "sx"
                numbers = ParseNumbers(words, 1, 3)
                If numbers Is Nothing OrElse numbers(0) > 1 OrElse numbers(1) > 127 Then
                    Console.WriteLine("# usage: sx BUS(0-1) CH(0-127) VAL(0-255)")
                    Return
                End If
                _bus(numbers(1), numbers(0)) = numbers(2)
                If _reporting(numbers(0)) Then
                    Send(6, numbers(0), numbers(1), numbers(2))
                Else
                    Console.WriteLine("# stored; reports of bus " & numbers(0) & " are off")
                End If
            Case "power"
                _power = (words.Length = 2 AndAlso words(1) = "on")
                Send(4, Status())
            Case "send"
                data = ParseHex(String.Join(" ", words.Skip(1)))
                If data Is Nothing OrElse data.Length = 0 Then
                    Console.WriteLine("# usage: send HEX...")
                Else
                    Port.Write(MakePacket(data))
                End If
            Case Else
                Console.WriteLine("# unknown: " & line)
        End Select
    End Sub

    Private Sub Answer(ByVal p As Byte())
        Dim number As Integer
        Select Case p(0)
            Case &H0
                Send(0, 0)
            Case &H3
                Control(p(1) And 1, p(2))
            Case &H4
                Send(4, Status())
            Case &H5
                ' SX write: bus, channel, value
                If p(1) > 1 OrElse p(2) > 127 Then
                    Send(1, p(0))
                Else
                    _bus(p(2), p(1)) = p(3)
                    Send(0, 0)
                End If
            Case &H6
                ' SX read: bus, channel -> bus, channel, value
                If p(1) > 1 OrElse p(2) > 127 Then
                    Send(1, p(0))
                Else
                    Send(6, p(1), p(2), _bus(p(2), p(1)))
                End If
            Case &H8
                If p.Length = 2 Then
                    ListLocos()
                Else
                    NameLoco(p)
                End If
            Case &H20
                ' Link query: loco number -> SX address, kind and speed limit (0 0 0: unknown)
                number = p(1) * 256 + p(2)
                If _locos.ContainsKey(number) Then
                    With _locos(number)
                        Send(&H20, p(1), p(2), .Address, .Kind, .Kind)
                    End With
                Else
                    Send(&H20, p(1), p(2), 0, 0, 0)
                End If
            Case &H24, &H28
                ' Drive commands by SX address, kept and echoed
                For index As Integer = 2 To p.Length - 1
                    _drives(p(1), If(p(0) = &H24, 0, 2) + index - 2) = p(index)
                Next
                Send(p)
            Case &HC0
                Program(p)
            Case &HD0
                Dim block(16) As Byte
                block(0) = &HD0
                Send(block)
            Case Else
                Send(1, p(0))
        End Select
    End Sub

    ''' <summary>
    ''' Command 03 unit code: 80 power on, 40 power off, 04 watchdog on, 02 watchdog off, 10 reports
    ''' of the unit's bus off, 20 reports on (after a report of the whole bus); any code answers with
    ''' the status.
    ''' </summary>
    Private Sub Control(ByVal unit As Integer, ByVal code As Byte)
        Select Case code
            Case &H80 : _power = True
            Case &H40 : _power = False
            Case &H4 : _watchdog = True
            Case &H2 : _watchdog = False
            Case &H10 : _reporting(unit) = False
            Case &H20
                _reporting(unit) = True
                For channel As Integer = 0 To 111
                    Send(6, CByte(unit), CByte(channel), _bus(channel, unit))
                Next
                If unit = 0 Then
                    For Each entry In _locos
                        With entry.Value
                            Send(&H20, CByte(entry.Key \ 256), CByte(entry.Key Mod 256), .Address, .Kind, .Kind)
                            Send(&H24, .Address, _drives(.Address, 0), _drives(.Address, 1))
                            Send(&H28, .Address, _drives(.Address, 2), _drives(.Address, 3), _drives(.Address, 4))
                        End With
                    Next
                End If
        End Select
        Send(4, Status())
    End Sub

    ''' <summary>
    ''' Status byte: 80 power on, 40 and 20 the unit runs, 10 watchdog on.
    ''' </summary>
    Private Function Status() As Byte
        Return CByte(&H60 Or If(_power, &H80, 0) Or If(_watchdog, &H10, 0))
    End Function

    Private Sub ListLocos()
        For Each entry In _locos
            With entry.Value
                Send(New Byte() {8, CByte(entry.Key \ 256), CByte(entry.Key Mod 256), .Group, .Kind}.Concat(.Name).ToArray())
            End With
        Next
        Send(0, 0)
    End Sub

    ''' <summary>
    ''' 08 hi lo group kind name: registers or renames a loco, giving a new one the lowest free SX
    ''' address 1-103; kind 1F deletes it (loco 0: all). The request is echoed.
    ''' </summary>
    Private Sub NameLoco(ByVal p As Byte())
        Dim number As Integer = p(1) * 256 + p(2)
        Dim address As Byte
        If p(4) = &H1F Then
            If number = 0 Then
                _locos.Clear()
            Else
                _locos.Remove(number)
            End If
        Else
            If Not _locos.ContainsKey(number) Then
                address = 1
                Do While address <= 103 AndAlso _locos.Values.Any(Function(l) l.Address = address)
                    address += CByte(1)
                Loop
                _locos(number) = New Loco With {.Address = If(address <= 103, address, CByte(0))}
            End If
            With _locos(number)
                .Group = p(3)
                .Kind = p(4)
                .Name = p.Skip(5).ToArray()
            End With
        End If
        Send(p)
    End Sub

    ''' <summary>
    ''' C0 ack hi lo op data. Ops 08/0A/0B read and 04-07 write the memory cell hi lo; op 02
    ''' stores the configuration bytes hi lo, op 00 reads it. The answer echoes ack, address and
    ''' op with the data; an unknown op comes back with bit 7 set (error).
    ''' </summary>
    Private Sub Program(ByVal p As Byte())
        Dim reply As Byte() = p.Take(6).ToArray()
        Dim key As Integer = p(2) * 256 + p(3)
        Select Case p(4)
            Case &H8, &HA, &HB
                reply(5) = If(_memory.ContainsKey(key), _memory(key), CByte(0))
            Case &H4 To &H7
                _memory(key) = p(5)
            Case &H2
                _config(0) = p(2)
                _config(1) = p(3)
            Case &H0
                reply(2) = _config(0)
                reply(3) = _config(1)
            Case Else
                reply(4) = reply(4) Or CByte(&H80)
        End Select
        Send(reply)
    End Sub

    ''' <summary>
    ''' With the watchdog on, five seconds without a packet switch the power off.
    ''' </summary>
    Private Sub CheckWatchdog(ByVal state As Object)
        SyncLock _lock
            If _watchdog AndAlso _power AndAlso Now > _lastPacket.AddSeconds(5) Then
                _power = False
                Console.WriteLine("# watchdog: no packet for 5 s, power off")
                Send(4, Status())
            End If
        End SyncLock
    End Sub

    Private Sub Send(ByVal ParamArray body As Byte())
        Port.Write(MakePacket(body))
    End Sub
End Class
