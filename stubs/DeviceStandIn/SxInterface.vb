''' <summary>
''' Stands for an SX interface (the program's SX drivers): it keeps 128 channels per bus, answers
''' reads from them, takes writes and, in push mode, sends the changes it is told of (a typed line
''' "BUS CH VAL"). Two protocols:
''' two-byte (polled interfaces, and pushing ones with 1 or 2 buses, bus in bit 7 of the address):
'''   {ch+80, val} write on the current bus, {FE, m} bus select (m And 3) and mode (10/20 echo of
'''   writes off/on, 40/80 push off/on; push on sends all channels), {ch, any} read -> {val}
'''   ({7E, any} -> current bus); in push mode a read is the single byte {ch} -> {ch+bus*80, val};
'''   pushes are {ch+bus*80, val}.
''' three-byte (dual bus): {ch+80, val} write, {FE, b} bus select, single {7F} -> {7F, channel 127},
'''   channel 113 (71) is the control register: {71 00} push off, {71 01} push on, {71 04 from to}
'''   sends channels from-to of the current bus; {70|72, val} raw channels 112/114; pushes are
'''   {80+bus, ch, val}.
''' </summary>
Friend NotInheritable Class SxInterface
    Private ReadOnly _lock As New Object
    Private ReadOnly _bus(127, 2) As Byte
    Private ReadOnly _buses As Integer
    Private ReadOnly _threeByte As Boolean
    Private _current As Integer
    Private _pushing As Boolean
    Private _echo As Boolean

    Public Sub New(ByVal buses As Integer, ByVal threeByte As Boolean)
        _buses = buses
        _threeByte = threeByte
    End Sub

    Public Sub Run()
        Dim numbers As Byte()
        StartThread(AddressOf Serve, False)
        Dim line As String = Console.ReadLine()
        Do While line IsNot Nothing
            numbers = ParseNumbers(line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries), 0, 3)
            If numbers Is Nothing OrElse numbers(0) >= _buses OrElse numbers(1) > 127 Then
                Console.WriteLine("# usage: BUS(0-" & (_buses - 1) & ") CH(0-127) VAL(0-255)")
            Else
                SyncLock _lock
                    _bus(numbers(1), numbers(0)) = numbers(2)
                    If _pushing Then
                        Push(numbers(0), numbers(1))
                    Else
                        Console.WriteLine("# stored; the program reads it at its next poll")
                    End If
                End SyncLock
            End If
            line = Console.ReadLine()
        Loop
    End Sub

    Private Sub Serve()
        Dim first As Byte
        Do
            first = Port.ReadByte()
            If _threeByte Then
                ServeThreeByte(first)
            ElseIf _pushing AndAlso first < &H80 Then
                SyncLock _lock
                    Port.Write(New Byte() {CByte(first + _current * 128), If(first = &H7E, CByte(_current), _bus(first, _current))}, True)
                End SyncLock
            Else
                ServeTwoByte(first, Port.ReadByte())
            End If
        Loop
    End Sub

    Private Sub ServeTwoByte(ByVal first As Byte, ByVal second As Byte)
        SyncLock _lock
            Select Case first
                Case &HFE
                    Console.WriteLine("< FE " & second.ToString("X2"))
                    If (second And 3) < _buses Then _current = second And 3
                    If (second And &H10) <> 0 Then
                        _echo = False
                    ElseIf (second And &H20) <> 0 Then
                        _echo = True
                    End If
                    If (second And &H40) <> 0 Then
                        _pushing = False
                    ElseIf (second And &H80) <> 0 Then
                        _pushing = True
                        SendAll()
                    End If
                Case Is >= &H80
                    Console.WriteLine("< " & first.ToString("X2") & " " & second.ToString("X2"))
                    _bus(first - 128, _current) = second
                    If _pushing AndAlso _echo Then Push(_current, first - 128)
                Case &H7E
                    Port.Write(New Byte() {CByte(_current)}, True)
                Case Else
                    Port.Write(New Byte() {_bus(first, _current)}, True)
            End Select
        End SyncLock
    End Sub

    Private Sub ServeThreeByte(ByVal first As Byte)
        Dim second, range() As Byte
        If first = &H7F Then
            SyncLock _lock
                Port.Write(New Byte() {&H7F, _bus(127, _current)}, True)
            End SyncLock
            Return
        End If
        second = Port.ReadByte()
        If first = &H71 AndAlso second = 4 Then
            range = {Port.ReadByte(), Port.ReadByte()}
        End If
        SyncLock _lock
            Console.WriteLine("< " & first.ToString("X2") & " " & second.ToString("X2") & If(range Is Nothing, "", " " & ToHex(range, 2)))
            Select Case first
                Case &HFE
                    If second < _buses Then _current = second
                Case &H70 To &H72, Is >= &H80
                    _bus(first And &H7F, _current) = second
                    If first = &H71 Then
                        Select Case second
                            Case 0 : _pushing = False
                            Case 1 : _pushing = True
                            Case 4
                                For channel As Integer = range(0) To Math.Min(CInt(range(1)), 127)
                                    Push(_current, channel)
                                Next
                        End Select
                    End If
                Case Else
                    Console.WriteLine("# unknown command")
            End Select
        End SyncLock
    End Sub

    ''' <summary>
    ''' Push mode switched on: every bus's channels 0-111, then channel 127.
    ''' </summary>
    Private Sub SendAll()
        Dim frames As New List(Of Byte)
        For bus As Integer = 0 To _buses - 1
            For channel As Integer = 0 To 111
                frames.Add(CByte(channel + bus * 128))
                frames.Add(_bus(channel, bus))
            Next
        Next
        frames.Add(127)
        frames.Add(_bus(127, 0))
        Port.Write(frames.ToArray(), True)
        Console.WriteLine("> all channels (" & frames.Count & " bytes)")
    End Sub

    Private Sub Push(ByVal bus As Integer, ByVal channel As Integer)
        If _threeByte Then
            Port.Write(New Byte() {CByte(&H80 + bus), CByte(channel), _bus(channel, bus)})
        Else
            Port.Write(New Byte() {CByte(channel + bus * 128), _bus(channel, bus)})
        End If
    End Sub
End Class
