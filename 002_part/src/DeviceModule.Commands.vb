' Holds a shared table of up to 10000 records loaded from the database, category lists of record
' ids and titles, and a reverse table for record links, and publishes changes to them through
' shared events. Most setters swap a field with Interlocked.Exchange and act only when the
' returned old value differs. On a change they raise one event at once and enqueue a second one on
' AppState._dataCache. The Queue methods enqueue a Forward step on that same cache, so the
' matching setter and its first event also run from the cache rather than on the caller's thread.
' LoadRecords rebuilds the record table and the lists. QueueRefreshNotify runs it from the cache,
' then raises Initialized and queues Closing.
Imports System.Threading

Partial Module DeviceModule

    Partial Friend NotInheritable Class Commands

#Region "Events"
        Public Shared Event ValueChanged As IndexUpdateHandler
        Public Shared Event SourceValueChanged As SourceValueChangedHandler
        Public Shared Event RowValueChanged As RowValueHandler
        Public Shared Event DisplayValueChanged As DisplayValueHandler
        ''' <summary>
        ''' Custom events keep their subscribers in one combined delegate field: AddHandler and
        ''' RemoveHandler rebuild it with Delegate.Combine and Delegate.Remove, and raising does
        ''' nothing while the field is Nothing, as it is before the first handler is added and after
        ''' the last one is removed.
        ''' </summary>
        Public Shared Custom Event Reloaded As ItemAddedHandler
            AddHandler(ByVal value As ItemAddedHandler)
                _reloaded = [Delegate].Combine(_reloaded, value)
            End AddHandler
            RemoveHandler(ByVal value As ItemAddedHandler)
                _reloaded = [Delegate].Remove(_reloaded, value)
            End RemoveHandler
            RaiseEvent(ByRef index As Integer, ByRef value As Integer)
                If _reloaded IsNot Nothing Then _reloaded.Invoke(index, value)
            End RaiseEvent
        End Event
        Public Shared Event IndexChanged As IndexChangedHandler
        Public Shared Event CountChanged As CountChangedHandler
        Public Shared Event LevelChanged As ErrorHandler
        Public Shared Event StatusChanged As DataReceivedHandler
        Public Shared Custom Event SessionChanged As SessionHandler
            AddHandler(ByVal value As SessionHandler)
                _session = [Delegate].Combine(_session, value)
            End AddHandler
            RemoveHandler(ByVal value As SessionHandler)
                _session = [Delegate].Remove(_session, value)
            End RemoveHandler
            RaiseEvent(ByRef index As Integer, ByRef value As Integer)
                If _session IsNot Nothing Then _session.Invoke(index, value)
            End RaiseEvent
        End Event
        Public Shared Event StateChanged As ClosedHandler
        Public Shared Event PositionChanged As PairHandler
        ''' <summary>
        ''' Built like the integer-pair custom events above, but its raise passes an index and a
        ''' title string to the stored delegate.
        ''' </summary>
        Public Shared Custom Event ListChanged As ListChangedHandler
            AddHandler(ByVal value As ListChangedHandler)
                _listChanged = [Delegate].Combine(_listChanged, value)
            End AddHandler
            RemoveHandler(ByVal value As ListChangedHandler)
                _listChanged = [Delegate].Remove(_listChanged, value)
            End RemoveHandler
            RaiseEvent(ByRef index As Integer, ByRef title As String)
                If _listChanged IsNot Nothing Then _listChanged.Invoke(index, title)
            End RaiseEvent
        End Event
        ''' <summary>
        ''' CentralStatusChanged and CentralStatusNotified keep separate delegate fields, so a
        ''' handler added to one is not called when the other is raised.
        ''' </summary>
        Public Shared Custom Event CentralStatusChanged As CentralStatusChangedHandler
            AddHandler(ByVal value As CentralStatusChangedHandler)
                _centralStatusChangedHandler = [Delegate].Combine(_centralStatusChangedHandler, value)
            End AddHandler
            RemoveHandler(ByVal value As CentralStatusChangedHandler)
                _centralStatusChangedHandler = [Delegate].Remove(_centralStatusChangedHandler, value)
            End RemoveHandler
            RaiseEvent(ByRef value As Integer)
                If _centralStatusChangedHandler IsNot Nothing Then _centralStatusChangedHandler.Invoke(value)
            End RaiseEvent
        End Event
        Public Shared Custom Event CentralStatusNotified As CentralStatusNotifyHandler
            AddHandler(ByVal value As CentralStatusNotifyHandler)
                _centralStatusNotifyHandler = [Delegate].Combine(_centralStatusNotifyHandler, value)
            End AddHandler
            RemoveHandler(ByVal value As CentralStatusNotifyHandler)
                _centralStatusNotifyHandler = [Delegate].Remove(_centralStatusNotifyHandler, value)
            End RemoveHandler
            RaiseEvent(ByRef value As Integer)
                If _centralStatusNotifyHandler IsNot Nothing Then _centralStatusNotifyHandler.Invoke(value)
            End RaiseEvent
        End Event
        ''' <summary>
        ''' This event and the three flag events below each carry a single Boolean, and each is
        ''' stored in its own delegate field.
        ''' </summary>
        Public Shared Custom Event ConnectedChanged As ConnectedChangedHandler
            AddHandler(ByVal value As ConnectedChangedHandler)
                _connectedChangedHandler = [Delegate].Combine(_connectedChangedHandler, value)
            End AddHandler
            RemoveHandler(ByVal value As ConnectedChangedHandler)
                _connectedChangedHandler = [Delegate].Remove(_connectedChangedHandler, value)
            End RemoveHandler
            RaiseEvent(ByRef Value As Boolean)
                If _connectedChangedHandler IsNot Nothing Then _connectedChangedHandler.Invoke(Value)
            End RaiseEvent
        End Event
        Public Shared Event Refresh As PauseHandler
        Public Shared Event MapUpdated As BlockWriteHandler
        Public Shared Event BlockUpdated As BlockHandler
        Public Shared Event Started As ResumeHandler
        Public Shared Event Stopped As StopHandler
        Public Shared Event Completed As CompleteHandler
        Public Shared Custom Event VsxFlagChanged As ConnectedHandler
            AddHandler(ByVal value As ConnectedHandler)
                _vsxFlagChangedHandler = [Delegate].Combine(_vsxFlagChangedHandler, value)
            End AddHandler
            RemoveHandler(ByVal value As ConnectedHandler)
                _vsxFlagChangedHandler = [Delegate].Remove(_vsxFlagChangedHandler, value)
            End RemoveHandler
            RaiseEvent(ByRef Value As Boolean)
                If _vsxFlagChangedHandler IsNot Nothing Then _vsxFlagChangedHandler.Invoke(Value)
            End RaiseEvent
        End Event
        Public Shared Custom Event VrmxFlagChanged As BusyChangedHandler
            AddHandler(ByVal value As BusyChangedHandler)
                _vrmxFlagChangedHandler = [Delegate].Combine(_vrmxFlagChangedHandler, value)
            End AddHandler
            RemoveHandler(ByVal value As BusyChangedHandler)
                _vrmxFlagChangedHandler = [Delegate].Remove(_vrmxFlagChangedHandler, value)
            End RemoveHandler
            RaiseEvent(ByRef Value As Boolean)
                If _vrmxFlagChangedHandler IsNot Nothing Then _vrmxFlagChangedHandler.Invoke(Value)
            End RaiseEvent
        End Event
        Public Shared Custom Event HsxFlagChanged As ErrorChangedHandler
            AddHandler(ByVal value As ErrorChangedHandler)
                _hsxFlagChangedHandler = [Delegate].Combine(_hsxFlagChangedHandler, value)
            End AddHandler
            RemoveHandler(ByVal value As ErrorChangedHandler)
                _hsxFlagChangedHandler = [Delegate].Remove(_hsxFlagChangedHandler, value)
            End RemoveHandler
            RaiseEvent(ByRef Value As Boolean)
                If _hsxFlagChangedHandler IsNot Nothing Then _hsxFlagChangedHandler.Invoke(Value)
            End RaiseEvent
        End Event
        Public Shared Event Closing As ClosingHandler
        Public Shared Event Initialized As CounterResetHandler
        Public Shared Event Message As MessageHandler
        Public Shared Event Notify As NotifyHandler
        Public Shared Event Progress As ProgressHandler
        Public Shared Event Item As GlobalSetHandler
        Public Shared Event CategoryChanged As CategoryChangedHandler
#End Region

        ''' <summary>
        ''' Each Add and Remove sub below only forwards to AddHandler or RemoveHandler, so for a
        ''' custom event the change goes through that event's own accessor and its delegate field.
        ''' </summary>
        Public Shared Sub AddConnectedChanged(ByVal handler As ConnectedChangedHandler)
            AddHandler ConnectedChanged, handler
        End Sub

        Public Shared Sub RemoveConnectedChanged(ByVal handler As ConnectedChangedHandler)
            RemoveHandler ConnectedChanged, handler
        End Sub

        Public Shared Sub AddHsxFlagChanged(ByVal handler As ErrorChangedHandler)
            AddHandler HsxFlagChanged, handler
        End Sub

        Public Shared Sub RemoveHsxFlagChanged(ByVal handler As ErrorChangedHandler)
            RemoveHandler HsxFlagChanged, handler
        End Sub

        Public Shared Sub AddVrmxFlagChanged(ByVal handler As BusyChangedHandler)
            AddHandler VrmxFlagChanged, handler
        End Sub

        Public Shared Sub RemoveVrmxFlagChanged(ByVal handler As BusyChangedHandler)
            RemoveHandler VrmxFlagChanged, handler
        End Sub

        Public Shared Sub AddVsxFlagChanged(ByVal handler As ConnectedHandler)
            AddHandler VsxFlagChanged, handler
        End Sub

        Public Shared Sub RemoveVsxFlagChanged(ByVal handler As ConnectedHandler)
            RemoveHandler VsxFlagChanged, handler
        End Sub

        Public Shared Sub AddCentralStatusChanged(ByVal handler As CentralStatusChangedHandler)
            AddHandler CentralStatusChanged, handler
        End Sub

        Public Shared Sub RemoveCentralStatusChanged(ByVal handler As CentralStatusChangedHandler)
            RemoveHandler CentralStatusChanged, handler
        End Sub

        Public Shared Sub AddRefresh(ByVal handler As PauseHandler)
            AddHandler Refresh, handler
        End Sub

        Public Shared Sub RemoveRefresh(ByVal handler As PauseHandler)
            RemoveHandler Refresh, handler
        End Sub

        Public Shared Sub AddStarted(ByVal handler As ResumeHandler)
            AddHandler Started, handler
        End Sub

        Public Shared Sub RemoveStarted(ByVal handler As ResumeHandler)
            RemoveHandler Started, handler
        End Sub

        Private Shared _pendingCount As Integer
        ''' <summary>
        ''' Indexed directly by record id, so every id read from the database must lie in 0 to 9999;
        ''' LoadRecords replaces the whole array on each load.
        ''' </summary>
        Private Shared _records As Record() = New Record(9999) {}
        ''' <summary>
        ''' Reverse of Record.Link, kept by SetLink: slot n holds the index of the record whose link
        ''' is n, or 0 when none is set. Links must lie in 0 to 103 to index it.
        ''' </summary>
        Private Shared _parentLinks As Integer() = New Integer(103) {}
        ''' <summary>
        ''' After LoadRecords, slots 1 to 12 each hold one category list and slot 0 stays Nothing;
        ''' slot 1 receives every loaded record.
        ''' </summary>
        Private Shared _categoryIds As List(Of Integer)() = New List(Of Integer)(12) {}
        ''' <summary>
        ''' Filled in step with _categoryIds, so entry k of a names list is the title of the id at
        ''' entry k of the ids list for the same category.
        ''' </summary>
        Private Shared _categoryNames As List(Of String)() = New List(Of String)(12) {}
        Private Shared _categoryValues As Integer() = New Integer(12) {}
        Private Shared _dataSet As RMXPCZ.RMXDataDataSet = New RMXPCZ.RMXDataDataSet()
        Private Shared _dataGateway As DataGateway = New DataGateway()
        Private Shared _flags As Boolean() = New Boolean(9999) {}

        Public Function GetCategoryValue(ByVal index As Integer) As Integer
            Return CInt(Interlocked.Read(_categoryValues(index)))
        End Function

        Public Sub SetCategoryValue(ByVal index As Integer, ByVal value As Integer)
            ' An index outside 1 to 12 is ignored without writing. Inside the range,
            ' CategoryChanged fires only when Exchange returns a different old value, so
            ' SetCategoryValue(3, 5) called twice raises the event once.
            If index >= 1 And index <= 12 AndAlso Interlocked.Exchange(_categoryValues(index), value) <> value Then
                RaiseEvent CategoryChanged(index, value)
            End If
        End Sub

        ''' <summary>
        ''' Defers the reload to AppState._dataCache, so LoadRecords and Initialized never run on
        ''' the calling thread.
        ''' </summary>
        Public Sub QueueRefreshNotify()
            AppState._dataCache.Enqueue(AddressOf InitializeAndRaise, New Object)
        End Sub

        ''' <summary>
        ''' The order matters: records are reloaded before Initialized so handlers see the new
        ''' lists, and Closing is enqueued afterwards rather than raised here.
        ''' </summary>
        Public Sub InitializeAndRaise()
            LoadRecords()
            RaiseEvent Initialized()
            AppState._dataCache.Enqueue(AddressOf RaiseClosing, New Object)
        End Sub

        Private Sub RaiseClosing(ByVal state As Object)
            RaiseEvent Closing()
        End Sub

        Public Sub LoadRecords()
            ' The connection string is applied again on every load, so a changed
            ' AppState._connectionString takes effect at the next reload.
            _dataGateway.GetConnection().ConnectionString = AppState._connectionString
            ' Fresh arrays drop every record and list from the previous load; lists handed out
            ' earlier by GetCategoryIds or GetCategoryNames keep their old contents and stop being
            ' updated.
            _records = New Record(9999) {}
            _parentLinks = New Integer(103) {}
            _categoryIds = New List(Of Integer)(12) {}
            _categoryNames = New List(Of String)(12) {}

            Dim i As Integer
            For i = 1 To 12
                _categoryIds(i) = New List(Of Integer)
                _categoryNames(i) = New List(Of String)
            Next

            Dim records As RMXPCZ.RMXDataDataSet.RecordCollection
            ' The setting picks the query order, and that order becomes the order of ids and
            ' titles in every category list.
            If My.Settings.LocoAlphaSorting Then
                _dataGateway.FillByName(_dataSet.GetLocoRecords())
                records = _dataGateway.GetDataByName()
            Else
                _dataGateway.FillById(_dataSet.GetLocoRecords())
                records = _dataGateway.GetDataById()
            End If

            Dim id As Integer
            Dim row As DataRow
            ' Column 0 is used as the array index, so a repeated id overwrites that record's
            ' fields but is appended to the lists a second time.
            For Each row In records
                id = CInt(row(0))
                _records(id).Title = CStr(row(3))
                _records(id).Flags = CInt(row(1))
                _records(id).Tag = CInt(row(17))
                _records(id).Code = CInt(row(2))
                _records(id).Level = CInt(row(4))
                _records(id).Group = CInt(row(5))
                _categoryIds(1).Add(id)
                _categoryNames(1).Add(_records(id).Title)
                For i = 2 To 12
                    ' Columns 6 to 16 are Boolean flags for categories 2 to 12, read as column =
                    ' category + 4: category 2 reads column 6 and category 12 reads column 16,
                    ' while column 17 holds the tag.
                    If row(i + 4) = True Then
                        _categoryIds(i).Add(id)
                        _categoryNames(i).Add(_records(id).Title)
                    End If
                Next
            Next
        End Sub

        ''' <summary>
        ''' Returns the stored list itself, not a copy, so callers see the same object until the
        ''' next LoadRecords replaces it.
        ''' </summary>
        Public Function GetRootCategory() As List(Of Integer)
            Return _categoryIds(1)
        End Function

        ''' <summary>
        ''' Categories 2 to 12 return their own list; any other value, including 0, 1 and negatives,
        ''' falls back to the list of every record. The ByRef parameter is only read.
        ''' </summary>
        Public Function GetCategoryIds(ByRef category As Integer) As List(Of Integer)
            Select Case category
                Case 2 To 12
                    Return _categoryIds(category)
                Case Else
                    Return _categoryIds(1)
            End Select
        End Function

        ''' <summary>
        ''' Uses the same fallback as GetCategoryIds, so the ids and names returned for one category
        ''' value stay aligned entry by entry.
        ''' </summary>
        Public Function GetCategoryNames(ByRef category As Integer) As List(Of String)
            Select Case category
                Case 2 To 12
                    Return _categoryNames(category)
                Case Else
                    Return _categoryNames(1)
            End Select
        End Function

        ''' <summary>
        ''' Progress is raised later from AppState._dataCache, not on the caller's thread.
        ''' </summary>
        Public Sub QueueStopNotify()
            AppState._dataCache.Enqueue(AddressOf RaiseProgress, New Object)
        End Sub

        Public Sub RaiseProgress()
            RaiseEvent Progress()
        End Sub

        ''' <summary>
        ''' The id travels as the queued state and reaches the Item event unchanged.
        ''' </summary>
        Public Sub QueueItemNotify(ByVal id As Integer)
            AppState._dataCache.Enqueue(AddressOf RaiseItem, id)
        End Sub

        Public Sub RaiseItem(ByVal id As Integer)
            RaiseEvent Item(id)
        End Sub

        ''' <summary>
        ''' These Raise subs fire their events directly on the calling thread, unlike the Queue
        ''' methods, which go through AppState._dataCache.
        ''' </summary>
        Public Sub RaiseRefresh()
            RaiseEvent Refresh()
        End Sub

        Public Sub RaiseMapUpdated(ByRef map As Integer(,), ByVal data As Byte())
            RaiseEvent MapUpdated(map, data)
        End Sub

        Public Sub RaiseBlockUpdated(ByRef map As Integer(,), ByVal data As Byte())
            RaiseEvent BlockUpdated(map, data)
        End Sub

        Public Sub RaiseStarted()
            RaiseEvent Started()
        End Sub

        Public Sub RaiseStopped()
            RaiseEvent Stopped()
        End Sub

        Public Sub RaiseCompleted()
            RaiseEvent Completed()
        End Sub

        ''' <summary>
        ''' Starts a new thread for each call, so Message is raised off the caller's thread and two
        ''' quick calls may reach handlers in either order.
        ''' </summary>
        Public Sub StartBackgroundMessage(ByVal text As String)
            Dim worker As New Thread(AddressOf RaiseMessage)
            worker.Start(text)
        End Sub

        Private Sub RaiseMessage(ByVal text As String)
            RaiseEvent Message(text)
        End Sub

        ''' <summary>
        ''' Level and Group are plain stores: SetLevel and SetGroup raise no event and enqueue
        ''' nothing, whatever value is written.
        ''' </summary>
        Public Function GetLevel(ByVal index As Integer) As Integer
            Return CInt(Interlocked.Read(_records(index).Level))
        End Function

        Public Sub SetLevel(ByVal index As Integer, ByVal value As Integer)
            Interlocked.Exchange(_records(index).Level, value)
        End Sub

        Public Function GetGroup(ByVal index As Integer) As Integer
            Return CInt(Interlocked.Read(_records(index).Group))
        End Function

        Public Sub SetGroup(ByVal index As Integer, ByVal value As Integer)
            Interlocked.Exchange(_records(index).Group, value)
        End Sub

        ''' <summary>
        ''' The comparison with the stored Page happens later, when ForwardIndexChange calls
        ''' SetPriority from the cache, not at the time of this call.
        ''' </summary>
        Public Sub QueueValueChanged(ByVal index As Integer, ByVal value As Integer)
            Dim change As CellChange
            change.Index = index
            change.Value = value
            AppState._dataCache.Enqueue(AddressOf ForwardIndexChange, change)
        End Sub

        Private Sub ForwardIndexChange(ByVal change As CellChange)
            SetPriority(change.Index, change.Value)
        End Sub

        Public Function GetPriority(ByVal index As Integer) As Integer
            Return CInt(Interlocked.Read(_records(index).Page))
        End Function

        ''' <summary>
        ''' Exchange stores the new Page and returns the old one. Only a real change raises
        ''' IndexChanged at once and queues ValueChanged, so Page 3 set to 3 raises nothing, while
        ''' set to 4 raises both.
        ''' </summary>
        Public Sub SetPriority(ByVal index As Integer, ByVal value As Integer)
            If Interlocked.Exchange(_records(index).Page, value) <> value Then
                Dim change As CellChange
                change.Index = index
                change.Value = value
                RaiseEvent IndexChanged(index, value)
                AppState._dataCache.Enqueue(AddressOf RaiseValueChanged, change)
            End If
        End Sub

        Private Sub RaiseValueChanged(ByVal change As CellChange)
            RaiseEvent ValueChanged(change.Index, change.Value)
        End Sub

        ''' <summary>
        ''' Same deferred path as QueueValueChanged, ending in SetCount on the Row field.
        ''' </summary>
        Public Sub QueueSourceValue(ByVal index As Integer, ByVal value As Integer)
            Dim change As CellChange
            change.Index = index
            change.Value = value
            AppState._dataCache.Enqueue(AddressOf ForwardSourceValue, change)
        End Sub

        Private Sub ForwardSourceValue(ByVal change As CellChange)
            SetCount(change.Index, change.Value)
        End Sub

        Public Function GetCount(ByVal index As Integer) As Integer
            Return CInt(Interlocked.Read(_records(index).Row))
        End Function

        ''' <summary>
        ''' Stores Row; a change raises CountChanged now and SourceValueChanged later from the
        ''' cache.
        ''' </summary>
        Public Sub SetCount(ByVal index As Integer, ByVal value As Integer)
            If Interlocked.Exchange(_records(index).Row, value) <> value Then
                Dim change As CellChange
                change.Index = index
                change.Value = value
                RaiseEvent CountChanged(index, value)
                AppState._dataCache.Enqueue(AddressOf RaiseSourceValue, change)
            End If
        End Sub

        Private Sub RaiseSourceValue(ByVal change As CellChange)
            RaiseEvent SourceValueChanged(change.Index, change.Value)
        End Sub

        ''' <summary>
        ''' Same deferred path, ending in SetOffset on the DIn field.
        ''' </summary>
        Public Sub QueueStateChange(ByVal index As Integer, ByVal value As Integer)
            Dim change As CellChange
            change.Index = index
            change.Value = value
            AppState._dataCache.Enqueue(AddressOf ForwardStateChange, change)
        End Sub

        Private Sub ForwardStateChange(ByVal change As CellChange)
            SetOffset(change.Index, change.Value)
        End Sub

        Public Function GetOffset(ByVal index As Integer) As Integer
            Return CInt(Interlocked.Read(_records(index).DIn))
        End Function

        ''' <summary>
        ''' Stores DIn; a change raises LevelChanged now and queues RowValueChanged.
        ''' </summary>
        Public Sub SetOffset(ByVal index As Integer, ByVal value As Integer)
            If Interlocked.Exchange(_records(index).DIn, value) <> value Then
                Dim change As CellChange
                change.Index = index
                change.Value = value
                RaiseEvent LevelChanged(index, value)
                AppState._dataCache.Enqueue(AddressOf RaiseRowValue, change)
            End If
        End Sub

        Private Sub RaiseRowValue(ByVal change As CellChange)
            RaiseEvent RowValueChanged(change.Index, change.Value)
        End Sub

        ''' <summary>
        ''' Same deferred path, ending in SetWeight on the AutoArm field.
        ''' </summary>
        Public Sub QueueRowValue(ByVal index As Integer, ByVal value As Integer)
            Dim change As CellChange
            change.Index = index
            change.Value = value
            AppState._dataCache.Enqueue(AddressOf ForwardRowValue, change)
        End Sub

        Private Sub ForwardRowValue(ByVal change As CellChange)
            SetWeight(change.Index, change.Value)
        End Sub

        Public Function GetWeight(ByVal index As Integer) As Integer
            Return CInt(Interlocked.Read(_records(index).AutoArm))
        End Function

        ''' <summary>
        ''' Stores AutoArm; a change raises StatusChanged now and queues DisplayValueChanged.
        ''' </summary>
        Public Sub SetWeight(ByVal index As Integer, ByVal value As Integer)
            If Interlocked.Exchange(_records(index).AutoArm, value) <> value Then
                Dim change As CellChange
                change.Index = index
                change.Value = value
                RaiseEvent StatusChanged(index, value)
                AppState._dataCache.Enqueue(AddressOf RaiseDisplayValue, change)
            End If
        End Sub

        Private Sub RaiseDisplayValue(ByVal change As CellChange)
            RaiseEvent DisplayValueChanged(change.Index, change.Value)
        End Sub

        Public Function GetLink(ByVal index As Integer) As Integer
            Return CInt(Interlocked.Read(_records(index).Link))
        End Function

        Public Sub SetLink(ByVal index As Integer, ByVal value As Integer)
            Dim oldLink As Long
            Dim change As CellChange
            ' The old link is read before the exchange so its reverse slot can still be found once
            ' Link holds the new value. The value must lie in 0 to 103 to index _parentLinks.
            oldLink = Interlocked.Read(_records(index).Link)
            If Interlocked.Exchange(_records(index).Link, value) <> value Then
                ' The old link's reverse slot is cleared while it still names this record, and a
                ' nonzero link points its slot at this record. For example, SetLink(7, 42) makes
                ' GetParentLink(42) return 7, and a later SetLink(7, 43) makes it return 0.
                Interlocked.CompareExchange(_parentLinks(CInt(oldLink)), 0, index)
                If value <> 0 Then
                    Interlocked.Exchange(_parentLinks(value), index)
                End If
                change.Index = index
                change.Value = value
                ' As in the other setters, StateChanged fires at once and PositionChanged follows
                ' later from the cache.
                RaiseEvent StateChanged(index, value)
                AppState._dataCache.Enqueue(AddressOf RaisePositionChanged, change)
            End If
        End Sub

        Private Sub RaisePositionChanged(ByVal change As CellChange)
            RaiseEvent PositionChanged(change.Index, change.Value)
        End Sub

        ''' <summary>
        ''' Returns the index of the record whose link is this value, or 0 when no record currently
        ''' links to it.
        ''' </summary>
        Public Function GetParentLink(ByVal link As Byte) As Integer
            Return CInt(Interlocked.Read(_parentLinks(link)))
        End Function

        Public Function GetTag(ByVal index As Integer) As Integer
            Return CInt(Interlocked.Read(_records(index).Tag))
        End Function

        ''' <summary>
        ''' A changed tag looks up its code in the database, keyed by the tag as text. When no
        ''' entry exists the code keeps its old value, and a non-numeric entry makes CInt throw.
        ''' </summary>
        Public Sub SetTag(ByVal index As Integer, ByVal value As Integer)
            If Interlocked.Exchange(_records(index).Tag, value) <> value Then
                Dim code As String = AppState._database.LookUpValue(StringDecoder.DecodeString(2001828078), StringDecoder.DecodeString(2001828078), StringDecoder.DecodeString(2001829413), CStr(value))
                If code IsNot Nothing Then
                    _records(index).Code = CInt(code)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Holds column 2 from the last load, or the code found by SetTag's lookup after a tag
        ''' change.
        ''' </summary>
        Public Function GetCode(ByVal index As Integer) As Integer
            Return CInt(Interlocked.Read(_records(index).Code))
        End Function

    End Class

End Module
