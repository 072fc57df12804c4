' Each test works on its own database in a new temporary folder (AppState._connectionString).
Public Class DataTests
    Implements IDisposable

    Private ReadOnly _folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private ReadOnly _connectionString As String = AppState._connectionString

    Public Sub New()
        AppState._connectionString = "Data Source=" & _folder & "\RMX\MAIN.dbm"
        IO.Directory.CreateDirectory(_folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppState._connectionString = _connectionString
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

    Private Shared Sub Insert(ByVal table As String, ByVal ParamArray values() As Object)
        Dim command As New System.Data.SqlServerCe.SqlCeCommand()
        command.Connection = New System.Data.SqlServerCe.SqlCeConnection()
        command.Connection.ConnectionString = AppState._connectionString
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
        My.Settings.LocoAlphaSorting = True
        store.LoadRecords()
        Assert.Equal(New String() {"Cargo", "Express", "Shunter"}, store.GetCategoryNames(1))
        ' a link moved to another address, then a reload, leave no record behind either address
        store.SetLink(3, 9)
        store.SetLink(3, 10)
        Assert.Equal(0, store.GetParentLink(9))
        My.Settings.LocoAlphaSorting = False
        store.LoadRecords()
        Assert.Equal(0, store.GetParentLink(10))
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
        Assert.Equal("42", database.LookUpValue("2001828078", "2001828078", "2001829413", "9"))
        Assert.Null(database.LookUpValue("2001828078", "2001828078", "2001829413", "8"))
    End Sub

    ' The database manager as the program opens it; Finish clicks a button, answers the file dialog
    ' (in the file's folder, on the file) or question that the click opens with its accept button,
    ' as the user would, and waits until the job has ended.
    Private Shared Function Manager() As MainDialog
        Dim dialog As New MainDialog()
        dialog.Show()
        Return dialog
    End Function

    Private Shared Sub Finish(ByVal dialog As MainDialog, ByVal button As Button, Optional ByVal files As FileDialog = Nothing, Optional ByVal file As String = Nothing)
        If files IsNot Nothing Then
            files.InitialDirectory = IO.Path.GetDirectoryName(file)
            files.FileName = file
        End If
        Dim accept As New Timer With {.Interval = 100}
        AddHandler accept.Tick, Sub()
                                    For Each form As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                        If form.Modal AndAlso form.AcceptButton IsNot Nothing Then form.AcceptButton.PerformClick()
                                    Next
                                End Sub
        accept.Start()
        button.PerformClick()
        accept.Dispose()
        Dim deadline As Date = Now.AddSeconds(60)
        Do Until dialog.KdbTools1.DBCloseButton.Enabled OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(dialog.KdbTools1.DBCloseButton.Enabled, dialog.KdbTools1.DBStatusLabel.Text)
    End Sub

    <Fact>
    Public Sub DbSaveWritesTheListThatDbDeleteEmpties()
        Dim adapter As ComponentBundle = AddLocos()
        Dim saved As RMXPCZ.RMXDataDataSet.RecordCollection = New DataGateway().GetDataById()
        Dim file As String = IO.Path.Combine(_folder, "list.msd")
        Using dialog As MainDialog = Manager()
            Finish(dialog, dialog.KdbTools1.DBSaveButton, dialog.KdbTools1.DBSaveFileDialog, file)
            Finish(dialog, dialog.KdbTools1.DBDeleteButton)
        End Using
        Assert.Empty(adapter.GetData())
        Dim loaded As New RMXPCZ.RMXDataDataSet.RecordCollection()
        loaded.ReadXml(file)
        Assert.Equal(saved.Select(Function(row) row.ItemArray), loaded.Select(Function(row) row.ItemArray))
    End Sub

    ' The manager runs while the central is disconnected: each central job opens the link on the
    ' central settings itself. Behind the licence check (kind Unlimited set here) against the
    ' central stand-in: central save writes the central's list to a file, central delete empties
    ' the central, central load sends the file's locos back; each job closes the link again.
    <Fact>
    Public Sub CentralSaveDeleteAndLoadMoveTheCentralsList()
        Using pair As New StandInPair("central")
            Dim dialog As MainDialog = ManagerOnStandIn(pair, New Object() {1234, 1, 28, "Railcar"}, New Object() {9, 2, 1, "Tender"})
            Try
                Dim file As String = IO.Path.Combine(_folder, "central.msd")
                Dim again As String = IO.Path.Combine(_folder, "again.msd")
                Finish(dialog, dialog.KdbTools1.CentralSaveButton, dialog.KdbTools1.CentralSaveFileDialog, file)
                Dim list As New RMXPCZ.RMXDataDataSet.RecordCollection()
                list.ReadXml(file)
                Assert.Equal(New Object() {9, 1234}, list.Select(Function(row) row(0)))
                Assert.Equal(New Object() {1234, 1, 28, "Railcar"}, {list.Rows(1)(0), list.Rows(1)(1), list.Rows(1)(17), list.Rows(1)(3)})
                Finish(dialog, dialog.KdbTools1.CentralDeleteButton)
                Finish(dialog, dialog.KdbTools1.CentralSaveButton, dialog.KdbTools1.CentralSaveFileDialog, again)
                list = New RMXPCZ.RMXDataDataSet.RecordCollection()
                list.ReadXml(again)
                Assert.Empty(list)
                Finish(dialog, dialog.KdbTools1.CentralLoadButton, dialog.KdbTools1.CentralLoadFileDialog, file)
                Dim loaded As String = IO.Path.Combine(_folder, "loaded.msd")
                Finish(dialog, dialog.KdbTools1.CentralSaveButton, dialog.KdbTools1.CentralSaveFileDialog, loaded)
                Assert.Equal(IO.File.ReadAllText(file), IO.File.ReadAllText(loaded))
                Assert.False(DeviceModule.CentralLink.IsOpening)
            Finally
                dialog.Dispose()
                My.Settings.Reset()
            End Try
        End Using
    End Sub

    ' Sync: a loco only in the central comes into the database, the database's locos go to the
    ' central.
    <Fact>
    Public Sub SyncMovesTheLocoListBothWays()
        AddLocos()
        Using pair As New StandInPair("central")
            Dim dialog As MainDialog = ManagerOnStandIn(pair, New Object() {1234, 1, 28, "Railcar"})
            Try
                Finish(dialog, dialog.KdbTools1.SyncButton)
                Dim database As RMXPCZ.RMXDataDataSet.RecordCollection = New DataGateway().GetDataById()
                Assert.Equal(New Object() {1234, 1, 28, "Railcar"}, database.Rows.Find(1234).ItemArray.Take(4))
                Assert.Equal(28, database.Rows.Find(1234)(17))
                Dim file As String = IO.Path.Combine(_folder, "central.msd")
                Finish(dialog, dialog.KdbTools1.CentralSaveButton, dialog.KdbTools1.CentralSaveFileDialog, file)
                Dim central As New RMXPCZ.RMXDataDataSet.RecordCollection()
                central.ReadXml(file)
                Assert.Equal(New Object() {3, 5, 7, 1234}, central.Select(Function(row) row(0)))
            Finally
                dialog.Dispose()
                My.Settings.Reset()
            End Try
        End Using
    End Sub

    ' A central that cannot be opened (no port chosen) ends the job with the error in the manager's
    ' status and writes no file.
    <Fact>
    Public Sub ACentralJobWithNoPortShowsItsErrorAndEnds()
        My.Settings.RMXPort = ""
        Dim file As String = IO.Path.Combine(_folder, "central.msd")
        Using dialog As MainDialog = Manager()
            Try
                Finish(dialog, dialog.KdbTools1.CentralSaveButton, dialog.KdbTools1.CentralSaveFileDialog, file)
                Assert.Equal(StringDecoder.DecodeString(2001847075), dialog.KdbTools1.DBStatusLabel.Text)
                Assert.False(IO.File.Exists(file))
            Finally
                My.Settings.Reset()
            End Try
        End Using
    End Sub

    ' The stand-in is given its locos (number, group, kind, name) through the connected link, which
    ' is then disconnected again; the manager is opened on the link's port.
    Private Shared Function ManagerOnStandIn(ByVal pair As StandInPair, ByVal ParamArray locos()() As Object) As MainDialog
        Text.Encoding.RegisterProvider(New CodePages.CodePageProvider())
        LicenseModule.ActiveLicenseKind = LicenseModule.LicenseKind.Unlimited
        My.Settings.RMXPort = pair.PortName
        My.Settings.RMXWatchDog = False
        Dim link As New DeviceModule.PortSettings
        link.Connect(0)
        For Each loco As Object() In locos
            Assert.True(DeviceModule.CentralProxy.TryHandleCommand(CInt(loco(0)), CByte(loco(1)), CByte(loco(2)), CStr(loco(3)), False))
        Next
        link.Disconnect()
        Return Manager()
    End Function

    ' the monitor in RMX mode lists the locos anew when the sort item reloads the store's list
    <Fact>
    Public Sub SortItemReordersTheMonitorInRmxMode()
        AddLocos()
        My.Settings.LocoAlphaSorting = False
        My.Settings.MonitorRMXMode = True
        AppState.GetRmxStore().LoadRecords()
        AppState._dataCache.Start()
        Dim form As MainForm = New MainForm()
        Dim grid As DataGridView = CType(form.GroupItems.Controls(0), DataGridView)
        Dim names As Func(Of String()) = Function() grid.Rows.Cast(Of DataGridViewRow)().Select(Function(row) CStr(row.Cells(1).Value)).ToArray()
        Try
            form.Show()
            Assert.Equal(New String() {"Shunter", "Express", "Cargo"}, names())
            form.mmiLocoAlpha.PerformClick()
            Dim deadline As Date = Now.AddSeconds(5)
            Do Until names()(0) = "Cargo" OrElse Now > deadline
                Application.DoEvents()
            Loop
            Assert.Equal(New String() {"Cargo", "Express", "Shunter"}, names())
        Finally
            form.Close()
            My.Settings.Reset()
        End Try
    End Sub

    ' the Routen page's grid shows the database's loco list once the page is loaded
    <Fact>
    Public Sub LocoEditorGridShowsTheLocoList()
        AddLocos()
        Using form As New Form()
            Dim editor As New LocoEditor()
            form.Controls.Add(editor)
            form.Show()
            Assert.Equal(New Integer() {3, 5, 7}, editor._locoAllGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(row) CInt(row.Cells(0).Value)).OrderBy(Function(id) id))
        End Using
    End Sub

End Class
