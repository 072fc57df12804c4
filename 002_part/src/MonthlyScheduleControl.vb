''' <summary>
''' One loco panel. SetSlot gives its slot (1 to 12 in the main window, matching LocoNo1-12; 21
''' and 22 in the central view and the loco editor), SetLoco the loco number it shows, which
''' the number box at its top also sets. The number of a slot 1 to 12 is kept in the store's
''' category value of that slot, so the panel also follows LocoNumberPersister. It shows the
''' store's record of the loco (number, name and speed) and drives it through its CounterChannel:
''' speed down and up, stop and resume, the mode (the loco's state value, 0 or 1 as the solvers
''' take it) and the function bits 0 to 23, following what the central reports. Loco 0 leaves the
''' panel empty.
''' </summary>
Friend NotInheritable Class MonthlyScheduleControl
    Inherits UserControl

    Private WithEvents RMX As DeviceModule.Commands = AppState.GetRmxStore()
    Private WithEvents _throttle As New DeviceModule.CounterChannel
    Friend WithEvents LocoBox As New NumericUpDown With {.Maximum = 9999, .Dock = DockStyle.Top}
    Friend ReadOnly RecordLabel As New Label With {.Dock = DockStyle.Top, .Height = 64, .TextAlign = ContentAlignment.MiddleCenter, .ForeColor = SystemColors.ControlText, .BackColor = SystemColors.Window}
    Private ReadOnly _drivePanel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .Visible = False, .ForeColor = SystemColors.ControlText}
    Friend WithEvents SlowerButton As New Button With {.Text = "-", .Width = 36, .Margin = New Padding(2)}
    Friend WithEvents StopBox As New CheckBox With {.Text = "Stop", .Appearance = Appearance.Button, .TextAlign = ContentAlignment.MiddleCenter, .Width = 56, .Margin = New Padding(2)}
    Friend WithEvents FasterButton As New Button With {.Text = "+", .Width = 36, .Margin = New Padding(2)}
    Friend WithEvents ModeBox As New NumericUpDown With {.Maximum = 1, .Width = 52, .Margin = New Padding(2)}
    Friend ReadOnly FunctionBoxes(23) As CheckBox
    Private _slot As Integer
    Private _loco As Integer
    ''' <summary>
    ''' What the loco's channel last reported, so events from other threads never read the controls.
    ''' </summary>
    Private _speed, _mode, _bits As Integer
    Private _stopped As Boolean
    ''' <summary>
    ''' Set while ShowRecord puts the reported values into the controls, whose change events then
    ''' send nothing.
    ''' </summary>
    Private _showing As Boolean

    Public Sub New()
        BorderStyle = BorderStyle.FixedSingle
        _drivePanel.Controls.AddRange(New Control() {SlowerButton, StopBox, FasterButton, ModeBox})
        _drivePanel.SetFlowBreak(ModeBox, True)
        For bit As Integer = 0 To 23
            FunctionBoxes(bit) = New CheckBox With {.Text = CStr(bit), .Width = 44, .Margin = New Padding(2)}
            AddHandler FunctionBoxes(bit).CheckedChanged, AddressOf OnFunctionChanged
            _drivePanel.Controls.Add(FunctionBoxes(bit))
        Next
        Controls.Add(_drivePanel)
        Controls.Add(RecordLabel)
        Controls.Add(LocoBox)
    End Sub

    Public Sub SetSlot(ByVal slot As Integer)
        _slot = slot
        ' Only slots 1 to 12 have a category value in the store.
        If slot >= 1 AndAlso slot <= 12 Then
            _loco = RMX.GetCategoryValue(slot)
        End If
        ShowLoco(_loco)
    End Sub

    Public Sub SetLoco(ByVal loco As Integer)
        ShowLoco(loco)
        RMX.SetCategoryValue(_slot, loco)
    End Sub

    ''' <summary>
    ''' Binds the channel to the loco, at the panel's slot, and takes the loco's state from the store.
    ''' </summary>
    Private Sub ShowLoco(ByVal loco As Integer)
        _loco = loco
        _throttle.Bind(loco, _slot)
        _speed = RMX.GetWeight(loco)
        _mode = RMX.ReadCounter(loco)
        _bits = RMX.GetPriority(loco) Or RMX.GetCount(loco) << 8 Or RMX.GetOffset(loco) << 16
        _stopped = False
        ShowRecord()
    End Sub

    Private Sub OnCategoryChanged(ByRef index As Integer, ByRef value As Integer) Handles RMX.CategoryChanged
        If index = _slot AndAlso value <> _loco Then
            ShowLoco(value)
        End If
    End Sub

    ''' <summary>
    ''' The central reports the loco's link once it knows the loco, and with it the kind whose speed
    ''' steps are the channel's limit: the channel is bound again.
    ''' </summary>
    Private Sub OnLinkChanged(ByRef index As Integer, ByRef value As Integer) Handles RMX.PositionChanged
        If index = _loco AndAlso _loco > 0 Then
            ShowLoco(_loco)
        End If
    End Sub

    Private Sub OnRecordsLoaded() Handles RMX.Initialized
        ShowLoco(_loco)
    End Sub

    Private Sub OnLocoBoxChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LocoBox.ValueChanged
        If Not _showing AndAlso CInt(LocoBox.Value) <> _loco Then
            SetLoco(CInt(LocoBox.Value))
        End If
    End Sub

    Private Sub OnSlowerClick(ByVal sender As Object, ByVal e As EventArgs) Handles SlowerButton.Click
        _throttle.SubtractCount(1)
    End Sub

    Private Sub OnFasterClick(ByVal sender As Object, ByVal e As EventArgs) Handles FasterButton.Click
        _throttle.AddCount(1)
    End Sub

    Private Sub OnStopChanged(ByVal sender As Object, ByVal e As EventArgs) Handles StopBox.CheckedChanged
        If Not _showing Then _throttle.SetStopped(StopBox.Checked)
    End Sub

    Private Sub OnModeBoxChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ModeBox.ValueChanged
        If Not _showing Then RMX.QueueValueWrite(_loco, CInt(ModeBox.Value))
    End Sub

    ''' <summary>
    ''' A function box sends the byte of its group of eight: bits 0 to 7 as the loco's priority,
    ''' 8 to 15 as its count, 16 to 23 as its offset.
    ''' </summary>
    Private Sub OnFunctionChanged(ByVal sender As Object, ByVal e As EventArgs)
        If _showing Then Return
        Dim group As Integer = Array.IndexOf(FunctionBoxes, sender) \ 8
        Dim value As Integer = 0
        For bit As Integer = 0 To 7
            If FunctionBoxes(group * 8 + bit).Checked Then value = value Or 1 << bit
        Next
        Select Case group
            Case 0 : RMX.QueueValueChanged(_loco, value)
            Case 1 : RMX.QueueSourceValue(_loco, value)
            Case 2 : RMX.QueueStateChange(_loco, value)
        End Select
    End Sub

    Private Sub OnCountChanged(ByVal value As Integer, ByVal index As Integer) Handles _throttle.CountChanged
        _speed = value
        ShowRecord()
    End Sub

    Private Sub OnChannelValueChanged(ByVal channel As Integer, ByVal value As Integer, ByVal index As Integer) Handles _throttle.ChannelValueChanged
        If channel = _loco Then
            _speed = value
            ShowRecord()
        End If
    End Sub

    Private Sub OnBitChanged(ByVal channel As Integer, ByVal bit As Integer, ByVal state As Boolean) Handles _throttle.BitChanged
        _bits = If(state, _bits Or 1 << bit, _bits And Not 1 << bit)
        ShowRecord()
    End Sub

    Private Sub OnModeChanged(ByVal channel As Integer, ByVal mode As Integer) Handles _throttle.ModeChanged
        _mode = mode
        ShowRecord()
    End Sub

    Private Sub OnRunStateChanged(ByVal channel As Integer, ByVal stopped As Boolean) Handles _throttle.RunStateChanged
        _stopped = stopped
        ShowRecord()
    End Sub

    ''' <summary>
    ''' A disposed panel lets go of its loco and of the store's events.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            _throttle.Bind(0, _slot)
            _throttle = Nothing
            RMX = Nothing
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub ShowRecord()
        ' Deferred store events come from the store's worker thread; a panel without a window (not
        ' shown yet, or disposed) is updated in place.
        If InvokeRequired AndAlso IsHandleCreated Then
            BeginInvoke(New MethodInvoker(AddressOf ShowRecord))
            Return
        End If
        _showing = True
        LocoBox.Value = _loco
        _drivePanel.Visible = _loco > 0
        If _loco > 0 Then
            RecordLabel.Text = CStr(_loco) & vbCrLf & RMX.GetTagName(_loco) & vbCrLf & CStr(_speed)
            StopBox.Checked = _stopped
            ModeBox.Value = Math.Min(_mode, 1)
            For bit As Integer = 0 To 23
                FunctionBoxes(bit).Checked = (_bits >> bit And 1) = 1
            Next
        Else
            RecordLabel.Text = String.Empty
        End If
        _showing = False
    End Sub

End Class
