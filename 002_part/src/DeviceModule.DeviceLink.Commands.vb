' Exchanges command frames with a device over a serial port and keeps cached channel state in step
' with two stores. Every exchange follows the same pattern: build a byte frame whose first byte is
' the command, send it with SendFrame while holding _syncLock, then loop on ReadFrame. The code
' that ReadFrame returns decides the next step: the expected reply ends the wait, codes 1 and 255
' abort it, and other frames go to DispatchFrame, either at once or from a local queue once the
' lock is released. Event handlers compare and swap values in _channels and _sxValues, and queue
' work on _dispatcher only when a value really changes. Long commands are wrapped in
' DisableWatchdog and EnableWatchdog, and a cached SX address of 0 stops level frames from being
' sent.
Partial Friend Module DeviceModule

    Partial Friend NotInheritable Class DeviceLink
        Inherits DeviceBase


#Region "General Methods"

        ''' <summary>
        ''' Sends a channel's new mid level and waits under _syncLock for the device to echo the
        ''' five-byte frame. Replies that are not that echo go into a local queue, and DispatchFrame
        ''' only sees them after the lock is released. The wait ends on codes 1 and 255, or after
        ''' 1000 counted mismatches.
        ''' </summary>
        Private Sub PushLevelMid(ByVal e As ChannelUpdate)

            Dim pending As New Queue(Of Byte())
            Dim retries As Integer
            Dim frame(4) As Byte
            Dim reply(20) As Byte
            Dim match As Boolean
            Dim i As Byte

            retries = 0

            ' A zero tag from _rmxStore for the row skips the whole update, and the stored mid
            ' level is left unchanged.
            If _rmxStore.GetTag(e.Row) <> 0 Then

                ' Exchange stores the new mid level and returns the old one, so a frame goes out
                ' only on a real change. An old 12 and new 12 do nothing; an old 12 and new 30
                ' store 30 and send. The stored value changes before the device replies.
                If System.Threading.Interlocked.Exchange(_channels(e.Row).LevelMid, e.Column) <> e.Column Then

                    ' Frame layout: 40, SX address, low level, new mid level, high level. The
                    ' device acknowledges by echoing all five bytes.
                    frame(0) = 40
                    ' GetSxAddress may query the device itself when its cache is 0, and it does so
                    ' here before _syncLock is taken.
                    frame(1) = GetSxAddress(e.Row)
                    ' Low and high come from the stored channel state, so the frame always carries
                    ' all three levels with only the mid one changed.
                    frame(2) = CByte(System.Threading.Interlocked.Read(_channels(e.Row).LevelLow))
                    frame(3) = CByte(e.Column)
                    frame(4) = CByte(System.Threading.Interlocked.Read(_channels(e.Row).LevelHigh))

                    ' An SX address of 0 means the channel has no device-side value yet, so nothing
                    ' is sent.
                    If frame(1) <> 0 Then

                        SyncLock _syncLock

                            SendFrame(frame, False)

                            Do

                                ' Code 40 is checked byte by byte against the sent frame. Codes 1
                                ' and 255 end the wait. Any other code counts as a retry and is
                                ' kept for later dispatch.
                                Select Case ReadFrame(reply, 500)

                                    Case 40

                                        match = True

                                        For i = 0 To 4

                                            If frame(i) <> reply(i) Then

                                                match = False

                                                ' A code 40 reply that differs in any of the five
                                                ' bytes counts toward the cap and is queued like any
                                                ' other frame.
                                                retries += 1

                                                Exit For

                                            End If

                                        Next

                                        If match Then

                                            Exit Do

                                        End If

                                        pending.Enqueue(reply)

                                    Case 1

                                        Exit Do

                                    Case 255

                                        Exit Do

                                    Case Else

                                        retries += 1

                                        pending.Enqueue(reply)

                                End Select

                                ' The cap counts frames, not time. For example, 1000 unrelated
                                ' frames in a row end the wait without a confirmed echo.
                                If retries >= 1000 Then

                                    Exit Do

                                End If

                            Loop

                        End SyncLock

                        ' Queued frames are dispatched in arrival order, outside the lock.
                        Do While pending.Count <> 0

                            DispatchFrame(pending.Dequeue())

                        Loop

                    End If

                End If

            End If

        End Sub


        ''' <summary>
        ''' Handler for LevelChanged on _rmxStore. It packs the row and value into a ChannelUpdate
        ''' and queues PushLevelHigh on _dispatcher, so no serial exchange happens inside this
        ''' handler.
        ''' </summary>
        Private Sub QueueLevelHigh(ByRef row As Integer, ByRef value As Byte) Handles _rmxStore.LevelChanged

            If _rmxStore.GetTag(row) <> 0 Then

                Dim update As ChannelUpdate = Nothing

                update.Row = row

                update.Column = value

                _dispatcher.Enqueue(AddressOf PushLevelHigh, update)

            End If

        End Sub


        ''' <summary>
        ''' Reached through the dispatcher from QueueLevelHigh and also called directly by
        ''' SyncConfiguration, ClearAllChannels and SendChannelName. The tag check and change check
        ''' below apply to every caller.
        ''' </summary>
        Private Sub PushLevelHigh(ByVal e As ChannelUpdate)

            Dim pending As New Queue(Of Byte())
            Dim retries As Integer
            Dim frame(4) As Byte
            Dim reply(20) As Byte
            Dim match As Boolean
            Dim i As Byte

            retries = 0

            If _rmxStore.GetTag(e.Row) <> 0 Then

                ' Same protocol as PushLevelMid, but this one changes the high level. Low
                ' and mid are taken from the stored channel state.
                If System.Threading.Interlocked.Exchange(_channels(e.Row).LevelHigh, e.Column) <> e.Column Then

                    frame(0) = 40
                    frame(1) = GetSxAddress(e.Row)
                    frame(2) = _channels(e.Row).LevelLow
                    frame(3) = _channels(e.Row).LevelMid
                    frame(4) = CByte(e.Column)

                    If frame(1) <> 0 Then

                        SyncLock _syncLock

                            SendFrame(frame, False)

                            Do

                                Select Case ReadFrame(reply, 500)

                                    Case 40

                                        match = True

                                        For i = 0 To 4

                                            If frame(i) <> reply(i) Then

                                                match = False

                                                retries += 1

                                                Exit For

                                            End If

                                        Next

                                        If match Then

                                            Exit Do

                                        End If

                                        pending.Enqueue(reply)

                                    Case 1

                                        Exit Do

                                    Case 255

                                        Exit Do

                                    Case Else

                                        retries += 1

                                        pending.Enqueue(reply)

                                End Select

                                If retries >= 1000 Then

                                    Exit Do

                                End If

                            Loop

                        End SyncLock

                        Do While pending.Count <> 0

                            DispatchFrame(pending.Dequeue())

                        Loop

                    End If

                End If

            End If

        End Sub


        ''' <summary>
        ''' Handler for StateNotified on _sxStore. For example, kind 1, channel 20 and value 7 with
        ''' a stored 3 stores 7 and queues WriteSxValue with the bytes 20 and 7. Repeating value 7
        ''' then queues nothing.
        ''' </summary>
        Private Sub OnSxStateNotified(ByVal channel As Byte, ByVal value As Byte, ByVal kind As Byte) Handles _sxStore.StateNotified

            If kind = 1 Then

                ' Only kind 1 is handled. Channels above 111 are stored but not forwarded,
                ' matching the 0 To 111 range that WriteSxValue accepts.
                If System.Threading.Interlocked.Exchange(_sxValues(channel, 1), value) <> value AndAlso channel <= 111 Then

                    ' The two-byte array carries the channel and the value, which WriteSxValue
                    ' reads back as data(0) and data(1).
                    Dim data(1) As Byte

                    data(0) = channel

                    data(1) = value

                    _dispatcher.Enqueue(AddressOf WriteSxValue, data)

                End If

            End If

        End Sub


        ''' <summary>
        ''' Chooses what to do from data(0). Channels 0 to 111 go out as a four-byte command 5
        ''' frame, channel 127 only changes OutputEnabled locally, and any other channel does
        ''' nothing. There is no echo check here, and code 0 counts as success.
        ''' </summary>
        Private Sub WriteSxValue(ByVal data() As Byte)

            Dim pending As New Queue(Of Byte())
            Dim retries As Integer = 0
            Dim reply() As Byte
            Dim frame() As Byte

            Select Case data(0)

                Case 0 To 111

                    ReDim frame(3)

                    ReDim reply(20)

                    ' Frame layout: command 5, the constant 1, the channel, the value.
                    frame(0) = 5
                    frame(1) = 1
                    frame(2) = data(0)
                    frame(3) = data(1)

                    SyncLock _syncLock

                        SendFrame(frame, False)

                        Do

                            Select Case ReadFrame(reply, 500)

                                Case 1

                                    ' Code 1 is logged together with reply(1), and then the wait
                                    ' ends.
                                    _logger.LogText(StringDecoder.DecodeString(2001847342) & reply(1) & StringDecoder.DecodeString(2001847750))

                                    Exit Do

                                Case 0

                                    Exit Do

                                Case 255

                                    Exit Do

                                ' Other codes are queued for dispatch after the lock, and 1000 of
                                ' them end the wait.
                                Case Else

                                    retries += 1

                                    pending.Enqueue(reply)

                                    If retries >= 1000 Then

                                        Exit Do

                                    End If

                            End Select

                        Loop

                    End SyncLock

                    Do While pending.Count <> 0

                        DispatchFrame(pending.Dequeue())

                    Loop

                Case 127

                    ' Bit 0x80 of the value sets OutputEnabled: 0x80 or 0xC1 turn it on, and 0x7F
                    ' turns it off. This flag decides whether GetSxAddress and MarkChannelDirty
                    ' send anything.
                    OutputEnabled = (data(1) And 128) <> 0

            End Select

        End Sub


        ''' <summary>
        ''' Sends command 3 with byte 16 to units 0 and 1 back to back, waits 300 ms, then reads all
        ''' bytes that have arrived. Those bytes go to _logger.DecodePacket rather than to
        ''' DispatchFrame.
        ''' </summary>
        Private Sub FlushReceiveBuffer()

            Dim buffer() As Byte
            Dim frame(2) As Byte

            frame(0) = 3

            frame(2) = 16

            SyncLock _syncLock

                _logger.LogText(StringDecoder.DecodeString(2001847781))

                For i As Byte = 0 To 1

                    frame(1) = i

                    SendFrame(frame, True)

                Next

                ' The pause lets replies to both sends arrive before the single read; bytes that
                ' arrive later stay in the port buffer.
                System.Threading.Thread.Sleep(300)

                ' With a closed port or no bytes waiting, nothing is read. The read happens under
                ' _syncLock, so it cannot take bytes from another exchange in progress.
                If _comPort.IsOpen AndAlso _comPort.BytesToRead >= 1 Then

                    ' The array's upper bound is BytesToRead - 1, so 7 waiting bytes give indexes
                    ' 0 to 6, and one Read call is asked for all of them.
                    ReDim buffer(_comPort.BytesToRead - 1)

                    _comPort.Read(buffer, 0, buffer.Length)

                    If buffer IsNot Nothing Then

                        _logger.DecodePacket(buffer)

                    End If

                End If

            End SyncLock

        End Sub


        ''' <summary>
        ''' Sends command 4 for unit 0 and waits for the code 4 answer, which is dispatched before a
        ''' 200 ms pause. Other frames are dispatched at once, inside the lock. There is no retry
        ''' cap: only codes 1, 4 and 255 end the loop.
        ''' </summary>
        Private Sub RequestStatus()

            Dim frame(1) As Byte

            Dim reply(20) As Byte


            frame(0) = 4

            frame(1) = 0


            SyncLock _syncLock

                _logger.LogText(StringDecoder.DecodeString(2001848030))

                SendFrame(frame, True)

                Do

                    Select Case ReadFrame(reply, 2000)

                        Case 1

                            Exit Do

                        Case 4

                            DispatchFrame(reply)

                            System.Threading.Thread.Sleep(200)

                            Exit Do

                        Case 255

                            Exit Do

                        Case Else

                            DispatchFrame(reply)

                    End Select


                    'Warten

                    System.Threading.Thread.Sleep(1)

                Loop

            End SyncLock

        End Sub


#End Region


#Region "Special Calls"


        ''' <summary>
        ''' Sends command 3, unit 0, byte 4, but only while _watchdogEnabled reads -1, the Long form
        ''' of True. The code 4 reply then rewrites the flag. A reply without bit 0x10 stores 0, and
        ''' from then on EnableWatchdog and DisableWatchdog send nothing while the flag stays 0.
        ''' </summary>
        Private Sub EnableWatchdog()


            Dim reply() As Byte

            Dim frame() As Byte


            If System.Threading.Interlocked.Read(_watchdogEnabled) = -1 Then

                ReDim frame(2)

                ReDim reply(20)

                frame(0) = 3

                frame(1) = 0

                frame(2) = 4


                SyncLock _syncLock

                    _logger.LogText(StringDecoder.DecodeString(2001847681))

                    SendFrame(frame, True)

                    Do

                        Select Case ReadFrame(reply, 2000)

                            Case 1

                                Exit Do

                            Case 4

                                ' Bit 0x10 of the status byte in a code 4 reply decides whether
                                ' the watchdog stays enabled.
                                If (reply(1) And &H10) = &H10 Then

                                    ' True is stored as -1. For example, reply(1) = &H30 keeps
                                    ' both watchdog methods active, while &H20 stores 0.
                                    System.Threading.Interlocked.Exchange(_watchdogEnabled, True)

                                Else

                                    System.Threading.Interlocked.Exchange(_watchdogEnabled, False)

                                End If


                                DispatchFrame(reply)

                                Exit Do


                            Case 255

                                Exit Do


                            Case Else

                                ' Unrelated frames are dispatched at once, and the wait goes on.
                                DispatchFrame(reply)


                        End Select


                        'Warten

                        System.Threading.Thread.Sleep(1)

                    Loop

                End SyncLock

            End If


        End Sub


        ''' <summary>
        ''' Sends command 3, subcode 2, and only while the watchdog is enabled. Callers use it
        ''' before long-running commands.
        ''' </summary>
        Private Sub DisableWatchdog()


            Dim reply() As Byte

            Dim frame() As Byte


            ' This is the same -1 test as in EnableWatchdog; with the flag at 0, nothing is sent.
            If System.Threading.Interlocked.Read(_watchdogEnabled) = -1 Then

                ReDim frame(2)

                ReDim reply(20)

                frame(0) = 3

                frame(1) = 0

                frame(2) = 2

                SyncLock _syncLock

                    _logger.LogText(StringDecoder.DecodeString(2001847739))

                    SendFrame(frame, True)

                    Do

                        Select Case ReadFrame(reply, 2000)

                            Case 1

                                Exit Do

                            ' Unlike in EnableWatchdog, the code 4 reply here does not change the
                            ' flag.
                            Case 4

                                DispatchFrame(reply)

                                Exit Do


                            Case 255

                                Exit Do


                            Case Else

                                DispatchFrame(reply)


                        End Select


                        'Warten

                        System.Threading.Thread.Sleep(1)

                    Loop

                End SyncLock

            End If


        End Sub


        ''' <summary>
        ''' Queues PollAllChannels with no argument while _callbackPending reads -1. The flag is
        ''' read but never changed here, so each call made while it is set queues another poll.
        ''' </summary>
        Private Sub InvokeCallbackOnce()


            If System.Threading.Interlocked.Read(_callbackPending) = -1 Then

                _dispatcher.Enqueue(AddressOf PollAllChannels, Nothing)

            End If


        End Sub


#End Region


#Region "Properties"


        ''' <summary>
        ''' Each unit (0 and 1) is polled under its own lock, so other senders can get in between
        ''' the two polls. The watchdog is enabled again once both are done.
        ''' </summary>
        Private Sub PollAllChannels()


            ' Frame layout: command 3, unit, byte &H20. Byte 1 is filled in for each unit inside
            ' the loop.
            Dim frame(2) As Byte

            Dim reply(20) As Byte


            frame(0) = 3

            frame(2) = &H20


            ' DisableWatchdog runs before both polls and EnableWatchdog after them, and each takes
            ' _syncLock on its own.
            DisableWatchdog()

            For i As Byte = 0 To 1

                frame(1) = i


                SyncLock _syncLock

                    _logger.LogText(StringDecoder.DecodeString(2001847639) & i)

                    SendFrame(frame, True)

                    Do

                        Select Case ReadFrame(reply, 2000)

                            Case 1

                                Exit Do

                            Case 4

                                DispatchFrame(reply)

                                System.Threading.Thread.Sleep(200)

                                Exit Do


                            Case 255

                                Exit Do


                            Case Else

                                DispatchFrame(reply)


                        End Select


                        'Warten

                        System.Threading.Thread.Sleep(1)

                    Loop


                End SyncLock

            Next

            EnableWatchdog()


        End Sub


        ''' <summary>
        ''' When My.Settings.SaveRMX1 is set, pushes saved settings back to the device in two
        ''' independent parts: SX values from levels, and per-channel state from config. A part is
        ''' skipped when its array is Nothing. Everything runs on the calling thread through direct
        ''' calls to WriteSxValue and the Push methods, not through _dispatcher.
        ''' </summary>
        Private Sub SyncConfiguration(ByRef config(,) As Integer, ByRef levels() As Byte)


            Dim i As Integer

            Dim update As ChannelUpdate = Nothing

            Dim wasEnabled As Boolean

            Dim data(1) As Byte


            If (My.Settings.SaveRMX1 And Not (levels Is Nothing)) Then

                LogModule.LogWriter.WriteLine(StringDecoder.DecodeString(2001847624))

                ' levels needs at least 112 entries, indexed by SX channel 0 to 111, and only
                ' values that differ from the stored ones are written.
                For i = 0 To 111

                    If (System.Threading.Interlocked.Read(_sxValues(i, 1)) <> levels(i)) Then

                        data(0) = CByte(i)

                        data(1) = levels(i)


                        WriteSxValue(data)

                    End If

                Next


                LogModule.LogWriter.WriteLine(StringDecoder.DecodeString(2001847655))

            End If


            If (My.Settings.SaveRMX1 And Not (config Is Nothing)) Then

                LogModule.LogWriter.WriteLine(StringDecoder.DecodeString(2001847557))


                ' Output is switched off while StateLow is zeroed. At the end it is restored to
                ' its earlier state, not simply turned on.
                wasEnabled = OutputEnabled

                SetPowerState(False)


                ' Slots 1 to 103 of _channelIndexes name channel rows, and a slot at 0 or below is
                ' skipped. Each named channel whose StateLow is above 0 gets 0 pushed, followed by
                ' SetWeight with the same row and value.
                For i = 1 To 103

                    If (System.Threading.Interlocked.Read(_channelIndexes(i)) > 0) Then

                        If (System.Threading.Interlocked.Read(_channels(_channelIndexes(i)).StateLow) > 0) Then

                            update.Row = _channelIndexes(i)

                            update.Column = 0

                            PushStateLow(update)

                            _rmxStore.SetWeight(update.Row, update.Column)

                        End If

                    End If

                Next


                SetPowerState(True)


                ' Config columns are: 0 channel row, 1 expected mode, 2 StateHigh, 3 LevelLow, 4
                ' LevelMid, 5 LevelHigh. A row whose mode does not match the channel is skipped
                ' entirely. For example, row (17, 2, 0, 10, 20, 30), with channel 17 in mode 2 and
                ' only LevelMid differing, leads to just PushLevelMid with 20 and SetCount(17,
                ' 20).
                For i = 0 To UBound(config, 1)

                    update.Row = config(i, 0)

                    If (_channels(update.Row).Mode = config(i, 1)) Then

                        If (System.Threading.Interlocked.Read(_channels(update.Row).StateHigh) <> config(i, 2)) Then

                            update.Column = config(i, 2)

                            ' Each push is followed by the matching _rmxStore call with the same
                            ' row and value.
                            PushStateHigh(update)

                            _rmxStore.WriteCounter(update.Row, update.Column)

                        End If

                        If (System.Threading.Interlocked.Read(_channels(update.Row).LevelLow) <> config(i, 3)) Then

                            update.Column = config(i, 3)

                            PushLevelLow(update)

                            _rmxStore.SetPriority(update.Row, update.Column)

                        End If

                        If (System.Threading.Interlocked.Read(_channels(update.Row).LevelMid) <> config(i, 4)) Then

                            update.Column = config(i, 4)

                            PushLevelMid(update)

                            _rmxStore.SetCount(update.Row, update.Column)

                        End If

                        If (System.Threading.Interlocked.Read(_channels(update.Row).LevelHigh) <> config(i, 5)) Then

                            update.Column = config(i, 5)

                            PushLevelHigh(update)

                            _rmxStore.SetOffset(update.Row, update.Column)

                        End If

                    End If

                Next


                ' Restores output to the state read before the first SetPowerState(False).
                SetPowerState(wasEnabled)


                LogModule.LogWriter.WriteLine(StringDecoder.DecodeString(2001847584))

            End If


        End Sub


        ''' <summary>
        ''' Returns True only when three checks pass in order under one _syncLock. First, CTS is
        ''' raised within 200 ms. Second, a command 0 frame gets a code 0 reply with reply(1) = 0
        ''' within 3000 ms. Third, a command 6 query with byte &amp;H6D gets a code 6 reply echoing
        ''' 0 and &amp;H6D, with bit 0 of reply(3) set. Codes 1 and 255 return False at either step.
        ''' </summary>
        Private Function WaitForDeviceReady() As Boolean


            Dim frame(1) As Byte

            Dim reply(20) As Byte


            frame(0) = 0

            frame(1) = 0


            SyncLock _syncLock


                Dim deadline As Date


                deadline = Now.AddMilliseconds(200)

                ' This loop polls CtsHolding without sleeping until it is True or 200 ms have
                ' passed.
                Do

                    If (Now < deadline) Then

                        If (_comPort.CtsHolding = True) Then

                            Exit Do

                        End If

                    Else

                        Return False

                    End If

                Loop


                SendFrame(frame, True)


                'wait for a/n

                deadline = Now.AddMilliseconds(3000)

                Do

                    ' Code 0 with a nonzero reply(1) is ignored, as are all other codes; only the
                    ' deadline then ends the wait.
                    Select Case ReadFrame(reply, 500)

                        Case 0

                            If (reply(1) = 0) Then

                                WaitForDeviceReady = True

                                Exit Do

                            End If


                        Case 1, 255

                            WaitForDeviceReady = False

                            Exit Do

                    End Select


                    If (Now > deadline) Then

                        WaitForDeviceReady = False

                        Exit Do

                    End If


                    'Warten

                    System.Threading.Thread.Sleep(1)

                Loop


                ' The function's own name holds the result so far, and the second query is sent
                ' only after the first step succeeded.
                If (WaitForDeviceReady = True) Then

                    ReDim frame(2)

                    frame(0) = 6

                    frame(1) = 0

                    frame(2) = &H6D

                    SendFrame(frame, True)


                    'wait for reply

                    deadline = Now.AddMilliseconds(3000)

                    Do

                        Select Case ReadFrame(reply, 500)

                            Case 6

                                ' A code 6 reply with other values in bytes 1 and 2 keeps the loop
                                ' waiting. For example, reply(3) = 3 gives True, and reply(3) = 2
                                ' gives False.
                                If (reply(1) = 0 And reply(2) = &H6D) Then

                                    If ((reply(3) And 1) = 1) Then

                                        WaitForDeviceReady = True

                                        Exit Do

                                    Else

                                        WaitForDeviceReady = False

                                        Exit Do

                                    End If

                                End If

                            Case 1, 255

                                WaitForDeviceReady = False

                                Exit Do

                        End Select


                        If (Now > deadline) Then

                            WaitForDeviceReady = False

                            Exit Do

                        End If


                        'Warten

                        System.Threading.Thread.Sleep(1)

                    Loop

                End If


            End SyncLock


        End Function

#End Region


#Region "Axis"


        ''' <summary>
        ''' Asks for the module list with command 8, byte 2, and collects one CommandInfo for each
        ''' code 8 reply until a code 0 reply with reply(1) = 0 arrives. modules grows by one entry
        ''' each time, so three replies fill modules(0) to modules(2) and return 3. If no code 8
        ''' reply arrives, modules is left as it was passed in.
        ''' </summary>
        Public Overrides Function ReadModuleList(ByRef modules() As Commands.CommandInfo) As Integer


            Dim count As Integer

            Dim frame(1) As Byte

            Dim reply(20) As Byte

            Dim slot As Integer

            Dim name As String


            count = 0


            frame(0) = &H8

            frame(1) = &H2


            DisableWatchdog()


            SyncLock _syncLock


                _logger.LogText(StringDecoder.DecodeString(2001848054))

                SendFrame(frame, False)


                Do

                    ' Code 1 logs reply(1) and stops early. Frames with other codes are dispatched
                    ' at once, inside the lock.
                    Select Case ReadFrame(reply, 30000)

                        Case 1

                            _logger.LogText(StringDecoder.DecodeString(2001847342) & reply(1) & StringDecoder.DecodeString(2001848046))

                            Exit Do


                        Case 0

                            If (reply(1) = 0) Then

                                _logger.LogText(count & StringDecoder.DecodeString(2001847951))

                                System.Threading.Thread.Sleep(200)

                                Exit Do

                            End If


                        Case 8

                            'store informations

                            ReDim Preserve modules(count)

                            ' ComputeSlotIndex combines bytes 1 and 2. When it returns 0, byte 3
                            ' becomes the address instead.
                            slot = ComputeSlotIndex(reply(1), reply(2))

                            ' The name is taken from the 21-byte reply buffer starting at byte 5:
                            ' UBound(reply) - 4 = 16 bytes, decoded with code page 20106.
                            name = System.Text.Encoding.GetEncoding(20106).GetString(reply, 5, (UBound(reply) - 4))

                            If (slot = 0) Then

                                slot = reply(3)

                            End If

                            modules(count).Address = slot

                            modules(count).Channel = reply(3)

                            modules(count).Text = name

                            modules(count).Bit = reply(4)


                            count += 1


                        Case 255

                            Exit Do


                        Case Else

                            DispatchFrame(reply)


                    End Select

                    'let process running

                    System.Threading.Thread.Sleep(1)

                Loop

            End SyncLock


            ' Every exit from the loop above, including codes 1 and 255, reaches EnableWatchdog.
            EnableWatchdog()


            Return count


        End Function


        ''' <summary>
        ''' _channels must have at least 10000 entries. Every channel with a nonzero SX address is
        ''' zeroed first. A 2 s pause then separates that from the clear command.
        ''' </summary>
        Public Overrides Sub ClearAllChannels()


            Dim cleared As Boolean

            Dim attempts As Integer

            Dim i As Integer

            Dim update As ChannelUpdate

            Dim frame(4) As Byte

            Dim reply(20) As Byte

            Dim match As Boolean


            attempts = 0

            cleared = False

            update.Column = 0


            ' Frame 8, 0, 0, 0, &H1F is the same command 8 with kind 31 that SendChannelName sends
            ' for one channel, here with channel and group bytes set to 0.
            frame(0) = &H8

            frame(1) = 0

            frame(2) = 0

            frame(3) = 0

            frame(4) = &H1F


            DisableWatchdog()


            ' Reads _channels(1) to _channels(9999) and pushes 0 to each of the five values.
            ' PushLevelMid and PushLevelHigh send nothing for a value that is already 0.
            For i = 1 To 9999

                If (_channels(i).SxAddress > 0) Then

                    cleared = True

                    update.Row = i

                    PushStateLow(update)

                    PushStateHigh(update)

                    PushLevelLow(update)

                    PushLevelMid(update)

                    PushLevelHigh(update)

                End If

            Next


            If cleared Then

                System.Threading.Thread.Sleep(2000)

            End If


            SyncLock _syncLock

                _logger.LogText(StringDecoder.DecodeString(2001847982))

                SendFrame(frame, False)

                Do

                    ' Code 0 replies are ignored.
                    Select Case ReadFrame(reply, 600000)

                        Case 0


                        Case 1

                            ' Code 1 with reply(1) = 8 resends after a growing pause of 200, 400
                            ' and so on up to 1200 ms. That allows at most six resends, because
                            ' attempts is checked before it is incremented. Any other code 1 ends
                            ' the method.
                            If (reply(1) = 8 AndAlso attempts <= 5) Then

                                attempts += 1

                                System.Threading.Thread.Sleep(200 * attempts)

                                SendFrame(frame, False)

                            Else

                                ' This exit, and the one on code 255, leave without calling
                                ' EnableWatchdog.
                                Exit Sub

                            End If


                        Case 8

                            ' Success needs a code 8 reply equal to all five sent bytes. Every
                            ' code 8 reply is dispatched, whether it matches or not.
                            match = True

                            For i = 0 To 4

                                If (frame(i) <> reply(i)) Then

                                    match = False

                                    Exit For

                                End If

                            Next


                            DispatchFrame(reply)


                            If (match = True) Then

                                System.Threading.Thread.Sleep(600)

                                Exit Do

                            End If


                        Case 255

                            Exit Sub

                        Case Else

                            DispatchFrame(reply)


                    End Select

                    ' give some time for accomplishing
                    System.Threading.Thread.Sleep(1)

                Loop

            End SyncLock


            EnableWatchdog()


        End Sub


        ''' <summary>
        ''' Sends command 8 for one channel with a group, a kind and a name of up to 12 characters.
        ''' Returns True only after a code 8 reply, with EnableWatchdog run first. skipRelay only
        ''' decides whether that reply is passed to DispatchFrame.
        ''' </summary>
        Public Overrides Function SendChannelName(ByVal channel As Integer, ByVal group As Byte, ByVal kind As Byte, ByVal name As String, Optional skipRelay As Boolean = False) As Boolean


            Dim update As ChannelUpdate


            'handle too long values

            If Len(name) > 12 Then

                ' LSet cuts the name to exactly 12 characters, so "ABCDEFGHIJKLMN" becomes
                ' "ABCDEFGHIJKL".
                name = LSet(name, 12)

            End If


            name = Replace(name, StringDecoder.DecodeString(2001847886), StringDecoder.DecodeString(2001846475))


            ' The frame has 5 header bytes plus one per character, so a 12-character name gives
            ' indexes 0 to 16.
            Dim frame(4 + Len(name)) As Byte

            Dim reply(20) As Byte

            Dim nameBytes() As Byte

            Dim i As Byte


            ' In Visual Basic, comparing a String with Nothing treats Nothing as empty, so an
            ' empty name also skips the copy and leaves just the 5 header bytes.
            If name <> Nothing Then

                nameBytes = System.Text.Encoding.GetEncoding(20106).GetBytes(name)


                If (Len(name) > 0) Then

                    ' Name bytes start at index 5, right after the channel, group and kind bytes.
                    For i = 0 To CByte(UBound(nameBytes))

                        frame(5 + i) = nameBytes(i)

                    Next

                End If

            End If


            frame(0) = &H8

            ' The channel goes out as two bytes through HighByte and LowByte, the same split
            ' GetSxAddress uses.
            frame(1) = HighByte(channel)

            frame(2) = LowByte(channel)

            frame(3) = group

            frame(4) = kind


            DisableWatchdog()


            ' For kind 31, the channel's five values are first zeroed, but only if it has a
            ' nonzero cached SX address, followed by a 500 ms pause before the command is sent.
            If kind = 31 Then

                If _channels(channel).SxAddress > 0 Then

                    update.Row = channel

                    update.Column = 0

                    PushStateLow(update)

                    PushStateHigh(update)

                    PushLevelLow(update)

                    PushLevelMid(update)

                    PushLevelHigh(update)


                    System.Threading.Thread.Sleep(500)

                End If

            End If


            SyncLock _syncLock

                _logger.LogText(StringDecoder.DecodeString(2001847926) & channel & StringDecoder.DecodeString(2001847914) & group & StringDecoder.DecodeString(2001847834) & kind & StringDecoder.DecodeString(2001848766))

                SendFrame(frame, False)

                Do

                    ' Code 0 replies are ignored, and frames with other codes are dispatched at
                    ' once.
                    Select Case ReadFrame(reply, 60000)

                        Case 0


                        Case 1

                            DispatchFrame(reply)

                            ' Error and abort replies return False without calling
                            ' EnableWatchdog.
                            Return False


                        Case 8

                            If (skipRelay = False) Then

                                DispatchFrame(reply)

                            End If

                            ' This pause after success happens before the lock is released.
                            System.Threading.Thread.Sleep(1000)

                            Exit Do


                        Case 255

                            Return False

                        Case Else

                            DispatchFrame(reply)

                    End Select

                    'give some time for accomplishing

                    System.Threading.Thread.Sleep(1)

                Loop

            End SyncLock


            EnableWatchdog()

            Return True


        End Function


        Private Sub MarkChannelDirty(ByRef channel As Integer)


            ' While output is off, nothing is queued; the channel is only marked in _addressPending.
            If (OutputEnabled = True) Then

                ' The address query runs when the dispatcher processes it, not in this call. If
                ' output is off by then, GetSxAddress marks _addressPending itself.
                _dispatcher.Enqueue(AddressOf GetSxAddress, channel)


            Else

                _addressPending(channel) = True

            End If

        End Sub


#End Region


#Region "Entri"


        ''' <summary>
        ''' Returns the channel's SX address, where 0 means unknown or failed. PushLevelMid and
        ''' PushLevelHigh send nothing when it returns 0.
        ''' </summary>
        Friend Overrides Function GetSxAddress(ByVal channel As Integer) As Byte

            Dim match As Boolean

            Dim pending As Queue(Of Byte())

            Dim result As Byte = 0

            Dim frame() As Byte

            Dim reply() As Byte

            Dim i As Byte


            pending = New Queue(Of Byte())


            ' A nonzero cached SX address is returned without any device traffic. Only a zero
            ' address triggers a query.
            If (_channels(channel).SxAddress = 0) Then

                ReDim frame(2)

                ReDim reply(20)


                ' Query 0x20 with the channel's high and low bytes. The answer is the code 32
                ' reply echoing those two bytes, with the SX address in byte 3.
                frame(0) = &H20

                frame(1) = HighByte(channel)

                frame(2) = LowByte(channel)


                If OutputEnabled Then


                    SyncLock _syncLock

                        _logger.LogText(StringDecoder.DecodeString(2001847821) & channel)

                        SendFrame(frame, False)

                        Do

                            ' The loop ends only on a matching code 32 reply or on code 1 or 255.
                            ' Code 0 is ignored and other frames are queued; codes 1 and 255
                            ' return 0 directly.
                            Select Case ReadFrame(reply, 5000)

                                Case 0


                                Case 1

                                    Return 0


                                Case 32

                                    match = True

                                    ' Only bytes 1 and 2 are compared, because byte 0 is the
                                    ' command and byte 3 carries the answer.
                                    For i = 1 To 2

                                        If (frame(i) <> reply(i)) Then

                                            match = False

                                            Exit For

                                        End If

                                    Next


                                    If (match = True) Then

                                        result = reply(3)

                                        ' The matching reply is also queued, so DispatchFrame sees
                                        ' it after the lock.
                                        pending.Enqueue(reply)

                                        Exit Do

                                    Else

                                        pending.Enqueue(reply)

                                    End If


                                Case 255

                                    Return 0


                                Case Else

                                    pending.Enqueue(reply)


                            End Select

                        Loop

                    End SyncLock


                    If match = False Then

                    Else

                        ' PushCachedState receives the new address only when a matching reply
                        ' arrived.
                        PushCachedState(channel, result)

                    End If


                    Do While pending.Count <> 0

                        DispatchFrame(pending.Dequeue())

                    Loop

                Else

                    ' With output off, nothing is sent, 0 is returned, and the channel is
                    ' remembered in _addressPending.
                    _addressPending(channel) = True

                End If


            Else

                ' A nonzero cached address is returned through Interlocked.Read, narrowed to a
                ' Byte.
                Return CByte(System.Threading.Interlocked.Read(_channels(channel).SxAddress))

            End If


            Return result


        End Function


#End Region


    End Class


End Module
