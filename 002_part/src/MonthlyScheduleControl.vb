''' <summary>
''' One loco panel. SetMonth gives its slot (1 to 12 in the main window, matching LocoNo1-12; 21
''' and 22 in the central view and the loco editor), SetSelectedDay the loco number it shows. The
''' number of a slot 1 to 12 is kept in the store's category value of that slot, so the panel also
''' follows LocoNumberPersister. It shows the store's record of the loco: number, name and speed.
''' </summary>
Friend NotInheritable Class MonthlyScheduleControl
    Inherits UserControl

    Private WithEvents RMX As DeviceModule.Commands = AppState.GetRmxStore()
    Private ReadOnly _recordLabel As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .ForeColor = SystemColors.ControlText}
    Private _slot As Integer
    Private _loco As Integer

    Public Sub New()
        Controls.Add(_recordLabel)
    End Sub

    Public Sub SetMonth(ByVal slot As Integer)
        _slot = slot
        ' Only slots 1 to 12 have a category value in the store.
        If slot >= 1 AndAlso slot <= 12 Then
            _loco = RMX.GetCategoryValue(slot)
        End If
        ShowRecord()
    End Sub

    Public Sub SetSelectedDay(ByVal loco As Integer)
        _loco = loco
        RMX.SetCategoryValue(_slot, loco)
        ShowRecord()
    End Sub

    Private Sub OnCategoryChanged(ByRef index As Integer, ByRef value As Integer) Handles RMX.CategoryChanged
        If index = _slot Then
            _loco = value
            ShowRecord()
        End If
    End Sub

    Private Sub OnDisplayValueChanged(ByRef index As Integer, ByRef value As Integer) Handles RMX.DisplayValueChanged
        If index = _loco Then
            ShowRecord()
        End If
    End Sub

    Private Sub OnRecordsLoaded() Handles RMX.Initialized
        ShowRecord()
    End Sub

    Private Sub ShowRecord()
        ' Deferred store events come from the store's worker thread.
        If InvokeRequired Then
            BeginInvoke(New MethodInvoker(AddressOf ShowRecord))
        ElseIf _loco > 0 Then
            _recordLabel.Text = CStr(_loco) & vbCrLf & RMX.GetTagName(_loco) & vbCrLf & CStr(RMX.GetWeight(_loco))
        Else
            _recordLabel.Text = String.Empty
        End If
    End Sub

End Class
