' Answers a byte-oriented request protocol on a serial port from a local table of 128 state bytes
' for each of up to two channels, and keeps that table in step with a shared store. OpenPort fills
' the table from the store, then starts a dispatcher and either a polling thread or the port's
' DataReceived handler. Both paths call ProcessIncoming under one lock. ProcessIncoming dispatches
' on the first byte of each request: writes, mode and channel selection, the global bit, reads and
' a channel query. Writes from the port are queued through the dispatcher into the store, and
' changes the store announces come back through UpdateBusState into the table.
Imports System.Threading

Partial Module DeviceModule
    Partial Friend NotInheritable Class BitFlagAccessor
        Private _bits As BitStore

        ''' <summary>
        ''' Reads the stored byte for address and bus, then for bits 0 to 6 clears the bit when its
        ''' entry is 0, sets it when it is 1, and leaves it for any other value. Bit 7 is never
        ''' touched, and a pattern whose length is not 7 does nothing. Example: stored 0xFF with
        ''' pattern (0,-1,-1,-1,-1,-1,-1) gives 0xFE.
        ''' </summary>
        Public Sub ApplyBitPattern(ByVal address As Byte, ByVal bus As Byte, ByVal pattern() As SByte)
            If pattern.GetLength(0) = 7 Then
                Dim value As Byte = _bits.ReadStateSnapshot(address, bus)
                Dim bit As Byte = 0
                Do
                    Select Case pattern(bit)
                        ' 255 - 2^bit is a mask with only that bit clear, e.g. bit 3 gives 255 - 8
                        ' = 247, binary 11110111.
                        Case 0 : value = value And CByte(255 - 2 ^ bit)
                        Case 1 : value = value Or CByte(2 ^ bit)
                    End Select
                    bit += 1
                Loop Until bit > 6
                ' The argument order here is address, value, bus, unlike the read above.
                _bits.SetStateSwapped(address, value, bus)
            End If
        End Sub

    End Class

    Partial Friend NotInheritable Class RelayChannel
        Private WithEvents _sxStore As BitStore
        Private WithEvents _rmxStore As Commands
        Private WithEvents _sink As PortSettings
        Private _logger As LogModule.RawDumpLogger
        ''' <summary>
        ''' Store bus number for each local channel index 0 and 1, so a channel index maps to a
        ''' store bus.
        ''' </summary>
        Private _busIds() As Byte
        ''' <summary>
        ''' Local channel index, 0 or 1, chosen by the 0xFE command. It indexes both the second
        ''' dimension of _relayStates and _busIds.
        ''' </summary>
        Private _currentBus As Byte
        ''' <summary>
        ''' Cached byte per address 0..127 and channel 0..1. Read requests are answered from this
        ''' table, not from the store.
        ''' </summary>
        Private _relayStates(,) As Byte
        Private WithEvents _serialPort As IO.Ports.SerialPort
        Private _isRunning As Boolean
        ''' <summary>
        ''' Set by bit 7 of a 0xFE command. In block mode, reads take one byte and reply with an
        ''' address and value pair, and store changes are pushed out.
        ''' </summary>
        Private _blockMode As Boolean
        ''' <summary>
        ''' Switched by bits 4 and 5 of a 0xFE command. It decides whether writes and the global bit
        ''' are echoed back in block mode.
        ''' </summary>
        Private _outputEnabled As Boolean
        ''' <summary>
        ''' Per-channel flag taken from cleared bits 2 and 3 of a 0xFE command. It allows the echo
        ''' of write address 111.
        ''' </summary>
        Private _channelEnabled() As Boolean
        ''' <summary>
        ''' True after a non-block read whose second byte was 59. The next read is then expected to
        ''' end with 59 as well.
        ''' </summary>
        Private _awaitingSeparator As Boolean
        ''' <summary>
        ''' How long a request may wait for its second byte, counted from when ProcessIncoming
        ''' starts.
        ''' </summary>
        Private _responseTimeoutMs As Integer
        Private _dualChannel As Boolean
        Private _expertMode As Boolean
        Private _eventDriven As Boolean
        Private _pollThread As Thread
        Private _dispatcher As ContextQueueHelpers.ContextQueueWorker
        ''' <summary>
        ''' Serializes ProcessIncoming against itself and against the port close in ClosePort.
        ''' </summary>
        Private _syncLock As Object

        Public Sub New()
            _sxStore = New BitStore
            _rmxStore = AppState.GetRmxStore()
            _sink = New PortSettings
            _logger = New LogModule.RawDumpLogger
            _busIds = New Byte(1) {}
            ' Two-dimensional array with bounds 0..127 and 0..1, i.e. address by channel.
            _relayStates = New Byte(127, 1) {}
            _serialPort = New IO.Ports.SerialPort
            _channelEnabled = New Boolean(1) {}
            _awaitingSeparator = False
            _dispatcher = New ContextQueueHelpers.ContextQueueWorker()
            _syncLock = New Object
        End Sub

        Public Function OpenPort() As Boolean
            ' The port is opened only while the store reports a connection; otherwise the result
            ' is False.
            If _rmxStore.GetConnectedFlag() Then
                ' A second call while running changes nothing and still returns True.
                If Not _isRunning Then
                    _serialPort.PortName = My.Settings.VSXPort
                    _serialPort.BaudRate = My.Settings.VSXBaudRate
                    _serialPort.Parity = IO.Ports.Parity.None
                    _serialPort.DataBits = 8
                    _serialPort.StopBits = IO.Ports.StopBits.One
                    _serialPort.Handshake = IO.Ports.Handshake.None
                    _serialPort.RtsEnable = True
                    _serialPort.DtrEnable = True
                    _eventDriven = My.Settings.VSXEventHandling
                    _dualChannel = My.Settings.VSXSecondBus
                    ' Base timeout is 40000 divided by bytes per second. Example at 9600 baud:
                    ' 9600/8 = 1200, 40000/1200 = 33.3, rounded up to 34 ms, then plus 200 in
                    ' normal mode gives 234 ms.
                    _responseTimeoutMs = CInt(Math.Ceiling(40000.0 / (_serialPort.BaudRate / 8)))
                    _expertMode = My.Settings.VSXExpertMode
                    If _expertMode Then
                        _busIds(0) = My.Settings.VSXBus0
                        _busIds(1) = My.Settings.VSXBus1
                        ' In dual mode the two channels must map to different store buses. Equal
                        ' numbers fail before the port is opened.
                        If _dualChannel And _busIds(0) = _busIds(1) Then
                            Return False
                        End If
                        _responseTimeoutMs += My.Settings.VSXTimeout
                    Else
                        ' Outside expert mode the bus numbers are fixed: 9 and 1 with two
                        ' channels, 0 and 1 with one.
                        If _dualChannel Then
                            _busIds(0) = 9
                        Else
                            _busIds(0) = 0
                        End If
                        _busIds(1) = 1
                        _responseTimeoutMs += 200
                    End If
                    _currentBus = 0
                    _logger.LogText(StringDecoder.DecodeString(2001847261) & _serialPort.PortName & StringDecoder.DecodeString(2001847288) & CStr(_serialPort.BaudRate) & StringDecoder.DecodeString(2001847271))
                    Try
                        _serialPort.Open()
                    Catch ex As Exception
                        _logger.LogText(ex.ToString)
                        Return False
                    End Try
                    _logger.LogText(StringDecoder.DecodeString(2001860629) & CStr(_responseTimeoutMs))
                    ' Protocol state is reset so every session starts outside block mode with
                    ' output off.
                    _blockMode = False
                    _outputEnabled = False
                    _channelEnabled(0) = False
                    _channelEnabled(1) = False
                    _awaitingSeparator = False
                    _isRunning = True
                    ' Only addresses 0..111 are preloaded. Rows 112..126 stay zero, and row 127 is
                    ' filled from the central status below.
                    Dim address As Byte = 0
                    Do
                        Interlocked.Exchange(_relayStates(address, 0), _sxStore.ReadState(address, _busIds(0)))
                        Interlocked.Exchange(_relayStates(address, 1), _sxStore.ReadState(address, _busIds(1)))
                        address += 1
                    Loop Until address = 112
                    ' Only bit 7 of the central status is kept as the global bit.
                    Interlocked.Exchange(_relayStates(127, 0), CByte(_rmxStore.ReadCentralStatus() And &H80))
                    Interlocked.Exchange(_relayStates(127, 1), CByte(_rmxStore.ReadCentralStatus() And &H80))
                    ' The table is filled before the VSX flag, dispatcher and reader start, so
                    ' the first query already gets current states.
                    _rmxStore.SetVsxFlag(True)
                    _dispatcher.Start()
                    ' The event handler is used only when expert mode and event handling are both
                    ' set; otherwise a polling thread reads. ClosePort tests the same two flags to
                    ' undo whichever one was chosen.
                    If _expertMode And _eventDriven Then
                        AddHandler _serialPort.DataReceived, AddressOf ReadPending
                    Else
                        _pollThread = New Thread(AddressOf PollLoop)
                        _pollThread.Start()
                    End If
                End If
                Return True
            End If
            Return False
        End Function

        Public Sub ClosePort()
            ' Does nothing unless OpenPort has started a session.
            If Interlocked.Read(_isRunning) = True Then
                _dispatcher.Stop()
                ' Clearing the flag ends PollLoop's loop and makes a later ProcessIncoming call
                ' return without reading.
                Interlocked.Exchange(_isRunning, False)
                If _expertMode And _eventDriven Then
                    RemoveHandler _serialPort.DataReceived, AddressOf ReadPending
                Else
                    ' The reading thread is ended and waited for before the port is closed below.
                    _pollThread.Abort()
                    _pollThread.Join()
                End If
                _serialPort.RtsEnable = False
                _serialPort.DtrEnable = False
                ' Closing under the same lock as ProcessIncoming lets a request already in
                ' progress finish before the port goes away.
                SyncLock _syncLock
                    Try
                        _serialPort.Close()
                    Catch ex As Exception
                        _logger.LogText(ex.ToString)
                    End Try
                End SyncLock
                ' Mirrors the start-up in OpenPort: the store's flag is cleared and the protocol
                ' state returns to its defaults.
                _rmxStore.SetVsxFlag(False)
                _blockMode = False
                _outputEnabled = False
                _channelEnabled(0) = False
                _channelEnabled(1) = False
                _awaitingSeparator = False
            End If
        End Sub

        ''' <summary>
        ''' Loops while running and the port is open, handling one request per pass whenever a byte
        ''' is waiting. After more than 1000 consecutive empty checks, each pass sleeps 1 ms until
        ''' data arrives again and resets the count.
        ''' </summary>
        Private Sub PollLoop()
            Dim idleCount As Int32
            While Interlocked.Read(_isRunning) And _serialPort.IsOpen
                Try
                    If _serialPort.BytesToRead >= 1 Then
                        SyncLock _syncLock
                            ProcessIncoming()
                        End SyncLock
                        idleCount = 0
                    Else
                        idleCount += 1
                    End If
                Catch ex As Exception
                    ' A failed port ends the loop; ClosePort still closes it.
                    _logger.LogText(ex.ToString)
                    Exit Sub
                End Try
                If idleCount > 1000 Then
                    Thread.Sleep(1)
                End If
            End While
        End Sub

        ''' <summary>
        ''' Runs on the port's event thread. It handles at most one request per event and skips the
        ''' read when no byte is waiting.
        ''' </summary>
        Private Sub ReadPending(ByVal sender As Object, ByVal e As IO.Ports.SerialDataReceivedEventArgs)
            SyncLock _syncLock
                If _serialPort.BytesToRead >= 1 Then
                    ProcessIncoming()
                End If
            End SyncLock
        End Sub

        ''' <summary>
        ''' Reads one command byte and branches on its value. Any branch that needs a second byte
        ''' spins until it arrives or the deadline set on entry passes. On timeout or a port error
        ''' it logs and returns, which drops the bytes read so far.
        ''' </summary>
        Private Sub ProcessIncoming()
            Dim received(1) As Byte
            Dim reply(1) As Byte
            Dim deadline As DateTime = Now.AddMilliseconds(_responseTimeoutMs)
            If _isRunning Then
                Try
                    _serialPort.Read(received, 0, 1)
                Catch ex As Exception
                    _logger.LogText(ex.ToString)
                    Exit Sub
                End Try
                Select Case received(0)
                    ' Write command: first byte minus 0x80 is the address 0..111, and the second
                    ' byte is the value. Example: 0x85 0x3C stores 0x3C at address 5 of the
                    ' current channel.
                    Case &H80 To &HEF
                        Do Until _serialPort.BytesToRead >= 1
                            If Now > deadline Then
                                _logger.LogText(StringDecoder.DecodeString(2001860657) & CStr(received(0)))
                                Exit Sub
                            End If
                        Loop
                        Try
                            _serialPort.Read(received, 1, 1)
                        Catch ex As Exception
                            ' Trimming to one element makes the raw log show only the byte that
                            ' actually arrived.
                            ReDim Preserve received(0)
                            _logger.LogRawBytes(received)
                            _logger.LogText(ex.ToString)
                            Exit Sub
                        End Try
                        _logger.LogRawBytes(received)
                        received(0) -= &H80
                        Interlocked.Exchange(_relayStates(received(0), _currentBus), received(1))
                        ' The echo carries address plus 128 times the channel. Example: channel 1,
                        ' address 5 gives 133. Only address 111 also depends on the per-channel
                        ' flag.
                        If _blockMode AndAlso _outputEnabled AndAlso (received(0) < 111 Or _channelEnabled(_currentBus)) Then
                            reply(0) = CByte(received(0) + _currentBus * 128)
                            reply(1) = received(1)
                            Try
                                _serialPort.Write(reply, 0, 2)
                            Catch ex As Exception
                                _logger.LogText(ex.ToString)
                                Exit Sub
                            End Try
                            _logger.LogBytes(reply)
                        End If
                        ' The packet holds address, value and store bus number. ApplyStateUpdate
                        ' applies it on the dispatcher rather than on the serial thread.
                        Dim packet(2) As Byte
                        packet(0) = received(0)
                        packet(1) = received(1)
                        packet(2) = _busIds(_currentBus)
                        _dispatcher.Enqueue(AddressOf ApplyStateUpdate, packet)
                    ' Mode command. Bit 0 picks the channel when two are used. Bit 4 turns output
                    ' off, or else bit 5 turns it on. Bit 6 leaves block mode, or else bit 7
                    ' enters it and sends a full snapshot. Example: 0xA1 selects channel 1,
                    ' enables output and enters block mode with both channels enabled.
                    Case &HFE
                        Do Until _serialPort.BytesToRead >= 1
                            If Now > deadline Then
                                _logger.LogText(StringDecoder.DecodeString(2001860657) & CStr(received(0)))
                                Exit Sub
                            End If
                        Loop
                        Try
                            _serialPort.Read(received, 1, 1)
                        Catch ex As Exception
                            ReDim Preserve received(0)
                            _logger.LogRawBytes(received)
                            _logger.LogText(ex.ToString)
                            Exit Sub
                        End Try
                        _logger.LogRawBytes(received)
                        If _dualChannel Then
                            _currentBus = received(1) And 1
                        Else
                            _currentBus = 0
                        End If
                        If received(1) And &H10 Then
                            _outputEnabled = False
                        ElseIf received(1) And &H20 Then
                            _outputEnabled = True
                        End If
                        If received(1) And &H40 Then
                            _blockMode = False
                        ElseIf received(1) And &H80 Then
                            _blockMode = True
                            _channelEnabled(0) = Not CBool(received(1) And 4)
                            If _dualChannel Then _channelEnabled(1) = Not CBool(received(1) And 8)
                            ' 452 bytes hold 113 address/value pairs per channel at an offset of
                            ' 226 per channel. The address byte gets 128 added on channel 1.
                            ' Example: channel 1, address 3 sits at offsets 232 and 233 as 131 and
                            ' its value.
                            Dim snapshot(451) As Byte
                            Dim bus As Byte = 0
                            Do
                                Dim address As Byte = 0
                                Do
                                    snapshot(address * 2 + bus * 226) = CByte(address + bus * 128)
                                    snapshot(address * 2 + bus * 226 + 1) = Interlocked.Read(_relayStates(address, bus))
                                    address += 1
                                Loop Until address = 112
                                bus += 1
                            Loop Until bus = 2
                            ' Pair 112 of each bus carries address 127, the global bit, in place
                            ' of an ordinary address (255 on bus 1).
                            snapshot(224) = 127
                            snapshot(225) = Interlocked.Read(_relayStates(127, 0))
                            If _dualChannel Then
                                snapshot(450) = 255
                                snapshot(451) = Interlocked.Read(_relayStates(127, 1))
                            Else
                                ' With one channel only channel 0's 226 bytes are sent.
                                ReDim Preserve snapshot(225)
                            End If
                            Try
                                _serialPort.Write(snapshot, 0, UBound(snapshot) + 1)
                            Catch ex As Exception
                                _logger.LogText(ex.ToString)
                                Exit Sub
                            End Try
                            _logger.LogBytes(snapshot)
                        End If
                    Case &HFF
                        Do Until _serialPort.BytesToRead >= 1
                            If Now > deadline Then
                                _logger.LogText(StringDecoder.DecodeString(2001860657) & CStr(received(0)))
                                Exit Sub
                            End If
                        Loop
                        Try
                            _serialPort.Read(received, 1, 1)
                        Catch ex As Exception
                            ReDim Preserve received(0)
                            _logger.LogRawBytes(received)
                            _logger.LogText(ex.ToString)
                            Exit Sub
                        End Try
                        _logger.LogRawBytes(received)
                        ' The global bit is kept before the optional read below reuses received.
                        Dim globalBit As Byte = received(1) And &H80
                        ' If a read with separator is pending outside block mode and exactly one
                        ' byte remains, that byte is consumed and logged as received(0) instead of
                        ' being taken as a new request.
                        If _awaitingSeparator AndAlso Not _blockMode AndAlso _serialPort.BytesToRead = 1 Then
                            _serialPort.Read(received, 0, 1)
                            received(1) = 0
                            _logger.LogText(StringDecoder.DecodeString(2001860657) & CStr(received(0)))
                        End If
                        ' The global bit is stored as row 127, the row that read requests for
                        ' address 127 return.
                        Interlocked.Exchange(_relayStates(127, 0), globalBit)
                        If _dualChannel Then Interlocked.Exchange(_relayStates(127, 1), globalBit)
                        If _blockMode AndAlso _outputEnabled Then
                            reply(0) = 127
                            reply(1) = globalBit
                            Try
                                _serialPort.Write(reply, 0, 2)
                            Catch ex As Exception
                                _logger.LogText(ex.ToString)
                                Exit Sub
                            End Try
                            _logger.LogBytes(reply)
                        End If
                        Dim notice(2) As Byte
                        notice(0) = 127
                        notice(1) = globalBit
                        ' The notice goes only to the store bus of channel 0.
                        notice(2) = _busIds(0)
                        _dispatcher.Enqueue(AddressOf ApplyStateUpdate, notice)
                    ' Read request for an address. Outside block mode a second byte is needed and
                    ' the reply is the bare value byte. In block mode the byte alone is enough and
                    ' the reply is an address/value pair.
                    Case 0 To 111, 127
                        If Not _blockMode Then
                            Do Until _serialPort.BytesToRead >= 1
                                If Now > deadline Then
                                    _logger.LogText(StringDecoder.DecodeString(2001860657) & CStr(received(0)))
                                    Exit Sub
                                End If
                            Loop
                            Try
                                _serialPort.Read(received, 1, 1)
                            Catch ex As Exception
                                ReDim Preserve received(0)
                                _logger.LogRawBytes(received)
                                _logger.LogText(ex.ToString)
                                Exit Sub
                            End Try
                            ' After a request ended with 59, a second byte other than 59 means the
                            ' stream is out of step. The first byte is dropped, the second is
                            ' taken as the address, and one more byte is awaited for up to 5000
                            ' ms. Example: bytes 5, 7, 59 drop 5 and answer address 7.
                            If _awaitingSeparator AndAlso received(1) <> 59 Then
                                _logger.LogText(StringDecoder.DecodeString(2001860657) & CStr(received(0)))
                                received(0) = received(1)
                                deadline = Now.AddMilliseconds(5000)
                                Do Until _serialPort.BytesToRead >= 1
                                    If Now > deadline Then
                                        ReDim Preserve received(0)
                                        _logger.LogRawBytes(received)
                                        _logger.LogText(StringDecoder.DecodeString(2001860655))
                                        Exit Sub
                                    End If
                                Loop
                                Try
                                    _serialPort.Read(received, 1, 1)
                                Catch ex As Exception
                                    ReDim Preserve received(0)
                                    _logger.LogRawBytes(received)
                                    _logger.LogText(ex.ToString)
                                    Exit Sub
                                End Try
                                ' A byte above 127 is no address: it is dropped as unknown too.
                                If received(0) > 127 Then received(1) = received(0)
                                ' Still no 59 after resyncing, so the request is dropped without a
                                ' reply.
                                If received(1) <> 59 Then
                                    received(0) = received(1)
                                    ReDim Preserve received(0)
                                    _logger.LogText(StringDecoder.DecodeString(2001860657) & CStr(received(0)))
                                    Exit Sub
                                End If
                            End If
                            _logger.LogRawBytes(received)
                            reply = New Byte(0) {}
                            ' Rows 112..126 cannot be requested here, since only 0..111 and 127
                            ' reach this branch.
                            reply(0) = Interlocked.Read(_relayStates(received(0), _currentBus))
                            Try
                                _serialPort.Write(reply, 0, 1)
                            Catch ex As Exception
                                _logger.LogText(ex.ToString)
                                Exit Sub
                            End Try
                            _logger.LogBytes(reply)
                            ' Only a trailing 59 sets the flag; any other second byte clears it
                            ' and still gets a reply.
                            If received(1) = 59 Then
                                _awaitingSeparator = True
                            Else
                                _awaitingSeparator = False
                            End If
                        Else
                            ReDim Preserve received(0)
                            _logger.LogRawBytes(received)
                            ' Address 127 on channel 1 becomes 255, the same address byte the
                            ' snapshot uses.
                            reply(0) = CByte(received(0) + _currentBus * 128)
                            reply(1) = Interlocked.Read(_relayStates(received(0), _currentBus))
                            Try
                                _serialPort.Write(reply, 0, 2)
                            Catch ex As Exception
                                _logger.LogText(ex.ToString)
                                Exit Sub
                            End Try
                            _logger.LogBytes(reply)
                        End If
                    ' Channel query: the reply is the current channel index. Outside block mode
                    ' one extra byte is consumed and one byte is sent; in block mode the reply is
                    ' 0x7E plus 128 times the channel, followed by the index.
                    Case &H7E
                        If Not _blockMode Then
                            Do Until _serialPort.BytesToRead >= 1
                                If Now > deadline Then
                                    _logger.LogText(StringDecoder.DecodeString(2001860657) & CStr(received(0)))
                                    Exit Sub
                                End If
                            Loop
                            Try
                                _serialPort.Read(received, 1, 1)
                            Catch ex As Exception
                                ReDim Preserve received(0)
                                _logger.LogRawBytes(received)
                                _logger.LogText(ex.ToString)
                                Exit Sub
                            End Try
                            _logger.LogRawBytes(received)
                            reply = New Byte(0) {}
                            reply(0) = _currentBus
                            Try
                                _serialPort.Write(reply, 0, 1)
                            Catch ex As Exception
                                _logger.LogText(ex.ToString)
                                Exit Sub
                            End Try
                            _logger.LogBytes(reply)
                        Else
                            ReDim Preserve received(0)
                            _logger.LogRawBytes(received)
                            reply(0) = CByte(received(0) + _currentBus * 128)
                            reply(1) = _currentBus
                            Try
                                _serialPort.Write(reply, 0, 2)
                            Catch ex As Exception
                                _logger.LogText(ex.ToString)
                                Exit Sub
                            End Try
                            _logger.LogBytes(reply)
                        End If
                    ' Any other byte is logged and dropped without a reply.
                    Case Else
                        _logger.LogText(StringDecoder.DecodeString(2001861066) & CStr(received(0)))
                End Select
            End If
        End Sub

        ''' <summary>
        ''' Runs on the dispatcher. Data is address, value, bus number, passed to SetState as
        ''' address, bus, value.
        ''' </summary>
        Private Sub ApplyStateUpdate(ByVal data() As Byte)
            _sxStore.SetState(data(0), data(2), data(1))
        End Sub

        ''' <summary>
        ''' Handles a store notification. Each local channel mapped to the notified bus gets its
        ''' cached byte replaced, and only channel 0 is checked with one channel. Example: buses
        ''' (9,1) with a notification for bus 1 updates channel 1 only. In block mode a changed byte
        ''' is pushed out as address, value and channel index.
        ''' </summary>
        Private Sub UpdateBusState(ByVal address As Byte, ByVal value As Byte, ByVal bus As Byte) Handles _sxStore.StateNotified
            Dim busIndex, lastBus As Byte
            If _dualChannel Then
                lastBus = 1
            Else
                lastBus = 0
            End If
            For busIndex = 0 To lastBus
                If _busIds(busIndex) = bus Then
                    ' Exchange returns the old byte, so the comparison sees the value before this
                    ' update. If the store notifies for a write that came in over the port, the
                    ' cache already holds that value and no frame is sent for it.
                    Dim previous As Object = Interlocked.Exchange(_relayStates(address, busIndex), value)
                    If previous <> value AndAlso _blockMode Then
                        Dim frame(2) As Byte
                        frame(0) = address
                        frame(1) = value
                        frame(2) = busIndex
                        SendFrame(frame)
                    End If
                End If
            Next
        End Sub

    End Class
End Module
