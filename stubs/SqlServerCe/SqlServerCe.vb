' Stand-in for the compact database engine's data provider (namespace System.Data.SqlServerCe):
' the connection, command, parameter and data adapter the program uses, handing on to SQLite
' through Mono.Data.Sqlite (whose classes are sealed, so these wrap them).

Public NotInheritable Class SqlCeConnection
    Inherits DbConnection

    Friend ReadOnly Inner As New SqliteConnection()

    ''' <summary>
    ''' SQLite takes no Password (it would call sqlite3_key), and its file name gets the
    ''' platform's directory separator.
    ''' </summary>
    Public Overrides Property ConnectionString As String
        Get
            Return Inner.ConnectionString
        End Get
        Set(ByVal value As String)
            Dim builder As New DbConnectionStringBuilder()
            builder.ConnectionString = value
            builder.Remove("Password")
            If builder.ContainsKey("Data Source") Then
                builder("Data Source") = CStr(builder("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
            End If
            Inner.ConnectionString = builder.ConnectionString
        End Set
    End Property

    Public Overrides ReadOnly Property Database As String
        Get
            Return Inner.Database
        End Get
    End Property

    Public Overrides ReadOnly Property DataSource As String
        Get
            Return Inner.DataSource
        End Get
    End Property

    Public Overrides ReadOnly Property ServerVersion As String
        Get
            Return Inner.ServerVersion
        End Get
    End Property

    Public Overrides ReadOnly Property State As ConnectionState
        Get
            Return Inner.State
        End Get
    End Property

    Public Overrides Sub Open()
        Inner.Open()
    End Sub

    Public Overrides Sub Close()
        Inner.Close()
    End Sub

    Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
        Inner.ChangeDatabase(databaseName)
    End Sub

    Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
        Throw New NotSupportedException()
    End Function

    Protected Overrides Function CreateDbCommand() As DbCommand
        Return New SqlCeCommand() With {.Connection = Me}
    End Function

End Class

Public NotInheritable Class SqlCeTransaction
End Class

Public NotInheritable Class SqlCeCommand
    Inherits DbCommand

    Private ReadOnly _parameters As New SqlCeParameterCollection()

    Public Shadows Property Connection As SqlCeConnection
    Public Shadows Property Transaction As SqlCeTransaction
    Public Overrides Property CommandText As String
    Public Overrides Property CommandTimeout As Integer
    Public Overrides Property CommandType As CommandType = CommandType.Text
    Public Overrides Property DesignTimeVisible As Boolean
    Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None

    Public Shadows ReadOnly Property Parameters As SqlCeParameterCollection
        Get
            Return _parameters
        End Get
    End Property

    Protected Overrides Property DbConnection As DbConnection
        Get
            Return Connection
        End Get
        Set(ByVal value As DbConnection)
            Connection = CType(value, SqlCeConnection)
        End Set
    End Property

    Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
        Get
            Return _parameters
        End Get
    End Property

    Protected Overrides Property DbTransaction As DbTransaction
        Get
            Return Nothing
        End Get
        Set(ByVal value As DbTransaction)
        End Set
    End Property

    Public Overrides Sub Cancel()
    End Sub

    Public Overrides Sub Prepare()
    End Sub

    Protected Overrides Function CreateDbParameter() As DbParameter
        Return New SqlCeParameter()
    End Function

    Private Function ToSqlite() As SqliteCommand
        Dim command As New SqliteCommand(CommandText, Connection.Inner)
        For Each parameter As SqlCeParameter In _parameters
            command.Parameters.Add(New SqliteParameter(parameter.ParameterName, parameter.DbType) With {.Value = parameter.Value})
        Next
        Return command
    End Function

    Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
        Return ToSqlite().ExecuteReader(behavior)
    End Function

    Public Overrides Function ExecuteNonQuery() As Integer
        Return ToSqlite().ExecuteNonQuery()
    End Function

    Public Overrides Function ExecuteScalar() As Object
        Return ToSqlite().ExecuteScalar()
    End Function

End Class

Public NotInheritable Class SqlCeParameter
    Inherits DbParameter

    Public Sub New()
    End Sub

    ''' <summary>
    ''' SQLite knows no SqlDbType: Decimal, NVarChar and Bit become their DbType, any other type
    ''' leaves DbType.Object (bound by the value's type).
    ''' </summary>
    Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType, ByVal size As Integer, ByVal direction As ParameterDirection, ByVal isNullable As Boolean, ByVal precision As Byte, ByVal scale As Byte, ByVal sourceColumn As String, ByVal sourceVersion As DataRowVersion, ByVal value As Object)
        Me.ParameterName = parameterName
        Select Case dbType
            Case SqlDbType.Decimal : Me.DbType = Data.DbType.Decimal
            Case SqlDbType.NVarChar : Me.DbType = Data.DbType.String
            Case SqlDbType.Bit : Me.DbType = Data.DbType.Boolean
        End Select
        Me.Size = size
        Me.Direction = direction
        Me.IsNullable = isNullable
        Me.Precision = precision
        Me.Scale = scale
        Me.SourceColumn = sourceColumn
        Me.SourceVersion = sourceVersion
        Me.Value = value
    End Sub

    Public Overrides Property DbType As DbType = DbType.Object
    Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
    Public Overrides Property IsNullable As Boolean
    Public Overrides Property ParameterName As String
    Public Overrides Property Size As Integer
    Public Overrides Property SourceColumn As String
    Public Overrides Property SourceColumnNullMapping As Boolean
    Public Overrides Property Value As Object

    Public Overrides Sub ResetDbType()
        DbType = DbType.Object
    End Sub

End Class

Public NotInheritable Class SqlCeParameterCollection
    Inherits DbParameterCollection

    Private ReadOnly _items As New List(Of SqlCeParameter)()

    Public Overloads Function Add(ByVal value As SqlCeParameter) As SqlCeParameter
        _items.Add(value)
        Return value
    End Function

    Default Public Shadows Property Item(ByVal index As Integer) As SqlCeParameter
        Get
            Return _items(index)
        End Get
        Set(ByVal value As SqlCeParameter)
            _items(index) = value
        End Set
    End Property

    Public Overrides ReadOnly Property Count As Integer
        Get
            Return _items.Count
        End Get
    End Property

    Public Overrides ReadOnly Property SyncRoot As Object
        Get
            Return _items
        End Get
    End Property

    Public Overrides Function Add(ByVal value As Object) As Integer
        _items.Add(CType(value, SqlCeParameter))
        Return _items.Count - 1
    End Function

    Public Overrides Sub AddRange(ByVal values As Array)
        For Each value As Object In values
            Add(value)
        Next
    End Sub

    Public Overrides Sub Clear()
        _items.Clear()
    End Sub

    Public Overrides Function Contains(ByVal value As Object) As Boolean
        Return _items.Contains(TryCast(value, SqlCeParameter))
    End Function

    Public Overrides Function Contains(ByVal value As String) As Boolean
        Return IndexOf(value) >= 0
    End Function

    Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
        CType(_items, ICollection).CopyTo(array, index)
    End Sub

    Public Overrides Function GetEnumerator() As IEnumerator
        Return _items.GetEnumerator()
    End Function

    Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
        Return _items(index)
    End Function

    Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
        Return _items(IndexOf(parameterName))
    End Function

    Public Overrides Function IndexOf(ByVal value As Object) As Integer
        Return _items.IndexOf(TryCast(value, SqlCeParameter))
    End Function

    Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
        Return _items.FindIndex(Function(p) p.ParameterName = parameterName)
    End Function

    Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
        _items.Insert(index, CType(value, SqlCeParameter))
    End Sub

    Public Overrides Sub Remove(ByVal value As Object)
        _items.Remove(CType(value, SqlCeParameter))
    End Sub

    Public Overrides Sub RemoveAt(ByVal index As Integer)
        _items.RemoveAt(index)
    End Sub

    Public Overrides Sub RemoveAt(ByVal parameterName As String)
        _items.RemoveAt(IndexOf(parameterName))
    End Sub

    Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
        _items(index) = CType(value, SqlCeParameter)
    End Sub

    Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
        _items(IndexOf(parameterName)) = CType(value, SqlCeParameter)
    End Sub

End Class

Public NotInheritable Class SqlCeDataAdapter
    Inherits DbDataAdapter

    Public Shadows Property SelectCommand As SqlCeCommand
        Get
            Return CType(MyBase.SelectCommand, SqlCeCommand)
        End Get
        Set(ByVal value As SqlCeCommand)
            MyBase.SelectCommand = value
        End Set
    End Property

    Public Shadows Property InsertCommand As SqlCeCommand
        Get
            Return CType(MyBase.InsertCommand, SqlCeCommand)
        End Get
        Set(ByVal value As SqlCeCommand)
            MyBase.InsertCommand = value
        End Set
    End Property

    Public Shadows Property UpdateCommand As SqlCeCommand
        Get
            Return CType(MyBase.UpdateCommand, SqlCeCommand)
        End Get
        Set(ByVal value As SqlCeCommand)
            MyBase.UpdateCommand = value
        End Set
    End Property

    Public Shadows Property DeleteCommand As SqlCeCommand
        Get
            Return CType(MyBase.DeleteCommand, SqlCeCommand)
        End Get
        Set(ByVal value As SqlCeCommand)
            MyBase.DeleteCommand = value
        End Set
    End Property

End Class
