''' <summary>
''' The bus monitor: one row per number with its value and bits. On an SX bus (SetSxBus) it shows
''' channels SetBusAddress to 111 from the store and follows StateNotified; in RMX mode it shows the
''' central's loco records with name and speed and follows StatusChanged. Out of monitor mode
''' (SetMonitorMode(False)) a click on a row picks its number: NumberPicked and Number_Click.
''' </summary>
Friend Class BusMonitor
    Inherits UserControl

    Public Event NumberPicked(ByVal number As Integer)
    Public Event Number_Click(ByVal number As Integer, ByVal value As Byte)

    Public Property AllByteTransferMode As Integer

    Private WithEvents SX As New DeviceModule.BitStore
    Private WithEvents RMX As DeviceModule.Commands = AppState.GetRmxStore()
    Private WithEvents Grid As New DataGridView
    Private _firstChannel As Byte
    Private _sxBus As Byte
    Private _rmxMode As Boolean
    Private _monitorMode As Boolean = True

    Public Sub New()
        Grid.Dock = DockStyle.Fill
        Grid.ReadOnly = True
        Grid.AllowUserToAddRows = False
        Grid.RowHeadersVisible = False
        Grid.ColumnHeadersVisible = False
        Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Grid.ColumnCount = 4
        Controls.Add(Grid)
        FillRows()
    End Sub

    Public Sub SetBusAddress(ByVal address As Byte)
        _firstChannel = address
        FillRows()
    End Sub

    Public Sub SetSxBus(ByVal bus As Byte)
        _sxBus = bus
        FillRows()
    End Sub

    Public Sub SetRmxMode(ByVal rmxMode As Boolean)
        _rmxMode = rmxMode
        FillRows()
    End Sub

    Public Sub SetMonitorEnabled(ByVal enabled As Boolean)
        Me.Enabled = enabled
    End Sub

    Public Sub SetMonitorMode(ByVal monitorMode As Boolean)
        _monitorMode = monitorMode
    End Sub

    Private Sub FillRows()
        Grid.Rows.Clear()
        If Not _rmxMode Then
            For channel As Integer = _firstChannel To 111
                Grid.Rows.Add(channel, Nothing, Nothing, Nothing)
                SetRow(Grid.Rows.Count - 1, SX.ReadState(CByte(channel), _sxBus))
            Next
        ElseIf RMX.GetRootCategory() IsNot Nothing Then
            For Each id As Integer In RMX.GetRootCategory()
                Grid.Rows.Add(id, RMX.GetTagName(id), Nothing, Nothing)
                SetRow(Grid.Rows.Count - 1, RMX.GetWeight(id))
            Next
        End If
    End Sub

    Private Sub SetRow(ByVal row As Integer, ByVal value As Integer)
        Grid.Rows(row).Cells(2).Value = value
        Grid.Rows(row).Cells(3).Value = Convert.ToString(value, 2).PadLeft(8, "0"c)
    End Sub

    Private Sub ShowValue(ByVal number As Integer, ByVal value As Integer)
        For Each row As DataGridViewRow In Grid.Rows
            If CInt(row.Cells(0).Value) = number Then SetRow(row.Index, value)
        Next
    End Sub

    Private Sub SX_StateNotified(ByVal channel As Byte, ByVal value As Byte, ByVal index As Byte) Handles SX.StateNotified
        If Not _rmxMode AndAlso index = _sxBus AndAlso IsHandleCreated Then BeginInvoke(New Action(Of Integer, Integer)(AddressOf ShowValue), CInt(channel), CInt(value))
    End Sub

    Private Sub RMX_StatusChanged(ByRef index As Integer, ByRef value As Integer) Handles RMX.StatusChanged
        If _rmxMode AndAlso IsHandleCreated Then BeginInvoke(New Action(Of Integer, Integer)(AddressOf ShowValue), index, value)
    End Sub

    ''' <summary>
    ''' A reload of the store's loco list (sort, delete, sync) is shown again; the store raises
    ''' Initialized on its worker thread, so the rows are refilled on the monitor's own thread.
    ''' </summary>
    Private Sub RMX_Initialized() Handles RMX.Initialized
        If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf FillRows))
    End Sub

    Private Sub Grid_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Grid.CellClick
        If _monitorMode Then Exit Sub
        RaiseEvent NumberPicked(CInt(Grid.Rows(e.RowIndex).Cells(0).Value))
        RaiseEvent Number_Click(CInt(Grid.Rows(e.RowIndex).Cells(0).Value), CByte(CInt(Grid.Rows(e.RowIndex).Cells(2).Value) And 255))
    End Sub

End Class
