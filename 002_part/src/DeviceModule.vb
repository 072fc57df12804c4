' Ties loco speed channels and an SX bus driver to the central store returned by
' AppState.GetRmxStore. CounterChannel keeps a target value and a sent value per panel slot in
' shared arrays. It moves the sent value toward the target by timer ticks or direct steps, and
' queues each sent value to the store. Each sent value is also recorded in a history queue, so the
' store's echo can be told apart from a change made elsewhere. HsxController picks a driver by
' interface type and opens it when the store connects; on the driver's state change it copies the
' store's bus states out, then relays values both ways through BusMap. ContextPortDevice is a
' serial driver that probes its port before opening it and runs a send queue and a receive thread
' while running.
Imports System.Threading
Imports System.IO.Ports

Partial Friend Module DeviceModule
    Partial Friend NotInheritable Class CounterChannel
        ''' <summary>
        ''' Loco number from Bind; with 0 or less the counting and add/subtract methods do nothing,
        ''' and input handlers match only events carrying this number.
        ''' </summary>
        Private _channel As Integer
        ''' <summary>
        ''' Takes the reported mode when OnModeInput sees a new mode or OnCountInput adopts an
        ''' input.
        ''' </summary>
        Private _currentMode As Integer
        ''' <summary>
        ''' Upper limit for the stored value, from the store's code for the loco; also the divisor
        ''' of both timer intervals in SetUpRate and SetDownRate.
        ''' </summary>
        Private _maxCount As Integer
        ''' <summary>
        ''' This and the next two fields hold the last value of the low, mid and high input groups;
        ''' GetFlag combines them into one 24-bit word.
        ''' </summary>
        Private _bitGroupLowState As Integer
        Private _bitGroupMidState As Integer
        Private _bitGroupHighState As Integer
        ''' <summary>
        ''' Last mode seen by OnModeInput; Interlocked.Exchange there returns the previous value,
        ''' which is how a change is detected.
        ''' </summary>
        Private _reportedMode As Integer
        ''' <summary>
        ''' Slot in the shared arrays, 0 to 22, set by Bind.
        ''' </summary>
        Private _index As Integer
        ''' <summary>
        ''' Up rate from SetUpRate; 0 or less makes SetStopped(False) set the cached value at once
        ''' instead of starting the fast timer.
        ''' </summary>
        Private _fastCount As Integer
        ''' <summary>
        ''' Down rate from SetDownRate; 0 or less makes SetStopped(True) drop to 0 at once instead
        ''' of starting the slow timer.
        ''' </summary>
        Private _downRate As Integer
        ''' <summary>
        ''' Milliseconds per fast-timer step, derived in SetUpRate; _downInterval below is the same
        ''' for the slow timer.
        ''' </summary>
        Private _fastInterval As Integer
        Private _downInterval As Integer
        Private _isRunning As Boolean
        ''' <summary>
        ''' Stored value saved by SetStopped(True) and restored as the target by SetStopped(False).
        ''' </summary>
        Private _cachedValue As Integer
        ''' <summary>
        ''' Last argument of SetStopped; ResetRunState, an adopted count input and a new mode set it
        ''' False.
        ''' </summary>
        Private _isEnabled As Boolean
        ''' <summary>
        ''' True while a SetStopped ramp is running; OnTimerElapsed clears it when the stored value
        ''' reaches the target.
        ''' </summary>
        Private _isTimerActive As Boolean
        ''' <summary>
        ''' Values queued to the store, oldest first; OnCountInput dequeues one entry per input for
        ''' this channel and compares it with the input.
        ''' </summary>
        Private _history As New Queue(Of Integer)
        Private _bitChanged As BitChangedHandler
        Private _modeChanged As ModeChangedHandler
        Private _countChanged As CountChangedHandler
        ''' <summary>
        ''' Shared, so one handler list serves all channels; handlers tell channels apart by the
        ''' channel and index arguments.
        ''' </summary>
        Private Shared _channelValueChanged As ChannelValueHandler
        Private _runStateChanged As RunStateChangedHandler
        ''' <summary>
        ''' Indexed by the index each channel is bound with: the slot of its loco panel, 0 to 22.
        ''' </summary>
        Private Shared _currentValues As Integer() = New Integer(22) {}
        ''' <summary>
        ''' Value last sent to the store per slot; the timers step it toward _currentValues, which
        ''' acts as the target.
        ''' </summary>
        Private Shared _storedValues As Integer() = New Integer(22) {}
        ''' <summary>
        ''' Per slot, set True by StartUpCounting or StartDownCounting and False by ClearChannel;
        ''' while True, OnCountInput does not adopt differing inputs.
        ''' </summary>
        Private Shared _isDriving As Boolean() = New Boolean(22) {}
        ''' <summary>
        ''' Both timers run OnTimerElapsed; the fast one serves starting and counting up, the slow
        ''' one stopping and counting down.
        ''' </summary>
        Private WithEvents _fastTimer As New Timers.Timer
        Private WithEvents _slowTimer As New Timers.Timer
        ''' <summary>
        ''' Its events feed the input handlers below, and QueueRowValue sends each new stored value
        ''' to it.
        ''' </summary>
        Private WithEvents _source As Commands = AppState.GetRmxStore()

        ''' <summary>
        ''' Stopping drives the target to 0, and starting restores the stored value saved at the
        ''' stop. With a rate above 0 the matching timer ramps the stored value one step per
        ''' interval; otherwise the value is set at once. Example with down rate 0 and stored 12:
        ''' stopping caches 12, sets current and stored to 0 and queues 0. A later start sets both
        ''' back to 12 and queues 12.
        ''' </summary>
        Public Sub SetStopped(ByVal stopped As Boolean)
            Interlocked.Exchange(_isEnabled, stopped)
            Dim runHandler As RunStateChangedHandler = _runStateChanged
            If runHandler IsNot Nothing Then
                runHandler.Invoke(_channel, stopped)
            End If
            Dim valueHandler As ChannelValueHandler
            Dim countHandler As CountChangedHandler
            If stopped Then
                _fastTimer.Stop()
                _slowTimer.Stop()
                Interlocked.Exchange(_isTimerActive, False)
                ' Cached before the target is zeroed so the start path can restore it; with a down
                ' ramp the cache holds the value at the moment of stopping.
                Interlocked.Exchange(_cachedValue, _storedValues(_index))
                Interlocked.Exchange(_isRunning, False)
                ' Current is the target OnTimerElapsed moves toward, so 0 here makes the slow
                ' timer count the stored value down.
                Interlocked.Exchange(_currentValues(_index), 0)
                valueHandler = _channelValueChanged
                If valueHandler IsNot Nothing Then
                    valueHandler.Invoke(_channel, 0, _index)
                End If
                If _downRate > 0 Then
                    ' Interval from SetDownRate, e.g. 179 ms per step for down rate 5 and limit
                    ' 28.
                    _slowTimer.Interval = _downInterval
                    Interlocked.Exchange(_isTimerActive, True)
                    _slowTimer.Start()
                Else
                    ' Jump path: stored value, history, count event and store queue take 0 in the
                    ' same order OnTimerElapsed uses for each step.
                    Interlocked.Exchange(_storedValues(_index), 0)
                    ' Enqueued before the store gets the value so its echo meets this entry at the
                    ' head of _history in OnCountInput.
                    _history.Enqueue(0)
                    countHandler = _countChanged
                    If countHandler IsNot Nothing Then
                        countHandler.Invoke(0, _index)
                    End If
                    _source.QueueRowValue(_channel, 0)
                End If
            Else
                ' Interlocked.Read works on Long here, so CInt narrows the result back to Integer.
                Dim value As Integer = CInt(Interlocked.Read(_cachedValue))
                Interlocked.Exchange(_currentValues(_index), value)
                valueHandler = _channelValueChanged
                If valueHandler IsNot Nothing Then
                    valueHandler.Invoke(_channel, value, _index)
                End If
                ' Up rate above 0 ramps the stored value toward the restored target with the fast
                ' timer; otherwise the value is sent at once as in the stop path.
                If _fastCount > 0 Then
                    _fastTimer.Interval = _fastInterval
                    Interlocked.Exchange(_isTimerActive, True)
                    _fastTimer.Start()
                Else
                    Interlocked.Exchange(_storedValues(_index), value)
                    _history.Enqueue(value)
                    countHandler = _countChanged
                    If countHandler IsNot Nothing Then
                        countHandler.Invoke(value, _index)
                    End If
                    _source.QueueRowValue(_channel, value)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Clears the running and enabled flags and reports not stopped; stored values and _history
        ''' are kept.
        ''' </summary>
        Public Sub ResetRunState()
            Interlocked.Exchange(_isRunning, False)
            Interlocked.Exchange(_isEnabled, False)
            Dim runHandler As RunStateChangedHandler = _runStateChanged
            If runHandler IsNot Nothing Then
                runHandler.Invoke(_channel, False)
            End If
        End Sub

        ''' <summary>
        ''' Stores this group, then reports each of its eight bits with its state from GetFlag,
        ''' whether it changed or not. Example: value 5 reports bits 0 and 2 True and the other six
        ''' False.
        ''' </summary>
        Private Sub UpdateBitGroupLow(ByRef channel As Integer, ByRef value As Integer) Handles _source.ValueChanged
            ' Store events arrive for every loco; only those for the bound one are taken.
            If channel = _channel Then
                Interlocked.Exchange(_bitGroupLowState, value)
                For bit As Integer = 0 To 7
                    Dim bitHandler As BitChangedHandler = _bitChanged
                    If bitHandler IsNot Nothing Then
                        bitHandler.Invoke(channel, bit, GetFlag(bit))
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' As UpdateBitGroupLow, for bits 8 to 15 from the SourceValueChanged event.
        ''' </summary>
        Private Sub UpdateBitGroupMid(ByRef channel As Integer, ByRef value As Integer) Handles _source.SourceValueChanged
            If channel = _channel Then
                Interlocked.Exchange(_bitGroupMidState, value)
                For bit As Integer = 8 To 15
                    Dim bitHandler As BitChangedHandler = _bitChanged
                    If bitHandler IsNot Nothing Then
                        bitHandler.Invoke(channel, bit, GetFlag(bit))
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' As UpdateBitGroupLow, for bits 16 to 23 from the RowValueChanged event.
        ''' </summary>
        Private Sub UpdateBitGroupHigh(ByRef channel As Integer, ByRef value As Integer) Handles _source.RowValueChanged
            If channel = _channel Then
                Interlocked.Exchange(_bitGroupHighState, value)
                For bit As Integer = 16 To 23
                    Dim bitHandler As BitChangedHandler = _bitChanged
                    If bitHandler IsNot Nothing Then
                        bitHandler.Invoke(channel, bit, GetFlag(bit))
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' Every value queued to the source is also enqueued in _history, so an incoming count is
        ''' compared with the oldest queued value, or with the stored value when the queue is empty.
        ''' A differing value while _isDriving is False is adopted as is: timers stop, stored and
        ''' current values take it, and the mode and run state are reset.
        ''' </summary>
        Private Sub OnCountInput(ByRef channel As Integer, ByRef value As Integer) Handles _source.DisplayValueChanged
            Dim count As Integer
            Dim countHandler As CountChangedHandler
            If channel = _channel Then
                ' Echo case: with history {5, 6} and input 5, 5 is dequeued and matches, so the
                ' input is only reported and {6} remains.
                If _history.Count > 0 Then
                    Interlocked.Exchange(count, _history.Dequeue())
                Else
                    Interlocked.Exchange(count, _storedValues(_index))
                End If
                ' Adopt case: with history empty, stored 5, input 9 and not driving, stored and
                ' current both become 9 and both timers stop.
                If value <> Interlocked.Read(count) Then
                    ' While driving, a differing input falls through to the plain report below,
                    ' and the stored value stays.
                    If Interlocked.Read(_isDriving(_index)) = False Then
                        _fastTimer.Stop()
                        _slowTimer.Stop()
                        Interlocked.Exchange(_currentValues(_index), value)
                        Interlocked.Exchange(_storedValues(_index), value)
                        Interlocked.Exchange(_currentMode, _reportedMode)
                        Interlocked.Exchange(_isRunning, False)
                        Interlocked.Exchange(_isEnabled, False)
                        countHandler = _countChanged
                        If countHandler IsNot Nothing Then
                            countHandler.Invoke(value, _index)
                        End If
                        Dim runHandler As RunStateChangedHandler = _runStateChanged
                        If runHandler IsNot Nothing Then
                            runHandler.Invoke(channel, False)
                        End If
                        ' Return skips the report below, so an adopted input raises CountChanged
                        ' once.
                        Return
                    End If
                End If
                countHandler = _countChanged
                If countHandler IsNot Nothing Then
                    countHandler.Invoke(value, _index)
                End If
            End If
        End Sub

        ''' <summary>
        ''' A change from the last reported mode halts both timers and clears the run flags, as an
        ''' adopted count does. The mode event is raised for every input of the bound channel.
        ''' </summary>
        Private Sub OnModeInput(ByRef channel As Integer, ByRef value As Integer) Handles _source.Reloaded
            If channel = _channel Then
                ' Exchange stores the new mode and returns the old one; the first input after
                ' construction is compared with 0.
                If value <> Interlocked.Exchange(_reportedMode, value) Then
                    _fastTimer.Stop()
                    _slowTimer.Stop()
                    Interlocked.Exchange(_currentMode, value)
                    Interlocked.Exchange(_isRunning, False)
                    Interlocked.Exchange(_isEnabled, False)
                    Dim runHandler As RunStateChangedHandler = _runStateChanged
                    If runHandler IsNot Nothing Then
                        runHandler.Invoke(channel, False)
                    End If
                End If
                Dim modeHandler As ModeChangedHandler = _modeChanged
                If modeHandler IsNot Nothing Then
                    modeHandler.Invoke(channel, value)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Steps the stored value by one up to _maxCount and sets the current value to _maxCount.
        ''' Setting _isDriving True makes OnCountInput skip its adopt branch for this channel. The
        ''' fast timer is restarted even when the limit is already reached. A channel of 0 or less
        ''' does nothing.
        ''' </summary>
        Public Sub StartUpCounting()
            If _channel > 0 Then
                ' Stop and Start restart the interval, so repeated calls keep the next tick a full
                ' interval away.
                _fastTimer.Stop()
                Dim count As Integer = CInt(Interlocked.Read(_storedValues(_index)))
                ' Example: limit 28 and stored 10. The stored value becomes 11 and is queued at
                ' once, the target is set to 28, and the fast timer then steps 12, 13 and on to
                ' 28.
                If count < _maxCount Then
                    count += 1
                    Interlocked.Exchange(_storedValues(_index), count)
                    _history.Enqueue(count)
                    _source.QueueRowValue(_channel, count)
                    Interlocked.Exchange(_isDriving(_index), True)
                    Interlocked.Exchange(_currentValues(_index), _maxCount)
                    Dim valueHandler As ChannelValueHandler = _channelValueChanged
                    If valueHandler IsNot Nothing Then
                        ' The event carries the stepped value, 11 in the example, not the target.
                        valueHandler.Invoke(_channel, count, _index)
                    End If
                End If
                _fastTimer.Interval = _fastInterval
                _fastTimer.Start()
            End If
        End Sub

        ''' <summary>
        ''' Mirror of StartUpCounting toward 0 on the slow timer: one step down now, target 0,
        ''' _isDriving set. At stored 0 only the timer restart happens, and its first tick stops it.
        ''' </summary>
        Public Sub StartDownCounting()
            If _channel > 0 Then
                _slowTimer.Stop()
                Dim count As Integer = CInt(Interlocked.Read(_storedValues(_index)))
                ' Example: stored 3 becomes 2 and is queued at once with target 0; the slow timer
                ' then steps to 1 and 0.
                If count > 0 Then
                    count -= 1
                    Interlocked.Exchange(_storedValues(_index), count)
                    _history.Enqueue(count)
                    _source.QueueRowValue(_channel, count)
                    Interlocked.Exchange(_isDriving(_index), True)
                    Interlocked.Exchange(_currentValues(_index), 0)
                    Dim valueHandler As ChannelValueHandler = _channelValueChanged
                    If valueHandler IsNot Nothing Then
                        valueHandler.Invoke(_channel, count, _index)
                    End If
                End If
                _slowTimer.Interval = _downInterval
                _slowTimer.Start()
            End If
        End Sub

        ''' <summary>
        ''' Clearing _isDriving lets OnCountInput adopt differing inputs again.
        ''' </summary>
        Public Sub ClearChannel()
            _fastTimer.Stop()
            _slowTimer.Stop()
            ' With the target equal to the stored value, the count holds where it stood and a
            ' later tick would make no step.
            Interlocked.Exchange(_currentValues(_index), _storedValues(_index))
            Interlocked.Exchange(_isDriving(_index), False)
        End Sub

        ''' <summary>
        ''' Moves stored value and target together, so no timer step follows; a result above
        ''' _maxCount is dropped whole. Example with stored 20 and limit 28: AddCount(5) sends 25,
        ''' while AddCount(10) does nothing.
        ''' </summary>
        Public Sub AddCount(ByVal amount As Integer)
            If _channel > 0 Then
                ' The sum is taken in Long, from Interlocked.Read, before CInt narrows it.
                Dim count As Integer = CInt(Interlocked.Read(_storedValues(_index)) + amount)
                If count <= _maxCount Then
                    Interlocked.Exchange(_storedValues(_index), count)
                    Interlocked.Exchange(_currentValues(_index), count)
                    ' Recorded before the store queue so the echo matches the head of _history in
                    ' OnCountInput.
                    _history.Enqueue(count)
                    Dim valueHandler As ChannelValueHandler = _channelValueChanged
                    If valueHandler IsNot Nothing Then
                        valueHandler.Invoke(_channel, count, _index)
                    End If
                    _source.QueueRowValue(_channel, count)
                End If
            End If
        End Sub

        ''' <summary>
        ''' As AddCount, bounded below by 0 instead. Example with stored 3: SubtractCount(5) gives
        ''' -2 and is dropped, while SubtractCount(3) sends 0.
        ''' </summary>
        Public Sub SubtractCount(ByVal amount As Integer)
            If _channel > 0 Then
                Dim count As Integer = CInt(Interlocked.Read(_storedValues(_index)) - amount)
                If count >= 0 Then
                    Interlocked.Exchange(_storedValues(_index), count)
                    Interlocked.Exchange(_currentValues(_index), count)
                    _history.Enqueue(count)
                    Dim valueHandler As ChannelValueHandler = _channelValueChanged
                    If valueHandler IsNot Nothing Then
                        valueHandler.Invoke(_channel, count, _index)
                    End If
                    _source.QueueRowValue(_channel, count)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Bits 0 to 7 come from the low group, 8 to 15 from the mid group, 16 to 23 from the high
        ''' group.
        ''' </summary>
        Private Function GetFlag(ByVal bit As Integer) As Boolean
            ' Example: low 1, mid 2, high 0 gives word 1 + 512 = 513; bit 9 yields 513 >> 9 = 1,
            ' so True, and bit 1 yields 0, so False. Group values are expected below 256, since
            ' higher bits would spill into the next group's range.
            Return ((_bitGroupLowState Or _bitGroupMidState << 8 Or _bitGroupHighState << 16) >> bit And 1) = 1
        End Function

        Public Function GetUpRate() As Integer
            Return _fastCount
        End Function

        ''' <summary>
        ''' The rate is the time in seconds for a full sweep from 0 to _maxCount, so the interval is
        ''' rate × 1000 / _maxCount ms per step. Example: rate 5 and limit 28 give 5000 / 28 =
        ''' 178.57, which CInt makes 179 ms, so 28 steps take about 5 s. The interval uses _maxCount
        ''' at the time of the call, and Bind does not recompute it.
        ''' </summary>
        Public Sub SetUpRate(ByVal value As Integer)
            _fastCount = value
            If value > 0 Then
                _fastInterval = CInt(_fastCount * 1000 / _maxCount)
            Else
                ' A rate of 0 or less stores 1 ms, but SetStopped then skips the fast timer
                ' anyway.
                _fastInterval = 1
            End If
        End Sub

        Public Function GetDownRate() As Integer
            Return _downRate
        End Function

        ''' <summary>
        ''' As SetUpRate, for the slow timer used when stopping and counting down.
        ''' </summary>
        Public Sub SetDownRate(ByVal value As Integer)
            _downRate = value
            If value > 0 Then
                _downInterval = CInt(_downRate * 1000 / _maxCount)
            Else
                _downInterval = 1
            End If
        End Sub

        ''' <summary>
        ''' Binds the channel to a loco of the store, at index in the shared values; loco 0 is none,
        ''' and the members above then do nothing. The limit is the code the store keeps for the
        ''' loco (its speed steps), and the stored and current values start at the loco's speed.
        ''' Timers stop, _history is emptied.
        ''' </summary>
        Public Sub Bind(ByVal loco As Integer, ByVal index As Integer)
            _fastTimer.Stop()
            _slowTimer.Stop()
            _channel = loco
            _index = index
            _maxCount = _source.GetCode(loco)
            ' Entries left from the previous loco would otherwise be compared with inputs for the
            ' new one.
            _history.Clear()
            Interlocked.Exchange(_storedValues(_index), _source.GetWeight(loco))
            Interlocked.Exchange(_currentValues(_index), _source.GetWeight(loco))
        End Sub

        ''' <summary>
        ''' A tick of either timer: one step of the stored value toward the current value, recorded
        ''' in _history and queued to the source as SetStopped does at rate 0. The timer stops once
        ''' the two are equal.
        ''' </summary>
        Private Sub OnTimerElapsed(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs) Handles _fastTimer.Elapsed, _slowTimer.Elapsed
            ' Runs on a thread-pool thread, as System.Timers.Timer raises Elapsed there when no
            ' SynchronizingObject is set.
            Dim count As Integer = CInt(Interlocked.Read(_storedValues(_index)))
            Dim target As Integer = CInt(Interlocked.Read(_currentValues(_index)))
            If count <> target Then
                ' Math.Sign gives one step toward the target: stored 3 with target 0 becomes 2,
                ' and stored 10 with target 28 becomes 11.
                count += Math.Sign(target - count)
                Interlocked.Exchange(_storedValues(_index), count)
                _history.Enqueue(count)
                ' Goes through the custom event's RaiseEvent block, where SetStopped invokes the
                ' handler field directly; both reach the same handlers.
                RaiseEvent CountChanged(count, _index)
                _source.QueueRowValue(_channel, count)
            End If
            ' Checked after the step, so the tick that reaches the target also stops its timer; a
            ' tick that finds them already equal only stops it.
            If count = target Then
                DirectCast(sender, Timers.Timer).Stop()
                Interlocked.Exchange(_isTimerActive, False)
            End If
        End Sub

        ''' <summary>
        ''' Handlers are kept in the private fields that the methods above invoke, so a handler
        ''' added here also hears SetStopped and OnCountInput.
        ''' </summary>
        Public Custom Event CountChanged As CountChangedHandler
            AddHandler(ByVal value As CountChangedHandler)
                _countChanged = [Delegate].Combine(_countChanged, value)
            End AddHandler
            RemoveHandler(ByVal value As CountChangedHandler)
                _countChanged = [Delegate].Remove(_countChanged, value)
            End RemoveHandler
            RaiseEvent(ByVal value As Integer, ByVal index As Integer)
                If _countChanged IsNot Nothing Then _countChanged.Invoke(value, index)
            End RaiseEvent
        End Event

        ''' <summary>
        ''' Shared, as its handler field is: it reports the values every channel sets.
        ''' </summary>
        Public Shared Custom Event ChannelValueChanged As ChannelValueHandler
            AddHandler(ByVal value As ChannelValueHandler)
                _channelValueChanged = [Delegate].Combine(_channelValueChanged, value)
            End AddHandler
            RemoveHandler(ByVal value As ChannelValueHandler)
                _channelValueChanged = [Delegate].Remove(_channelValueChanged, value)
            End RemoveHandler
            RaiseEvent(ByVal channel As Integer, ByVal value As Integer, ByVal index As Integer)
                If _channelValueChanged IsNot Nothing Then _channelValueChanged.Invoke(channel, value, index)
            End RaiseEvent
        End Event

        ''' <summary>
        ''' Raised eight times per group input, once for each bit of that group.
        ''' </summary>
        Public Custom Event BitChanged As BitChangedHandler
            AddHandler(ByVal value As BitChangedHandler)
                _bitChanged = [Delegate].Combine(_bitChanged, value)
            End AddHandler
            RemoveHandler(ByVal value As BitChangedHandler)
                _bitChanged = [Delegate].Remove(_bitChanged, value)
            End RemoveHandler
            RaiseEvent(ByVal channel As Integer, ByVal bit As Integer, ByVal state As Boolean)
                If _bitChanged IsNot Nothing Then _bitChanged.Invoke(channel, bit, state)
            End RaiseEvent
        End Event

        ''' <summary>
        ''' Raised for every mode input of the bound channel, after any run-state reset.
        ''' </summary>
        Public Custom Event ModeChanged As ModeChangedHandler
            AddHandler(ByVal value As ModeChangedHandler)
                _modeChanged = [Delegate].Combine(_modeChanged, value)
            End AddHandler
            RemoveHandler(ByVal value As ModeChangedHandler)
                _modeChanged = [Delegate].Remove(_modeChanged, value)
            End RemoveHandler
            RaiseEvent(ByVal channel As Integer, ByVal mode As Integer)
                If _modeChanged IsNot Nothing Then _modeChanged.Invoke(channel, mode)
            End RaiseEvent
        End Event

        ''' <summary>
        ''' Reports stopped True only from SetStopped(True); ResetRunState, adopted count inputs and
        ''' mode changes report False.
        ''' </summary>
        Public Custom Event RunStateChanged As RunStateChangedHandler
            AddHandler(ByVal value As RunStateChangedHandler)
                _runStateChanged = [Delegate].Combine(_runStateChanged, value)
            End AddHandler
            RemoveHandler(ByVal value As RunStateChangedHandler)
                _runStateChanged = [Delegate].Remove(_runStateChanged, value)
            End RemoveHandler
            RaiseEvent(ByVal channel As Integer, ByVal stopped As Boolean)
                If _runStateChanged IsNot Nothing Then _runStateChanged.Invoke(channel, stopped)
            End RaiseEvent
        End Event

        ''' <summary>
        ''' In these handlers, channel is the loco number and index the panel slot given to Bind.
        ''' </summary>
        Public Delegate Sub CountChangedHandler(ByVal value As Integer, ByVal index As Integer)
        Public Delegate Sub ChannelValueHandler(ByVal channel As Integer, ByVal value As Integer, ByVal index As Integer)
        Public Delegate Sub BitChangedHandler(ByVal channel As Integer, ByVal bit As Integer, ByVal state As Boolean)
        Public Delegate Sub ModeChangedHandler(ByVal channel As Integer, ByVal mode As Integer)
        Public Delegate Sub RunStateChangedHandler(ByVal channel As Integer, ByVal stopped As Boolean)
    End Class

    ''' <summary>
    ''' Base for controllers: until a subclass overrides them, the data, frame and command hooks
    ''' fail by returning False, OnIdle does nothing and ReadChannels returns 0. Output enable is
    ''' read and written straight on CentralLink.
    ''' </summary>
    Friend MustInherit Class ControllerBase
        Public Function GetOutputEnabled() As Boolean
            Return CentralLink.OutputEnabled
        End Function

        Public Sub SetOutputEnabled(ByVal value As Boolean)
            CentralLink.OutputEnabled = value
        End Sub

        Public Overridable Function TryReadData(ByVal address As Integer, ByRef data As Byte, ByVal wait As Boolean, ByVal quiet As Boolean, ByVal retries As Integer) As Boolean
            Return False
        End Function

        Public Overridable Function TryWriteData(ByVal address As Integer, ByRef data As Byte, ByVal wait As Boolean, ByVal quiet As Boolean, ByVal retries As Integer) As Boolean
            Return False
        End Function

        Public Overridable Function TryHandleFrame(ByRef frame As ConfigTypes.ChannelConfig, ByVal force As Boolean) As Boolean
            Return False
        End Function

        Public Overridable Function TryHandleCommand(ByVal address As Integer, ByVal command As Byte, ByVal parameter As Byte, ByVal text As String, ByVal force As Boolean) As Boolean
            Return False
        End Function

        Public Overridable Sub OnIdle()
        End Sub

        Public Overridable Function ReadChannels(ByRef channels As Commands.CommandInfo()) As Integer
            Return 0
        End Function
    End Class

    ''' <summary>
    ''' The virtual central interface, the virtual SX interface and the SX interface the program
    ''' drives; each pairs with the VRMX, VSX and HSX flag in that order.
    ''' </summary>
    Friend VirtualCentral As New DeviceChannel
    Friend VirtualSxInterface As New RelayChannel
    Friend HsxInterface As New HsxController

    ''' <summary>
    ''' Bridges the store's SX bit state and the selected SX driver. The driver is chosen by
    ''' interface type and connected when the store connects. SetupBusEvents starts or stops
    ''' relaying whenever the driver reports its running state.
    ''' </summary>
    Friend NotInheritable Class HsxController
        Private WithEvents RMX As Commands
        Private WithEvents SX As BitStore
        Private WithEvents SXDriver As SxDriverBase
        Private _interfaceType As ProtocolTypes.InterfaceType

        ''' <summary>
        ''' The store must be assigned before SetInterfaceType, which reads its HSX flag.
        ''' </summary>
        Public Sub New()
            RMX = AppState.GetRmxStore()
            SX = New BitStore()
            SetInterfaceType(CType(My.Settings.HSXIType, ProtocolTypes.InterfaceType))
        End Sub

        Public Function GetDriverNames() As String()
            Return SxDriverBase.PortNames()
        End Function

        Public Function GetDriverBaudRates() As Object
            ' Forwards to the current driver, so SetInterfaceType must have picked one.
            Return SXDriver.SupportedBaudRates()
        End Function

        ''' <summary>
        ''' Nothing happens unless the RMX connected flag is set. With the ICM licence kind the
        ''' HSX flag is set without opening a port.
        ''' </summary>
        Public Sub ConnectDriver()
            If RMX.GetConnectedFlag() Then
                If LicenseModule.ActiveLicenseKind = LicenseModule.LicenseKind.ICM Then
                    RMX.SetHsxFlag(True)
                Else
                    ' BusMap is set before OpenPort because SetupBusEvents reads it when the driver
                    ' reports its running state, to map each driver bus to a store bus.
                    SXDriver.BusMap(0) = CByte(My.Settings.HSXBus0)
                    SXDriver.BusMap(1) = CByte(My.Settings.HSXBus1)
                    SXDriver.BusMap(2) = CByte(My.Settings.HSXBus2)
                    RMX.SetHsxFlag(SXDriver.OpenPort(My.Settings.HSXPort, My.Settings.HSXBaudRate))
                    ' A failed open is reported through Started (the SX tile shows its error state).
                    If Not RMX.GetHsxFlag() Then RMX.RaiseStarted()
                End If
            End If
        End Sub

        'За да бъде видим typeHSX-а от repetProcessOnSlave
        Public Function GetInterfaceType() As ProtocolTypes.InterfaceType
            Return _interfaceType
        End Function

        ''' <summary>
        ''' The driver is replaced only while the store's HSX flag is clear; ConnectDriver sets it
        ''' to the OpenPort result and Disconnect clears it. An interface type not listed below
        ''' leaves SXDriver Nothing. Each driver has three bus slots, and slots a type lacks are
        ''' disabled.
        ''' </summary>
        Public Sub SetInterfaceType(ByVal value As ProtocolTypes.InterfaceType)
            'Сменя ли ако е програмно изключена
            If Not RMX.GetHsxFlag() Then
                ' Assigning a WithEvents field moves the Handles SXDriver.StateChanged link to the
                ' new driver.
                SXDriver = Nothing
                _interfaceType = value
                Select Case value
                    Case ProtocolTypes.InterfaceType.Serial115k
                        SXDriver = New GeneralDriver()
                        SXDriver.Enabled(0) = My.Settings.HSXBus0Enabled
                        SXDriver.Enabled(1) = False
                        SXDriver.Enabled(2) = False
                    Case ProtocolTypes.InterfaceType.HsxControllerBox
                        SXDriver = New DualBusDriver()
                        SXDriver.Enabled(0) = My.Settings.HSXBus0Enabled
                        SXDriver.Enabled(1) = My.Settings.HSXBus1Enabled
                        SXDriver.Enabled(2) = False
                    Case ProtocolTypes.InterfaceType.DmpNano
                        SXDriver = New SerialLink()
                        SXDriver.Enabled(0) = My.Settings.HSXBus0Enabled
                        SXDriver.Enabled(1) = False
                        SXDriver.Enabled(2) = False
                    Case ProtocolTypes.InterfaceType.Serial57600
                        SXDriver = New BasicDriver()
                        SXDriver.Enabled(0) = My.Settings.HSXBus0Enabled
                        SXDriver.Enabled(1) = False
                        SXDriver.Enabled(2) = False
                    ' AutoHsxController and MidiTimingFix use the same driver class as Serial115k
                    ' but enable all three buses from settings.
                    Case ProtocolTypes.InterfaceType.AutoHsxController
                        SXDriver = New GeneralDriver()
                        SXDriver.Enabled(0) = My.Settings.HSXBus0Enabled
                        SXDriver.Enabled(1) = My.Settings.HSXBus1Enabled
                        SXDriver.Enabled(2) = My.Settings.HSXBus2Enabled
                    Case ProtocolTypes.InterfaceType.MidiTimingFix
                        SXDriver = New GeneralDriver()
                        SXDriver.Enabled(0) = My.Settings.HSXBus0Enabled
                        SXDriver.Enabled(1) = My.Settings.HSXBus1Enabled
                        SXDriver.Enabled(2) = My.Settings.HSXBus2Enabled
                    Case ProtocolTypes.InterfaceType.SerialUsb
                        SXDriver = New FramedPortDevice()
                        SXDriver.Enabled(0) = My.Settings.HSXBus0Enabled
                        SXDriver.Enabled(1) = My.Settings.HSXBus1Enabled
                        SXDriver.Enabled(2) = False
                    Case ProtocolTypes.InterfaceType.ParallelPort
                        SXDriver = New ContextPortDevice()
                        SXDriver.Enabled(0) = My.Settings.HSXBus0Enabled
                        SXDriver.Enabled(1) = False
                        SXDriver.Enabled(2) = False
                End Select
            End If
        End Sub

        ''' <summary>
        ''' The HSX flag is cleared even when the driver was not running.
        ''' </summary>
        Public Sub Disconnect()
            If SXDriver.GetIsRunning() = True Then
                SXDriver.ClosePort()
            End If
            RMX.SetHsxFlag(False)
        End Sub

        ''' <summary>
        ''' On True, every enabled bus first receives the store's state of channels 0 to 111, then
        ''' changes are relayed both ways, and channel 127 gets bit 7 of the central status. Each
        ''' AddHandler adds another subscription, so True and False calls must alternate or every
        ''' value is handled twice.
        ''' </summary>
        Private Sub SetupBusEvents(ByVal e As Boolean) Handles SXDriver.StateChanged
            If e Then
                ' Example: with bus 1 enabled and BusMap(1) = 0, driver bus 1 receives store bus
                ' 0's channels 0 to 111.
                Dim bus As Integer = 0
                Do
                    If SXDriver.Enabled(bus) Then
                        Dim channel As Integer = 0
                        Do
                            SXDriver.SetLevel(CByte(channel), SX.ReadState(CByte(channel), SXDriver.BusMap(bus)), CByte(bus))
                            channel = channel + 1
                        Loop While channel <= 111
                    End If
                    bus = bus + 1
                Loop While bus <= 2
                ' Added after the full copy, so relayed changes reach buses that already hold the
                ' complete state.
                AddHandler BitStore.StateNotified, AddressOf RelayBusValue
                AddHandler SXDriver.ValueChanged, AddressOf HandleBusCommand
                ' Only bit 7 is sent: status 200 gives 128, and status 100 gives 0.
                SXDriver.SetLevel(127, CByte(RMX.ReadCentralStatus() And 128), 0)
            Else
                RemoveHandler BitStore.StateNotified, AddressOf RelayBusValue
                RemoveHandler SXDriver.ValueChanged, AddressOf HandleBusCommand
            End If
        End Sub

        ''' <summary>
        ''' Channels above 110 are not relayed. One store bus can feed several driver buses when
        ''' their BusMap entries are equal.
        ''' </summary>
        Private Sub RelayBusValue(ByVal channel As Byte, ByVal value As Byte, ByVal bus As Byte)
            Select Case channel
                Case 0 To 110
                    Dim index As Integer = 0
                    Do
                        ' Example: with BusMap {0, 0, 1} and all buses enabled, a store bus 0
                        ' value goes to driver buses 0 and 1, and a store bus 1 value to driver
                        ' bus 2.
                        If SXDriver.Enabled(index) AndAlso SXDriver.BusMap(index) = bus Then
                            SXDriver.SetLevel(channel, value, CByte(index))
                        End If
                        index = index + 1
                    Loop While index <= 2
            End Select
        End Sub

        ''' <summary>
        ''' Keeps channel 127 on bus 0 in step with bit 7 of the central status, only while the
        ''' driver runs.
        ''' </summary>
        Private Sub RefreshBusState() Handles RMX.CentralStatusNotified
            If SXDriver.GetIsRunning() = True Then
                SXDriver.SetLevel(127, CByte(RMX.ReadCentralStatus() And 128), 0)
            End If
        End Sub

        ''' <summary>
        ''' When the central connects, the SX interface follows if HSXAutoConnect is set.
        ''' </summary>
        Private Sub AutoConnect(ByRef connected As Boolean) Handles RMX.ConnectedChanged
            If connected AndAlso My.Settings.HSXAutoConnect Then ConnectDriver()
        End Sub

        ''' <summary>
        ''' Here bus is the driver's bus index and is mapped through BusMap to the store's bus;
        ''' RelayBusValue receives a store bus and maps the other way.
        ''' </summary>
        Private Sub HandleBusCommand(ByVal channel As Byte, ByVal value As Byte, ByVal bus As Byte)
            Select Case channel
                ' Channels 112 to 126 and above 127 are not handled.
                Case 0 To 108, 110, 111
                    ' Example: a value on driver bus 2 with BusMap(2) = 1 is written to store bus
                    ' 1.
                    SX.SetState(channel, SXDriver.BusMap(bus), value)
                Case 109
                    SX.SetState(channel, SXDriver.BusMap(bus), value)
                    ' Only an HsxControllerBox interface also takes the flag from channel 109; for every
                    ' type, channel 127 on bus 0 sets it from bit 7.
                    If _interfaceType = ProtocolTypes.InterfaceType.HsxControllerBox Then
                        If bus = 0 Then
                            CentralProxy.SetOutputEnabled((value And 128) <> 0)
                        End If
                    End If
                Case 127
                    If bus = 0 Then
                        ' Bit 7 alone decides: value 128 or 255 enables output, and 127 disables
                        ' it.
                        CentralProxy.SetOutputEnabled((value And 128) <> 0)
                    End If
            End Select
        End Sub
    End Class

    Private NotInheritable Class AddressMapper
        ''' <summary>
        ''' After bit becomes 8 - bit, 256 / 2^(8 - bit) equals 2^bit, so bit counts from the least
        ''' significant bit. Example: GetBit(5, 2) uses mask 4, and 5 And 4 = 4 returns 1; GetBit(5,
        ''' 1) returns 0. A bit above 8 makes 8 - bit negative, and CByte then throws.
        ''' </summary>
        Public Function GetBit(ByVal value As Byte, ByVal bit As Byte) As Byte
            bit = CByte(8 - bit)
            If (value And 256 / (2 ^ bit)) <> 0 Then
                Return 1
            Else
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Same mask as GetBit; state 1 sets the bit and state 0 clears it. Example: ModifyBit(5,
        ''' 1, 1) gives 5 Or 2 = 7, and ModifyBit(5, 2, 0) gives 5 And 251 = 1. Any other state
        ''' reaches the end of the function, which returns 0.
        ''' </summary>
        Public Function ModifyBit(ByVal value As Byte, ByVal bit As Byte, ByVal state As Byte) As Byte
            bit = CByte(8 - bit)

            Select Case state
                Case 1
                    Return CByte(value Or 256 / (2 ^ bit))
                Case 0
                    Return CByte(value And (255 - 256 / (2 ^ bit)))
            End Select
        End Function
    End Class

    Partial Private NotInheritable Class ContextPortDevice
        Inherits SxDriverBase

        ''' <summary>
        ''' ProbePort leaves PortName and BaudRate set on this port, and the Open in OpenPort relies
        ''' on them.
        ''' </summary>
        Private WithEvents ComPort As SerialPort
        ''' <summary>
        ''' Records the two opening bytes written in OpenPort.
        ''' </summary>
        Private _codec As LogModule.PlainDumpLogger
        Private _bitHelper As AddressMapper
        Private _syncLock As Object
        Private _sendQueue As ContextQueueHelpers.ContextQueueWorker
        Private _pollThread As Thread

        Public Sub New()
            ComPort = New SerialPort()
            _codec = New LogModule.PlainDumpLogger()
            _bitHelper = New AddressMapper()
            _syncLock = New Object()
            _sendQueue = New ContextQueueHelpers.ContextQueueWorker()
        End Sub

        Public Overrides Function SupportedBaudRates() As Object()
            ' Offered rates, highest first.
            Return New Object() {19200, 9600, 4800, 2400}
        End Function

        ''' <summary>
        ''' When already running it returns True without touching the port. Otherwise it probes,
        ''' reopens the port and sends the opening bytes and a channel 126 update directly. Then it
        ''' marks the driver running, starts the send queue and raises StateChanged(True), so the
        ''' state copy in SetupBusEvents comes after IsRunning is set. The second channel 126 update
        ''' goes through the queue, and the receive thread starts last.
        ''' </summary>
        Public Overrides Function OpenPort(ByVal portName As String, ByVal baudRate As Integer) As Boolean
            Dim update As ChannelUpdate
            If Interlocked.Read(IsRunning) = False Then
                ' Framing is set before probing because ProbePort opens the same port with these
                ' settings.
                ComPort.Parity = Parity.None
                ComPort.DataBits = 8
                ComPort.StopBits = StopBits.One
                ComPort.Handshake = Handshake.None
                ComPort.RtsEnable = True
                ' An empty port name or a baud rate of 0 returns False without opening anything.
                If portName <> String.Empty And baudRate <> 0 Then
                    If ProbePort(portName, baudRate) Then
                        ComPort.Open()
                        _codec.LogBytes(New Byte() {255, 0})
                        ComPort.Write(New Byte() {255, 0}, 0, 2)
                        update.Channel = 126
                        update.Value = 80
                        update.Index = 0
                        SendUpdate(update)
                        ' Input that arrived while the opening bytes were sent is dropped before
                        ' the receive thread starts.
                        ComPort.DiscardInBuffer()
                        Interlocked.Exchange(IsRunning, True)
                        _sendQueue.Start()
                        RaiseStateChanged(True)
                        update.Value = 144
                        _sendQueue.Enqueue(AddressOf SendUpdate, update)
                        _pollThread = New Thread(AddressOf ReceiveLoop)
                        _pollThread.Start()
                    Else
                        Interlocked.Exchange(IsRunning, False)
                        Return False
                    End If
                Else
                    Interlocked.Exchange(IsRunning, False)
                    Return False
                End If
            End If
            Return CBool(Interlocked.Read(IsRunning))
        End Function

        ''' <summary>
        ''' The send queue stops first, so no queued update follows the closing channel 126 update
        ''' sent directly. A failing DiscardInBuffer is ignored. IsRunning is cleared and
        ''' StateChanged(False) raised before Join. When not running, nothing happens.
        ''' </summary>
        Public Overrides Sub ClosePort()
            Dim update As ChannelUpdate
            If Interlocked.Read(IsRunning) = True Then
                _sendQueue.Stop()
                update.Channel = 126
                update.Value = 80
                update.Index = 0
                SendUpdate(update)
                Try
                    ComPort.DiscardInBuffer()
                Catch ex As Exception
                End Try
                Interlocked.Exchange(IsRunning, False)
                RaiseStateChanged(False)
                ' Join blocks until ReceiveLoop returns; the port is closed only after that.
                _pollThread.Join()
                _pollThread = Nothing
                If ComPort.IsOpen Then
                    ComPort.Close()
                End If
            End If
        End Sub

        ''' <summary>
        ''' Opens the port with one-second timeouts, writes 127, 0 and waits for one reply byte. A
        ''' failed open, a write or read error, or no byte within the timeout returns False. The
        ''' port is closed again on each path that opened it.
        ''' </summary>
        Public Function ProbePort(ByVal portName As String, ByVal baudRate As Integer) As Boolean
            Dim request As Byte() = {127, 0}
            Dim response As Byte() = {0}
            Dim status As Byte

            ComPort.PortName = portName
            ComPort.BaudRate = baudRate
            ComPort.ReadTimeout = 1000
            ComPort.WriteTimeout = 1000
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
            Catch ex2 As Exception
                ComPort.Close()
                Return False
            End Try
            ComPort.Close()
            ' status keeps only bit 7, so it is 0 or 128 and any byte read within the timeout
            ' passes.
            If status = 128 Or status = 0 Then
                Return True
            End If
            Return False
        End Function
    End Class
End Module
