' Runs a framed serial protocol with a device. A polling loop reads and dispatches incoming
' frames, and queued workers push store changes out as requests and wait for their echoes. Each
' frame on the wire is byte 125, a total-length byte, the command and its data, and a closing
' checksum. SendFrame builds that layout, and ReadFrame parses it back into an array that starts
' with the command. DispatchFrame applies each received command to the cached _channels,
' _channelIndexes and _sxValues and mirrors it into _rmxStore. In this code every send and read on
' _comPort happens inside SyncLock _syncLock, so a request and the replies it waits for are not
' interleaved with the polling loop.
Imports System.Text
Imports System.Threading

Partial Friend Module DeviceModule
    Partial Friend NotInheritable Class DeviceLink
        Inherits DeviceBase
        ''' <summary>
        ''' Keeps RunPollCycle looping while set, and lets SendFrame transmit non-forced frames;
        ''' once it is cleared, only calls with force True still reach the port.
        ''' </summary>
        Private _callbackPending As Boolean
        ''' <summary>
        ''' Last status byte from a command-4 reply, stored by DispatchFrame.
        ''' </summary>
        Private _lastStatus As Byte
        ''' <summary>
        ''' Reads unsolicited frames while traffic is recent, sends a status poll once 3 seconds
        ''' pass without activity, and shuts the link down on the first read error. errorCount is
        ''' never reset, so a single failed or timed-out read ends the loop.
        ''' </summary>
        Private Sub RunPollCycle()
            ' buffer is passed ByRef, so each ReadFrame that gets past the header replaces it with
            ' an array sized to that frame.
            Dim buffer(20), statusRequest(1) As Byte, errorCount, idleCount As Integer, bytesAvailable As Integer
            errorCount = 0 : idleCount = 0
            ' Status poll frame: command 4 with one zero data byte; SendFrame wraps it as 125, 5,
            ' 4, 0, checksum.
            statusRequest(0) = 4 : statusRequest(1) = 0
            _logger.LogText("ReadingThread started")

            ' Runs until _callbackPending is cleared or an error breaks out below.
            While Interlocked.Read(_callbackPending)
                SyncLock _syncLock
                    If _comPort.IsOpen Then
                        bytesAvailable = _comPort.BytesToRead
                        ' Frames are read here only within 3 seconds of _lastActivity, which this
                        ' loop moves forward after each poll; after that window the poll branch
                        ' below takes over. Both operands of And are evaluated.
                        If bytesAvailable > 0 And Now < _lastActivity.AddSeconds(3) Then
                            ' ReadFrame returns the command byte: 0 and 1 are dropped, 255 marks a
                            ' timeout, framing or checksum failure, and any other code is a reply
                            ' to dispatch.
                            Select Case ReadFrame(buffer, 500)
                                Case 0, 1
                                Case 255
                                    errorCount += 1
                                Case Else
                                    Me.DispatchFrame(buffer)
                            End Select
                        End If
                    End If
                End SyncLock

                ' Example: after a poll at time T, frames are read until T + 3 s, and the next
                ' poll goes out on the first pass after that.
                If Now > _lastActivity.AddSeconds(3) Then

                    If Interlocked.Read(_watchdogEnabled) = True Then
                        SyncLock _syncLock
                            ' Sent with force False, so nothing is written if _callbackPending was
                            ' cleared in the meantime.
                            Me.SendFrame(statusRequest, False)
                            _lastActivity = Now
                            idleCount = 0
                            ' Waits under the lock for the status reply. Other frames that arrive
                            ' first are dispatched, and after 1000 of them the loop gives up
                            ' without counting an error.
                            Do
                                Select Case ReadFrame(buffer, 500)
                                    Case 4
                                        ' The status byte must have both bits of mask 96 (bits 5
                                        ' and 6) set. Otherwise the reply still updates the
                                        ' status, but it counts as an error, which stops the loop
                                        ' below.
                                        If (buffer(1) And 96) = 96 Then
                                            Me.DispatchFrame(buffer)
                                        Else
                                            errorCount += 1
                                            Me.DispatchFrame(buffer)
                                        End If
                                        Exit Do
                                    ' Reply code 1 and any read failure both count as errors here,
                                    ' unlike in the read branch above, where 1 is ignored.
                                    Case 1, 255
                                        errorCount += 1
                                        Exit Do
                                    Case Else
                                        ' Includes frames with code 0, which DispatchFrame
                                        ' ignores.
                                        idleCount += 1
                                        Me.DispatchFrame(buffer)
                                End Select
                            Loop Until idleCount >= 1000
                        End SyncLock
                    Else
                        ' With _watchdogEnabled clear, no poll is sent, but the 3-second timer is
                        ' still rearmed.
                        _lastActivity = Now
                    End If
                Else
                    Thread.Sleep(1)
                End If

                ' An error from either branch powers down, closes the port and posts background
                ' message "8" to _rmxStore before leaving the loop.
                If errorCount > 0 Then
                    _logger.LogText("Port in error state")
                    Me.SetPowerState(False)
                    Me.ClosePort()
                    Me._rmxStore.StartBackgroundMessage("8")
                    Exit While
                Else
                    Thread.Sleep(1)
                End If
            End While
            _logger.LogText("ReadingThread stopped")
        End Sub
        ''' <summary>
        ''' Reads one frame laid out as 125, total length N, command, data, checksum, and returns
        ''' the command byte. It returns 255 on a closed port, a timeout, a bad start byte, an
        ''' oversize length, a checksum mismatch or an exception. Once the header is complete, frame
        ''' is replaced by a new array of N - 3 bytes holding the command and data. Example: bytes
        ''' 125, 7, 36, 12, 5, 9, c give N = 7 and frame = {36, 12, 5, 9}. Because each such call
        ''' allocates a new array, arrays that callers queued earlier stay unchanged.
        ''' </summary>
        Private Function ReadFrame(ByRef frame() As Byte, ByVal timeoutMs As Integer) As Byte
            Dim frameLength, index, pending As Integer, raw(20), excess(0) As Byte, deadline As DateTime
            ' Static in an instance method, so it is kept per DeviceLink object across calls. It
            ' is set when resynchronisation has already consumed the 125 that starts the next
            ' frame, so that next call begins at the length byte.
            Static _hasPendingByte As Boolean = False
            If _comPort.IsOpen Then
                Try
                    If _hasPendingByte Then

                        _hasPendingByte = False
                        raw(0) = 125
                    Else

                        ' Waits up to timeoutMs for the start byte, spinning with Sleep(0).
                        deadline = Now.AddMilliseconds(timeoutMs)
                        Do While _comPort.BytesToRead < 1
                            Thread.Sleep(0)
                            If (deadline < Now) Then
                                Me._logger.LogText("Timeout 1 " & timeoutMs & " ms read elapsed")
                                Return 255

                            End If
                        Loop
                        _comPort.Read(raw, 0, 1)
                        ' A first byte other than 125 means the stream is out of step. The bytes
                        ' already buffered are read one by one into excess for logging, up to the
                        ' next 125, and the call fails.
                        If raw(0) <> 125 Then

                            pending = _comPort.BytesToRead
                            ' excess holds the bad byte plus room for every buffered byte; it is
                            ' shrunk when a 125 is found, so the logged bytes stop before it.
                            ReDim excess(pending)
                            excess(0) = raw(0)
                            If pending > 0 Then
                                For index = 1 To pending
                                    _comPort.Read(excess, index, 1)
                                    If excess(index) = 125 Then
                                        _hasPendingByte = True
                                        ReDim Preserve excess(index - 1)
                                        Exit For
                                    End If
                                Next
                            End If
                            Me._logger.LogBytes(excess)
                            Return 255

                        End If
                    End If

                    ' The four header bytes after 125 (length, command and two more) must all
                    ' arrive within a fresh timeoutMs.
                    deadline = Now.AddMilliseconds(timeoutMs)
                    Do While _comPort.BytesToRead < 4
                        Thread.Sleep(0)
                        If (deadline < Now) Then
                            ReDim excess(0)
                            excess(0) = raw(0)
                            Me._logger.LogBytes(excess)
                            Me._logger.LogText("Timeout 2 " & timeoutMs & " ms read elapsed")
                            Return 255

                        End If
                    Loop

                    _comPort.Read(raw, 1, 4)
                    frameLength = 5

                    ' Lengths 0 to 5 are treated as the minimum 5-byte frame: 125, length,
                    ' command, one data byte, checksum.
                    If raw(1) <= 5 Then

                    ElseIf raw(1) < 21 Then

                        ' For N from 6 to 20, the remaining N - 5 bytes are awaited; 20 is the
                        ' largest frame raw can hold.
                        deadline = Now.AddMilliseconds(timeoutMs)
                        Do While _comPort.BytesToRead < raw(1) - 5
                            Thread.Sleep(0)
                            If (deadline < Now) Then

                                ' Only the five header bytes read so far are passed to
                                ' DecodePacket.
                                ReDim Preserve raw(4)
                                Me._logger.DecodePacket(raw)
                                Me._logger.LogText("Timeout 3 " & timeoutMs & " ms read elapsed")
                                Return 255

                            End If
                        Loop
                        _comPort.Read(raw, 5, raw(1) - 5)
                        frameLength = raw(1)
                    Else
                        ' An N of 21 or more is rejected. The header is logged with zero bytes
                        ' appended, one per byte still waiting, which are not read, and 255 is
                        ' returned.
                        pending = _comPort.BytesToRead
                        ReDim Preserve raw(pending + 4)
                        Me._logger.LogBytes(raw)
                        Return 255

                    End If

                    ' raw is trimmed to N bytes, so ComputeChecksum sees exactly the frame, with
                    ' its checksum byte last.
                    ReDim Preserve raw(frameLength - 1)
                    ReDim frame(frameLength - 4)

                    ' On a mismatch, frame has already been resized but stays zero-filled, and 255
                    ' is returned.
                    If raw(frameLength - 1) = ComputeChecksum(raw) Then

                        ' Copies raw(2) to raw(N - 2), the command and data, into frame(0) onward.
                        For index = 2 To CByte(frameLength - 2)
                            frame(index - 2) = raw(index)
                        Next

                        ' Command 208 (&HD0) frames are not decoded into the log; SendFrame skips
                        ' logging them too.
                        If raw(2) <> 208 Then

                            Me._logger.DecodePacket(raw)

                        End If

                        Return raw(2)
                    Else
                        Me._logger.LogBytes(raw)
                        Return 255
                    End If

                Catch readError As Exception
                    ' Any exception from the port is logged and reported as 255, the same as a
                    ' timeout.
                    Me._logger.LogText(readError.ToString)
                    Return 255
                End Try

            Else
                Return 255
            End If

        End Function
        ''' <summary>
        ''' Applies one reply to the cached state and to _rmxStore, chosen by frame(0); unknown
        ''' commands are ignored. Cases index past frame(1) only after checking UBound.
        ''' </summary>
        Private Sub DispatchFrame(ByVal frame() As Byte)
            Dim info As Commands.CommandInfo, slot As Integer, text As String, channel As Integer
            Select Case frame(0)
                ' Status reply: frame(1) is cached in _lastStatus and forwarded as the central
                ' status.
                Case 4
                    Interlocked.Exchange(Me._lastStatus, frame(1))
                    Me._rmxStore.WriteCentralStatus(frame(1))
                Case 6
                    ' Only entries with frame(1) = 1 are stored, so this writes column 1 of
                    ' _sxValues only.
                    If frame(1) = 1 AndAlso UBound(frame) >= 3 AndAlso frame(2) <= UBound(Me._sxValues, 1) AndAlso frame(1) <= UBound(Me._sxValues, 2) Then
                        Interlocked.Exchange(Me._sxValues(frame(2), frame(1)), frame(3))
                        Me._sxStore.SetState(frame(2), frame(1), frame(3))
                    End If
                ' Slot description: frame(1) and frame(2) give the slot, frame(3) the channel,
                ' frame(4) the mode byte also stored as the tag, and frame(5) onward optional
                ' text. At least 5 bytes are required.
                Case 8
                    If UBound(frame) < 4 Then
                        Exit Select
                    End If
                    slot = Me.ComputeSlotIndex(frame(1), frame(2))
                    text = String.Empty
                    If UBound(frame) > 4 Then
                        ' The text is the bytes from frame(5) to the end, decoded with code page
                        ' 20106; for example, UBound 9 gives 5 bytes, frame(5) to frame(9).
                        text = Encoding.GetEncoding(20106).GetString(frame, 5, UBound(frame) - 4)
                    End If
                    ' When ComputeSlotIndex yields 0, frame(3) is used as the slot instead.
                    If slot = 0 Then
                        slot = frame(3)
                    End If
                    If Not Me.IsChannelSlot(slot) Then
                        Exit Select
                    End If
                    Interlocked.Exchange(Me._channels(slot).Mode, frame(4))
                    info.Address = slot
                    info.Channel = frame(3)
                    info.Text = text
                    info.Bit = frame(4)
                    Me._rmxStore.SetSlotFlags(slot, info.Channel)
                    Me._rmxStore.SetTagName(slot, info.Text)
                    Me._rmxStore.SetTag(slot, info.Bit)
                    info = Nothing
                    slot = 0
                    text = Nothing
                ' Channel link: needs 6 bytes, where frame(3) is the address, frame(4) the mode
                ' and frame(5) the limit. The channel slot and the address are both bounds-checked
                ' before any array is touched.
                Case 32
                    If UBound(frame) < 5 Then
                        Exit Select
                    End If
                    channel = Me.ComputeSlotIndex(frame(1), frame(2))
                    If Not Me.IsChannelSlot(channel) OrElse channel > UBound(Me._addressPending) OrElse frame(3) > UBound(Me._channelIndexes) Then
                        Exit Select
                    End If
                    ' Mode and limit both zero unlinks the channel by clearing its SxAddress and the
                    ' address entry frame(3). Otherwise the entry of its old address is cleared
                    ' while it still names this channel, and that address is pointed at this
                    ' channel, so commands 36 and 40, which carry only the address, can find it.
                    If frame(4) = 0 AndAlso frame(5) = 0 Then
                        Interlocked.Exchange(Me._channels(channel).SxAddress, 0)
                        Interlocked.Exchange(Me._channelIndexes(frame(3)), 0)
                        Me._rmxStore.SetLink(channel, 0)
                    Else

                        ' Clears the entry for the channel's previous address only if it still
                        ' points to this channel, so an address that another channel has since
                        ' taken keeps its link.
                        Interlocked.CompareExchange(Me._channelIndexes(Me._channels(channel).SxAddress), 0, channel)
                        Interlocked.Exchange(Me._channels(channel).SxAddress, frame(3))
                        Interlocked.Exchange(Me._channels(channel).Mode, frame(4))
                        Interlocked.Exchange(Me._channels(channel).Limit, frame(5))

                        Interlocked.Exchange(Me._channelIndexes(frame(3)), channel)
                        ' Clears this channel's pending-address flag once the device has reported
                        ' the link.
                        Me._addressPending(channel) = False
                        Me._rmxStore.SetTag(channel, frame(4))
                        Me._rmxStore.SetLink(channel, frame(3))
                    End If
                    channel = 0
                ' State reply: frame(1) is an address, mapped to a channel through
                ' _channelIndexes. Entry 0 means no channel, so channel slot 0 is never updated
                ' this way.
                Case 36
                    If UBound(frame) < 3 OrElse frame(1) > UBound(Me._channelIndexes) OrElse Not Me.IsChannelSlot(Me._channelIndexes(frame(1))) Then
                        Exit Select
                    End If
                    If Interlocked.Read(Me._channelIndexes(frame(1))) > 0 Then
                        ' Applied only when frame(2) does not exceed the channel's Limit. For
                        ' example, with Limit 100 a value of 120 is dropped, leaving both the
                        ' cache and the store unchanged.
                        If Interlocked.Read(Me._channels(Interlocked.Read(Me._channelIndexes(frame(1)))).Limit) >= frame(2) Then
                            Interlocked.Exchange(Me._channels(Me._channelIndexes(frame(1))).StateLow, frame(2))
                            Interlocked.Exchange(Me._channels(Me._channelIndexes(frame(1))).StateHigh, frame(3))

                            ' The store receives StateHigh as the counter and StateLow as the
                            ' weight.
                            Me._rmxStore.WriteCounter(Me._channelIndexes(frame(1)), frame(3))
                            Me._rmxStore.SetWeight(Me._channelIndexes(frame(1)), frame(2))
                        End If
                    End If
                ' Level reply: same address lookup as command 36. frame(2) to frame(4) become
                ' LevelLow, LevelMid and LevelHigh and go to the store as priority, count and
                ' offset, with no limit check.
                Case 40
                    If UBound(frame) < 4 OrElse frame(1) > UBound(Me._channelIndexes) OrElse Not Me.IsChannelSlot(Me._channelIndexes(frame(1))) Then
                        Exit Select
                    End If
                    If Interlocked.Read(Me._channelIndexes(frame(1))) > 0 Then
                        Interlocked.Exchange(Me._channels(Me._channelIndexes(frame(1))).LevelLow, frame(2))
                        Interlocked.Exchange(Me._channels(Me._channelIndexes(frame(1))).LevelMid, frame(3))
                        Interlocked.Exchange(Me._channels(Me._channelIndexes(frame(1))).LevelHigh, frame(4))

                        Me._rmxStore.SetPriority(Me._channelIndexes(frame(1)), frame(2))
                        Me._rmxStore.SetCount(Me._channelIndexes(frame(1)), frame(3))
                        Me._rmxStore.SetOffset(Me._channelIndexes(frame(1)), frame(4))
                    End If

            End Select
        End Sub
        ''' <summary>
        ''' Bounds check used before indexing _channels with a slot computed from frame data.
        ''' </summary>
        Private Function IsChannelSlot(ByVal index As Integer) As Boolean
            Return Me._channels IsNot Nothing AndAlso index >= 0 AndAlso index <= UBound(Me._channels)
        End Function
        ''' <summary>
        ''' Wraps frame as 125, total length, frame bytes, checksum and writes it. The total length
        ''' is frame.Length + 3, the same value ReadFrame reads as N; for example, {3, 0, 8} becomes
        ''' 125, 6, 3, 0, 8, checksum. Returns False without sending when force is False and
        ''' _callbackPending is clear, when the port is closed, or when Write throws.
        ''' </summary>
        Private Function SendFrame(ByVal frame() As Byte, ByVal force As Boolean) As Boolean
            Dim length As Byte, index As Byte, packet() As Byte, sendError As Exception
            length = frame.Length + 2
            If CBool(Interlocked.Read(force) Or Interlocked.Read(_callbackPending)) AndAlso length >= 2 Then
                ReDim packet(length)
                packet(0) = 125
                packet(1) = length + 1
                For index = 0 To length - 3
                    packet(index + 2) = frame(index)
                Next
                ' The checksum is computed over the whole packet while its last byte is still
                ' zero, then stored there.
                packet(length) = ComputeChecksum(packet)
                If _comPort.IsOpen Then
                    Try
                        _comPort.Write(packet, 0, length + 1)
                        ' Command 208 packets are not logged.
                        If packet(2) <> 208 Then
                            Me._logger.LogSizedBytes(packet)
                        End If

                        Return True
                    Catch sendError
                        Me._logger.LogText(sendError.ToString)
                        Return False
                    End Try
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End Function
        ''' <summary>
        ''' Queues SendStatusRequest on _dispatcher; the Object passed is only a placeholder state.
        ''' </summary>
        Private Sub StartWorker()
            Me._dispatcher.Enqueue(New ContextCallback(AddressOf SendStatusRequest), New Object)
        End Sub
        ''' <summary>
        ''' Sends {3, 0, 8} under _syncLock without waiting for a reply, so any answer is left for
        ''' the next reader of the port.
        ''' </summary>
        Private Sub SendStatusRequest()
            Dim request(2) As Byte
            request(0) = 3 : request(1) = 0 : request(2) = 8
            SyncLock Me._syncLock
                Me.SendFrame(request, False)
            End SyncLock
        End Sub
        ''' <summary>
        ''' Runs when _rmxStore raises StatusChanged. For tagged rows only, it queues the new
        ''' StateLow value for PushStateLow, so the port exchange happens on _dispatcher rather than
        ''' inside the event handler.
        ''' </summary>
        Private Sub QueueStateLow(ByRef row As Integer, ByRef value As Integer) Handles _rmxStore.StatusChanged
            If Me._rmxStore.GetTag(row) Then
                Dim update As ChannelUpdate
                update = New ChannelUpdate
                update.Row = row
                update.Column = value
                Me._dispatcher.Enqueue(New ContextCallback(AddressOf PushStateLow), update)
            End If
        End Sub
        ''' <summary>
        ''' Sends command 36 with the row's address, the new StateLow and the cached StateHigh, then
        ''' waits for the device to echo the same four bytes.
        ''' </summary>
        Private Sub PushStateLow(ByVal update As ChannelUpdate)
            Dim request(3), reply() As Byte, mismatches As Integer, matched As Boolean, pending As Queue(Of Byte())
            pending = New Queue(Of Byte()) : ReDim reply(20) : mismatches = 0
            ' The tag is checked again because it can change between queueing and running.
            If Me._rmxStore.GetTag(update.Row) Then

                ' Exchange stores the new value and returns the old one, so an unchanged value
                ' sends nothing; the cache is updated even when no address is linked.
                If Interlocked.Exchange(Me._channels(update.Row).StateLow, update.Column) <> update.Column Then

                    request(0) = 36
                    request(1) = Me.GetSxAddress(update.Row)
                    request(2) = update.Column
                    request(3) = Interlocked.Read(Me._channels(update.Row).StateHigh)

                    ' Address 0 means the channel is not linked, so nothing is sent.
                    If request(1) = 0 Then

                    Else
                        SyncLock Me._syncLock
                            Me.SendFrame(request, False)
                            ' Stops on the exact echo, on reply 1, on any read failure, or after
                            ' 1000 mismatches. Non-matching frames are kept in pending instead of
                            ' being dispatched while the lock is held.
                            Do
                                Select Case Me.ReadFrame(reply, 500)
                                    Case 36
                                        matched = True
                                        For index As Byte = 0 To 3
                                            If request(index) <> reply(index) Then
                                                matched = False
                                                mismatches += 1
                                                Exit For
                                            End If
                                        Next
                                        If matched Then
                                            Exit Do
                                        Else
                                            pending.Enqueue(reply)
                                        End If
                                    Case 1
                                        Exit Do
                                    Case 255
                                        Exit Do
                                    Case Else
                                        mismatches += 1
                                        pending.Enqueue(reply)
                                End Select
                                If mismatches >= 1000 Then
                                    Exit Do
                                End If
                            Loop
                        End SyncLock

                        ' Kept frames are dispatched after the lock is released, in arrival order;
                        ' a queued 36 frame for this address can overwrite the StateLow just
                        ' cached.
                        While pending.Count <> 0
                            Me.DispatchFrame(pending.Dequeue)
                        End While
                    End If

                End If
            End If
        End Sub
        ''' <summary>
        ''' Sends command &amp;HD0 with one zero byte, forced past _callbackPending, and returns the
        ''' 16 bytes after the command in the &amp;HD0 reply. That reply must carry at least 16 data
        ''' bytes, a full 20-byte frame. Up to 3 other frames are dispatched while waiting, and on
        ''' failure the returned array holds 16 zero bytes.
        ''' </summary>
        Private Function RequestSixteenBytes() As Byte()
            Dim attempts As Integer, request(1) As Byte, reply(20) As Byte, result(15) As Byte
            attempts = 0
            request(0) = &HD0 : request(1) = 0
            SyncLock _syncLock
                Me.SendFrame(request, True)
                Do
                    Select Case Me.ReadFrame(reply, 2000)
                        Case &HD0
                            Array.ConstrainedCopy(reply, 1, result, 0, 16)
                            Exit Do

                        Case 1
                            Exit Do

                        Case 255
                            Exit Do

                        Case Else

                            attempts += 1
                            Me.DispatchFrame(reply)

                            If attempts >= 3 Then
                                Exit Do
                            End If

                    End Select

                Loop
            End SyncLock
            Return result
        End Function
        ''' <summary>
        ''' Sends &amp;HD0 followed by the first 16 bytes of data, a 20-byte packet and the largest
        ''' ReadFrame accepts, so data must hold at least 16 bytes. Because data is ByVal, rebinding
        ''' it to a fresh 16-byte array leaves the caller's array untouched. The result is zeros if
        ''' no &amp;HD0 reply arrives, and up to 5 other frames are dispatched while waiting.
        ''' </summary>
        Friend Function ExchangeSixteenBytes(ByVal data() As Byte) As Byte()
            Dim attempts As Integer, request() As Byte, reply() As Byte
            ReDim request(16), reply(20) : attempts = 0
            request(0) = &HD0
            Array.ConstrainedCopy(data, 0, request, 1, 16)
            ReDim data(15)
            SyncLock _syncLock
                Me.SendFrame(request, True)
                Do
                    Select Case Me.ReadFrame(reply, 2000)
                        Case &HD0
                            Array.ConstrainedCopy(reply, 1, data, 0, 16)
                            Exit Do
                        Case 1
                            Exit Do
                        Case 255
                            Exit Do
                        Case Else
                            attempts += 1
                            Me.DispatchFrame(reply)
                            If attempts >= 5 Then
                                Exit Do
                            End If
                    End Select
                Loop
            End SyncLock

            Return data
        End Function
        ''' <summary>
        ''' Handles SessionChanged by queueing the new StateHigh for tagged rows.
        ''' </summary>
        Private Sub QueueStateHigh(ByRef row As Integer, ByRef value As Byte) Handles _rmxStore.SessionChanged
            If Me._rmxStore.GetTag(row) Then
                Dim update As ChannelUpdate
                update = New ChannelUpdate
                update.Row = row
                update.Column = value
                Me._dispatcher.Enqueue(New ContextCallback(AddressOf PushStateHigh), update)
            End If
        End Sub
        ''' <summary>
        ''' Same exchange as PushStateLow, but for StateHigh, with the cached StateLow sent
        ''' alongside.
        ''' </summary>
        Private Sub PushStateHigh(ByVal update As ChannelUpdate)
            Dim request(3), reply() As Byte, mismatches As Integer, matched As Boolean, pending As Queue(Of Byte())
            pending = New Queue(Of Byte()) : ReDim reply(20) : mismatches = 0
            If Me._rmxStore.GetTag(update.Row) Then
                ' Only a changed StateHigh is sent, and address 0 skips the send as in
                ' PushStateLow.
                If Interlocked.Exchange(Me._channels(update.Row).StateHigh, update.Column) <> update.Column Then
                    request(0) = 36
                    request(1) = Me.GetSxAddress(update.Row)
                    request(2) = Interlocked.Read(Me._channels(update.Row).StateLow)
                    request(3) = update.Column
                    If request(1) = 0 Then
                    Else
                        SyncLock Me._syncLock
                            Me.SendFrame(request, False)
                            Do
                                Select Case Me.ReadFrame(reply, 500)
                                    Case 36
                                        matched = True
                                        For index As Byte = 0 To 3
                                            If request(index) <> reply(index) Then
                                                matched = False
                                                mismatches += 1
                                                Exit For
                                            End If
                                        Next
                                        If matched Then
                                            Exit Do
                                        Else
                                            pending.Enqueue(reply)
                                        End If
                                    Case 1
                                        Exit Do
                                    Case 255
                                        Exit Do
                                    Case Else
                                        mismatches += 1
                                        pending.Enqueue(reply)
                                End Select
                                If mismatches >= 1000 Then
                                    Exit Do
                                End If
                            Loop
                        End SyncLock

                        While pending.Count <> 0
                            Me.DispatchFrame(pending.Dequeue)
                        End While
                    End If

                End If
            End If
        End Sub
        ''' <summary>
        ''' Handles IndexChanged by queueing the new LevelLow for tagged rows.
        ''' </summary>
        Private Sub QueueLevelLow(ByRef row As Integer, ByRef value As Byte) Handles _rmxStore.IndexChanged
            If Me._rmxStore.GetTag(row) Then
                Dim update As ChannelUpdate
                update = New ChannelUpdate
                update.Row = row
                update.Column = value
                Me._dispatcher.Enqueue(New ContextCallback(AddressOf PushLevelLow), update)
            End If
        End Sub
        ''' <summary>
        ''' Sends command 40 with the address, the new LevelLow and the cached LevelMid and
        ''' LevelHigh. It waits for a five-byte echo, using the same stop rules and deferred
        ''' dispatch as PushStateLow.
        ''' </summary>
        Private Sub PushLevelLow(ByVal update As ChannelUpdate)
            Dim request(4), reply() As Byte, mismatches As Integer, matched As Boolean, pending As Queue(Of Byte())
            pending = New Queue(Of Byte()) : ReDim reply(20) : mismatches = 0
            If Me._rmxStore.GetTag(update.Row) Then

                If Interlocked.Exchange(Me._channels(update.Row).LevelLow, update.Column) <> update.Column Then
                    request(0) = 40
                    request(1) = Me.GetSxAddress(update.Row)

                    request(2) = update.Column
                    request(3) = Interlocked.Read(Me._channels(update.Row).LevelMid)
                    request(4) = Interlocked.Read(Me._channels(update.Row).LevelHigh)

                    If request(1) = 0 Then
                    Else
                        SyncLock Me._syncLock
                            Me.SendFrame(request, False)
                            Do

                                Select Case Me.ReadFrame(reply, 500)
                                    Case 40
                                        matched = True
                                        ' All five request bytes must match the reply for the
                                        ' exchange to count as echoed.
                                        For index As Byte = 0 To 4
                                            If request(index) <> reply(index) Then
                                                matched = False
                                                mismatches += 1
                                                Exit For
                                            End If
                                        Next
                                        If matched Then
                                            Exit Do
                                        Else
                                            pending.Enqueue(reply)
                                        End If
                                    Case 1
                                        Exit Do
                                    Case 255
                                        Exit Do
                                    Case Else
                                        mismatches += 1
                                        pending.Enqueue(reply)
                                End Select
                                If mismatches >= 1000 Then
                                    Exit Do
                                End If
                            Loop
                        End SyncLock

                        While pending.Count <> 0
                            Me.DispatchFrame(pending.Dequeue)
                        End While
                    End If

                End If
            End If
        End Sub
        ''' <summary>
        ''' Handles CountChanged by queueing the new LevelMid for tagged rows, to be sent by
        ''' PushLevelMid.
        ''' </summary>
        Private Sub QueueLevelMid(ByRef row As Integer, ByRef value As Byte) Handles _rmxStore.CountChanged
            If Me._rmxStore.GetTag(row) Then
                Dim update As ChannelUpdate
                update = New ChannelUpdate
                update.Row = row
                update.Column = value
                Me._dispatcher.Enqueue(New ContextCallback(AddressOf PushLevelMid), update)
            End If
        End Sub

    End Class
End Module
