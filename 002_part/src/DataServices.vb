Namespace DataServices

    ''' <summary>
    ''' The database named by AppState._connectionString. Prepare makes its folder, its file and the
    ''' tables of Schema.sql that are missing, once per database and run.
    ''' </summary>
    Public NotInheritable Class LocalDatabase

        Private Shared ReadOnly _prepared As New List(Of String)

        Friend Shared Sub Prepare(ByVal connection As SqlCeConnection)
            SyncLock _prepared
                If Not _prepared.Contains(connection.ConnectionString) Then
                    Dim builder As New Common.DbConnectionStringBuilder()
                    builder.ConnectionString = connection.ConnectionString
                    IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(CStr(builder("Data Source"))))
                    Dim command As New SqlCeCommand()
                    command.Connection = New SqlCeConnection()
                    command.Connection.ConnectionString = connection.ConnectionString
                    Using reader As New IO.StreamReader(GetType(LocalDatabase).Assembly.GetManifestResourceStream("Schema.sql"))
                        command.CommandText = reader.ReadToEnd()
                    End Using
                    command.Connection.Open()
                    Try
                        command.ExecuteNonQuery()
                    Finally
                        command.Connection.Close()
                    End Try
                    _prepared.Add(connection.ConnectionString)
                End If
            End SyncLock
        End Sub

        Private Shared Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim adapter As New SqlCeDataAdapter()
            adapter.SelectCommand = New SqlCeCommand()
            adapter.SelectCommand.Connection = New SqlCeConnection()
            adapter.SelectCommand.Connection.ConnectionString = AppState._connectionString
            adapter.SelectCommand.CommandText = sql
            For i As Integer = 0 To values.Length - 1
                adapter.SelectCommand.Parameters.Add(New SqlCeParameter("@p" & i, SqlDbType.Variant, 0, ParameterDirection.Input, True, 0, 0, Nothing, DataRowVersion.Current, values(i)))
            Next
            Prepare(adapter.SelectCommand.Connection)
            Dim table As New DataTable()
            adapter.Fill(table)
            Return table
        End Function

        ''' <summary>
        ''' The rows of table SM that meet the condition, as text: one line per row, holding the
        ''' named columns in the table's column order.
        ''' </summary>
        Public Function QueryTable(ByVal where As String, ByVal columns() As String) As String(,)
            Dim table As DataTable = Query("SELECT * FROM SM WHERE " & where)
            Dim picked() As DataColumn = table.Columns.Cast(Of DataColumn)().Where(Function(c) columns.Contains(c.ColumnName)).ToArray()
            Dim result(table.Rows.Count - 1, picked.Length - 1) As String
            For row As Integer = 0 To table.Rows.Count - 1
                For column As Integer = 0 To picked.Length - 1
                    result(row, column) = table.Rows(row)(picked(column)).ToString()
                Next
            Next
            Return result
        End Function

        ''' <summary>
        ''' The value of column in the first row of table whose keyColumn holds key, as text, or
        ''' Nothing when no row does.
        ''' </summary>
        Public Function LookUpValue(ByVal table As String, ByVal column As String, ByVal keyColumn As String, ByVal key As String) As String
            Dim rows As DataTable = Query("SELECT [" & column & "] FROM [" & table & "] WHERE [" & keyColumn & "] = @p0", key)
            If rows.Rows.Count = 0 Then
                Return Nothing
            End If
            Return rows.Rows(0)(0).ToString()
        End Function

    End Class

    ''' <summary>
    ''' KdbTools' jobs on the loco list: sync between the central and the database, the central's
    ''' list to and from a file, clearing the central, the database's list to a file and emptying
    ''' the database. Each runs on a BackgroundWorker, so its events come on the thread that
    ''' started it; progress carries a percentage and the loco's name.
    ''' </summary>
    Public NotInheritable Class CentralSyncService

        Public Event SyncProgress(ByVal percent As Integer, ByVal reason As String)
        Public Event CentralSaveProgress(ByVal percent As Integer, ByVal reason As String)
        Public Event CentralLoadProgress(ByVal percent As Integer, ByVal reason As String)
        Public Event CentralDeleteProgress(ByVal percent As Integer, ByVal reason As String)
        Public Event DbSaveProgress(ByVal percent As Integer, ByVal reason As String)
        Public Event DbDeleteProgress(ByVal percent As Integer, ByVal reason As String)
        Public Event SyncCompleted()
        Public Event SyncCancelled()
        Public Event SaveCompleted()
        Public Event LoadCompleted()
        Public Event CentralDeleteCompleted()
        Public Event CentralDeleteCancelled()
        Public Event DbDeleteCompleted()

        Private Enum Job
            Sync
            CentralSave
            CentralLoad
            CentralDelete
            DbSave
            DbDelete
        End Enum

        Private WithEvents _worker As New System.ComponentModel.BackgroundWorker()
        Private _job As Job
        Private _path As String

        Public Sub New()
            _worker.WorkerReportsProgress = True
            _worker.WorkerSupportsCancellation = True
        End Sub

        Public Sub StartSync()
            Start(Job.Sync, Nothing)
        End Sub

        Public Sub CancelSync()
            _worker.CancelAsync()
        End Sub

        Public Sub StartCentralSave(ByVal path As String)
            Start(Job.CentralSave, path)
        End Sub

        Public Sub StartCentralLoad(ByVal path As String)
            Start(Job.CentralLoad, path)
        End Sub

        Public Sub StartCentralDelete()
            Start(Job.CentralDelete, Nothing)
        End Sub

        Public Sub StartDbSave(ByVal path As String)
            Start(Job.DbSave, path)
        End Sub

        Public Sub StartDbDelete()
            Start(Job.DbDelete, Nothing)
        End Sub

        Private Sub Start(ByVal job As Job, ByVal path As String)
            _job = job
            _path = path
            _worker.RunWorkerAsync()
        End Sub

        Private Sub DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _worker.DoWork
            Dim gateway As New DataGateway()
            ' The manager runs while the central is disconnected: a central job opens the link on the
            ' central settings itself, licence exchange included, and closes it when the job ends.
            Dim central As Boolean = _job <> Job.DbSave AndAlso _job <> Job.DbDelete
            If central AndAlso Not DeviceModule.CentralLink.OpenPort(My.Settings.RMXPort, My.Settings.RMXBaudRate) Then
                Throw New IO.IOException(StringDecoder.DecodeString(2001847075))
            End If
            Try
                Select Case _job
                    Case Job.Sync
                        Sync(gateway, e)
                    Case Job.CentralSave
                        WriteList(ReadCentral(), _path)
                    Case Job.CentralLoad
                        Dim list As New RMXPCZ.RMXDataDataSet.RecordCollection()
                        list.ReadXml(_path)
                        For Each row As DataRow In list
                            SendToCentral(row, list.Rows.IndexOf(row), list.Rows.Count)
                        Next
                    Case Job.CentralDelete
                        DeviceModule.CentralLink.ClearAllChannels()
                        _worker.ReportProgress(100, String.Empty)
                    Case Job.DbSave
                        WriteList(gateway.GetDataById(), _path)
                    Case Job.DbDelete
                        Dim list As RMXPCZ.RMXDataDataSet.RecordCollection = gateway.GetDataById()
                        For Each row As DataRow In list.ToArray()
                            Report(list.Rows.IndexOf(row), list.Rows.Count, CStr(row(3)))
                            row.Delete()
                        Next
                        gateway.Update(list)
                End Select
            Finally
                If central Then DeviceModule.CentralLink.ClosePort()
            End Try
        End Sub

        ''' <summary>
        ''' Locos only in the database go to the central; every loco of the central is written to
        ''' the database with its flags, name, tag and the tag's code.
        ''' </summary>
        Private Sub Sync(ByVal gateway As DataGateway, ByVal e As System.ComponentModel.DoWorkEventArgs)
            Dim central As RMXPCZ.RMXDataDataSet.RecordCollection = ReadCentral()
            Dim database As RMXPCZ.RMXDataDataSet.RecordCollection = gateway.GetDataById()
            Dim total As Integer = database.Rows.Count + central.Rows.Count
            Dim done As Integer = 0
            For Each row As DataRow In database
                If _worker.CancellationPending Then
                    e.Cancel = True
                    Return
                End If
                If central.Rows.Find(row(0)) Is Nothing Then
                    SendToCentral(row, done, total)
                End If
                done += 1
            Next
            For Each row As DataRow In central
                If _worker.CancellationPending Then
                    e.Cancel = True
                    Return
                End If
                Dim target As DataRow = database.Rows.Find(row(0))
                If target Is Nothing Then
                    target = database.Rows.Add(row(0))
                End If
                target(1) = row(1)
                target(3) = row(3)
                target(17) = row(17)
                ' The loco's code is the one its tag has, as the store's SetTag looks it up.
                Dim code As String = AppState._database.LookUpValue(StringDecoder.DecodeString(2001828078), StringDecoder.DecodeString(2001828078), StringDecoder.DecodeString(2001829413), CStr(row(17)))
                If code IsNot Nothing Then
                    target(2) = CInt(code)
                End If
                Report(done, total, CStr(row(3)))
                done += 1
            Next
            gateway.Update(database)
        End Sub

        ''' <summary>
        ''' The central's list as loco records: id, flags, name and tag.
        ''' </summary>
        Private Function ReadCentral() As RMXPCZ.RMXDataDataSet.RecordCollection
            Dim modules() As DeviceModule.Commands.CommandInfo = Nothing
            Dim list As New RMXPCZ.RMXDataDataSet.RecordCollection()
            Dim count As Integer = DeviceModule.CentralLink.ReadModuleList(modules)
            For i As Integer = 0 To count - 1
                Dim row As DataRow = list.NewRow()
                row(0) = modules(i).Address
                row(1) = modules(i).Channel
                row(3) = modules(i).Text
                row(17) = modules(i).Bit
                list.Rows.Add(row)
            Next
            Return list
        End Function

        Private Sub SendToCentral(ByVal row As DataRow, ByVal index As Integer, ByVal total As Integer)
            DeviceModule.CentralLink.SendChannelName(CInt(row(0)), CByte(row(1)), CByte(row(17)), CStr(row(3)))
            Report(index, total, CStr(row(3)))
        End Sub

        Private Sub WriteList(ByVal list As RMXPCZ.RMXDataDataSet.RecordCollection, ByVal path As String)
            For Each row As DataRow In list
                Report(list.Rows.IndexOf(row), list.Rows.Count, CStr(row(3)))
            Next
            list.WriteXml(path)
        End Sub

        ''' <summary>
        ''' Item index of total done: 1 to 100 percent.
        ''' </summary>
        Private Sub Report(ByVal index As Integer, ByVal total As Integer, ByVal text As String)
            _worker.ReportProgress((index + 1) * 100 \ total, text)
        End Sub

        Private Sub RaiseProgress(ByVal percent As Integer, ByVal text As String)
            Select Case _job
                Case Job.Sync
                    RaiseEvent SyncProgress(percent, text)
                Case Job.CentralSave
                    RaiseEvent CentralSaveProgress(percent, text)
                Case Job.CentralLoad
                    RaiseEvent CentralLoadProgress(percent, text)
                Case Job.CentralDelete
                    RaiseEvent CentralDeleteProgress(percent, text)
                Case Job.DbSave
                    RaiseEvent DbSaveProgress(percent, text)
                Case Job.DbDelete
                    RaiseEvent DbDeleteProgress(percent, text)
            End Select
        End Sub

        Private Sub ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles _worker.ProgressChanged
            RaiseProgress(e.ProgressPercentage, CStr(e.UserState))
        End Sub

        ''' <summary>
        ''' A failed job reports its error's message, then ends as cancelled where the job has
        ''' such an event, else as completed.
        ''' </summary>
        Private Sub RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _worker.RunWorkerCompleted
            If e.Error IsNot Nothing Then
                RaiseProgress(100, e.Error.Message)
            End If
            Select Case _job
                Case Job.Sync
                    If e.Cancelled OrElse e.Error IsNot Nothing Then
                        RaiseEvent SyncCancelled()
                    Else
                        RaiseEvent SyncCompleted()
                    End If
                Case Job.CentralSave, Job.DbSave
                    RaiseEvent SaveCompleted()
                Case Job.CentralLoad
                    RaiseEvent LoadCompleted()
                Case Job.CentralDelete
                    If e.Error IsNot Nothing Then
                        RaiseEvent CentralDeleteCancelled()
                    Else
                        RaiseEvent CentralDeleteCompleted()
                    End If
                Case Job.DbDelete
                    RaiseEvent DbDeleteCompleted()
            End Select
        End Sub

    End Class

End Namespace
