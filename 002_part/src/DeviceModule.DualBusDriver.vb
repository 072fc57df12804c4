Imports System.Threading

Partial Module DeviceModule
    Partial Friend NotInheritable Class RelayChannel

        Private Sub SendFrame(e As Byte())
            Dim channel As Byte = e(0)
            Dim value As Byte = e(1)
            Dim index As Byte = e(2)
            Dim frame(1) As Byte
            Select Case channel
                Case 0 To 110
                    frame(0) = channel + index * 128
                    frame(1) = value
                    SyncLock _syncLock
                        _logger.LogBytes(frame)
                        Try
                            _serialPort.Write(frame, 0, 2)
                        Catch ex As Exception
                            _logger.LogText(ex.ToString())
                        End Try
                    End SyncLock
                Case 111
                    If _channelEnabled(index) Then
                        frame(0) = channel + index * 128
                        frame(1) = value
                        SyncLock _syncLock
                            _logger.LogBytes(frame)
                            Try
                                _serialPort.Write(frame, 0, 2)
                            Catch ex As Exception
                                _logger.LogText(ex.ToString())
                            End Try
                        End SyncLock
                    End If
                Case 127
                    frame(0) = 127
                    frame(1) = value
                    SyncLock _syncLock
                        _logger.LogBytes(frame)
                        Try
                            _serialPort.Write(frame, 0, 2)
                        Catch ex As Exception
                            _logger.LogText(ex.ToString())
                        End Try
                    End SyncLock
            End Select
        End Sub
        Private Sub HandleSerialError(sender As Object, e As IO.Ports.SerialErrorReceivedEventArgs) Handles _serialPort.ErrorReceived
            _logger.LogText(StringDecoder.DecodeString(2001861096) & e.ToString())
            _serialPort.DiscardInBuffer()
            _serialPort.DiscardOutBuffer()
        End Sub
        Private Sub UpdateRelayState(ByRef state As Byte) Handles _rmxStore.CentralStatusNotified
            Dim frame(1) As Byte
            Interlocked.Exchange(_relayStates(127, 0), state And 128)
            If _dualChannel Then
                Interlocked.Exchange(_relayStates(127, 1), state And 128)
            End If
            If _blockMode Then
                frame(0) = 127
                frame(1) = state And 128
                _logger.LogBytes(frame)
                SyncLock _syncLock
                    Try
                        _serialPort.Write(frame, 0, 2)
                    Catch ex As Exception
                        _logger.LogText(ex.ToString())
                    End Try
                End SyncLock
            End If
        End Sub
        Private Sub CloseOnDisconnect(ByRef connected As Boolean) Handles _rmxStore.ConnectedChanged
            If _rmxStore.GetVsxFlag() AndAlso Not connected Then
                ClosePort()
            End If
        End Sub
        Public Shared Function GetPortNames() As String()
            Return AppState._portNames
        End Function
        Public Shared Function GetBaudRates() As Object()
            Return New Object() {115200, 57600, 38400, 28800, 19200, 14400, 9600, 4800, 2400}
        End Function
    End Class

    Friend NotInheritable Class BitStore
        Public Shared Event StateChanged As ChannelChangedHandler
        Public Shared Event StateNotified As ChannelNotifyHandler
        Private Shared _states(127, 16) As Integer
        Public Function ReadState(channel As Byte, index As Byte) As Byte
            Return CByte(Interlocked.Read(_states(channel, index)))
        End Function
        Public Sub SetState(channel As Byte, index As Byte, value As Byte)
            If Interlocked.Exchange(_states(channel, index), value) <> value Then
                Dim data() As Byte
                If channel = 127 Then
                    Select Case value
                        Case 0
                            CentralProxy.SetOutputEnabled(False)
                        Case Else
                            CentralProxy.SetOutputEnabled(True)
                    End Select
                End If
                RaiseEvent StateNotified(channel, value, index)
                data = New Byte() {channel, value, index}
                AppState._dataCache.Enqueue(New ContextCallback(AddressOf RaiseStateChanged), data)
            End If
        End Sub
        Public Function ReadStateSnapshot(channel As Byte, index As Byte) As Byte
            Return CByte(Interlocked.Read(_states(channel, index)))
        End Function
        Public Sub SetStateSwapped(channel As Byte, value As Byte, index As Byte)
            SetState(channel, index, value)
        End Sub
        Public Function IsOff(value As Byte) As Boolean
            If value = 0 Then
                Return True
            End If
            Return False
        End Function
        Private Sub RaiseStateChanged(data As Byte())
            RaiseEvent StateChanged(data(0), data(1), data(2))
        End Sub
        Public Delegate Sub ChannelChangedHandler(channel As Byte, value As Byte, index As Byte)
        Public Delegate Sub ChannelNotifyHandler(channel As Byte, value As Byte, index As Byte)
    End Class

    Private NotInheritable Class DualBusDriver
        Inherits SxDriverBase
        Private WithEvents ComPort As New IO.Ports.SerialPort
        Private _frameCodec As New LogModule.PlainDumpLogger
        Private _selectedBus As Byte = 0
        Private _writeLock As Object = New Object
        Private _scheduler As New ContextQueueHelpers.ContextQueueWorker
        Private _readerThread As Thread
        Public Overrides Function SupportedBaudRates() As Object()
            Return New Object() {38400, 28800, 19200, 14400, 9600, 4800, 2400}
        End Function
        Public Overrides Function OpenPort(com As String, baudrate As Integer) As Boolean
            Dim cmd As CommandPacket
            If Interlocked.Read(IsRunning) = 0 Then
                ComPort.Parity = IO.Ports.Parity.None
                ComPort.DataBits = 8
                ComPort.StopBits = IO.Ports.StopBits.One
                ComPort.Handshake = IO.Ports.Handshake.RequestToSend
                If (com <> String.Empty) And baudrate <> 0 Then
                    If ProbePort(com, baudrate) Then
                        ComPort.Open()
                        ComPort.Write(New Byte() {255, 0}, 0, 2)
                        _frameCodec.LogBytes(New Byte() {255, 0})
                        cmd.Opcode = 113
                        cmd.Flag = 0
                        cmd.Bus = 0
                        cmd.Param1 = 0
                        cmd.Param2 = 0
                        cmd.Length = 1
                        SendCommand(cmd)
                        cmd.Flag = 1
                        SendCommand(cmd)
                        Interlocked.Exchange(IsRunning, True)
                        _scheduler.Start()
                        RaiseStateChanged(True)
                        For Deviceindex As Byte = 0 To 1
                            If Enabled(Deviceindex) Then
                                cmd.Opcode = 113
                                cmd.Flag = 4
                                cmd.Bus = Deviceindex
                                cmd.Param1 = 0
                                cmd.Param2 = 111
                                cmd.Length = 3
                                _scheduler.Enqueue(AddressOf SendCommand, cmd)
                            End If
                        Next
                        cmd.Opcode = 126
                        cmd.Flag = 0
                        cmd.Bus = 0
                        cmd.Param1 = 0
                        cmd.Param2 = 0
                        cmd.Length = 1
                        _scheduler.Enqueue(AddressOf SendCommand, cmd)
                        _readerThread = New Thread(AddressOf ReadLoop)
                        _readerThread.Start()
                    Else
                        Interlocked.Exchange(IsRunning, False)
                    End If
                Else
                    Interlocked.Exchange(IsRunning, False)
                End If
            End If
            Return CBool(Interlocked.Read(IsRunning))
        End Function
        Public Overrides Sub ClosePort()
            Dim cmd As CommandPacket
            If Interlocked.Read(IsRunning) = -1 Then
                _scheduler.Stop()
                Interlocked.Exchange(IsRunning, False)
                RaiseStateChanged(False)
                cmd.Opcode = 113
                cmd.Flag = 0
                cmd.Param1 = 0
                cmd.Param2 = 0
                cmd.Length = 1
                SendCommand(cmd)
                _readerThread.Join()
                _readerThread = Nothing
                Interlocked.Exchange(_selectedBus, 0)
                If ComPort.IsOpen Then
                    ComPort.Close()
                End If
            End If
        End Sub
        Public Function ProbePort(com As String, baudrate As Integer) As Boolean
            Dim ComByteOut() As Byte = New Byte(0) {&H7F}
            Dim ComByteIn(1) As Byte
            ComPort.PortName = com
            ComPort.BaudRate = baudrate
            ComPort.ReadTimeout = 1000
            ComPort.WriteTimeout = 1000
            Try
                ComPort.Open()
            Catch ex As Exception
                Return False
            End Try
            Dim CommandID As Byte
            Try
                ComPort.DiscardInBuffer()
                ComPort.DiscardOutBuffer()
                _frameCodec.LogBytes(ComByteOut)
                ComPort.Write(ComByteOut, 0, 1)
                Thread.Sleep(200)
                ComPort.Read(ComByteIn, 0, 2)
                _frameCodec.LogRawBytes(ComByteIn)
                CommandID = ComByteIn(1) And &H80
            Catch ex As Exception
                ComPort.Close()
                Return False
            End Try
            ComPort.Close()
            If (CommandID = &H80) Or (CommandID = 0) Then
                Return True
            Else
                Return False
            End If
        End Function
        Private Sub SendCommand(cmd As CommandPacket)
            Dim frame(3) As Byte
            Dim SerialOutBuffer(1) As Byte
            Select Case cmd.Opcode
                Case 112 To 114
                    frame(0) = cmd.Opcode
                    frame(1) = cmd.Flag
                    frame(2) = cmd.Param1
                    frame(3) = cmd.Param2
                Case Else
                    frame(0) = cmd.Opcode + 128
                    frame(1) = cmd.Flag
                    frame(2) = cmd.Param1
                    frame(3) = cmd.Param2
            End Select
            SyncLock _writeLock
                Try
                    If cmd.Opcode = 126 Then
                        Interlocked.Exchange(_selectedBus, cmd.Opcode And &H3)
                    Else
                        If Interlocked.Exchange(_selectedBus, cmd.Bus) <> cmd.Bus Then
                            SerialOutBuffer(0) = &HFE
                            SerialOutBuffer(1) = cmd.Bus
                            _frameCodec.LogBytes(SerialOutBuffer)
                            ComPort.Write(SerialOutBuffer, 0, 2)
                        End If
                    End If
                    ReDim Preserve frame(cmd.Length)
                    _frameCodec.LogBytes(frame)
                    ComPort.Write(frame, 0, cmd.Length + 1)
                Catch ex As Exception
                    _frameCodec.LogText(ex.ToString())
                End Try
            End SyncLock
        End Sub
        Private Sub ReadLoop()
            Dim ReadByte(2) As Byte
            Dim HasData As Boolean = False
            _frameCodec.LogText("Serialport reading thread started")
            While CBool(Interlocked.Read(IsRunning))
                SyncLock _writeLock
                    Try
                        If ComPort.BytesToRead >= 3 Then
                            ComPort.Read(ReadByte, 0, 3)
                            HasData = True
                            _frameCodec.LogRawBytes(ReadByte)
                        Else
                            HasData = False
                        End If
                    Catch ex As Exception
                        _frameCodec.LogText(ex.ToString())
                        RaiseStateChanged(False)
                        Return
                    End Try
                End SyncLock
                If HasData And ReadByte(0) >= 128 Then
                    If Interlocked.Exchange(Levels(ReadByte(1), ReadByte(0) - 128), ReadByte(2)) <> ReadByte(2) Then
                        RaiseValueChanged(ReadByte(1), ReadByte(2), ReadByte(0) - 128)
                    End If
                Else
                    Thread.Sleep(1)
                End If
            End While
            _frameCodec.LogText("Serialport reading thread stopped")
        End Sub
        Public Overrides Sub SetLevel(ControllerID As Byte, Level As Byte, Optional Index As Byte = 0)
            Dim cmd As CommandPacket
            If Interlocked.Exchange(Levels(ControllerID, Index), Level) <> Level Then
                cmd.Opcode = ControllerID
                cmd.Flag = Level
                cmd.Bus = Index
                cmd.Param1 = 0
                cmd.Param2 = 0
                cmd.Length = 1
                _scheduler.Enqueue(AddressOf SendCommand, cmd)
            End If
        End Sub
        Friend Structure CommandPacket
            Dim Opcode As Byte
            Dim Flag As Byte
            Dim Bus As Byte
            Dim Param1 As Byte
            Dim Param2 As Byte
            Dim Length As Byte
        End Structure
    End Class

    Partial Private NotInheritable Class BasicDriver
        Inherits SxDriverBase
        Private WithEvents ComPort As New IO.Ports.SerialPort()
        Private _readerThread As Thread
        Private _stopRequested As Boolean = False
        Private _writeLock As Object = New Object
        Private _pendingFrames As New System.Collections.Concurrent.ConcurrentQueue(Of Byte())
        Private _codec As New LogModule.PlainDumpLogger

        Public Overrides Function SupportedBaudRates() As Object()
            Return New Object() {19200, 9600, 4800, 2400}
        End Function
        Public Overrides Function OpenPort(com As String, baudrate As Integer) As Boolean
            If Interlocked.Read(IsRunning) = 0 Then
                ComPort.Parity = IO.Ports.Parity.None
                ComPort.DataBits = 8
                ComPort.StopBits = IO.Ports.StopBits.One
                ComPort.Handshake = IO.Ports.Handshake.None
                ComPort.RtsEnable = False
                ComPort.DtrEnable = False
                If (com <> String.Empty) And baudrate <> 0 Then
                    If ProbePort(com, baudrate) Then
                        ComPort.Open()
                        _codec.LogBytes(New Byte() {255, 0})
                        ComPort.Write(New Byte() {255, 0}, 0, 2)
                        Interlocked.Exchange(IsRunning, True)
                        RaiseStateChanged(True)
                        _readerThread = New Thread(AddressOf PollLoop)
                        _readerThread.IsBackground = True
                        Interlocked.Exchange(_stopRequested, False)
                        _readerThread.Start()
                        Interlocked.Exchange(IsRunning, True)
                        Return True
                    Else
                        Interlocked.Exchange(IsRunning, False)
                        Return False
                    End If
                Else
                    Interlocked.Exchange(IsRunning, False)
                    Return False
                End If
            End If
        End Function
        Public Overrides Sub ClosePort()
            If Interlocked.Read(IsRunning) = -1 Then
                Interlocked.Exchange(IsRunning, False)
                RaiseStateChanged(False)
                Interlocked.Exchange(_stopRequested, True)
                _readerThread.Join()
                Try
                    ComPort.Close()
                Catch ex As Exception
                End Try
                Interlocked.Exchange(IsRunning, False)
            End If
        End Sub
        Public Function ProbePort(com As String, baudrate As Integer) As Boolean
            Dim ComByteOut() As Byte = New Byte() {&H7F, 0}
            Dim ComByteIn(0) As Byte
            ComPort.PortName = com
            ComPort.BaudRate = baudrate
            ComPort.ReadTimeout = 1000
            ComPort.WriteTimeout = 1000
            Try
                ComPort.Open()
            Catch ex As Exception
                Return False
            End Try
            Dim CommandID As Byte
            Try
                ComPort.DiscardInBuffer()
                ComPort.DiscardOutBuffer()
                _codec.LogBytes(ComByteOut)
                ComPort.Write(ComByteOut, 0, 2)
                Thread.Sleep(1)
                ComPort.Read(ComByteIn, 0, 1)
                _codec.LogRawBytes(ComByteIn)
                CommandID = ComByteIn(0) And &H80
            Catch ex As Exception
                ComPort.Close()
                Return False
            End Try

            ComPort.Close()
            If (CommandID = 0) Or (CommandID = &H80) Then
                Return True
            Else
                Return False
            End If
        End Function
        Private Sub PollLoop()
            Dim value As Byte
            Dim ReadByte() As Byte
            Dim ok As Boolean
            Do
                For address As Byte = 0 To 111
                    If CBool(Interlocked.Read(_stopRequested)) Then
                        Exit Sub
                    End If
                    While _pendingFrames.TryDequeue(ReadByte)
                        SendFrame(ReadByte(0), ReadByte(1))
                    End While
                    SyncLock _writeLock
                        ok = TryQueryCell(address, value)
                    End SyncLock
                    If ok AndAlso Interlocked.Exchange(Levels(address, 0), value) <> value Then
                        RaiseValueChanged(address, value, 0)
                    End If
                    Thread.Sleep(1)
                Next
                SyncLock _writeLock
                    ok = TryQueryCell(127, value)
                End SyncLock
                If ok AndAlso Interlocked.Exchange(Levels(127, 0), value) <> value Then
                    RaiseValueChanged(127, value, 0)
                End If
                Thread.Sleep(1)
            Loop While Interlocked.Read(_stopRequested) <> -1
        End Sub
    End Class
End Module
