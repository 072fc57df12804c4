Imports System.IO.Ports
Imports System.Threading

Partial Module DeviceModule

    Partial Private NotInheritable Class ContextPortDevice
        Inherits SxDriverBase

        Private Sub SendUpdate(ByVal e As ChannelUpdate)
            Dim buffer(1) As Byte
            ' Shares _syncLock with ReceiveLoop, so a write never overlaps a read of the same
            ' port.
            SyncLock _syncLock
                Try
                    ' Index 0..127 becomes 128..255 on the wire. A larger index overflows CByte,
                    ' and the empty catch drops that frame.
                    buffer(0) = CByte(e.Channel + 128)
                    buffer(1) = e.Value
                    _codec.LogBytes(buffer)
                    ComPort.Write(buffer, 0, 2)
                Catch ex As Exception
                End Try
            End SyncLock
        End Sub

        Private Sub ReceiveLoop()
            _codec.LogText(StringDecoder.DecodeString(2001846797))
            Dim buffer(1) As Byte
            Dim received As Boolean = False
            Do While Interlocked.Read(IsRunning) <> 0
                SyncLock _syncLock
                    ' Nothing is read until a whole two-byte frame is waiting, so a half-arrived
                    ' frame is picked up on a later pass.
                    Try
                        If ComPort.BytesToRead >= 2 Then
                            ComPort.Read(buffer, 0, 2)
                            _codec.LogRawBytes(buffer)
                            received = True
                        Else
                            received = False
                        End If
                    Catch ex As Exception
                        ' A port error is logged and reported as StateChanged(False), then ends
                        ' the loop at once, so the closing log line is not written.
                        _codec.LogText(ex.ToString())
                        RaiseStateChanged(False)
                        Return
                    End Try
                End SyncLock
                If received Then
                    ' The low 7 bits of the first byte are the index, e.g. 133 And 127 = 5.
                    ' Received values always land in bank 0.
                    If Interlocked.Exchange(Levels(buffer(0) And 127, 0), buffer(1)) <> buffer(1) Then
                        RaiseValueChanged(CByte(buffer(0) And 127), buffer(1), 0)
                    End If
                Else
                    ' Sleeps 1 ms when no frame is waiting, so the loop does not spin.
                    Thread.Sleep(1)
                End If
            Loop
            _codec.LogText(StringDecoder.DecodeString(2001846821))
        End Sub

        Public Overrides Sub SetLevel(ByVal index As Byte, ByVal value As Byte, Optional ByVal channel As Byte = 0)
            Dim update As ChannelUpdate
            ' The stored level is updated before sending. A repeated value is never queued, and a
            ' new one shows in Levels before it reaches the port.
            If Interlocked.Exchange(Levels(index, channel), value) <> value Then
                update.Channel = index
                update.Value = value
                update.Index = channel
                _sendQueue.Enqueue(AddressOf SendUpdate, update)
            End If
        End Sub

        Friend Structure ChannelUpdate
            Public Index As Byte
            Public Channel As Byte
            Public Value As Byte
        End Structure
    End Class

    Friend NotInheritable Class ReadAdapter

        Public Function WriteValue(ByVal index As Integer, ByRef value As Byte, ByVal channel As Byte, ByVal useTimeout As Boolean, ByVal timeout As Integer) As Boolean
            If useTimeout Then
                ' With a timeout requested, a timeout of 0 fails at once without calling the central
                ' proxy.
                If timeout = 0 Then
                    Return False
                End If
                Return CentralProxy.TryWriteData(index, value, False, True, timeout)
            End If
            Return CentralProxy.TryWriteData(index, value, False, False, 0)
        End Function

        Public Function ReadValue(ByVal index As Integer, ByRef value As Byte, ByVal channel As Byte, ByVal useTimeout As Boolean, ByVal timeout As Integer) As Boolean
            If useTimeout Then
                If timeout = 0 Then
                    Return False
                End If
                Return CentralProxy.TryReadData(index, value, True, True, timeout)
            End If
            Return CentralProxy.TryReadData(index, value, True, False, 0)
        End Function
    End Class

    Private NotInheritable Class GeneralDriver
        Inherits SxDriverBase

        Private WithEvents ComPort As SerialPort = New SerialPort()
        Private _readerThread As Thread
        Private _isStopping As Boolean = False
        Private _syncRoot As Object = New Object()
        Private _selectedBank As Byte = 0
        Private _pendingWrites As System.Collections.Concurrent.ConcurrentQueue(Of Byte()) = New System.Collections.Concurrent.ConcurrentQueue(Of Byte())()
        Private _codec As LogModule.PlainDumpLogger = New LogModule.PlainDumpLogger()

        Public Overrides Function SupportedBaudRates() As Object()
            Return New Object() {115200, 57600, 38400, 28800, 19200, 14400, 9600, 4800, 2400}
        End Function

        Public Overrides Function OpenPort(ByVal portName As String, ByVal baudRate As Integer) As Boolean
            ' Does nothing while already running. An empty port name or a zero baud rate leaves
            ' the driver stopped.
            If Interlocked.Read(IsRunning) = 0 Then
                ComPort.Parity = Parity.None
                ComPort.DataBits = 8
                ComPort.StopBits = StopBits.One
                ComPort.Handshake = Handshake.None
                ComPort.RtsEnable = False
                ComPort.DtrEnable = False
                If Not portName = String.Empty And Not baudRate = 0 Then
                    If ProbePort(portName, baudRate) Then
                        ' ProbePort closes the port after probing, so it is reopened here for
                        ' the session.
                        ComPort.Open()
                        _codec.LogBytes(New Byte() {255, 0})
                        ComPort.Write(New Byte() {255, 0}, 0, 2)
                        Interlocked.Exchange(IsRunning, True)
                        RaiseStateChanged(True)
                        _readerThread = New Thread(AddressOf PollLoop)
                        _readerThread.IsBackground = True
                        ' Cleared before Start so the new loop does not see a stop left over from
                        ' the last ClosePort.
                        Interlocked.Exchange(_isStopping, False)
                        _readerThread.Start()
                    Else
                        Interlocked.Exchange(IsRunning, False)
                    End If
                Else
                    Interlocked.Exchange(IsRunning, False)
                End If
            End If
            Return Interlocked.Read(IsRunning) <> 0
        End Function

        Public Overrides Sub ClosePort()
            If Interlocked.Read(IsRunning) = -1 Then
                Interlocked.Exchange(IsRunning, False)
                RaiseStateChanged(False)
                Interlocked.Exchange(_isStopping, True)
                ' The farewell frame is written only after the poll thread has exited, so it
                ' cannot interleave with a query.
                _readerThread.Join()
                _readerThread = Nothing
                _codec.LogBytes(New Byte() {126, 0})
                Try
                    ComPort.Write(New Byte() {126, 0}, 0, 2)
                Catch ex As Exception
                End Try
                ' With this reset, the next session sends no select for bank 0 and sends one for
                ' any other bank.
                Interlocked.Exchange(_selectedBank, 0)
                Try
                    ComPort.Close()
                Catch ex As Exception
                End Try
            End If
        End Sub

        Public Function ProbePort(ByVal portName As String, ByVal baudRate As Integer) As Boolean
            Dim request(1) As Byte
            Dim response(0) As Byte
            request(0) = 127
            request(1) = 0
            ComPort.PortName = portName
            ComPort.BaudRate = baudRate
            ComPort.ReadTimeout = 1000
            ComPort.WriteTimeout = 1000
            Dim status As Byte
            Try
                ComPort.Open()
            Catch ex As Exception
                Return False
            End Try
            Try
                ComPort.DiscardInBuffer()
                ComPort.DiscardOutBuffer()
                _codec.LogBytes(request)
                ComPort.Write(request, 0, 2)
                Thread.Sleep(1)
                ComPort.Read(response, 0, 1)
                _codec.LogRawBytes(response)
                status = CByte(response(0) And 128)
            Catch ex As Exception
                ComPort.Close()
                Return False
            End Try
            ComPort.Close()
            ' Masking with 128 only yields 0 or 128, so any reply byte passes; a missing reply
            ' fails through the 1000 ms read timeout instead.
            If status = 0 Or status = 128 Then
                Return True
            End If
            Return False
        End Function

        Private Sub PollLoop()
            Dim value As Byte
            Dim ok As Boolean
            Do
                ' Each enabled bank polls indexes 0..111 with a 1 ms sleep after each, so one bank
                ' costs at least 112 ms per pass.
                For channel As Byte = 0 To 2
                    If Enabled(channel) Then
                        For index As Byte = 0 To 111
                            ' The stop flag is checked before each index, so ClosePort's Join waits
                            ' for at most one query.
                            If Interlocked.Read(_isStopping) <> 0 Then
                                Exit Sub
                            End If
                            ' Queued writes are flushed before every query, so a level change
                            ' waits at most one query before it is sent.
                            Dim pending() As Byte
                            While _pendingWrites.TryDequeue(pending)
                                SendCommand(pending(0), pending(1), pending(2))
                            End While
                            SyncLock _syncRoot
                                ok = QueryChannel(index, value, channel)
                            End SyncLock
                            If ok AndAlso Interlocked.Exchange(Levels(index, channel), value) <> value Then
                                RaiseValueChanged(index, value, channel)
                            End If
                            Thread.Sleep(1)
                        Next
                        ' Index 127 is read from bank 0 after every enabled bank, so it is polled
                        ' up to three times per pass.
                        SyncLock _syncRoot
                            ok = QueryChannel(127, value, 0)
                        End SyncLock
                        If ok AndAlso Interlocked.Exchange(Levels(127, 0), value) <> value Then
                            RaiseValueChanged(127, value, 0)
                        End If
                    End If
                Next
            Loop Until Interlocked.Read(_isStopping) = -1
        End Sub

        Private Function QueryChannel(ByVal index As Byte, ByRef value As Byte, ByVal channel As Byte) As Boolean
            Dim request(1) As Byte
            Dim response(0) As Byte
            Dim selectCommand(1) As Byte
            Dim deadline As Date
            Dim timeout As Integer = 1000
            request(0) = index
            request(1) = 0
            If Enabled(channel) Then
                Try
                    ' The select frame {254, channel} goes out only when the bank differs from the
                    ' last one sent.
                    If Interlocked.Exchange(_selectedBank, channel) <> channel Then
                        selectCommand(0) = 254
                        selectCommand(1) = channel
                        _codec.LogBytes(selectCommand)
                        ComPort.Write(selectCommand, 0, 2)
                    End If
                    _codec.LogBytes(request)
                    ComPort.Write(request, 0, 2)
                    deadline = Now.AddMilliseconds(timeout)
                    ' Spins without sleeping until one reply byte arrives. After 1000 ms it gives
                    ' up with value 0 and returns False.
                    Do While ComPort.BytesToRead < 1
                        If Now > deadline Then
                            value = 0
                            Return False
                        End If
                    Loop
                    ComPort.Read(response, 0, 1)
                    _codec.LogRawBytes(response)
                    value = response(0)
                Catch ex As Exception
                    value = 0
                    Return False
                End Try
                Return True
            End If
            Return False
        End Function

        Public Overrides Sub SetLevel(ByVal index As Byte, ByVal value As Byte, Optional ByVal channel As Byte = 0)
            ' Levels is updated here, but the frame waits in the queue until PollLoop flushes it.
            If Interlocked.Exchange(Levels(index, channel), value) <> value Then
                _pendingWrites.Enqueue(New Byte() {index, value, channel})
            End If
        End Sub

        Private Sub SendCommand(ByVal index As Byte, ByVal value As Byte, ByVal channel As Byte)
            Dim selectCommand(1) As Byte
            Dim command(1) As Byte
            ' Index 126 gives a first byte of 254, the same prefix as the bank select frame, so
            ' this frame selects bank value And 3 itself. Example: index 126, value 2 sends {254,
            ' 2} and records bank 2.
            command(0) = CByte(index + 128)
            command(1) = value
            If Enabled(channel) Then
                Try
                    ' A bank select goes out as its own frame, so no extra {254, channel} frame is
                    ' sent ahead of it.
                    If index = 126 Then
                        Interlocked.Exchange(_selectedBank, value And 3)
                    Else
                        If Interlocked.Exchange(_selectedBank, channel) <> channel Then
                            selectCommand(0) = 254
                            selectCommand(1) = channel
                            _codec.LogBytes(selectCommand)
                            ComPort.Write(selectCommand, 0, 2)
                        End If
                    End If
                    _codec.LogBytes(command)
                    ComPort.Write(command, 0, 2)
                Catch ex As Exception
                    _codec.LogText(ex.ToString())
                End Try
            End If
        End Sub
    End Class

    Friend MustInherit Class SxDriverBase
        ''' <summary>
        ''' 128 indexes by 3 banks; Enabled and BusMap are sized to the same 3 banks.
        ''' </summary>
        Friend Levels(127, 2) As Byte
        Public BusMap(2) As Byte
        Public Enabled(2) As Boolean
        Friend IsRunning As Boolean

        Public Event ValueChanged As DriverDataHandler
        Public Event StateChanged As DriverStateHandler

        Public MustOverride Function OpenPort(ByVal portName As String, ByVal baudRate As Integer) As Boolean
        Public MustOverride Sub ClosePort()
        Public MustOverride Sub SetLevel(ByVal index As Byte, ByVal value As Byte, Optional ByVal channel As Byte = 0)
        Public MustOverride Function SupportedBaudRates() As Object()

        Public Shared Function PortNames() As String()
            Return AppState._portNames
        End Function

        Public Function GetIsRunning() As Object
            ' Interlocked.Read widens the flag, and VB turns True into -1, so a running driver
            ' reads as -1 and a stopped one as 0.
            Return Interlocked.Read(IsRunning)
        End Function

        Friend Function RaiseValueChanged(ByVal index As Byte, ByVal value As Byte, ByVal channel As Byte) As Object
            RaiseEvent ValueChanged(index, value, channel)
        End Function

        Friend Function RaiseStateChanged(ByVal state As Boolean) As Object
            ' VB converts True to 255 in CByte, so listeners get 255 when connected and 0 when
            ' disconnected.
            RaiseEvent StateChanged(CByte(state))
        End Function

        Public Delegate Sub DriverStateHandler(ByVal state As Byte)
        Public Delegate Sub DriverDataHandler(ByVal index As Object, ByVal value As Object, ByVal channel As Object)
    End Class

    Partial Private NotInheritable Class FramedPortDevice
        Inherits SxDriverBase

        Private WithEvents ComPort As SerialPort = New SerialPort()
        Private _codec As LogModule.PlainDumpLogger = New LogModule.PlainDumpLogger()
        Private _addressMapper As AddressMapper = New AddressMapper()
        Private _currentMode As Byte = 0
        Private _syncRoot As Object = New Object()
        Private _contextDispatcher As ContextQueueHelpers.ContextQueueWorker = New ContextQueueHelpers.ContextQueueWorker()
        Private _readerThread As Thread

        Public Overrides Function SupportedBaudRates() As Object()
            Return New Object() {57600, 38400, 19200, 9600}
        End Function

        Public Overrides Function OpenPort(ByVal portName As String, ByVal baudRate As Integer) As Boolean
            Dim update As CellUpdate
            If Interlocked.Read(IsRunning) = 0 Then
                ComPort.Parity = Parity.None
                ComPort.DataBits = 8
                ComPort.StopBits = StopBits.One
                ComPort.Handshake = Handshake.None
                ComPort.RtsEnable = True
                If Not portName = String.Empty And Not baudRate = 0 Then
                    If ProbePort(portName, baudRate) Then
                        ComPort.Open()
                        _codec.LogBytes(New Byte() {255, 0})
                        ComPort.Write(New Byte() {255, 0}, 0, 2)
                        update._row = 126
                        update._value = 80
                        update._column = 0
                        SendFrame(update)
                        ' Input is discarded here, so no reply to the mode frame is still waiting
                        ' when the read loop starts.
                        ComPort.DiscardInBuffer()
                        Interlocked.Exchange(IsRunning, True)
                        _contextDispatcher.Start()
                        RaiseStateChanged(True)
                        update._value = 144
                        _contextDispatcher.Enqueue(AddressOf SendFrame, update)
                        Interlocked.Exchange(IsRunning, True)
                        _readerThread = New Thread(AddressOf ReadLoop)
                        _readerThread.Start()
                    Else
                        Interlocked.Exchange(IsRunning, False)
                        Return False
                    End If
                Else
                    Interlocked.Exchange(IsRunning, False)
                    Return False
                End If
            End If
            Return Interlocked.Read(IsRunning) <> 0
        End Function

        Public Overrides Sub ClosePort()
            Dim update As CellUpdate
            If Interlocked.Read(IsRunning) = -1 Then
                ' The dispatcher is stopped first, so no queued frame can follow the closing mode
                ' frame.
                _contextDispatcher.Stop()
                update._row = 126
                update._value = 80
                update._column = 0
                SendFrame(update)
                Try
                    ComPort.DiscardInBuffer()
                Catch ex As Exception
                End Try
                Interlocked.Exchange(IsRunning, False)
                RaiseStateChanged(False)
                _readerThread.Join()
                _readerThread = Nothing
                Interlocked.Exchange(_currentMode, 0)
                If ComPort.IsOpen Then
                    ComPort.Close()
                End If
            End If
        End Sub

        Public Function ProbePort(ByVal portName As String, ByVal baudRate As Integer) As Boolean
            Dim request(1) As Byte
            Dim response(0) As Byte
            request(0) = 127
            request(1) = 0
            ComPort.PortName = portName
            ComPort.BaudRate = baudRate
            ComPort.ReadTimeout = 1000
            ComPort.WriteTimeout = 1000
            Dim status As Byte
            Try
                ComPort.Open()
            Catch ex As Exception
                Return False
            End Try
            Try
                ComPort.DiscardInBuffer()
                ComPort.DiscardOutBuffer()
                ComPort.Write(request, 0, 2)
                ComPort.Read(response, 0, 1)
                status = CByte(response(0) And 128)
            Catch ex As Exception
                ComPort.Close()
                Return False
            End Try
            ComPort.Close()
            ' After the mask with 128 only 0 or 128 can appear, so any reply byte passes; silence
            ' fails through the 1000 ms read timeout.
            If status = 128 Or status = 0 Then
                Return True
            End If
            Return False
        End Function

        Private Sub SendFrame(ByVal e As CellUpdate)
            Dim buffer(1) As Byte
            ' The lock keeps each two-byte frame, including its select frame, from interleaving
            ' with frames from other threads.
            SyncLock _syncRoot
                Try
                    ' Row 126 becomes first byte 254, the select prefix, so the frame selects mode
                    ' e._value And 1. Example: the 80 and 144 sent from OpenPort both give mode 0.
                    If e._row = 126 Then
                        Interlocked.Exchange(_currentMode, e._value And 1)
                    Else
                        If Interlocked.Exchange(_currentMode, e._column) <> e._column Then
                            buffer(0) = 254
                            buffer(1) = e._column
                            _codec.LogBytes(buffer)
                            ComPort.Write(buffer, 0, 2)
                        End If
                    End If
                    buffer(0) = CByte(e._row + 128)
                    buffer(1) = e._value
                    _codec.LogBytes(buffer)
                    ComPort.Write(buffer, 0, 2)
                Catch ex As Exception
                    _codec.LogText(ex.ToString())
                End Try
            End SyncLock
        End Sub
    End Class

End Module
