' Holds the shared device state and the single serial link to the central unit. Commands keeps
' per-slot records and a set of status flags. Its setters store values with Interlocked and report
' them to one registered handler each, either at once or through a callback queued on
' AppState._dataCache. RmxProxy and PortSettings forward calls to CentralLink, a DeviceLink over a
' SerialPort. OpenPort configures and opens the port, waits for the device, checks the licence and
' then starts polling; ClosePort undoes this in reverse and hands saved channel and SX values to
' the store before resetting them.
Imports System.IO.Ports
Imports System.Threading

Partial Module DeviceModule

    ''' <summary>
    ''' The one central link; the proxies and PortSettings forward to it.
    ''' </summary>
    Friend CentralLink As New DeviceLink
    ''' <summary>
    ''' Typed as ControllerBase, so callers using the base contract reach CentralLink through the
    ''' RmxProxy overrides.
    ''' </summary>
    Friend CentralProxy As ControllerBase = New RmxProxy

    Partial Friend NotInheritable Class Commands
        ''' <summary>
        ''' Each handler is copied into a local before its null test and call, so a handler cleared
        ''' by another thread in between is still invoked once through the copy instead of failing.
        ''' _session fires inside WriteCounter, while _reloaded and _listChanged fire later from
        ''' queued callbacks.
        ''' </summary>
        Private Shared _reloaded As ItemAddedHandler
        Private Shared _session As SessionHandler
        Private Shared _listChanged As ListChangedHandler
        Private Shared _centralStatusChangedHandler As CentralStatusChangedHandler
        Private Shared _centralStatusNotifyHandler As CentralStatusNotifyHandler
        Private Shared _connectedChangedHandler As ConnectedChangedHandler
        Private Shared _vsxFlagChangedHandler As ConnectedHandler
        Private Shared _vrmxFlagChangedHandler As BusyChangedHandler
        Private Shared _hsxFlagChangedHandler As ErrorChangedHandler
        ''' <summary>
        ''' Backing values for the Read/Write and Get/Set pairs below; the readers and writers reach
        ''' them only through Interlocked calls.
        ''' </summary>
        Private Shared _centralStatus As Integer
        Private Shared _connectedFlag As Boolean
        Private Shared _vsxFlag As Boolean
        Private Shared _vrmxFlag As Boolean
        Private Shared _hsxFlag As Boolean

        ''' <summary>
        ''' Fills in a default title the first time a slot is read with no title. The default is a
        ''' decoded prefix followed by FormatSlotId(index). Because VB string equality treats
        ''' Nothing and "" as equal, an empty title is replaced as well.
        ''' </summary>
        Public Function GetTagName(ByVal index As Integer) As String
            ' Exchanging the title with itself returns the current value without changing it, so
            ' this acts as a read.
            If Interlocked.Exchange(_records(index).Title, _records(index).Title) = vbNullString Then
                Interlocked.Exchange(_records(index).Title, StringDecoder.DecodeString(2001826113) & FormatSlotId(index))
            End If
            Return _records(index).Title
        End Function

        ''' <summary>
        ''' Acts only when the value differs from the stored title. An empty value resets the slot
        ''' to its default label instead of storing "". Since VB treats Nothing and "" as equal,
        ''' passing "" while the title is still unset changes nothing and queues nothing.
        ''' </summary>
        Public Sub SetTagName(ByVal index As Integer, ByVal value As String)
            If value <> Interlocked.Exchange(_records(index).Title, _records(index).Title) Then
                If value <> String.Empty Then
                    Interlocked.Exchange(_records(index).Title, value)
                Else
                    Interlocked.Exchange(_records(index).Title, StringDecoder.DecodeString(2001826113) & FormatSlotId(index))
                End If
                ' The list handler runs later from the queue. OnTagNameChanged reads the title
                ' when it runs, so if two changes land before then, the handler sees the later
                ' title.
                AppState._dataCache.Enqueue(AddressOf OnTagNameChanged, index)
            End If
        End Sub

        Private Sub OnTagNameChanged(ByVal index As Integer)
            Dim handler As ListChangedHandler = _listChanged
            If handler IsNot Nothing Then
                ' The title is passed ByRef straight from the record, so a handler that assigns to
                ' it changes the stored title.
                handler.Invoke(index, _records(index).Title)
            End If
        End Sub

        ''' <summary>
        ''' Pads the index text on the left with a decoded piece, once for each count from the text
        ''' length up to 3. Index 7 has length 1, so the loop runs for 1, 2 and 3 and adds the piece
        ''' three times. Index 42 gets it twice. Index 1234 (length 4) gets none, and longer text is
        ''' left as it is.
        ''' </summary>
        Private Function FormatSlotId(ByVal index As Integer) As String
            Dim text As String = CStr(index)
            For i As Integer = Len(text) To 3
                text = StringDecoder.DecodeString(2001816316) & text
            Next
            Return text
        End Function

        ''' <summary>
        ''' Defers the write, so WriteCounter and the immediate _session handler run from the
        ''' _dataCache queue rather than on the caller's thread.
        ''' </summary>
        Public Sub QueueValueWrite(ByVal index As Integer, ByVal value As Integer)
            Dim change As CellChange
            change.Index = index
            change.Value = value
            AppState._dataCache.Enqueue(AddressOf ApplyQueuedWrite, change)
        End Sub

        Private Sub ApplyQueuedWrite(ByVal change As CellChange)
            WriteCounter(change.Index, change.Value)
        End Sub

        Public Function ReadCounter(ByVal index As Integer) As Integer
            Return CInt(Interlocked.Read(_records(index).Value))
        End Function

        ''' <summary>
        ''' Exchange returns the previous value, so handlers fire only on a real change. If slot 3
        ''' holds 5, writing 5 does nothing. Writing 6 invokes _session at once with (3, 6) and
        ''' queues NotifyCounterChanged, which later passes the same pair to _reloaded.
        ''' </summary>
        Public Sub WriteCounter(ByVal index As Integer, ByVal value As Integer)
            If Interlocked.Exchange(_records(index).Value, value) <> value Then
                ' CellChange bundles index and value because the queued callback takes a single
                ' argument.
                Dim change As CellChange
                change.Index = index
                change.Value = value
                ' The handler gets the parameters ByRef and may alter them. The change struct was
                ' already filled, so the queued notification still carries the values that were
                ' written.
                Dim handler As SessionHandler = _session
                If handler IsNot Nothing Then
                    handler.Invoke(index, value)
                End If
                AppState._dataCache.Enqueue(AddressOf NotifyCounterChanged, change)
            End If
        End Sub

        Private Sub NotifyCounterChanged(ByVal change As CellChange)
            Dim handler As ItemAddedHandler = _reloaded
            If handler IsNot Nothing Then
                handler.Invoke(change.Index, change.Value)
            End If
        End Sub

        Public Function ReadCentralStatus() As Integer
            Return CInt(Interlocked.Read(_centralStatus))
        End Function

        Public Sub WriteCentralStatus(ByVal value As Integer)
            ' Same pattern as WriteCounter: the notify handler runs immediately, the
            ' changed handler is queued, and repeat writes of an equal value are silent.
            If Interlocked.Exchange(_centralStatus, value) <> value Then
                Dim handler As CentralStatusNotifyHandler = _centralStatusNotifyHandler
                If handler IsNot Nothing Then
                    handler.Invoke(value)
                End If
                AppState._dataCache.Enqueue(AddressOf OnCentralStatusChanged, value)
            End If
        End Sub

        Private Sub OnCentralStatusChanged(ByVal value As Integer)
            Dim handler As CentralStatusChangedHandler = _centralStatusChangedHandler
            If handler IsNot Nothing Then
                handler.Invoke(value)
            End If
        End Sub

        ''' <summary>
        ''' Plain field access without Interlocked and without any notification, unlike the counter
        ''' and title setters.
        ''' </summary>
        Public Function GetSlotFlags(ByVal index As Integer) As Integer
            Return _records(index).Flags
        End Function

        Public Sub SetSlotFlags(ByVal index As Integer, ByVal value As Integer)
            _records(index).Flags = value
        End Sub

        Friend Function GetConnectedFlag() As Boolean
            Return CBool(Interlocked.Read(_connectedFlag))
        End Function

        Friend Sub SetConnectedFlag(ByVal Value As Boolean)
            ' Unlike WriteCounter and WriteCentralStatus, this setter and the Vsx, Vrmx and Hsx
            ' setters invoke their handler on every call, even when the value is unchanged, and do
            ' so synchronously on the calling thread.
            Interlocked.Exchange(_connectedFlag, Value)
            Dim handler As ConnectedChangedHandler = _connectedChangedHandler
            If handler IsNot Nothing Then
                handler.Invoke(Value)
            End If
        End Sub

        Friend Function GetVsxFlag() As Boolean
            Return CBool(Interlocked.Read(_vsxFlag))
        End Function

        ''' <summary>
        ''' The value is stored in _vsxFlag and reported through _vsxFlagChangedHandler.
        ''' </summary>
        Friend Sub SetVsxFlag(ByVal Value As Boolean)
            Interlocked.Exchange(_vsxFlag, Value)
            Dim handler As ConnectedHandler = _vsxFlagChangedHandler
            If handler IsNot Nothing Then
                handler.Invoke(Value)
            End If
        End Sub

        Friend Function GetVrmxFlag() As Boolean
            Return CBool(Interlocked.Read(_vrmxFlag))
        End Function

        Friend Sub SetVrmxFlag(ByVal Value As Boolean)
            Interlocked.Exchange(_vrmxFlag, Value)
            Dim handler As BusyChangedHandler = _vrmxFlagChangedHandler
            If handler IsNot Nothing Then
                handler.Invoke(Value)
            End If
        End Sub

        Friend Function GetHsxFlag() As Boolean
            Return CBool(Interlocked.Read(_hsxFlag))
        End Function

        Friend Sub SetHsxFlag(ByVal Value As Boolean)
            Interlocked.Exchange(_hsxFlag, Value)
            Dim handler As ErrorChangedHandler = _hsxFlagChangedHandler
            If handler IsNot Nothing Then
                handler.Invoke(Value)
            End If
        End Sub

        ''' <summary>
        ''' Entry type of the array that ReadChannels and ReadModuleList fill by reference.
        ''' </summary>
        Public Structure CommandInfo
            Public Address As Integer
            Public Channel As Integer
            Public Bit As Integer
            Public Text As String
        End Structure

        Public Structure FlagSet
            Public DIn As Integer
            Public AutoArm As Boolean
            Public SingleOnly As Boolean
            Public AlarmHi0 As Boolean
            Public AlarmHi1 As Boolean
            Public AlarmLo0 As Boolean
            Public AlarmLo1 As Boolean
            Public CheckSeq As Boolean
            Public CaptureBit As Boolean
            Public CaptureHigh As Boolean
            Public SingleBit As Boolean
            Public GraphEnable As Boolean
        End Structure

        Public Delegate Sub ProgressHandler()
        ''' <summary>
        ''' Every delegate takes its arguments ByRef, so a handler can assign to them and the
        ''' caller's variable sees the change.
        ''' </summary>
        Public Delegate Sub IndexChangedHandler(ByRef index As Integer, ByRef value As Integer)
        Public Delegate Sub ConnectedHandler(ByRef Value As Boolean)
        Public Delegate Sub GlobalSetHandler(ByRef value As Integer)
        Public Delegate Sub RowValueHandler(ByRef index As Integer, ByRef value As Integer)
        Public Delegate Sub BlockHandler(ByRef map As Integer(,), ByRef status As Byte())
        Public Delegate Sub ListChangedHandler(ByRef index As Integer, ByRef title As String)

        Public Structure SlotState
            Public Index As Integer
            Public Channel As Byte
            Public AutoArm As Boolean
            Public SingleOnly As Boolean
            Public AlarmHi0 As Boolean
            Public AlarmHi1 As Boolean
            Public AlarmLo0 As Boolean
            Public AlarmLo1 As Boolean
            Public CheckSeq As Boolean
            Public CaptureBit As Boolean
            Public CaptureHigh As Boolean
            Public SingleBit As Boolean
        End Structure

        ''' <summary>
        ''' Carries one index/value pair through the single-argument queue callbacks.
        ''' </summary>
        Friend Structure CellChange
            Public Index As Integer
            Public Value As Integer
        End Structure

        Public Delegate Sub PairHandler(ByRef index As Integer, ByRef value As Integer)
        Public Delegate Sub CountChangedHandler(ByRef index As Integer, ByRef value As Integer)
        Public Delegate Sub CompleteHandler()
        Public Delegate Sub CategoryChangedHandler(ByRef index As Integer, ByRef value As Integer)

        ''' <summary>
        ''' Per-slot entry in _records; the members here read and write Title, Value and Flags.
        ''' </summary>
        Friend Structure Record
            Public Tag As Integer
            Public Code As Integer
            Public Page As Integer
            Public Row As Integer
            Public DIn As Integer
            Public AutoArm As Integer
            Public Link As Integer
            Public Value As Integer
            Public Flags As Integer
            Public Title As String
            Public Level As Integer
            Public Group As Integer
        End Structure

        Public Delegate Sub SourceValueChangedHandler(ByRef index As Integer, ByRef value As Integer)
        Public Delegate Sub DisplayValueHandler(ByRef index As Integer, ByRef value As Integer)
        Public Delegate Sub ErrorHandler(ByRef index As Integer, ByRef value As Integer)
        Public Delegate Sub MessageHandler(ByRef message As String)
        Public Delegate Sub CentralStatusChangedHandler(ByRef value As Integer)
        Public Delegate Sub BlockWriteHandler(ByRef map As Integer(,), ByRef status As Byte())
        Public Delegate Sub ConnectedChangedHandler(ByRef Value As Boolean)
        Public Delegate Sub IndexUpdateHandler(ByRef index As Integer, ByRef value As Integer)
        Public Delegate Sub ClosedHandler(ByRef index As Integer, ByRef value As Integer)
        Public Delegate Sub ItemAddedHandler(ByRef index As Integer, ByRef value As Integer)
        Public Delegate Sub SessionHandler(ByRef index As Integer, ByRef value As Integer)
        Public Delegate Sub BusyChangedHandler(ByRef Value As Boolean)
        Public Delegate Sub NotifyHandler()
        Public Delegate Sub ClosingHandler()
        Public Delegate Sub StopHandler()
        Public Delegate Sub PauseHandler()
        Public Delegate Sub ResumeHandler()
        Public Delegate Sub CounterResetHandler()
        Public Delegate Sub CentralStatusNotifyHandler(ByRef value As Integer)
        Public Delegate Sub ErrorChangedHandler(ByRef Value As Boolean)
        Public Delegate Sub DataReceivedHandler(ByRef index As Integer, ByRef value As Integer)
    End Class

    Friend NotInheritable Class RmxProxy
        Inherits ControllerBase

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' The store is fetched from AppState when the proxy is constructed, after MyBase.New has
        ''' run.
        ''' </summary>
        Private WithEvents _rmxStore As Commands = AppState.GetRmxStore()

        ''' <summary>
        ''' Each override in RmxProxy passes its arguments unchanged to CentralLink and returns its
        ''' result.
        ''' </summary>
        Public Overrides Function TryHandleCommand(ByVal address As Integer, ByVal command As Byte, ByVal parameter As Byte, ByVal text As String, ByVal force As Boolean) As Boolean
            Return CentralLink.SendChannelName(address, command, parameter, text, force)
        End Function

        Public Overrides Sub OnIdle()
            CentralLink.ClearAllChannels()
        End Sub

        Public Overrides Function ReadChannels(ByRef channels() As Commands.CommandInfo) As Integer
            Return CentralLink.ReadModuleList(channels)
        End Function

        Public Overrides Function TryReadData(ByVal address As Integer, ByRef data As Byte, ByVal wait As Boolean, ByVal quiet As Boolean, ByVal retries As Integer) As Boolean
            Return CentralLink.ReadChannelValue(address, data, wait, quiet, retries)
        End Function

        Public Overrides Function TryWriteData(ByVal address As Integer, ByRef data As Byte, ByVal wait As Boolean, ByVal quiet As Boolean, ByVal retries As Integer) As Boolean
            Return CentralLink.WriteChannelValue(address, data, wait, quiet, retries)
        End Function

        Public Overrides Function TryHandleFrame(ByRef config As ConfigTypes.ChannelConfig, ByVal force As Boolean) As Boolean
            Return CentralLink.SyncChannelConfig(config, force)
        End Function
    End Class

    ''' <summary>
    ''' Contract that DeviceLink implements. The RmxProxy overrides and PortSettings call
    ''' CentralLink only through these members.
    ''' </summary>
    Friend MustInherit Class DeviceBase
        Public MustOverride Function OpenPort(ByVal portName As String, ByVal baudRate As Integer) As Boolean
        Public MustOverride Sub ClosePort()
        Public MustOverride Property IsOpening() As Boolean
        Public MustOverride Function ReadModuleList(ByRef modules() As Commands.CommandInfo) As Integer
        Public MustOverride Sub ClearAllChannels()
        Public MustOverride Function SendChannelName(ByVal channel As Integer, ByVal group As Byte, ByVal kind As Byte, ByVal name As String, Optional ByVal skipRelay As Boolean = False) As Boolean
        Friend MustOverride Function GetSxAddress(ByVal channel As Integer) As Byte
        Public MustOverride Property OutputEnabled() As Boolean
        Public MustOverride Function ReadChannelValue(ByVal target As Integer, ByRef data As Byte, Optional ByVal ur As Boolean = False, Optional ByVal autoAck As Boolean = False, Optional ByVal ackuring As Integer = 0) As Boolean
        Public MustOverride Function WriteChannelValue(ByVal target As Integer, ByRef data As Byte, ByVal ur As Boolean, Optional ByVal autoAck As Boolean = False, Optional ByVal ackuring As Integer = 0) As Boolean
        Public MustOverride Function SyncChannelConfig(ByRef config As ConfigTypes.ChannelConfig, ByVal apply As Boolean) As Boolean
    End Class

    ''' <summary>
    ''' What the windows call to connect: the central link on the RMXPort and RMXBaudRate
    ''' settings, its output power, and the SX interface.
    ''' </summary>
    Friend NotInheritable Class PortSettings

        ''' <summary>
        ''' The connected flag is set only when OpenPort succeeds, licence check included.
        ''' </summary>
        Public Sub Connect(ByVal mode As Integer)
            If CentralLink.OpenPort(My.Settings.RMXPort, My.Settings.RMXBaudRate) Then
                AppState.GetRmxStore().SetConnectedFlag(True)
            End If
        End Sub

        ''' <summary>
        ''' ClosePort clears the connected flag last.
        ''' </summary>
        Public Sub Disconnect()
            CentralLink.ClosePort()
        End Sub

        ''' <summary>
        ''' IsActive, SetActive, the OutputEnabled property and SetOutputEnabled all read or write
        ''' the same CentralLink.OutputEnabled, so any of them affects the others.
        ''' </summary>
        Public Function IsActive() As Boolean
            Return CentralLink.OutputEnabled
        End Function

        Public Sub SetActive(ByVal value As Boolean)
            CentralLink.OutputEnabled = value
        End Sub

        Public Property OutputEnabled() As Boolean
            Get
                Return CentralLink.OutputEnabled
            End Get
            Set(ByVal value As Boolean)
                CentralLink.OutputEnabled = value
            End Set
        End Property

        Public Sub SetOutputEnabled(ByVal value As Boolean)
            CentralLink.OutputEnabled = value
        End Sub

        ''' <summary>
        ''' The SX interface is driven through HsxInterface, separately from the central link.
        ''' </summary>
        Public Sub ConnectSxInterface(ByVal mode As Integer)
            HsxInterface.ConnectDriver()
        End Sub

        Public Sub DisconnectSxInterface(ByVal mode As Integer)
            HsxInterface.Disconnect()
        End Sub

    End Class

    Partial Friend NotInheritable Class DeviceLink
        Inherits DeviceBase

        Private WithEvents _rmxStore As Commands = AppState.GetRmxStore()
        Private WithEvents _sxStore As New BitStore
        Private WithEvents _comPort As New SerialPort
        Private _watchdogEnabled As Boolean = False
        Private _logger As New LogModule.PacketDecoder
        Private _statusBlock As New LicenseModule.LicenseValidator
        Private _pollThread As Thread
        Private _dispatcher As New ContextQueueHelpers.ContextQueueWorker
        ''' <summary>
        ''' Channel state is indexed 0 to 9999. The close path walks 1 to 9999, and ComputeSlotIndex
        ''' maps out-of-range addresses to 0.
        ''' </summary>
        Private _channels(9999) As ChannelState
        Private _channelIndexes(127) As Integer
        Private _addressPending(9999) As Boolean
        ''' <summary>
        ''' Two columns per SX address. ClosePort saves column 1 for addresses 0 to 111.
        ''' </summary>
        Private _sxValues(127, 1) As Byte
        Private _lastActivity As DateTime = Now
        Private _syncLock As New Object

        ''' <summary>
        ''' Returns True at once while IsOpening is set, so a repeated Connect during an open
        ''' session does not reopen the port. The port is set to 8 data bits, no parity, two stop
        ''' bits, no handshake and RTS on. Any exception while configuring or opening is logged and
        ''' returns False with IsOpening cleared.
        ''' </summary>
        Public Overrides Function OpenPort(ByVal portName As String, ByVal baudRate As Integer) As Boolean
            Dim result As LicenseModule.ValidationResult
            If CBool(Interlocked.Read(_callbackPending)) Then
                Return True
            End If
            Try
                _comPort.PortName = portName
                _comPort.BaudRate = baudRate
                _comPort.Handshake = Handshake.None
                _comPort.Parity = Parity.None
                _comPort.DataBits = 8
                _comPort.StopBits = StopBits.Two
                _comPort.RtsEnable = True
                _watchdogEnabled = My.Settings.RMXWatchDog
                _logger.LogText(StringDecoder.DecodeString(2001847261) & _comPort.PortName & StringDecoder.DecodeString(2001847288) & CStr(_comPort.BaudRate) & StringDecoder.DecodeString(2001847271))
                _comPort.Open()
            Catch ex As Exception
                _logger.LogText(ex.ToString())
                IsOpening = False
                Return False
            End Try
            _logger.LogText(_comPort.PortName & StringDecoder.DecodeString(2001847186))
            FlushReceiveBuffer()
            _logger.LogText(StringDecoder.DecodeString(2001847171))
            ' The next steps run only once the device answers after the receive buffer has been
            ' flushed. An unlimited licence skips validation; any other licence validates a
            ' sixteen-byte reply from the device.
            If WaitForDeviceReady() Then
                _logger.LogText(StringDecoder.DecodeString(2001847206))
                If LicenseModule.ActiveLicenseKind = LicenseModule.LicenseKind.Unlimited Then
                    StartPolling()
                    Return True
                End If
                ' Every result other than Succes closes the port and shows the message box. Polling
                ' is never started in that case.
                result = _statusBlock.ValidateLicense(RequestSixteenBytes())
                Select Case result
                    Case LicenseModule.ValidationResult.Succes
                        StartPolling()
                        Return True
                End Select
                _comPort.Close()
                IsOpening = False
                _logger.LogText(StringDecoder.DecodeString(2001847107))
                MsgBox(StringDecoder.DecodeString(2001847141), MsgBoxStyle.Exclamation, StringDecoder.DecodeString(2001819900))
                Return False
            End If
            ' Path taken when the device never becomes ready. Unlike the licence-failure path, it
            ' also clears the connected flag explicitly.
            _comPort.Close()
            IsOpening = False
            _rmxStore.SetConnectedFlag(False)
            _logger.LogText(StringDecoder.DecodeString(2001847075))
            Return False
        End Function

        ''' <summary>
        ''' IsOpening is set before anything else, so OpenPort calls made from here on return early.
        ''' map starts as Nothing and status as 112 zero bytes; both go ByRef to RaiseMapUpdated so
        ''' its handler can fill them, and SyncConfiguration then uses whatever came back. The
        ''' dispatcher and poll thread start only after the watchdog, status request and first full
        ''' poll have been sent.
        ''' </summary>
        Private Sub StartPolling()
            Dim map As Integer(,)
            Dim status(111) As Byte
            IsOpening = True
            _rmxStore.RaiseMapUpdated(map, status)
            EnableWatchdog()
            RequestStatus()
            PollAllChannels()
            SyncConfiguration(map, status)
            IsOpening = True
            _dispatcher.Start()
            _pollThread = New Thread(AddressOf RunPollCycle)
            _pollThread.Start()
        End Sub

        ''' <summary>
        ''' saved has 10000 rows of six columns. Rows 0 to count-1 are filled and the rest stay
        ''' zero, and the whole array is handed to RaiseBlockUpdated. The dispatcher is stopped
        ''' before any commands go out.
        ''' </summary>
        Public Overrides Sub ClosePort()
            Dim i, count As Integer
            Dim saved(9999, 5) As Integer
            Dim status(111) As Byte
            count = 0
            i = 0
            _rmxStore.RaiseRefresh()
            _dispatcher.Stop()
            If My.Settings.StopOnDisconnect Then
                SetPowerState(False)
            End If
            ' The watchdog-off command and the optional power-off go out while the port is open.
            DisableWatchdog()
            IsOpening = False
            _pollThread = Nothing
            FlushReceiveBuffer()
            Try
                _comPort.Close()
                _logger.LogText(_comPort.PortName & StringDecoder.DecodeString(2001847488))
            Catch ex As Exception
                _logger.LogText(ex.ToString())
            End Try
            If My.Settings.SaveRMX0 Then
                For i = 1 To 9999
                    ' A channel is saved when its Mode is positive and the bitwise Or of its four
                    ' level fields is positive. For example, channel 12 with Mode 1, StateHigh 0
                    ' and LevelLow 3 gives Or 3, so row count becomes 12, 1, 0, 3, followed by
                    ' LevelMid and LevelHigh.
                    If _channels(i).Mode > 0 AndAlso (_channels(i).StateHigh Or _channels(i).LevelLow Or _channels(i).LevelMid Or _channels(i).LevelHigh) > 0 Then
                        Interlocked.Exchange(saved(count, 0), i)
                        Interlocked.Exchange(saved(count, 1), _channels(i).Mode)
                        Interlocked.Exchange(saved(count, 2), _channels(i).StateHigh)
                        Interlocked.Exchange(saved(count, 3), _channels(i).LevelLow)
                        Interlocked.Exchange(saved(count, 4), _channels(i).LevelMid)
                        Interlocked.Exchange(saved(count, 5), _channels(i).LevelHigh)
                        count += 1
                    End If
                Next
            Else
                ' With saving off, the handler receives a single all-zero row.
                ReDim saved(0, 5)
            End If
            ' With this setting off, status stays 112 zero bytes.
            If My.Settings.SaveRMX1 Then
                For i = 0 To 111
                    Interlocked.Exchange(status(i), _sxValues(i, 1))
                Next
            End If
            _rmxStore.RaiseBlockUpdated(saved, status)
            ' Saving happens before this reset, because ReDim discards every channel's state.
            ' Links for 1 to 9999 and SX states for 0 to 111 are then cleared through the stores.
            ReDim _channels(9999)
            For i = 1 To 9999
                _rmxStore.SetLink(i, 0)
            Next
            For i = 0 To 111
                _sxStore.SetState(CByte(i), 1, 0)
            Next
            _rmxStore.SetConnectedFlag(False)
        End Sub

        ''' <summary>
        ''' SerialPort raises PinChanged on its own thread. A dropped CTS line on an open port is
        ''' treated as a lost connection: the port is fully closed and a message is started in the
        ''' background.
        ''' </summary>
        Private Sub OnPinChanged(ByVal sender As Object, ByVal e As SerialPinChangedEventArgs) Handles _comPort.PinChanged
            _logger.LogText(StringDecoder.DecodeString(2001847537) & e.EventType.ToString())
            If _comPort.IsOpen AndAlso Not _comPort.CtsHolding Then
                _logger.LogText(StringDecoder.DecodeString(2001847526) & CStr(_comPort.CtsHolding))
                _logger.LogText(StringDecoder.DecodeString(2001847442))
                ClosePort()
                _rmxStore.StartBackgroundMessage(StringDecoder.DecodeString(2001847439))
            End If
        End Sub

        ''' <summary>
        ''' Backed by _callbackPending, the same value OpenPort tests before opening.
        ''' </summary>
        Public Overrides Property IsOpening() As Boolean
            Get
                Return CBool(Interlocked.Read(_callbackPending))
            End Get
            Set(ByVal value As Boolean)
                Interlocked.Exchange(_callbackPending, value)
            End Set
        End Property

        ''' <summary>
        ''' XORs every byte except the last, because the loop stops at UBound minus 1. For example,
        ''' {5, 3, 9} gives 5 Xor 3 = 6, and the 9 is ignored.
        ''' </summary>
        Private Function ComputeChecksum(ByVal data As Byte()) As Byte
            Dim checksum As Byte
            For i As Byte = 0 To UBound(data, 1) - 1
                checksum = checksum Xor data(i)
            Next
            Return checksum
        End Function

        ''' <summary>
        ''' Combines two bytes big-end first. High 39 and low 15 give 39 * 256 + 15 = 9999. High 39
        ''' and low 16 give 10000, which is out of range and returns 0.
        ''' </summary>
        Private Function ComputeSlotIndex(ByVal high As Byte, ByVal low As Byte) As Integer
            Dim index As Integer = low + high * 256
            If index > 9999 Then
                Return 0
            End If
            Return index
        End Function
    End Class

End Module

Namespace ConfigTypes
    ''' <summary>
    ''' Passed ByRef through TryHandleFrame to SyncChannelConfig, so changes made there reach the
    ''' caller.
    ''' </summary>
    Friend Structure ChannelConfig
        Public DeviceId As Integer
        Public Segment As Integer
        Public Port As Integer
        Public Group As Integer
        Public Zone As Integer
    End Structure
End Namespace
