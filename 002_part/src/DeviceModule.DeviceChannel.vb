' Emulates an interface on a serial port. Connect copies channel and SX values from the stores
' into a snapshot, opens the port and starts one reader: either the DataReceived handler
' DrainInput or a ReadLoop thread. Both readers call ProcessFrame under _syncLock. ReceiveFrame
' checks each packet's length and XOR checksum, HandleCommand answers it through SendFrame, and
' sent packets use the layout 7D, total length, code, payload, checksum. Reads come from the
' snapshot, writes update it and pass on to the stores, and programming requests go to
' CentralProxy. _lastActivity, set as frames arrive, drives CheckTimeout, and Disconnect stops the
' dispatcher, timer, reader and port.
Partial Module DeviceModule
    Partial Class DeviceChannel
        Function Connect() As Boolean
            ' Refuses while the store reports the central disconnected. A second call while active
            ' returns True without reopening the port or taking a new snapshot.
            If Not _rmxStore.GetConnectedFlag Then Return False
            If _isActive Then Return True
            Dim index As Integer
            ' The reader mode is latched once per Connect. Disconnect reads this same value, so it
            ' removes the handler only when this connection added it, even if the setting changes
            ' in between.
            Threading.Interlocked.Exchange(_eventDriven, My.Settings.VRMXEventHandling)
            Try
                ' The port is set to 8 data bits, no parity, two stop bits and no handshake, with
                ' RTS and DTR raised. Any exception from these settings or from Open lands in the
                ' Catch.
                SerialPort.PortName = My.Settings.VRMXPort
                SerialPort.BaudRate = My.Settings.VRMXBaudRate
                SerialPort.Handshake = IO.Ports.Handshake.None
                SerialPort.Parity = IO.Ports.Parity.None
                SerialPort.DataBits = 8
                SerialPort.StopBits = IO.Ports.StopBits.Two
                SerialPort.RtsEnable = True
                SerialPort.DtrEnable = True
                ' _channels needs at least 10000 entries and _sxValues at least 128 rows with a
                ' column 1, or the setup fails and returns False.
                For index = 0 To 9999
                    ' The snapshot is taken before the port opens, so the first request already
                    ' sees the store's values. Counter2 holds the link, and a nonzero link is what
                    ' marks a slot as in use for the code 8 list and for part 0.
                    Threading.Interlocked.Exchange(_channels(index).Counter1, _rmxStore.GetWeight(index))
                    Threading.Interlocked.Exchange(_channels(index).Counter3, _rmxStore.ReadCounter(index))
                    Threading.Interlocked.Exchange(_channels(index).Flags1, _rmxStore.GetPriority(index))
                    Threading.Interlocked.Exchange(_channels(index).Flags2, _rmxStore.GetCount(index))
                    Threading.Interlocked.Exchange(_channels(index).Flags3, _rmxStore.GetOffset(index))
                    Threading.Interlocked.Exchange(_channels(index).Counter2, _rmxStore.GetLink(index))
                    Threading.Interlocked.Exchange(_channels(index).Status1, _rmxStore.GetTag(index))
                    Threading.Interlocked.Exchange(_channels(index).Status2, _rmxStore.GetCode(index))
                Next
                ' Only bus 1 is loaded from _sxStore; bus 0 entries keep whatever the snapshot
                ' already held.
                For index = 0 To 127
                    Threading.Interlocked.Exchange(_sxValues(index, 1), _sxStore.ReadStateSnapshot(index, 1))
                Next
                _logger.LogText(StringDecoder.DecodeString(2001847261) + SerialPort.PortName + StringDecoder.DecodeString(2001847288) + CStr(SerialPort.BaudRate) + StringDecoder.DecodeString(2001847271))
                SerialPort.Open()
                _logger.LogText(SerialPort.PortName + StringDecoder.DecodeString(2001847186))
                ' Active is set before the reader starts, because ReadLoop leaves its loop as soon
                ' as it reads _isActive as False.
                Threading.Interlocked.Exchange(_isActive, True)
                SetRunning(True)
                _rmxStore.SetVrmxFlag(True)
                ' The watchdog starts off. CheckTimeout does nothing until the central sends code
                ' 3 with 04.
                Threading.Interlocked.Exchange(_watchdogEnabled, False)

                WatchdogTimer.Start()
                _dispatcher.Start()
                ' Exactly one reader is started. In event mode it is the DataReceived handler;
                ' otherwise a new thread runs ReadLoop until _isActive clears.
                If Threading.Interlocked.Read(_eventDriven) = True Then
                    AddHandler SerialPort.DataReceived, AddressOf DrainInput
                Else
                    _readerThread = New Threading.Thread(AddressOf ReadLoop)
                    _readerThread.Start()
                End If
            Catch ex As Exception
                ' Any setup failure clears _isActive and reports False to the caller.
                _logger.LogText(ex.ToString)
                _logger.LogText(SerialPort.PortName + StringDecoder.DecodeString(2001860688))
                Call SetRunning(False)
                Return False
            End Try
            Return True
        End Function
        Sub Disconnect()
            ' Only an active connection is torn down, so a repeated call from ReadLoop or
            ' ProcessFrame returns at once instead of closing the port twice.
            If Not IsConnected() Then Exit Sub
            _dispatcher.Stop()
            ' Clearing _isActive is what ends ReadLoop's While. The thread is not joined; it
            ' finishes its current pass on its own.
            Call SetRunning(False)
            Threading.Interlocked.Exchange(_watchdogEnabled, False)
            WatchdogTimer.Stop()

            If Threading.Interlocked.Read(_eventDriven) = True Then
                RemoveHandler SerialPort.DataReceived, AddressOf DrainInput
            End If

            _channelEnabled(0) = False
            _channelEnabled(1) = False
            ' Close errors are only logged, so the VRMX flag below is still cleared.
            Try
                SerialPort.Close()
            Catch ex As Exception
                _logger.LogText(ex.ToString)
            End Try

            _logger.LogText(SerialPort.PortName + StringDecoder.DecodeString(2001847488))
            _rmxStore.SetVrmxFlag(False)
        End Sub
        Function IsConnected() As Boolean
            Return Threading.Interlocked.Read(_isActive)
        End Function
        Sub SetRunning(ByVal value As Boolean)
            Threading.Interlocked.Exchange(_isActive, value)
        End Sub
        ''' <summary>
        ''' XORs every byte except the last, which is the checksum position itself, so the same
        ''' routine serves both building and checking packets. Example: 7D 05 00 00 gives 7D Xor 05
        ''' = 78.
        ''' </summary>
        Private Function ComputeChecksum(ByVal data() As Byte) As Byte
            Dim index As Byte
            ComputeChecksum = 0
            For index = 0 To UBound(data) - 1
                ComputeChecksum = data(index) Xor ComputeChecksum
            Next
        End Function
        ''' <summary>
        ''' Joins a high and low byte into a slot or address, and maps anything above 9999 to 0,
        ''' which codes 8 and 20 treat as no slot. Example: 12h, 34h gives 4660; 27h, 10h gives
        ''' 10000 and therefore 0.
        ''' </summary>
        Private Function ToWordValue(ByVal high As Byte, ByVal low As Byte) As Integer
            ToWordValue = low + high * 256
            If ToWordValue > 9999 Then Return 0
        End Function
        ''' <summary>
        ''' Polling reader. Each pass checks BytesToRead under _syncLock and handles one frame when
        ''' any byte is waiting; available then decides the pause at the end of the pass.
        ''' </summary>
        Private Sub ReadLoop()
            Dim buffer(20) As Byte, available As Integer
            While Threading.Interlocked.Read(_isActive)
                If SerialPort.IsOpen Then
                    SyncLock _syncLock
                        Try
                            available = SerialPort.BytesToRead
                        Catch ex As Exception
                            ' A failed port is logged and disconnected, as a failed frame is.
                            _logger.LogText(ex.ToString)
                            Call Disconnect()
                            Exit Sub
                        End Try
                        If available > 0 Then
                            ProcessFrame()
                        Else
                            ' With no data, available goes below zero, so the pass ends with a 1
                            ' ms sleep instead of spinning.
                            available -= 1
                        End If
                    End SyncLock
                Else
                    available -= 1
                End If
                ' After a handled frame the loop goes straight on. Idle passes clamp available to
                ' -1, so repeated decrements cannot run down toward Integer.MinValue, and sleep 1
                ' ms.
                Select Case available
                    Case Is <= -1
                        available = -1
                        Threading.Thread.Sleep(1)
                    Case 0
                        Threading.Thread.Sleep(0)
                    Case Else

                End Select
            End While
        End Sub
        Private Sub DrainInput(ByVal sender As Object, ByVal e As IO.Ports.SerialDataReceivedEventArgs)
            ' Besides removing the handler, the latched mode is checked here too, so events are
            ' ignored if the mode flag says polling.
            If Threading.Interlocked.Read(_eventDriven) <> True Then Exit Sub
            SyncLock _syncLock
                ' 5 bytes is the shortest frame ReceiveFrame accepts. A shorter remainder waits
                ' for the next DataReceived event.
                While SerialPort.BytesToRead >= 5
                    ProcessFrame()
                End While
            End SyncLock
        End Sub
        ''' <summary>
        ''' Runs with _syncLock already held by its caller. SendFrame takes the same lock again on
        ''' this thread, which SyncLock allows, while another thread's SendFrame waits. Code 254
        ''' (bad checksum) still counts as activity; 255 (timeout, overlong length or exception)
        ''' drops the connection.
        ''' </summary>
        Private Sub ProcessFrame()
            Dim frame(20) As Byte
            Select Case ReceiveFrame(frame, 500)
                Case 254
                    Threading.Interlocked.Exchange(_lastActivity, Now)
                Case 255
                    Call Disconnect()
                Case Else
                    Threading.Interlocked.Exchange(_lastActivity, Now)
                    Call HandleCommand(frame)
            End Select
        End Sub
        Private Sub CheckTimeout()
            ' Only while the watchdog is on, and only after 5000 ms with no frame, good or bad, the
            ' address, busy flag and both channels are reset and output is turned off.
            If _watchdogEnabled AndAlso _lastActivity.AddMilliseconds(5000) < Now Then
                _currentAddress = 0
                _isBusy = False
                _channelEnabled(0) = False
                _channelEnabled(1) = False
                _portSettings.SetOutputEnabled(False)
                ' The reset leaves _watchdogEnabled and _lastActivity unchanged. The status
                ' therefore shows bit 10h set, and the reset repeats on each later call until a
                ' frame arrives.
                _dispatcher.Enqueue(AddressOf SendStatus, Nothing)
            End If
        End Sub
        ''' <summary>
        ''' Returns the code byte of a good frame and fills frame with the code and payload. Returns
        ''' 254 for a checksum mismatch, after queuing refusal 15, and 255 for a timeout, a length
        ''' of 21 or more, or an exception. Each wait, for the first 5 bytes and for the rest, gets
        ''' its own full timeout.
        ''' </summary>
        Private Function ReceiveFrame(ByRef frame() As Byte, ByVal timeout As Integer) As Byte
            Dim length As Integer, index As Integer, pending As Integer
            Dim buffer(20) As Byte, result As Byte, deadline As DateTime
            Try
                deadline = Now.AddMilliseconds(timeout)
                While SerialPort.BytesToRead < 5
                    Threading.Thread.Sleep(0)
                    If deadline < Now Then
                        _logger.LogText(StringDecoder.DecodeString(2001860676))
                        Return 255
                    End If
                End While
                SerialPort.Read(buffer, 0, 5)
                length = 5
                ' buffer(1) is the total packet length, header and checksum included, so a value
                ' up to 5 means the first read already holds the whole packet. Example: length 9
                ' waits for 4 more bytes and reads them into positions 5 to 8.
                If buffer(1) > 5 Then
                    If buffer(1) < 21 Then
                        deadline = Now.AddMilliseconds(timeout)
                        While SerialPort.BytesToRead < buffer(1) - 5
                            Threading.Thread.Sleep(0)
                            If deadline < Now Then
                                ReDim Preserve buffer(4)
                                _logger.LogBytes(buffer)
                                _logger.LogText(StringDecoder.DecodeString(2001860676))
                                Return 255
                            End If
                        End While
                        SerialPort.Read(buffer, 5, buffer(1) - 5)
                        length = buffer(1)
                    Else
                        ' Lengths of 21 or more are rejected with 255, so ProcessFrame
                        ' disconnects. Here the unconditional log call is used.
                        pending = SerialPort.BytesToRead
                        ReDim Preserve buffer(pending + 4)
                        _logger.LogBytesUnconditional(buffer)
                        Return 255
                    End If
                End If
                ' Trimming to the real length puts the checksum at the last index, which
                ' ComputeChecksum skips. frame gets length minus 3 entries, the code first and
                ' then the payload. Example: 7D 05 04 00 cs yields frame {04, 00}.
                ReDim Preserve buffer(length - 1)
                ReDim frame(length - 4)
                If buffer(length - 1) = ComputeChecksum(buffer) Then 'Check message integrity with Checksum validation
                    For index = 2 To length - 2
                        frame(index - 2) = buffer(index)
                    Next
                    _logger.LogBytes(buffer)
                    result = buffer(2)
                Else
                    _logger.LogBytes(buffer)
                    _logger.LogText(StringDecoder.DecodeString(2001860735))
                    _dispatcher.Enqueue(AddressOf SendRefusal, 15)
                    result = 254
                End If
            Catch ex As Exception
                _logger.LogText(ex.ToString)
                result = 255
            End Try
            Return result
        End Function
        ''' <summary>
        ''' Answers one request the way the central answers the central link (frame(0) is the code,
        ''' then its payload). Reads come from the snapshot Connect took and from the store; writes go
        ''' into the snapshot and on into the store and BitStore as DeviceLink.DispatchFrame passes
        ''' the central's data, and are echoed. Programming goes on to the central through
        ''' CentralProxy. An unknown or short request gets code 1 with 255.
        ''' </summary>
        Private Sub HandleCommand(ByVal frame() As Byte)
            Dim slot As Integer, value As Byte, done As Boolean, name() As Byte, config As New ConfigTypes.ChannelConfig
            Try
                Select Case frame(0)
                    Case 0
                        ' Code 0 is answered with 0, 0, the same acknowledgement sent after
                        ' writes.
                        SendFrame(New Byte() {0, 0})
                    Case 3
                        ' 80 and 40 switch the output on and off, 04 and 02 the watchdog; 20 asks
                        ' for part frame(1). Each is answered with the status.
                        Select Case frame(2)
                            Case &H80 : _portSettings.SetOutputEnabled(True)
                            Case &H40 : _portSettings.SetOutputEnabled(False)
                            Case 4 : _watchdogEnabled = True
                            Case 2 : _watchdogEnabled = False
                            Case &H20 : SendPart(frame(1))
                        End Select
                        SendStatus(Nothing)
                    Case 4
                        SendStatus(Nothing)
                    Case 5
                        ' frame(1) is the bus and frame(2) the channel, stored at (channel, bus).
                        ' Only bus 1 is passed on to _sxStore; bus 0 lives in the snapshot alone.
                        ' An index outside _sxValues throws and is answered with refusal 255.
                        Threading.Interlocked.Exchange(_sxValues(frame(2), frame(1)), frame(3))
                        If frame(1) = 1 Then _sxStore.SetState(frame(2), 1, frame(3))
                        SendFrame(New Byte() {0, 0})
                    Case 6
                        value = _sxValues(frame(2), frame(1))
                        ' Bit 0 of bus 0 channel 6D tells the protocol level DeviceLink checks on
                        ' opening.
                        If frame(1) = 0 AndAlso frame(2) = &H6D Then value = value Or 1
                        SendFrame(New Byte() {6, frame(1), frame(2), value})
                    Case 8
                        ' A 5-byte packet leaves frame with only the code and one byte, which asks
                        ' for the list. Anything longer writes one record.
                        If UBound(frame) = 1 Then
                            ' The module list: a code 8 record for each linked slot, ended by code 0.
                            For slot = 1 To 9999
                                If _channels(slot).Counter2 <> 0 Then
                                    name = Text.Encoding.GetEncoding(20106).GetBytes(_rmxStore.GetTagName(slot))
                                    ' Names are cut to 12 bytes, so a record stays at 20 bytes:
                                    ' 7D, length, 5 header bytes, 12 name bytes and checksum. An
                                    ' empty name stays empty, since Math.Min gives -1.
                                    ReDim Preserve name(Math.Min(UBound(name), 11))
                                    SendFrame(New Byte() {8, CByte(slot \ 256), CByte(slot Mod 256), CByte(_rmxStore.GetSlotFlags(slot)), CByte(_channels(slot).Status1)}.Concat(name).ToArray())
                                End If
                            Next
                            SendFrame(New Byte() {0, 0})
                        Else
                            ' Request layout: slot high and low, slot flags, tag, then the name
                            ' from index 5 to the end in code page 20106. The request is echoed
                            ' even when the slot is 0 and nothing was written.
                            slot = ToWordValue(frame(1), frame(2))
                            If slot > 0 Then
                                Threading.Interlocked.Exchange(_channels(slot).Status1, frame(4))
                                _rmxStore.SetSlotFlags(slot, frame(3))
                                _rmxStore.SetTagName(slot, Text.Encoding.GetEncoding(20106).GetString(frame, 5, UBound(frame) - 4))
                                _rmxStore.SetTag(slot, frame(4))
                            End If
                            SendFrame(frame)
                        End If
                    Case &H20
                        slot = ToWordValue(frame(1), frame(2))
                        ' Six entries are needed to write: code, slot high, slot low, link,
                        ' Status1 and Status2. A short request or slot 0 writes nothing, and the
                        ' answer then reports the slot's current values, using entry 0 for slot 0.
                        If UBound(frame) >= 5 AndAlso slot > 0 Then
                            Threading.Interlocked.Exchange(_channels(slot).Counter2, frame(3))
                            Threading.Interlocked.Exchange(_channels(slot).Status1, frame(4))
                            Threading.Interlocked.Exchange(_channels(slot).Status2, frame(5))
                            _rmxStore.SetTag(slot, frame(4))
                            _rmxStore.SetLink(slot, frame(3))
                        End If
                        SendFrame(New Byte() {&H20, frame(1), frame(2), CByte(_channels(slot).Counter2), CByte(_channels(slot).Status1), CByte(_channels(slot).Status2)})
                    Case &H24
                        ' Codes 24 and 28 address a record by its link number, as SendPart sends
                        ' it. GetParentLink maps the link back to a slot; 0 means none, and then
                        ' only the echo is sent.
                        slot = _rmxStore.GetParentLink(frame(1))
                        If slot > 0 Then
                            Threading.Interlocked.Exchange(_channels(slot).Counter1, frame(2))
                            Threading.Interlocked.Exchange(_channels(slot).Counter3, frame(3))
                            _rmxStore.WriteCounter(slot, frame(3))
                            _rmxStore.SetWeight(slot, frame(2))
                        End If
                        SendFrame(frame)
                    Case &H28
                        slot = _rmxStore.GetParentLink(frame(1))
                        If slot > 0 Then
                            Threading.Interlocked.Exchange(_channels(slot).Flags1, frame(2))
                            Threading.Interlocked.Exchange(_channels(slot).Flags2, frame(3))
                            Threading.Interlocked.Exchange(_channels(slot).Flags3, frame(4))
                            _rmxStore.SetPriority(slot, frame(2))
                            _rmxStore.SetCount(slot, frame(3))
                            _rmxStore.SetOffset(slot, frame(4))
                        End If
                        SendFrame(frame)
                    Case &HC0
                        ' Bit 7 of byte 4 in the answer tells a failure.
                        value = frame(5)
                        Select Case frame(4)
                            Case 8, &HA, &HB
                                ' 8, 0A and 0B read data, with the flag set only for 0A.
                                done = CentralProxy.TryReadData(ToWordValue(frame(2), frame(3)), value, frame(4) = &HA, False, 0)
                            Case 4 To 7
                                ' Codes 4 to 7 write data, and bit 1 of the code is passed as the
                                ' flag: 6 and 7 set it, 4 and 5 do not.
                                done = CentralProxy.TryWriteData(ToWordValue(frame(2), frame(3)), value, (frame(4) And 2) <> 0, False, 0)
                            Case Else
                                ' frame(2) bits 0-6 give the device and bit 7 gives the segment
                                ' minus 1. frame(3) bits 0-2 give the port, bits 3-5 the group and
                                ' bits 6-7 the zone minus 1. Example: 85h, 5Bh gives device 5,
                                ' segment 2, port 3, group 3, zone 2.
                                config.DeviceId = frame(2) And 127 : config.Segment = frame(2) \ 128 + 1
                                config.Port = frame(3) And 7 : config.Group = (frame(3) \ 8) And 7 : config.Zone = frame(3) \ 64 + 1
                                done = CentralProxy.TryHandleFrame(config, frame(4) = 2)
                        End Select
                        SendFrame(New Byte() {&HC0, frame(1), frame(2), frame(3), If(done, frame(4), frame(4) Or &H80), value})
                    Case Else
                        SendRefusal(255)
                End Select
            Catch ex As Exception
                ' Any exception, including an index beyond a short frame, is logged and answered
                ' with refusal 255 rather than ending the reader.
                _logger.LogText(ex.ToString)
                SendRefusal(255)
            End Try
        End Sub
        ''' <summary>
        ''' What code 3 with 20 asks for: part 0 the linked records as codes 20, 24 and 28, part 1
        ''' SX bus 1 as code 6. The caller ends it with the status.
        ''' </summary>
        Private Sub SendPart(ByVal part As Byte)
            Dim slot As Integer
            If part = 0 Then
                For slot = 1 To 9999
                    If _channels(slot).Counter2 <> 0 Then
                        ' The slot goes out high byte first, as ToWordValue reads it; slot 300,
                        ' for example, is sent as 1, 44. Codes 24 and 28 carry the link instead,
                        ' which the receiver maps back to the slot.
                        SendFrame(New Byte() {&H20, CByte(slot \ 256), CByte(slot Mod 256), CByte(_channels(slot).Counter2), CByte(_channels(slot).Status1), CByte(_channels(slot).Status2)})
                        SendFrame(New Byte() {&H24, CByte(_channels(slot).Counter2), CByte(_channels(slot).Counter1), CByte(_channels(slot).Counter3)})
                        SendFrame(New Byte() {&H28, CByte(_channels(slot).Counter2), CByte(_channels(slot).Flags1), CByte(_channels(slot).Flags2), CByte(_channels(slot).Flags3)})
                    End If
                Next
            Else
                ' Part 1 covers channels 0 to 111 of bus 1, one code 6 frame each, read from the
                ' snapshot.
                For slot = 0 To 111
                    SendFrame(New Byte() {6, 1, CByte(slot), _sxValues(slot, 1)})
                Next
            End If
        End Sub
        ''' <summary>
        ''' The status answer: the central's status byte, with bit 10 telling this interface's
        ''' watchdog.
        ''' </summary>
        Private Sub SendStatus(ByVal state As Object)
            ' Bit 10h of the central's status is replaced by this interface's watchdog flag.
            ' Example: central 13h gives 03h with the watchdog off and 13h with it on.
            SendFrame(New Byte() {4, CByte((_rmxStore.ReadCentralStatus() And &HEF) Or If(_watchdogEnabled, &H10, 0))})
        End Sub
        ''' <summary>
        ''' Refuses a request with code 1 and the reason: 15 for a bad checksum, 255 otherwise.
        ''' </summary>
        Private Sub SendRefusal(ByVal reason As Byte)
            SendFrame(New Byte() {1, reason})
        End Sub
        ''' <summary>
        ''' Frames code and payload as 7D, total length, the bytes, checksum.
        ''' </summary>
        Private Sub SendFrame(ByVal data() As Byte)
            ' packet has data.Length + 3 bytes, so the length byte counts the header and checksum
            ' too. Example: {0, 0} becomes 7D 05 00 00 78.
            Dim packet(data.Length + 2) As Byte
            packet(0) = &H7D
            packet(1) = CByte(packet.Length)
            data.CopyTo(packet, 2)
            packet(UBound(packet)) = ComputeChecksum(packet)
            ' The lock keeps each packet's bytes together when several threads send at once. A
            ' write error is only logged, and the caller goes on as if the packet had been sent.
            SyncLock _syncLock
                Try
                    SerialPort.Write(packet, 0, packet.Length)
                    _logger.LogBytes(packet)
                Catch ex As Exception
                    _logger.LogText(ex.ToString)
                End Try
            End SyncLock
        End Sub
        ''' <summary>
        ''' When the central connects, this interface follows if VRMXAutoConnect is set.
        ''' </summary>
        Private Sub AutoConnect(ByRef connected As Boolean) Handles _rmxStore.ConnectedChanged
            ' Connect returns early when already active, so repeated ConnectedChanged events do
            ' not reopen the port; its result is ignored here.
            If connected AndAlso My.Settings.VRMXAutoConnect Then Connect()
        End Sub
    End Class
End Module
