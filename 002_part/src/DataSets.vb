Namespace RMXPCZ

    ''' <summary>
    ''' The tables of the program's database (Schema.sql), each table named as in the database.
    ''' Tables and columns the screens bind by hidden string carry that string's number as name.
    ''' </summary>
    Public Class RMXDataDataSet
        Inherits DataSet

        Public Sub New()
            Tables.Add(New LocoTable())
            Tables.Add(New SwitchBoardDataTable())
            Tables.Add(New OpenTonWX2DataTable())
            Tables.Add(New RecordCollection())
            Tables.Add(New OpModeNamesDataTable())
        End Sub

        Public ReadOnly Property SwitchBoard As SwitchBoardDataTable
            Get
                Return CType(Tables("SwitchBoard"), SwitchBoardDataTable)
            End Get
        End Property

        Public ReadOnly Property OpenTonWX2 As OpenTonWX2DataTable
            Get
                Return CType(Tables("OpenTonWX2"), OpenTonWX2DataTable)
            End Get
        End Property

        Public Function GetLocoRecords() As RecordCollection
            Return CType(Tables("2001827872"), RecordCollection)
        End Function

        ''' <summary>
        ''' Adds columns of one type; each defaults to its type's empty value, so rows made in code
        ''' read back without DBNull.
        ''' </summary>
        Friend Shared Sub AddColumns(ByVal table As DataTable, ByVal type As Type, ByVal ParamArray names() As String)
            For Each name As String In names
                table.Columns.Add(name, type).DefaultValue = If(type Is GetType(String), "", Activator.CreateInstance(type))
            Next
        End Sub

        ''' <summary>
        ''' The database table Locos, read and written by RmxDataTableAdapter.
        ''' </summary>
        Public Class LocoTable
            Inherits TypedTableBase(Of DataRow)

            Public Sub New()
                TableName = "ks"
                AddColumns(Me, GetType(Decimal), "LocoAdrID")
                AddColumns(Me, GetType(String), "Text")
                AddColumns(Me, GetType(Boolean), "Checked")
                AddColumns(Me, GetType(String), "Text2")
                AddColumns(Me, GetType(Boolean), "Checked2")
                PrimaryKey = New DataColumn() {Columns(0)}
            End Sub
        End Class

        ''' <summary>
        ''' One row per switcher shown in CentralHeaderView.
        ''' </summary>
        Public Class SwitchBoardDataTable
            Inherits TypedTableBase(Of DataRow)

            Public Sub New()
                TableName = "SwitchBoard"
                AddColumns(Me, GetType(Integer), "LocoID")
                AddColumns(Me, GetType(Byte), "LocoTheme")
            End Sub
        End Class

        ''' <summary>
        ''' The link table of ExtendedSolver: a code, its tone, the two link flags and the enable
        ''' flags of slots 1 to 8, in that column order.
        ''' </summary>
        Public Class OpenTonWX2DataTable
            Inherits TypedTableBase(Of DataRow)

            Public Sub New()
                TableName = "OpenTonWX2"
                AddColumns(Me, GetType(Integer), "Code")
                AddColumns(Me, GetType(Byte), "Tone")
                AddColumns(Me, GetType(Boolean), "Link1", "Link2", "Slot1", "Slot2", "Slot3", "Slot4", "Slot5", "Slot6", "Slot7", "Slot8")
                PrimaryKey = New DataColumn() {Columns(0)}
            End Sub
        End Class

        ''' <summary>
        ''' The loco list: LoadRecords reads columns 0 to 17 by position (id, flags, code, name,
        ''' level, group, the eleven category flags 2 to 12, tag); LocoEditor binds the rest.
        ''' </summary>
        Public Class RecordCollection
            Inherits TypedTableBase(Of DataRow)

            Public Sub New()
                TableName = "2001827872"
                AddColumns(Me, GetType(Integer), "2001815437", "2001815313", "2001828078")
                AddColumns(Me, GetType(String), "2001815365")
                AddColumns(Me, GetType(Integer), "2001828643", "2001829117")
                AddColumns(Me, GetType(Boolean), "2001828601", "2001828506", "2001828543", "2001828446", "2001828449", "2001828354", "2001828389", "2001828804", "2001828839", "2001828742", "2001828777")
                AddColumns(Me, GetType(Integer), "2001829413", "2001815342")
                AddColumns(Me, GetType(Boolean), "2001828011")
                AddColumns(Me, GetType(Integer), "2001827950")
                AddColumns(Me, GetType(Boolean), "2001816164", "2001829328", "2001829353", "2001816249", "2001816226", "2001816239", "2001816152", "2001816133", "2001816142", "2001816187")
                PrimaryKey = New DataColumn() {Columns(0)}
            End Sub
        End Class

        ''' <summary>
        ''' The names of the tags a loco record refers to (LocoEditor's type list).
        ''' </summary>
        Public Class OpModeNamesDataTable
            Inherits TypedTableBase(Of DataRow)

            Public Sub New()
                TableName = "2001829871"
                AddColumns(Me, GetType(Integer), "2001829413")
                AddColumns(Me, GetType(String), "2001829827")
                PrimaryKey = New DataColumn() {Columns(0)}
            End Sub
        End Class

    End Class

    ''' <summary>
    ''' Signal types for OptionsPanel and PreferencesDialog: groups (2001810711), their signals
    ''' (2001811109, relation 2001811222) and each signal's code mappings (relation 2001811401).
    ''' </summary>
    Public Class SignalDataSet
        Inherits DataSet

        Public Sub New()
            Dim groups As New DataTable("2001810711")
            RMXDataDataSet.AddColumns(groups, GetType(Integer), "ID", "2001805556")
            RMXDataDataSet.AddColumns(groups, GetType(String), "2001817961")
            groups.PrimaryKey = New DataColumn() {groups.Columns(0)}
            Tables.Add(groups)
            Tables.Add(New SignalTable())
            Tables.Add(New MappingTable())
            Relations.Add("2001811222", groups.Columns("ID"), GetSignalTable().Columns("ParentID"))
            Relations.Add("2001811401", GetSignalTable().Columns("Code"), GetMappingTable().Columns("Code"))
        End Sub

        Public Function GetSignalTable() As SignalTable
            Return CType(Tables("2001811109"), SignalTable)
        End Function

        Public Function GetMappingTable() As MappingTable
            Return CType(Tables("Mapping"), MappingTable)
        End Function

        Public Class SignalTable
            Inherits TypedTableBase(Of SignalRow)

            Public Sub New()
                TableName = "2001811109"
                RMXDataDataSet.AddColumns(Me, GetType(Byte), "Code")
                RMXDataDataSet.AddColumns(Me, GetType(Integer), "ParentID", "2001805556")
                RMXDataDataSet.AddColumns(Me, GetType(String), "2001817961")
                RMXDataDataSet.AddColumns(Me, GetType(Integer), "2001810230")
                PrimaryKey = New DataColumn() {Columns(0)}
            End Sub

            Public Function FindByCode(ByVal code As Byte) As SignalRow
                Return CType(Rows.Find(code), SignalRow)
            End Function

            Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
                Return New SignalRow(builder)
            End Function

            Protected Overrides Function GetRowType() As Type
                Return GetType(SignalRow)
            End Function
        End Class

        Public Class SignalRow
            Inherits DataRow

            Friend Sub New(ByVal builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub
        End Class

        Public Class MappingTable
            Inherits TypedTableBase(Of DataRow)

            Public Sub New()
                TableName = "Mapping"
                RMXDataDataSet.AddColumns(Me, GetType(Byte), "Code")
                RMXDataDataSet.AddColumns(Me, GetType(Integer), "2001810230")
                RMXDataDataSet.AddColumns(Me, GetType(Boolean), "2001810675", "2001810624")
            End Sub
        End Class

    End Class

End Namespace
