Partial Module DeviceModule
    Partial Class DeviceChannel
        Function Connect() As Boolean
            If Not GetCommands().GetConnectedFlag Then Return False
            ' An active connection returns True without reapplying the port settings or reloading
            ' the channels.
            If _isActive Then Return True
            Dim index As Integer
            Threading.Interlocked.Exchange(_dataReceiving, AppSettings.GetSettings.VRMXEventHandling)
            Try
                GetSerialPort().PortName = AppSettings.GetSettings.VRMXPort
                GetSerialPort().BaudRate = AppSettings.GetSettings.VRMXBaudRate
                GetSerialPort().Handshake = IO.Ports.Handshake.None
                GetSerialPort().Parity = IO.Ports.Parity.None
                GetSerialPort().DataBits = 8
                GetSerialPort().StopBits = IO.Ports.StopBits.Two
                GetSerialPort().RtsEnable = True
                GetSerialPort().DtrEnable = True
                GetSerialPort().DiscardNull = False
                ' _channels needs at least 10000 entries and _coilMatrix at least 128 rows with a
                ' column 1, or the setup fails and returns False.
                For index = 0 To 9999
                    Threading.Interlocked.Exchange(_channels(index).Counter1, GetCommands().GetWeight(index))
                    Threading.Interlocked.Exchange(_channels(index).Counter3, GetCommands().ReadCounter(index))
                    Threading.Interlocked.Exchange(_channels(index).Flags1, GetCommands().GetPriority(index))
                    Threading.Interlocked.Exchange(_channels(index).Flags2, GetCommands().GetCount(index))
                    Threading.Interlocked.Exchange(_channels(index).Flags3, GetCommands().GetOffset(index))
                    Threading.Interlocked.Exchange(_channels(index).Counter2, GetCommands().GetLink(index))
                    Threading.Interlocked.Exchange(_channels(index).Status1, GetCommands().GetTag(index))
                    Threading.Interlocked.Exchange(_channels(index).Status2, GetCommands().GetCode(index))
                Next
                For index = 0 To 127
                    Threading.Interlocked.Exchange(_coilMatrix(index, 1), GetProtocol().ReadStateSnapshot(index, 1))
                Next
                _logger.LogText(StringDecoder.DecodeString(2001847261) + GetSerialPort().PortName + StringDecoder.DecodeString(2001847288) + CStr(GetSerialPort().BaudRate) + StringDecoder.DecodeString(2001847271))
                GetSerialPort().Open()
                _logger.LogText(GetSerialPort().PortName + StringDecoder.DecodeString(2001847186))
                ' This must be set before the reader thread starts, because ReadLoop exits as soon
                ' as _isActive is False.
                Threading.Interlocked.Exchange(_isActive, True)
                SetRunning(True)
                Threading.Interlocked.Exchange(_isPolling, False)

                GetWatchdogTimer().Start()
                _dispatcher.Start()
                ' The read mode is fixed at connect time from the flag captured above. Disconnect
                ' uses the same flag to undo it.
                If Threading.Interlocked.Read(_dataReceiving) = True Then
                    AddHandler GetSerialPort().DataReceived, AddressOf OnSerialDataReceived
                Else
                    _readerThread = New Threading.Thread(AddressOf ReadLoop)
                    _readerThread.Start()
                End If
            Catch ex As Exception
                _logger.LogText(ex.ToString)
                _logger.LogText(GetSerialPort().PortName + StringDecoder.DecodeString(2001860688))
                Call SetRunning(False)
                Return False
            End Try
            Return True
        End Function
        Sub Disconnect()
            If Not IsConnected() Then Exit Sub
            _dispatcher.Stop()
            ' Clearing the running flag before closing the port lets ReadLoop leave its loop.
            ' Disconnect can also run on the reader thread, through ProcessFrame.
            Call SetRunning(False)
            Threading.Interlocked.Exchange(_isPolling, False)
            GetWatchdogTimer().Stop()

            If Threading.Interlocked.Read(_dataReceiving) = True Then
                RemoveHandler GetSerialPort().DataReceived, AddressOf OnSerialDataReceivedAlt
            End If

            _channelEnabled(0) = False
            _channelEnabled(1) = False
            ' Close errors are only logged, so the busy flag below is still cleared.
            Try
                GetSerialPort().Close()
            Catch ex As Exception
                _logger.LogText(ex.ToString)
            End Try

            _logger.LogText(GetSerialPort().PortName + StringDecoder.DecodeString(2001847488))
            GetCommands().SetBusyFlag(False)
        End Sub
        Function IsConnected() As Boolean
            Return Threading.Interlocked.Read(_isActive)
        End Function
        Sub SetRunning(ByVal value As Boolean)
            Threading.Interlocked.Exchange(_isActive, value)
        End Sub
        ''' <summary>
        ''' XORs every element except the last one, so callers pass the whole frame with its
        ''' checksum byte at the end.
        ''' </summary>
        Private Function ComputeChecksum(ByVal data() As Byte) As Byte
            Dim index As Byte
            ComputeChecksum = 0
            For index = 0 To UBound(data) - 1
                ComputeChecksum = data(index) Xor ComputeChecksum
            Next
        End Function
        ''' <summary>
        ''' Combines a big-endian pair into one value. For example, high 18 and low 52 give 18 * 256
        ''' + 52 = 4660. High 39 and low 16 give 10000, which is above 9999 and so returns 0.
        ''' </summary>
        Private Function ToWordValue(ByVal high As Byte, ByVal low As Byte) As Integer
            ToWordValue = low + high * 256
            If ToWordValue > 9999 Then Return 0
        End Function
        Private Sub ReadLoop()
            Dim buffer(20) As Byte, available As Integer
            While Threading.Interlocked.Read(_isActive)
                If GetSerialPort().IsOpen Then
                    ' The same lock as DrainInput, so two readers never consume bytes of one frame
                    ' in turn.
                    SyncLock _syncLock
                        available = GetSerialPort().BytesToRead
                        If available > 0 Then
                            ProcessFrame()
                        Else
                            available -= 1
                        End If
                    End SyncLock
                Else
                    available -= 1
                End If
                ' A negative count is clamped to -1 so repeated idle passes cannot keep decreasing
                ' it. Idle passes sleep 1 ms. After a frame, the loop polls again at once.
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
        Private Sub DrainInput()
            If Threading.Interlocked.Read(_dataReceiving) <> True Then Exit Sub
            SyncLock _syncLock
                ' A complete 5-byte header must be waiting before a frame is read.
                While GetSerialPort().BytesToRead > 5
                    ProcessFrame()
                End While
            End SyncLock
        End Sub
        Private Sub ProcessFrame()
            Dim frame(20) As Byte
            ' 500 ms is the per-stage wait, once for the header and once for the body.
            Select Case ReceiveFrame(frame, 500)
                Case 254
                    ' A frame with a bad checksum still counts as line activity for CheckTimeout.
                    Threading.Interlocked.Exchange(_lastActivity, Now)
                Case 255
                    Call Disconnect()
                Case Else
                    Threading.Interlocked.Exchange(_lastActivity, Now)
                    Call HandleCommand(frame)
            End Select
        End Sub
        Private Sub CheckTimeout()
            ' Only while polling, and only after 5000 ms with no frame, good or bad, the address,
            ' busy flag and both channels are reset and automatic mode is turned off.
            If _isPolling AndAlso _lastActivity.AddMilliseconds(5000) < Now Then
                _currentAddress = 0
                _isBusy = False
                _channelEnabled(0) = False
                _channelEnabled(1) = False
                GetSettings().SetAutomatic(False)
                _dispatcher.Enqueue(AddressOf ForwardPollRefresh, Nothing)
            End If
        End Sub
        ''' <summary>
        ''' Returns 255 on timeout, on an oversized length byte or on any exception, and the caller
        ''' then disconnects. Returns 254 on a checksum mismatch, which only refreshes the activity
        ''' time. Otherwise it returns the first byte after the length byte.
        ''' </summary>
        Private Function ReceiveFrame(ByRef frame() As Byte, ByVal timeout As Integer) As Byte
            Dim length As Integer, index As Integer, pending As Integer
            Dim buffer(20) As Byte, result As Byte, deadline As DateTime
            Try
                deadline = Now.AddMilliseconds(timeout)
                While GetSerialPort().BytesToRead < 5
                    Threading.Thread.Sleep(0)
                    If deadline < Now Then
                        _logger.LogText(StringDecoder.DecodeString(2001860676))
                        Return 255
                    End If
                End While
                GetSerialPort().Read(buffer, 0, 5)
                length = 5
                ' Byte 1 holds the total frame length. Values of 5 or less are treated as a bare
                ' 5-byte frame.
                If buffer(1) > 5 Then
                    If buffer(1) < 21 Then
                        ' The deadline is restarted, so the body gets its own full timeout after
                        ' the header.
                        deadline = Now.AddMilliseconds(timeout)
                        While GetSerialPort().BytesToRead < buffer(1) - 5
                            Threading.Thread.Sleep(0)
                            If deadline < Now Then
                                ReDim Preserve buffer(4)
                                _logger.LogBytes(buffer)
                                _logger.LogText(StringDecoder.DecodeString(2001860676))
                                Return 255
                            End If
                        End While
                        GetSerialPort().Read(buffer, 5, buffer(1) - 5)
                        length = buffer(1)
                    Else
                        pending = GetSerialPort().BytesToRead
                        ReDim Preserve buffer(pending + 4)
                        _logger.LogBytesUnconditional(buffer)
                        Return 255
                    End If
                End If
                ReDim Preserve buffer(length - 1)
                ' The frame keeps length - 3 bytes: byte 0, the length byte and the checksum are
                ' dropped. A 5-byte frame yields 2 bytes.
                ReDim frame(length - 4)
                ' The last byte of a frame is its checksum: the XOR of every byte before it. For
                ' example, bytes 1, 7, 3 give a checksum of 1 Xor 7 Xor 3 = 5.
                If buffer(length - 1) = ComputeChecksum(buffer) Then 'Check message integrity with Checksum validation
                    For index = 2 To length - 2
                        frame(index - 2) = buffer(index)
                    Next
                    _logger.LogBytes(buffer)
                    result = buffer(2)
                Else
                    _logger.LogBytes(buffer)
                    _logger.LogText(StringDecoder.DecodeString(2001860735))
                    _dispatcher.Enqueue(AddressOf ForwardByteEventA, 15)
                    result = 254
                End If
            Catch ex As Exception
                _logger.LogText(ex.ToString)
                result = 255
            End Try
            Return result
        End Function
    End Class
End Module
