''' <summary>
''' What the program's table adapters share: a SqlCeDataAdapter on AppState._connectionString that
''' fills one typed table from the database table of the same name and writes its changes back.
''' </summary>
Public MustInherit Class TableAdapterBase(Of TTable As {DataTable, New})
    Inherits System.ComponentModel.Component

    Private ReadOnly _adapter As New SqlCeDataAdapter()

    Protected Sub New()
        _adapter.SelectCommand = New SqlCeCommand()
        _adapter.SelectCommand.Connection = New SqlCeConnection()
        Connection.ConnectionString = AppState._connectionString
        ClearBeforeFill = True
    End Sub

    Public ReadOnly Property Connection As SqlCeConnection
        Get
            Return _adapter.SelectCommand.Connection
        End Get
    End Property

    Public Property ClearBeforeFill As Boolean

    Public Sub SetActive(ByVal value As Boolean)
        ClearBeforeFill = value
    End Sub

    Public Function Fill(ByVal table As TTable) As Integer
        Return FillBy(table, "")
    End Function

    Public Function GetData() As TTable
        Return GetDataBy("")
    End Function

    Protected Function FillBy(ByVal table As TTable, ByVal orderBy As String) As Integer
        DataServices.LocalDatabase.Prepare(Connection)
        If ClearBeforeFill Then
            table.Clear()
        End If
        _adapter.SelectCommand.CommandText = "SELECT * FROM [" & table.TableName & "]" & orderBy
        Return _adapter.Fill(table)
    End Function

    Protected Function GetDataBy(ByVal orderBy As String) As TTable
        Dim table As New TTable()
        FillBy(table, orderBy)
        Return table
    End Function

    Public Function Update(ByVal dataSet As DataSet) As Integer
        Return Update(CType(dataSet.Tables(New TTable().TableName), TTable))
    End Function

    ''' <summary>
    ''' Writes the table's added, changed and deleted rows. A row is found by its primary key, or
    ''' by all its columns where the table has none.
    ''' </summary>
    Public Function Update(ByVal table As TTable) As Integer
        DataServices.LocalDatabase.Prepare(Connection)
        Dim keys() As DataColumn = table.PrimaryKey
        If keys.Length = 0 Then
            keys = table.Columns.Cast(Of DataColumn)().ToArray()
        End If
        Dim names As New List(Of String)
        Dim values As New List(Of String)
        Dim sets As New List(Of String)
        Dim where As New List(Of String)
        Dim insert As SqlCeCommand = NewCommand()
        Dim change As SqlCeCommand = NewCommand()
        Dim delete As SqlCeCommand = NewCommand()
        For Each column As DataColumn In table.Columns
            names.Add("[" & column.ColumnName & "]")
            values.Add("@p" & column.Ordinal)
            sets.Add(names.Last() & " = " & values.Last())
            insert.Parameters.Add(NewParameter(values.Last(), column, DataRowVersion.Current))
            change.Parameters.Add(NewParameter(values.Last(), column, DataRowVersion.Current))
        Next
        For Each column As DataColumn In keys
            where.Add("[" & column.ColumnName & "] = @k" & column.Ordinal)
            change.Parameters.Add(NewParameter("@k" & column.Ordinal, column, DataRowVersion.Original))
            delete.Parameters.Add(NewParameter("@k" & column.Ordinal, column, DataRowVersion.Original))
        Next
        insert.CommandText = "INSERT INTO [" & table.TableName & "] (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", values) & ")"
        change.CommandText = "UPDATE [" & table.TableName & "] SET " & String.Join(", ", sets) & " WHERE " & String.Join(" AND ", where)
        delete.CommandText = "DELETE FROM [" & table.TableName & "] WHERE " & String.Join(" AND ", where)
        _adapter.InsertCommand = insert
        _adapter.UpdateCommand = change
        _adapter.DeleteCommand = delete
        Return _adapter.Update(table)
    End Function

    Private Function NewCommand() As SqlCeCommand
        Dim command As New SqlCeCommand()
        command.Connection = Connection
        Return command
    End Function

    Private Shared Function NewParameter(ByVal name As String, ByVal column As DataColumn, ByVal version As DataRowVersion) As SqlCeParameter
        Return New SqlCeParameter(name, SqlDbType.Variant, 0, ParameterDirection.Input, True, 0, 0, column.ColumnName, version, Nothing)
    End Function

End Class

Public NotInheritable Class SwitchBoardTableAdapter
    Inherits TableAdapterBase(Of RMXPCZ.RMXDataDataSet.SwitchBoardDataTable)
End Class

''' <summary>
''' ExtendedSolver's link table.
''' </summary>
Public NotInheritable Class DataStore
    Inherits TableAdapterBase(Of RMXPCZ.RMXDataDataSet.OpenTonWX2DataTable)
End Class

''' <summary>
''' LocoEditor's loco list.
''' </summary>
Public NotInheritable Class ComponentBundle
    Inherits TableAdapterBase(Of RMXPCZ.RMXDataDataSet.RecordCollection)
End Class

''' <summary>
''' LocoEditor's tag names.
''' </summary>
Public NotInheritable Class BindingHost
    Inherits TableAdapterBase(Of RMXPCZ.RMXDataDataSet.OpModeNamesDataTable)
End Class

''' <summary>
''' The loco list as Commands.LoadRecords reads it: fill and get, by name or by id.
''' </summary>
Public NotInheritable Class DataGateway
    Inherits TableAdapterBase(Of RMXPCZ.RMXDataDataSet.RecordCollection)

    Private Const ByName As String = " ORDER BY [2001815365]"
    Private Const ById As String = " ORDER BY [2001815437]"

    Public Function GetConnection() As SqlCeConnection
        Return Connection
    End Function

    Public Function FillByName(ByVal table As RMXPCZ.RMXDataDataSet.RecordCollection) As Integer
        Return FillBy(table, ByName)
    End Function

    Public Function GetDataByName() As RMXPCZ.RMXDataDataSet.RecordCollection
        Return GetDataBy(ByName)
    End Function

    Public Function FillById(ByVal table As RMXPCZ.RMXDataDataSet.RecordCollection) As Integer
        Return FillBy(table, ById)
    End Function

    Public Function GetDataById() As RMXPCZ.RMXDataDataSet.RecordCollection
        Return GetDataBy(ById)
    End Function

End Class

''' <summary>
''' Holds CentralHeaderView's table adapters; only SwitchBoard has one.
''' </summary>
Public NotInheritable Class TableAdapterManager
    Inherits System.ComponentModel.Component

    Public Enum ManagerUpdateMode
        InsertUpdateDelete
    End Enum

    Public Property BackupDataSetBeforeUpdate As Boolean
    Public Property UpdateOrder As ManagerUpdateMode
    Public Property SwitchBoardTableAdapter As SwitchBoardTableAdapter
    Public Property BackUpControllerTableAdapter As System.ComponentModel.Component
    Public Property ControllerTypesTableAdapter As System.ComponentModel.Component
    Public Property JunctionsTableAdapter As System.ComponentModel.Component
    Public Property MacrosTableAdapter As System.ComponentModel.Component
    Public Property PointsTableAdapter As System.ComponentModel.Component
    Public Property RMXSignalsTableAdapter As System.ComponentModel.Component
    Public Property SignalBoardTableAdapter As System.ComponentModel.Component
    Public Property TrackDisplayTableAdapter As System.ComponentModel.Component

End Class
