' Runs an eight-step read sequence against a device on Worker1 and shows its progress and result
' in the dialog; the handlers for a second worker reuse the same results. HandleStartClick resets
' the shared counters and _buffer, then starts Worker1, whose DoWork calls RunSequence on the
' worker thread. RunSequence drives pin-state handshakes through GetDeviceLink, looks up each code
' it reads in the signal tables, checks order and capacity rules, records the step in _buffer and
' the counters, and reports coded percentages. HandleStepProgress turns those percentages back
' into label text and list rows, and HandleRunCompleted restores the controls and either applies
' the captured values or clears them. The counters are written on the worker thread and read on
' the UI thread, and are updated through Interlocked.
Imports System.ComponentModel

Partial Class PreferencesDialog
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

#Region " logické proměné "

#End Region
#Region " logické proměné "

#End Region
#Region "Worker 1"


#Region "Background worker"

#End Region

    ''' <summary>
    ''' Runs on the UI thread for each RunSequence report. The percentage is also a code: 1 is the
    ''' waiting message, multiples of 10 up to 80 are a recorded step whose UserState is its signal
    ''' index, a value one below those is a step error whose UserState is text, and anything else
    ''' shows UserState as text.
    ''' </summary>
    Private Sub HandleStepProgress(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles Worker1.ProgressChanged

        Dim percent As Integer = e.ProgressPercentage

        ' Static, so it keeps its value between reports. An error report sets it and the next step
        ' report reads it, which lets the handler link an error to the list row that follows it.
        Static _firstReport As Boolean = False


        GetProgressBar1().Value = percent

        ' GetButton6 is shown at start and hidden as soon as the handshake begins reporting past
        ' 1.
        If percent > 1 Then GetButton6().Visible = False

        Select Case percent
            Case 1
                GetLabel1().Text = StringDecoder.DecodeString(2001806633) : Exit Sub

            ' For 30, for example, the step number is 3 and the list row text is built from that
            ' step's description and title in _channelSettings.
            Case 10, 20, 30, 40, 50, 60, 70, 80

                GetLabel1().Text = String.Format(StringDecoder.DecodeString(2001807073), CStr(percent \ 10), _channelSettings(e.UserState)._title)

                GetListBox1().Items.Add(percent \ 10 & StringDecoder.DecodeString(2001805716) & _channelSettings(e.UserState)._description & StringDecoder.DecodeString(2001805716) & _channelSettings(e.UserState)._title)


                ' Recorded steps are always steps 1 to N in order, so the row for step 3 sits at
                ' list index 2. The row is selected only if an error for this step was reported
                ' just before it.
                If _firstReport = True Then GetListBox1().SetSelected(percent \ 10 - 1, True)

                _firstReport = False

                Exit Sub

            ' RunSequence sends these as (stepIndex * 10) - 1 just before the step's own report.
            ' There may be several for one step, and any of them arms the row selection.
            Case 9, 19, 29, 39, 49, 59, 69, 79

                _firstReport = True

                GetLabel1().Text = e.UserState

                Exit Sub

            Case Else

        End Select

        ' Reached for the wait reports (8, 18, ...) and for 5, 83, 85, 88, 90, 98, 99 and 100.
        GetLabel1().Text = e.UserState

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after RunSequence returns, and re-enables what HandleStartClick
    ''' disabled. e.Result is RunSequence's Boolean, which is True even when steps were flagged.
    ''' </summary>
    Private Sub HandleRunCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles Worker1.RunWorkerCompleted

        GetPictureBox1().Visible = False

        GetNumericUpDown1().Enabled = True

        GetNumericUpDown2().Enabled = True

        ' _extendedOperationActive becomes True in RunSequence once _columnSum passes 8. These
        ' controls are shown only in that case.
        GetNumericUpDown2().Visible = System.Threading.Interlocked.Read(_extendedOperationActive)

        GetPanel3().Visible = System.Threading.Interlocked.Read(_extendedOperationActive)


        ' Pushes the control's current value to _chipController before the success branch below
        ' replaces it with _lastValue or 1.
        If GetNumericUpDown2().Visible Then

            _chipController.SetValue(CByte(GetNumericUpDown2().Value))

        End If


        GetLabel2().Visible = System.Threading.Interlocked.Read(_extendedOperationActive)


        GetButton5().Enabled = True

        GetButton4().Enabled = True

        GetButton10().Enabled = True

        ' On success, _deviceAddress is the value RunSequence read after the eight steps. It is
        ' not the address the run used, which was copied into _deviceAddress2 at start.
        If e.Result = True Then

            GetNumericUpDown1().Value = _deviceAddress

            ' For example, with extended mode on and _lastValue 5 the control shows 5. If extended
            ' mode is off, or _lastValue is 0, it shows 1.
            If System.Threading.Interlocked.Read(_extendedOperationActive) = True And _lastValue > 0 Then

                GetNumericUpDown2().Value = System.Threading.Interlocked.Read(_lastValue)
            Else
                GetNumericUpDown2().Value = 1
            End If

            RefreshSettings() ' naplnenie

        Else

            ' On failure all counters are cleared, so _recordedStepCount is 0 and GetButton11 below
            ' stays disabled.
            GetListBox1().Items.Clear()


            System.Threading.Interlocked.Exchange(_recordedStepCount, 0)
            System.Threading.Interlocked.Exchange(_rowSum, 0)
            System.Threading.Interlocked.Exchange(_columnSum, 0)
            System.Threading.Interlocked.Exchange(_currentSignalIndex, 0)
            System.Threading.Interlocked.Exchange(_extendedOperationActive, False)

            ' Turns the output on for 200 ms and then off. HandleStartClick switched it off before
            ' the run.
            DeviceModule.CentralProxy.SetOutputEnabled(True)

            Threading.Thread.Sleep(200)

            DeviceModule.CentralProxy.SetOutputEnabled(False)

        End If

        ' Enabled only when no step was flagged and at least one step was recorded, so a
        ' successful run with a flagged step still leaves it disabled.
        GetButton11().Enabled = Not ((_flaggedSteps > 0) Or (_recordedStepCount = 0))

        GetButton1().Enabled = True

    End Sub

    ''' <summary>
    ''' Runs on Worker1's thread. It must not touch controls directly: all UI updates go through
    ''' ReportProgress and RunWorkerCompleted.
    ''' </summary>
    Private Sub HandleDoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles Worker1.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)

        ' Do the time-consuming work on this thread.
        e.Result = RunSequence(worker)
    End Sub

#End Region
#Region "Worker 2"

    ''' <summary>
    ''' Worker2's progress shows its own message for steps 10 to 80. It looks up the step's title
    ''' through the signal index that RunSequence stored in _buffer, so it relies on the buffer from
    ''' the last Worker1 run.
    ''' </summary>
    Private Sub HandleLegacyProgress(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles Worker2.ProgressChanged

        Dim percent As Integer = e.ProgressPercentage

        GetProgressBar1().Value = percent

        ' Same pattern as HandleStepProgress, but for GetButton2.
        If percent > 1 Then GetButton2().Visible = False

        Select Case percent
            Case 1
                GetLabel1().Text = StringDecoder.DecodeString(2001806633) : Exit Sub

            ' For 40, for example, _buffer(3) gives the signal index of step 4.
            Case 10, 20, 30, 40, 50, 60, 70, 80

                ' _buffer holds each step's signal index, the index into _channelSettings.
                GetLabel1().Text = String.Format(StringDecoder.DecodeString(2001807007), CStr(percent \ 10), _channelSettings(_buffer(percent \ 10 - 1))._title) : Exit Sub

            Case Else

        End Select

        GetLabel1().Text = e.UserState

    End Sub

    ''' <summary>
    ''' Restores the controls after Worker2, except for the panel and second value controls, which
    ''' HandleRunCompleted handles for Worker1.
    ''' </summary>
    Private Sub HandleVerifyCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles Worker2.RunWorkerCompleted

        GetButton3().Visible = False

        GetNumericUpDown1().Enabled = True
        GetNumericUpDown2().Enabled = True

        GetButton5().Enabled = True

        GetButton4().Enabled = True
        GetButton10().Enabled = True

        ' Unlike HandleRunCompleted, this enables GetButton11 regardless of _flaggedSteps.
        GetButton11().Enabled = True

        ' A False result gives the same 200 ms output pulse as a failed Worker1 run.
        If e.Result = False Then DeviceModule.CentralProxy.SetOutputEnabled(True) : Threading.Thread.Sleep(200) : DeviceModule.CentralProxy.SetOutputEnabled(False)

        GetButton1().Enabled = True

    End Sub

#End Region

    ''' <summary>
    ''' Locks every control that could change the settings or start another run while Worker1 is
    ''' busy. It then clears all the per-run state that RunSequence accumulates.
    ''' </summary>
    Private Sub HandleStartClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        GetButton1().Enabled = False

        DeviceModule.CentralProxy.SetOutputEnabled(False)

        ' Validates the focused control, so a value still being edited there is committed before
        ' the controls are disabled.
        Me.Validate()

        GetNumericUpDown1().Enabled = False

        GetNumericUpDown2().Enabled = False
        GetNumericUpDown2().Visible = False

        GetPanel3().Visible = False

        GetButton5().Enabled = False
        GetButton4().Enabled = False

        GetButton10().Enabled = False

        GetButton11().Enabled = False

        GetPictureBox1().Visible = True

        GetButton6().Visible = True

        GetListBox1().Items.Clear()

        ' Eight entries, one for each step of RunSequence. Zeroing them means a step that is never
        ' recorded shows as signal index 0 to Worker2.
        For index As Integer = 0 To 7

            System.Threading.Interlocked.Exchange(_buffer(index), 0)
        Next

        System.Threading.Interlocked.Exchange(_recordedStepCount, 0)
        System.Threading.Interlocked.Exchange(_rowSum, 0)
        System.Threading.Interlocked.Exchange(_columnSum, 0)
        System.Threading.Interlocked.Exchange(_currentSignalIndex, 0)
        System.Threading.Interlocked.Exchange(_extendedOperationActive, False)
        System.Threading.Interlocked.Exchange(_continueRequested, False)

        System.Threading.Interlocked.Exchange(_flaggedSteps, 0)

        ' RunSequence addresses the device only through _deviceAddress2. It overwrites
        ' _deviceAddress with a value it reads, so the run keeps using the address that was set at
        ' start.
        System.Threading.Interlocked.Exchange(_deviceAddress2, _deviceAddress)

        RefreshSettings()

        ' Must come last, after every shared field is reset, because RunSequence reads them on
        ' another thread from its first line.
        GetWorker1().RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Returns False on a timeout or cancellation and True once all handshakes finish, whether or
    ''' not steps were flagged. Each handshake writes a pin state, then polls ReadState every
    ''' millisecond until the reading differs from what was written, for up to 3 s.
    ''' </summary>
    Private Function RunSequence(ByVal worker As BackgroundWorker) As Boolean

        Dim signalIndex As Integer

        Dim isExtended As Boolean

        Dim signalRow As RMXPCZ.SignalDataSet.SignalRow

        Dim readValue As Integer

        ' Starts at 1 so the first report is code 1, the waiting message. The same variable is
        ' then reused as the For counter.
        Dim stepIndex As Integer = 1

        Dim pinState As Byte

        Dim conflict As Boolean = False

        isExtended = False

        pinState = 0

        ' Writes 0 first so that the handshake starts from a known state.
        GetDeviceLink().SetStateSwapped(_deviceAddress2, pinState, _bankIndex) ' reset stav pin

        worker.ReportProgress(stepIndex)

        Dim deadline As Date = Now.AddMinutes(5)

        ' Waits up to five minutes for _continueRequested to become True, which VB compares equal to
        ' -1. Here that flag is the go signal. A pending cancellation or the deadline ends the run
        ' with False.
        Do Until System.Threading.Interlocked.Read(_continueRequested) = -1

            If worker.CancellationPending = False Then

                If Now > deadline Then

                    worker.ReportProgress(100, StringDecoder.DecodeString(2001809826)) ' chybova hodnota

                    System.Threading.Interlocked.Exchange(_continueRequested, False) : Return False

                End If
                Threading.Thread.Sleep(1)
            Else

                worker.ReportProgress(100, StringDecoder.DecodeString(2001807008))

                System.Threading.Interlocked.Exchange(_continueRequested, False)

                Return False

            End If
        Loop

        ' Clears the go flag again, so the next run has to be signalled anew.
        System.Threading.Interlocked.Exchange(_continueRequested, False)

        worker.ReportProgress(5, StringDecoder.DecodeString(2001806941))


        ' The first step writes 223; every later write is 255 (set at the end of each step).
        pinState = 223 ' nastavi pin na vstup

        For stepIndex = 1 To 8

            If worker.CancellationPending = False Then

                ' The 250 ms pauses before and after each write are kept the same for every
                ' handshake in the method.
                Threading.Thread.Sleep(250)

                GetDeviceLink().SetStateSwapped(_deviceAddress2, pinState, _bankIndex)

                Threading.Thread.Sleep(250)

                ' Codes 8, 18, ... 78 fall into the progress handler's Case Else and show the
                ' formatted wait text.
                worker.ReportProgress((stepIndex * 10) - 2, String.Format(StringDecoder.DecodeString(2001806961), stepIndex))

                deadline = Now.AddMilliseconds(3000)

                ' Waits for the device to answer with a value different from the one just written.
                ' On timeout the pin is reset to 0 and the run fails.
                Do Until GetDeviceLink().ReadState(_deviceAddress2, _bankIndex) <> pinState ' obsluha cyku

                    If Now > deadline Then ' obsluha pri chybe

                        worker.ReportProgress(100, String.Format(StringDecoder.DecodeString(2001806952), stepIndex))

                        GetDeviceLink().SetStateSwapped(_deviceAddress2, 0, _bankIndex) : Return False

                    Else

                        Threading.Thread.Sleep(1)

                    End If

                Loop


                ' A fresh read taken after the wait ends. This is the value used for the lookup.
                readValue = GetDeviceLink().ReadState(_deviceAddress2, _bankIndex) ' prepisanie zo stavu na promennu

                ' A zero reading sets isExtended for the rest of the run, because nothing resets
                ' it. Every later step then skips lookup, checks and recording. Recorded steps are
                ' therefore always steps 1 to _recordedStepCount, so _buffer(_recordedStepCount - 1)
                ' is the previous step's entry.
                If readValue = 0 Then System.Threading.Interlocked.Exchange(isExtended, True)


                If Not System.Threading.Interlocked.Read(isExtended) Then

                    signalIndex = 0

                    ' CByte needs readValue to be in 0 to 255.
                    signalRow = GetSignalData().GetSignalTable().FindByCode(CByte(readValue))

                    ' When the code is not in the table, signalIndex stays 0, so the step is
                    ' flagged as unknown below.
                    If Not signalRow Is Nothing Then

                        ' Counts the mapping rows for this code. One match gives its index
                        ' directly. With several, a second filter that also uses _selectedItem
                        ' picks the row; if that finds none, the first plain match is used.
                        Select Case GetSignalData().GetMappingTable().Select(String.Format(StringDecoder.DecodeString(2001806900), readValue.ToString)).Length
                            Case 0
                                signalIndex = 0
                            Case 1
                                signalIndex = GetSignalData().GetMappingTable().Select(String.Format(StringDecoder.DecodeString(2001806900), readValue.ToString))(0).Item(StringDecoder.DecodeString(2001810230)).ToString
                            Case Else
                                If GetSignalData().GetMappingTable().Select(String.Format(StringDecoder.DecodeString(2001806893), readValue.ToString, _selectedItem)).Length = 0 Then

                                    signalIndex = GetSignalData().GetMappingTable().Select(String.Format(StringDecoder.DecodeString(2001806900), readValue.ToString))(0).Item(StringDecoder.DecodeString(2001810230)).ToString
                                Else
                                    signalIndex = GetSignalData().GetMappingTable().Select(String.Format(StringDecoder.DecodeString(2001806893), readValue.ToString, _selectedItem))(0).Item(StringDecoder.DecodeString(2001810230)).ToString
                                End If
                        End Select

                    End If


                    ' Each check below that fails sets this step's bit in _flaggedSteps and sends
                    ' a -1 error report. The step is still recorded afterwards, even when
                    ' signalIndex is 0.
                    If signalIndex > 0 Then

                        ' A signal with _verifyOnWrite must follow a recorded step whose setting
                        ' has _enabled True. It can never be first.
                        If _channelSettings(signalIndex)._verifyOnWrite = True Then

                            ' Cleared for each step, so only this step's order sets it.
                            System.Threading.Interlocked.Exchange(conflict, False)

                            If System.Threading.Interlocked.Read(_recordedStepCount) = 0 Then

                                System.Threading.Interlocked.Exchange(conflict, True)

                            ElseIf _channelSettings(_buffer(_recordedStepCount - 1))._enabled = False Then

                                System.Threading.Interlocked.Exchange(conflict, True)

                            End If

                            If System.Threading.Interlocked.Read(conflict) = True Then

                                ' Each broken rule sets bit stepIndex - 1 of _flaggedSteps; step 3,
                                ' for example, sets 4. Any nonzero mask selects the error message
                                ' at the end and keeps GetButton11 disabled.
                                System.Threading.Interlocked.Exchange(_flaggedSteps, _flaggedSteps Or 2 ^ (stepIndex - 1))
                                worker.ReportProgress(((stepIndex * 10) - 1), String.Format(StringDecoder.DecodeString(2001807355), stepIndex))

                                Threading.Thread.Sleep(2000)

                            End If
                        End If

                        ' A signal without _eraseFirst may not follow a step whose setting has
                        ' _resetAfter True.
                        If _channelSettings(signalIndex)._eraseFirst = False AndAlso _recordedStepCount > 0 AndAlso _channelSettings(_buffer(_recordedStepCount - 1))._resetAfter = True Then

                            System.Threading.Interlocked.Exchange(_flaggedSteps, _flaggedSteps Or 2 ^ (stepIndex - 1))
                            worker.ReportProgress(((stepIndex * 10) - 1), String.Format(StringDecoder.DecodeString(2001807285), stepIndex))

                            Threading.Thread.Sleep(2000)

                        End If

                        ' Capacity check: both running sums must be below 16, and adding this
                        ' signal's _bankIndex and _pageSize must keep each at or below 16. For
                        ' example, 12 + 4 = 16 passes, but the next step then fails because 16 is
                        ' not below 16. A failing step adds nothing to either sum.
                        If System.Threading.Interlocked.Read(_rowSum) < 16 Then

                            If System.Threading.Interlocked.Read(_columnSum) < 16 Then

                                If System.Threading.Interlocked.Read(_rowSum + _channelSettings(signalIndex)._bankIndex) <= 16 And System.Threading.Interlocked.Read(_columnSum + _channelSettings(signalIndex)._pageSize) <= 16 Then 'ak je zaplnenost mensia ako pozadovana cela zaplnenost

                                    System.Threading.Interlocked.Exchange(_rowSum, _rowSum + _channelSettings(signalIndex)._bankIndex)
                                    System.Threading.Interlocked.Exchange(_columnSum, _columnSum + _channelSettings(signalIndex)._pageSize)

                                Else

                                    System.Threading.Interlocked.Exchange(_flaggedSteps, _flaggedSteps Or 2 ^ (stepIndex - 1))
                                    worker.ReportProgress(((stepIndex * 10) - 1), String.Format(StringDecoder.DecodeString(2001807222), stepIndex))

                                    Threading.Thread.Sleep(2000)

                                End If

                            Else

                                System.Threading.Interlocked.Exchange(_flaggedSteps, _flaggedSteps Or 2 ^ (stepIndex - 1))
                                worker.ReportProgress(((stepIndex * 10) - 1), String.Format(StringDecoder.DecodeString(2001807162), stepIndex))

                                Threading.Thread.Sleep(2000)

                            End If
                        Else

                            System.Threading.Interlocked.Exchange(_flaggedSteps, _flaggedSteps Or 2 ^ (stepIndex - 1))

                            worker.ReportProgress(((stepIndex * 10) - 1), String.Format(StringDecoder.DecodeString(2001852665), stepIndex))


                            Threading.Thread.Sleep(2000)

                        End If

                    Else

                        System.Threading.Interlocked.Exchange(_flaggedSteps, _flaggedSteps Or 2 ^ (stepIndex - 1))

                        worker.ReportProgress(((stepIndex * 10) - 1), String.Format(StringDecoder.DecodeString(2001852596), stepIndex))

                        Threading.Thread.Sleep(2000)

                    End If

                    ' The progress handlers for steps 10 to 80 look up the signal index stored
                    ' here, as do the later order checks through _recordedStepCount - 1.
                    System.Threading.Interlocked.Exchange(_buffer(stepIndex - 1), signalIndex) 'zoskladanie barev - poradie farieb bude potrebne pre dalsie kontroly

                    System.Threading.Interlocked.Increment(_recordedStepCount)

                    ' Recomputed after every recorded step. For example, column sums of 4 and then
                    ' 6 give 10, which switches extended mode on.
                    If System.Threading.Interlocked.Read(_columnSum) > 8 Then

                        System.Threading.Interlocked.Exchange(_extendedOperationActive, True)
                    Else

                        System.Threading.Interlocked.Exchange(_extendedOperationActive, False)
                    End If

                    ' The UserState is the signal index, which HandleStepProgress uses to index
                    ' _channelSettings.
                    worker.ReportProgress((stepIndex * 10), signalIndex)

                End If

                ' From here on every handshake writes 255.
                pinState = 255 ' nastavi pin na vystup a vypne ho

            Else

                worker.ReportProgress(100, StringDecoder.DecodeString(2001807008))

                System.Threading.Interlocked.Exchange(_continueRequested, False)

                Return False

            End If
        Next


        ' After the loop stepIndex is 9, and that is the value formatted into the 83 and 98
        ' messages.
        Threading.Thread.Sleep(250)

        GetDeviceLink().SetStateSwapped(_deviceAddress2, pinState, _bankIndex)

        Threading.Thread.Sleep(250)

        worker.ReportProgress(83, String.Format(StringDecoder.DecodeString(2001852487), stepIndex))

        deadline = Now.AddMilliseconds(3000)

        ' Unlike in the step loop, this wait also honours cancellation. A timeout still resets the
        ' pin to 0, but a cancellation returns without the reset.
        Do Until GetDeviceLink().ReadState(_deviceAddress2, _bankIndex) <> pinState

            If worker.CancellationPending = False Then

                If Now > deadline Then ' obsluha pri chybe

                    worker.ReportProgress(100, StringDecoder.DecodeString(2001808344))

                    GetDeviceLink().SetStateSwapped(_deviceAddress2, 0, _bankIndex) : Return False

                Else

                    Threading.Thread.Sleep(1)

                End If
            Else

                worker.ReportProgress(100, StringDecoder.DecodeString(2001807008))

                System.Threading.Interlocked.Exchange(_continueRequested, False)

                Return False

            End If

        Loop

        ' This value becomes the new address shown by HandleRunCompleted, and the next run's
        ' _deviceAddress2.
        System.Threading.Interlocked.Exchange(_deviceAddress, GetDeviceLink().ReadState(_deviceAddress2, _bankIndex))

        worker.ReportProgress(85, String.Format(StringDecoder.DecodeString(2001852542), System.Threading.Interlocked.Read(_deviceAddress)))

        pinState = 255

        Threading.Thread.Sleep(250)

        GetDeviceLink().SetStateSwapped(_deviceAddress2, pinState, _bankIndex)

        Threading.Thread.Sleep(250)

        worker.ReportProgress(88, StringDecoder.DecodeString(2001852445))

        deadline = Now.AddMilliseconds(3000)

        Do Until GetDeviceLink().ReadState(_deviceAddress2, _bankIndex) <> pinState

            If worker.CancellationPending = False Then

                If Now > deadline Then ' obsluha pri chybe

                    worker.ReportProgress(100, StringDecoder.DecodeString(2001808344))

                    GetDeviceLink().SetStateSwapped(_deviceAddress2, 0, _bankIndex) : Return False

                Else

                    Threading.Thread.Sleep(1)

                End If
            Else

                worker.ReportProgress(100, StringDecoder.DecodeString(2001807008))

                System.Threading.Interlocked.Exchange(_continueRequested, False)

                Return False

            End If
        Loop

        ' HandleRunCompleted shows this value when extended mode is on and it is above 0.
        System.Threading.Interlocked.Exchange(_lastValue, GetDeviceLink().ReadState(_deviceAddress2, _bankIndex))

        worker.ReportProgress(90, String.Format(StringDecoder.DecodeString(2001852468), System.Threading.Interlocked.Read(_lastValue)))

        pinState = 255

        Threading.Thread.Sleep(250)

        GetDeviceLink().SetStateSwapped(_deviceAddress2, pinState, _bankIndex)

        Threading.Thread.Sleep(250)

        worker.ReportProgress(98, String.Format(StringDecoder.DecodeString(2001852883), stepIndex))

        deadline = Now.AddMilliseconds(3000)

        Do Until GetDeviceLink().ReadState(_deviceAddress2, _bankIndex) <> pinState ' citanie hodont hraniska 

            If worker.CancellationPending = False Then

                If Now > deadline Then ' obsluha pri chybe

                    worker.ReportProgress(100, StringDecoder.DecodeString(2001808344))

                    GetDeviceLink().SetStateSwapped(_deviceAddress2, 0, _bankIndex) : Return False
                Else

                    Threading.Thread.Sleep(1)

                End If
            Else

                worker.ReportProgress(100, StringDecoder.DecodeString(2001807008))

                System.Threading.Interlocked.Exchange(_continueRequested, False)

                Return False

            End If

        Loop


        ' Last value read. After it the pin goes to 255 and then to 0, leaving the device in the
        ' same state as at the start.
        System.Threading.Interlocked.Exchange(_currentSignalIndex, GetDeviceLink().ReadState(_deviceAddress2, _bankIndex))

        worker.ReportProgress(99, String.Format(StringDecoder.DecodeString(2001852878), System.Threading.Interlocked.Read(_currentSignalIndex)))

        pinState = 255

        Threading.Thread.Sleep(250)

        GetDeviceLink().SetStateSwapped(_deviceAddress2, pinState, _bankIndex)

        Threading.Thread.Sleep(250)

        pinState = 0

        GetDeviceLink().SetStateSwapped(_deviceAddress2, pinState, _bankIndex) ' reset stav pin

        Threading.Thread.Sleep(250)

        ' The last report picks one of three messages: flagged steps, otherwise not extended with
        ' _lastValue above 0, otherwise the remaining case.
        If System.Threading.Interlocked.Read(_flaggedSteps) > 0 Then

            worker.ReportProgress(100, StringDecoder.DecodeString(2001852816)) ' chybova hodnota

        Else

            If (System.Threading.Interlocked.Read(_extendedOperationActive) = False And System.Threading.Interlocked.Read(_lastValue) > 0) Then

                worker.ReportProgress(100, StringDecoder.DecodeString(2001852759)) ' ok vrati hodnotu TRUE

            Else

                worker.ReportProgress(100, StringDecoder.DecodeString(2001852696)) ' chybova hodnota

            End If
        End If
        ' True only means every handshake completed. HandleRunCompleted reads _flaggedSteps to
        ' decide whether GetButton11 is enabled.
        Return True

    End Function

End Class
