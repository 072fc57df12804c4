' Each test works on its own database in a new temporary folder (AppState._fullPath).
Public Class DataTests
    Implements IDisposable

    Private ReadOnly _folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private ReadOnly _fullPath As String = AppState._fullPath

    Public Sub New()
        AppState._fullPath = "Data Source=" & _folder & "\RMX\MAIN.dbm"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppState._fullPath = _fullPath
        IO.Directory.Delete(_folder, True)
    End Sub

    Private Shared Function AddLocos() As ComponentBundle
        Dim adapter As New ComponentBundle()
        Dim locos As RMXPCZ.RMXDataDataSet.RecordCollection = adapter.GetData()
        locos.Rows.Add(7, 0, 0, "Cargo")
        locos.Rows.Add(3, 0, 0, "Shunter")
        locos.Rows.Add(5, 0, 0, "Express")
        locos.Rows.Find(3)(6) = True
        adapter.Update(locos)
        Return adapter
    End Function

    Friend Shared Sub Insert(ByVal table As String, ByVal ParamArray values() As Object)
        Dim command As New System.Data.SqlServerCe.SqlCeCommand()
        command.Connection = New System.Data.SqlServerCe.SqlCeConnection()
        command.Connection.ConnectionString = AppState._fullPath
        DataServices.LocalDatabase.Prepare(command.Connection)
        command.CommandText = "INSERT INTO [" & table & "] VALUES (" & String.Join(", ", values.Select(Function(v, i) "@p" & i)) & ")"
        For i As Integer = 0 To values.Length - 1
            command.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("@p" & i, SqlDbType.Variant, 0, ParameterDirection.Input, True, 0, 0, Nothing, DataRowVersion.Current, values(i)))
        Next
        command.Connection.Open()
        command.ExecuteNonQuery()
        command.Connection.Close()
    End Sub

    <Fact>
    Public Sub LoadRecordsReadsTheLocoListInTheChosenOrder()
        AddLocos()
        Assert.True(IO.File.Exists(IO.Path.Combine(_folder, "RMX", "MAIN.dbm")))
        Dim store As New DeviceModule.Commands()
        AppSettings.GetSettings().LocoAlphaSorting = True
        store.LoadRecords()
        Assert.Equal(New String() {"Cargo", "Express", "Shunter"}, store.GetCategoryNames(1))
        AppSettings.GetSettings().LocoAlphaSorting = False
        store.LoadRecords()
        Assert.Equal(New Integer() {3, 5, 7}, store.GetCategoryIds(1))
        Assert.Equal(New Integer() {3}, store.GetCategoryIds(2))
    End Sub

    <Fact>
    Public Sub SwitchBoardRowsAreAddedAndDeletedThroughUpdate()
        Dim data As New RMXPCZ.RMXDataDataSet()
        Dim adapter As New SwitchBoardTableAdapter()
        adapter.Fill(data.SwitchBoard)
        data.SwitchBoard.Rows.Add(12, CByte(1))
        data.SwitchBoard.Rows.Add(12, CByte(2))
        adapter.Update(data)
        data.SwitchBoard.Rows(0).Delete()
        adapter.Update(data)
        Dim row As DataRow = Assert.Single(adapter.GetData())
        Assert.Equal(New Object() {12, CByte(2)}, row.ItemArray)
    End Sub

    <Fact>
    Public Sub QueryTableAndBijReadWhatARowHolds()
        Insert("SM", 4, "four", True, "a/b", 1)
        Insert("2001828078", 9, 42)
        Dim database As New DataServices.LocalDatabase()
        Assert.Equal(New String(,) {{"4", "four", "True", "a/b"}}, database.QueryTable("ID_SMD=1", New String() {"BIT_OFF_LINE", "ID_SM", "DESCRICAO", "N_LINES"}))
        Assert.Equal(-1, UBound(database.QueryTable("ID_SMD=2", New String() {"ID_SM"}), 1))
        Assert.Equal("42", database.bij("2001828078", "2001828078", "2001829413", "9"))
        Assert.Null(database.bij("2001828078", "2001828078", "2001829413", "8"))
    End Sub

    <Fact>
    Public Sub DbSaveWritesTheListThatDbDeleteEmpties()
        Dim adapter As ComponentBundle = AddLocos()
        Dim saved As RMXPCZ.RMXDataDataSet.RecordCollection = New DataGateway().__n8eea5b487790a16a5d883652()
        Dim service As New DataServices.CentralSyncService()
        Dim finished As New Threading.AutoResetEvent(False)
        AddHandler service.SaveCompleted, Sub() finished.Set()
        AddHandler service.DbDeleteCompleted, Sub() finished.Set()
        Dim file As String = IO.Path.Combine(_folder, "list.msd")
        service.StartDbSave(file)
        Assert.True(finished.WaitOne(10000))
        service.StartDbDelete()
        Assert.True(finished.WaitOne(10000))
        Assert.Empty(adapter.GetData())
        Dim loaded As New RMXPCZ.RMXDataDataSet.RecordCollection()
        loaded.ReadXml(file)
        Assert.Equal(saved.Select(Function(row) row.ItemArray), loaded.Select(Function(row) row.ItemArray))
    End Sub

    <Fact>
    Public Sub AFailedSaveReportsItsErrorAndEnds()
        Dim service As New DataServices.CentralSyncService()
        Dim finished As New Threading.AutoResetEvent(False)
        Dim reason As String = Nothing
        AddHandler service.DbSaveProgress, Sub(percent, text) reason = text
        AddHandler service.SaveCompleted, Sub() finished.Set()
        service.StartDbSave(IO.Path.Combine(_folder, "missing", "list.msd"))
        Assert.True(finished.WaitOne(10000))
        Assert.Contains("missing", reason)
    End Sub

    ' Behind the licence check (kind Unlimited set here) against the central stand-in: a loco only
    ' in the central comes into the database, the database's locos go to the central.
    <Fact>
    Public Sub SyncMovesTheLocoListBothWays()
        AddLocos()
        Text.Encoding.RegisterProvider(New CodePages.CodePageProvider())
        Dim link As New DeviceModule.PortSettings
        Using pair As New StandInPair("central")
            LicenseModule.ActiveLicenseKind = LicenseModule.LicenseKind.Unlimited
            AppSettings.GetSettings().RMXPort = pair.PortName
            AppSettings.GetSettings().RMXWatchDog = False
            link.Connect(0)
            Try
                Assert.True(DeviceModule.FrameBuilder.TryHandleCommand(1234, 1, 28, "Railcar", False))
                Dim service As New DataServices.CentralSyncService()
                Dim finished As New Threading.ManualResetEvent(False)
                Dim reason As String = Nothing
                AddHandler service.SyncProgress, Sub(percent, text) reason = text
                AddHandler service.SyncCompleted, Sub() finished.Set()
                service.StartSync()
                Assert.True(finished.WaitOne(30000), reason)
                Dim central() As DeviceModule.Commands.CommandInfo = Nothing
                DeviceModule.SystemFlags.ReadModuleList(central)
                Assert.Equal(New Integer() {3, 5, 7, 1234}, central.Select(Function(entry) entry.Address))
                Dim database As RMXPCZ.RMXDataDataSet.RecordCollection = New DataGateway().__n8eea5b487790a16a5d883652()
                Assert.Equal(New Object() {1234, 1, 0, "Railcar"}, database.Rows.Find(1234).ItemArray.Take(4))
                Assert.Equal(28, database.Rows.Find(1234)(17))
            Finally
                link.Disconnect()
            End Try
        End Using
    End Sub

End Class
