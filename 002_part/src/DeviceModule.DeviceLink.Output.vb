Imports System.Threading

Partial Friend Module DeviceModule

    Partial Friend NotInheritable Class DeviceLink
        Inherits DeviceBase

        ' ACK => byte 36
        ' NAK => byte 255 = CMD unknown
        Private Sub PushCachedState(ByVal target As Integer, ByVal ch As Byte)
            Dim dataout() As Byte
            Dim datain() As Byte
            Dim i As Byte
            Dim ACK As Boolean

            ' This builds a 4-byte request and a 21-byte receive buffer.
            ReDim dataout(3), datain(20)

            dataout(0) = &H24
            dataout(1) = ch
            dataout(2) = _channels(target).StateLow
            dataout(3) = _channels(target).StateHigh

            SyncLock _syncLock

                ' The device answers by echoing the frame, and only a reply matching all four
                ' bytes ends the wait. Frames of other types that arrive meanwhile go to
                ' DispatchFrame. A NAK (1) or an unknown-command reply (255) ends this stage
                ' without success, and the level stage still runs.
                SendFrame(dataout, False)

                Do
                    Select Case ReadFrame(datain, 2000)
                        Case &H24
                            ACK = True
                            For i = 0 To 3
                                If dataout(i) <> datain(i) Then
                                    ACK = False
                                    Exit For
                                End If
                            Next
                            If ACK Then
                                Exit Do
                            End If
                        Case &H1
                            Exit Do
                        Case &HFF
                            Exit Do
                        Case Else
                            DispatchFrame(datain)
                    End Select
                    Thread.Sleep(1)
                Loop
                ' ReDim without Preserve replaces the first frame with a new 5-byte one.
                ReDim dataout(4)
                dataout(0) = &H28
                dataout(1) = ch
                dataout(2) = _channels(target).LevelLow
                dataout(3) = _channels(target).LevelMid
                dataout(4) = _channels(target).LevelHigh

                SendFrame(dataout, False)

                Do
                    Select Case ReadFrame(datain, 2000)
                        Case &H28
                            ACK = True
                            For i = 0 To 4
                                If dataout(i) <> datain(i) Then
                                    ACK = False
                                    Exit For
                                End If
                            Next
                            If ACK Then
                                Return
                            End If
                        Case &H1
                            ' In this stage a NAK leaves the method just as Return does.
                            Exit Do
                        Case &HFF
                            Return
                        Case Else
                            DispatchFrame(datain)
                    End Select
                    Thread.Sleep(1)
                Loop

            End SyncLock

        End Sub

        ' ACK => byte 36
        ' NAK => byte 255 = CMD unknown
        Private Sub WriteChannel(ByVal target As Integer, ByVal ch As Byte, ByVal gain As Byte)
            Dim dataout() As Byte
            Dim datain() As Byte
            Dim ACK As Boolean
            Dim i As Byte
            ' When the link reports 0 for this target, no request is sent and the cache is left
            ' untouched.
            If _rmxStore.GetLink(target) = 0 Then Exit Sub

            SyncLock _syncLock

                _logger.LogText(StringDecoder.DecodeString(2001848275))
                ReDim dataout(3), datain(20)
                dataout(0) = &H24
                dataout(1) = ch
                dataout(2) = _rmxStore.GetWeight(target)
                ' The cache is written as each byte is built, before the device echoes it. After a
                ' NAK or an unmatched reply, the cache therefore still holds the new values.
                _channels(target).StateLow = dataout(2)
                dataout(3) = _rmxStore.ReadCounter(target)
                _channels(target).StateHigh = dataout(3)

                SendFrame(dataout, False)

                Do
                    Select Case ReadFrame(datain, 2000)
                        Case &H24
                            ' Unlike PushCachedState, the echo itself is also handed to
                            ' DispatchFrame before it is compared.
                            DispatchFrame(datain)
                            ACK = True
                            For i = 0 To 3
                                If dataout(i) <> datain(i) Then
                                    ACK = False
                                    Exit For
                                End If
                            Next
                            If ACK Then
                                Exit Do
                            End If
                        Case &H1
                            Exit Do
                        Case &HFF
                            Exit Do
                        Case Else
                            DispatchFrame(datain)
                    End Select
                    Thread.Sleep(1)
                Loop
                ReDim dataout(4)
                dataout(0) = &H28
                dataout(1) = ch
                dataout(2) = _rmxStore.GetPriority(target)
                _channels(target).LevelLow = dataout(2)
                dataout(3) = _rmxStore.GetCount(target)
                _channels(target).LevelMid = dataout(3)
                dataout(4) = _rmxStore.GetOffset(target)
                _channels(target).LevelHigh = dataout(4)
                SendFrame(dataout, False)

                Do
                    Select Case ReadFrame(datain, 2000)
                        Case &H28
                            DispatchFrame(datain)
                            ACK = True
                            For i = 0 To 4
                                If dataout(i) <> datain(i) Then
                                    ACK = False
                                    Exit For
                                End If
                            Next
                            If ACK Then
                                Return
                            End If
                        Case &H1
                            Exit Do
                        Case &HFF
                            Return
                        Case Else
                            DispatchFrame(datain)
                    End Select
                    Thread.Sleep(1)
                Loop
            End SyncLock
        End Sub

        ''' <summary>
        ''' Splits an address into two frame bytes; 1000 gives 3 and 232. The address must stay
        ''' within 0-65535, because a larger or negative value does not fit a Byte and throws.
        ''' </summary>
        Private Function HighByte(ByVal Addr As Integer) As Byte
            Return Addr \ 256 ' shift right 8 times
        End Function

        Private Function LowByte(ByVal Addr As Integer) As Byte
            Return Addr Mod 256 ' last 8 bits
        End Function

        Public Overrides Property OutputEnabled As Boolean
            Get
                Return CBool(Interlocked.Read(_lastStatus) And &H80)
            End Get
            Set(value As Boolean)
                Dim tmp1 As Boolean = value

                If tmp1 <> CBool(Interlocked.Read(_lastStatus) And &H80) Then
                    ' The change runs on the dispatcher instead of the caller's thread, and only
                    ' when the requested state differs from bit 0x80 of _lastStatus.
                    _dispatcher.Enqueue(AddressOf SetPowerState, value)
                End If

            End Set
        End Property

        Private Sub SetPowerState(ByVal value As Boolean)

            Dim dataout(2), ack(20) As Byte
            dataout(0) = &H3
            dataout(1) = &H0
            Dim i As Integer
            If value Then
                dataout(2) = &H80
                ' The status bit is changed before the frame is sent, so OutputEnabled reports the
                ' requested state at once, whatever the device answers.
                Interlocked.Exchange(_lastStatus, (_lastStatus Or &H80))
            Else
                dataout(2) = &H40
                Interlocked.Exchange(_lastStatus, (_lastStatus And &H7F))
            End If
            SyncLock _syncLock
                _logger.LogText(StringDecoder.DecodeString(2001848315) & CStr(value))
                SendFrame(dataout, False)
                Do
                    ' Reads use 500 ms here, and the loop ends only on a 4, 1 or 255 reply.
                    Select Case ReadFrame(ack, 500)
                        Case &H4
                            DispatchFrame(ack)
                            Exit Do
                        Case &H1, &HFF
                            DispatchFrame(ack)
                            Exit Do
                        ' An enquiry is neither dispatched nor treated as a reply; the wait simply
                        ' continues.
                        Case &H0 ' enquiry
                        Case Else
                            DispatchFrame(ack)

                    End Select
                    Thread.Sleep(1)
                Loop
            End SyncLock
            If value Then
                ' This runs after _syncLock is released. A True Boolean widens to -1, so indices
                ' 1-9999 that are flagged each get GetSxAddress queued, and _addressPending needs at
                ' least 10000 entries.
                For i = 1 To 9999
                    If Interlocked.Read(_addressPending(i)) = -1 Then
                        _dispatcher.Enqueue(AddressOf GetSxAddress, i)
                    End If
                Next
            End If

        End Sub

        'ID0: byte 192
        'ID1: optional ack sequence LSB, byte 0 = no ack
        'ID2: target device addr MSB
        'ID3: target device addr LSB
        'ID5: data
        Public Overrides Function ReadChannelValue(ByVal target As Integer, ByRef data As Byte, Optional ByVal ur As Boolean = False, Optional ByVal autoAck As Boolean = False, Optional ByVal ackuring As Integer = 0) As Boolean

            Dim i As Byte
            Dim dataout(5) As Byte
            Dim datain(20) As Byte
            Dim commErr As Integer
            Dim ACK As Boolean
            commErr = 0

            dataout(0) = &HC0
            If ur Then
                dataout(4) = &HA
            Else
                dataout(4) = &H8
            End If
            If autoAck Then
                dataout(1) = GetSxAddress(ackuring)
                ' Here autoAck overrides ur, so the command is 0x0B whether ur is set or not.
                dataout(4) = &HB
            Else
                dataout(1) = &H0
            End If
            dataout(2) = HighByte(target)
            dataout(3) = LowByte(target)
            dataout(5) = data


            ' DisableWatchdog runs before the lock is taken.
            DisableWatchdog()

            SyncLock _syncLock
                SendFrame(dataout, False)
                Do
                    ' Each read waits up to 10 s here, against 60 s in WriteChannelValue and
                    ' SyncChannelConfig.
                    Select Case ReadFrame(datain, 10000)
                        Case &H0 ' enquiry
                            DispatchFrame(datain)
                            _logger.LogText(StringDecoder.DecodeString(2001848219))
                        Case &H1 ' NAK packet received
                            If datain(1) = 8 AndAlso commErr <= 5 Then
                                commErr += 1
                                Thread.Sleep(200 * commErr)
                                SendFrame(dataout, False)
                            Else
                                _logger.LogText(StringDecoder.DecodeString(2001848242))
                                Return False
                            End If
                        Case &HFF
                            _logger.LogText(StringDecoder.DecodeString(2001848242))
                            Return False
                        Case &HC0
                            ACK = True
                            ' Byte 0 already matched the case. Bytes 1-3 (ack sequence and
                            ' address) must echo the request; otherwise the frame is ignored and
                            ' the wait continues.
                            For i = 1 To 3
                                If dataout(i) <> datain(i) Then
                                    ACK = False
                                    Exit For
                                End If
                            Next
                            If ACK Then
                                ' data is overwritten from the reply before the error bit is
                                ' checked, so it changes even when the call returns False.
                                data = datain(5)
                                If (datain(4) And &H80) = &H80 Then
                                    _logger.LogText(StringDecoder.DecodeString(2001848144))
                                    Return False
                                Else
                                    ' Loopback delay to prevent prompt sending
                                    Thread.Sleep(600)
                                    ' The 600 ms pause above runs while _syncLock is held, so
                                    ' every other exchange on this link waits for it too.
                                    Return True
                                End If
                            End If
                        Case Else
                            DispatchFrame(datain)
                    End Select
                    Thread.Sleep(1)
                Loop
            End SyncLock

        End Function

        Public Overrides Function WriteChannelValue(ByVal target As Integer, ByRef data As Byte, ByVal ur As Boolean, Optional ByVal autoAck As Boolean = False, Optional ByVal ackuring As Integer = 0) As Boolean

            Dim i As Byte
            Dim dataout(5) As Byte
            Dim datain(20) As Byte
            Dim commErr As Integer
            Dim ACK As Boolean
            commErr = 0

            dataout(0) = &HC0
            If ur Then
                dataout(4) = &H6
            Else
                dataout(4) = &H4
            End If
            If autoAck Then
                dataout(1) = GetSxAddress(ackuring)
                ' Adding 1 keeps the ur distinction, giving 5 or 7.
                dataout(4) += 1
            Else
                dataout(1) = &H0
            End If
            dataout(2) = HighByte(target)
            dataout(3) = LowByte(target)
            dataout(5) = data


            DisableWatchdog()

            SyncLock _syncLock
                SendFrame(dataout, False)
                Do
                    Select Case ReadFrame(datain, 60000)
                        Case &H0 ' enquiry
                            DispatchFrame(datain)
                            _logger.LogText(StringDecoder.DecodeString(2001848181))
                        Case &H1 ' NAK packet received
                            If datain(1) = 8 AndAlso commErr <= 5 Then
                                commErr += 1
                                Thread.Sleep(200 * commErr)
                                SendFrame(dataout, False)
                            Else
                                _logger.LogText(StringDecoder.DecodeString(2001848172))
                                Return False
                            End If
                        Case &HFF
                            _logger.LogText(StringDecoder.DecodeString(2001848172))
                            Return False
                        Case &HC0
                            ACK = True
                            For i = 1 To 3
                                If dataout(i) <> datain(i) Then
                                    ACK = False
                                    Exit For
                                End If
                            Next
                            If ACK Then
                                data = datain(5)
                                If (datain(4) And &H80) = &H80 Then
                                    _logger.LogText(StringDecoder.DecodeString(2001848074))
                                    Return False
                                Else
                                    ' Loopback delay to prevent prompt sending
                                    Thread.Sleep(600)
                                    Return True
                                End If
                            End If
                        Case Else
                            DispatchFrame(datain)
                    End Select
                    Thread.Sleep(1)
                Loop
            End SyncLock

        End Function

        Public Overrides Function SyncChannelConfig(ByRef config As ConfigTypes.ChannelConfig, ByVal apply As Boolean) As Boolean

            Dim commErr As Integer
            Dim datain() As Byte
            Dim dataout(5) As Byte
            datain = New Byte(20) {}
            commErr = 0

            dataout(0) = &HC0
            dataout(1) = 0
            If apply Then
                ' Byte 2 packs DeviceId into bits 0-6 and Segment into bit 7, so DeviceId must be
                ' 0-127 and Segment 1-2. For example, DeviceId 5 with Segment 2 gives 5 + 128 =
                ' 133. A sum above 255 does not fit a Byte and throws.
                dataout(2) = config.DeviceId + (config.Segment - 1) * 128
                ' Byte 3 packs Port into bits 0-2, Group into bits 3-5 and Zone into bits 6-7, so
                ' Port and Group are 0-7 and Zone is 1-4. For example, Port 3, Group 2, Zone 3
                ' gives 3 + 16 + 128 = 147. A Port of 8 is not rejected; it lands in the Group
                ' bits as long as the total stays within 255.
                dataout(3) = config.Port + config.Group * 8 + (config.Zone - 1) * 64
                dataout(4) = 2
            Else
                ' With apply False, every byte except the 0xC0 type is zero.
                dataout(2) = 0
                dataout(3) = 0
                dataout(4) = 0
            End If
            dataout(5) = 0

            DisableWatchdog()

            SyncLock _syncLock
                _logger.LogText(StringDecoder.DecodeString(2001848111))
                SendFrame(dataout, False)
                Do
                    Select Case ReadFrame(datain, 60000)
                        Case &H0 ' enquiry
                            DispatchFrame(datain)
                            _logger.LogText(StringDecoder.DecodeString(2001860810))
                        Case &H1 ' NAK packet received
                            ' Only a NAK whose second byte is 8 is retried. The counter allows six
                            ' resends with back-off of 200, 400 up to 1200 ms, about 4.2 s in
                            ' total. Any other NAK fails at once.
                            If datain(1) = 8 AndAlso commErr <= 5 Then
                                commErr += 1
                                Thread.Sleep(200 * commErr)
                                SendFrame(dataout, False)
                            Else
                                _logger.LogText(StringDecoder.DecodeString(2001860753))
                                Return False
                            End If
                        Case &HFF
                            _logger.LogText(StringDecoder.DecodeString(2001860753))
                            Return False
                        Case &HC0
                            If (datain(4) And &H80) = &H80 Then
                                _logger.LogText(StringDecoder.DecodeString(2001860751))
                                Return False
                            End If
                            ' Decoding mirrors the packing above, so 133 and 147 give back
                            ' DeviceId 5, Segment 2, Port 3, Group 2, Zone 3. The masked values
                            ' are exact multiples, so the divisions give whole numbers. The reply
                            ' overwrites config whether or not apply was set.
                            config.DeviceId = datain(2) And &H7F
                            config.Segment = (datain(2) And &H80) / 128 + 1
                            config.Port = datain(3) And &H7
                            config.Group = (datain(3) And &H38) / 8
                            config.Zone = (datain(3) And &HC0) / 64 + 1
                            Thread.Sleep(600)
                            Return True
                        Case Else
                            DispatchFrame(datain)
                    End Select
                    Thread.Sleep(1)
                Loop
            End SyncLock

        End Function

        Friend Structure ChannelUpdate
            Public Row As Integer
            Public Column As Integer
        End Structure

        Friend Structure ChannelState
            Public Mode As Byte
            Public Limit As Byte
            Public LevelLow As Byte
            Public LevelMid As Byte
            Public LevelHigh As Byte
            Public StateLow As Byte
            Public SxAddress As Byte
            Public StateHigh As Byte
        End Structure

    End Class

    Partial Friend NotInheritable Class DeviceChannel

        Private WithEvents _rmxStore As Commands = AppState.GetRmxStore()
        Private WithEvents _sxStore As BitStore = New BitStore()
        Private WithEvents SerialPort As System.IO.Ports.SerialPort = New System.IO.Ports.SerialPort()
        Private WithEvents _portSettings As PortSettings = New PortSettings()
        Private _isActive As Boolean
        Private _logger As LogModule.SizedDumpLogger = New LogModule.SizedDumpLogger()
        Private _readerThread As Thread
        Private WithEvents WatchdogTimer As System.Timers.Timer = New System.Timers.Timer()
        Private _dispatcher As ContextQueueHelpers.ContextQueueWorker = New ContextQueueHelpers.ContextQueueWorker()
        Private _channels(9999) As ChannelState
        Private _counters(127) As Integer
        Private _currentAddress As Byte = 0
        Private _sxValues(127, 1) As Byte
        Private _channelEnabled(1) As Boolean
        Private _isBusy As Boolean
        Private _eventDriven As Boolean
        Private _lastActivity As Date
        Private _watchdogEnabled As Boolean = False
        Private _syncLock As Object = New Object

        Public Sub New()
            ' The watchdog fires every 5 s.
            WatchdogTimer.Interval = 5000
            AddHandler WatchdogTimer.Elapsed, AddressOf CheckTimeout
        End Sub

        ''' <summary>
        ''' One record as Connect takes it from the store: Counter1 and Counter3 are the low and high
        ''' bytes of code 24, Counter2 the address (link), Flags1-3 the bytes of code 28, Status1 the
        ''' mode (tag) and Status2 its limit (code).
        ''' </summary>
        Friend Structure ChannelState
            Public Counter1 As Integer
            Public Counter2 As Integer
            Public Counter3 As Integer
            Public Flags1 As Integer
            Public Flags2 As Integer
            Public Flags3 As Integer
            Public Status1 As Integer
            Public Status2 As Integer
        End Structure

    End Class

End Module
