''' <summary>
''' The loco panels and the CounterChannel each one drives its loco through. Each test works on its
''' own database (AppState._connectionString), whose table of codes gives kind 28 the code 28: 28
''' speed steps, the limit of a loco of that kind.
''' </summary>
Public Class LocoPanelTests
    Implements IDisposable

    Private ReadOnly _folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private ReadOnly _connectionString As String = AppState._connectionString
    Private ReadOnly _store As DeviceModule.Commands = AppState.GetRmxStore()
    Private ReadOnly _weights As New List(Of Integer)

    Public Sub New()
        AppState._connectionString = "Data Source=" & _folder & "\RMX\MAIN.dbm"
        AppState._dataCache.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppState._dataCache.Stop()
        AppState._connectionString = _connectionString
        IO.Directory.Delete(_folder, True)
    End Sub

    ' a channel bound to a loco of kind 28, as the link makes it known, at an index no panel has
    Private Function Bound(ByVal loco As Integer, ByVal index As Integer) As DeviceModule.CounterChannel
        _store.SetTag(loco, 0)
        _store.SetTag(loco, 28)
        Dim channel As New DeviceModule.CounterChannel
        channel.Bind(loco, index)
        Return channel
    End Function

    ' the stand-in has received text; meanwhile the window handles the events of the store
    Private Shared Function Received(ByVal pair As StandInPair, ByVal text As String) As Boolean
        Return MainFormTests.Pump(Function() pair.WaitFor(text, 0))
    End Function

    ' behind the licence check (the test sets it), with the central stand-in: loco 77 known at the
    ' central is picked in panel 1; two speed steps, a mode, a function and the stop go out as
    ' commands 24 and 28 to its SX address, the central's own speed and functions show in the
    ' panel, and loco 0 empties it
    <Fact>
    Public Sub PanelOneDrivesTheLocoItsNumberPicks()
        Using pair As New StandInPair("central")
            LicenseModule.ActiveLicenseKind = LicenseModule.LicenseKind.Unlimited
            My.Settings.RMXPort = pair.PortName
            Dim form As MainForm = New MainForm()
            Dim panel As MonthlyScheduleControl = form.DetailsPane
            Try
                form.Show()
                form.MachineStop.PerformClick()
                Assert.True(MainFormTests.Pump(Function() form.tsmiStop.Enabled))
                form.tsmiStop.PerformClick()
                Assert.True(pair.WaitFor("< 7D 06 03 00 80 F8"))
                Assert.True(DeviceModule.CentralProxy.TryHandleCommand(77, 1, 28, "", False))
                panel.LocoBox.Value = 77
                panel.FasterButton.PerformClick()
                panel.FasterButton.PerformClick()
                Assert.True(Received(pair, "< 7D 07 24 01 01 00 5E"))
                Assert.True(Received(pair, "< 7D 07 24 01 02 00 5D"))
                panel.ModeBox.Value = 1
                Assert.True(Received(pair, "< 7D 07 24 01 02 01 5C"))
                panel.FunctionBoxes(1).Checked = True
                Assert.True(Received(pair, "< 7D 08 28 01 02 00 00 5E"))
                panel.StopBox.Checked = True
                Assert.True(Received(pair, "< 7D 07 24 01 00 01 5E"))
                pair.Type("send 24 01 05 01")
                pair.Type("send 28 01 0A 00 00")
                Assert.True(MainFormTests.Pump(Function() panel.RecordLabel.Text.EndsWith(vbCrLf & "5") AndAlso Not panel.StopBox.Checked AndAlso panel.FunctionBoxes(3).Checked AndAlso panel.FunctionBoxes(1).Checked))
                Assert.Equal(77, _store.GetCategoryValue(1))
                panel.LocoBox.Value = 0
                Assert.Equal(String.Empty, panel.RecordLabel.Text)
                Assert.False(panel.FasterButton.Visible)
            Finally
                form.CU.Disconnect()
                form.Close()
                My.Settings.Reset()
            End Try
        End Using
    End Sub

    ' a step past the limit (28) or below 0 is refused, not clamped; a channel bound to no loco
    ' (0) sets nothing
    <Fact>
    Public Sub AddCountAndSubtractCountRefuseToLeaveTheRange()
        Dim values As New List(Of String)
        Dim handler As DeviceModule.CounterChannel.ChannelValueHandler = Sub(channel, value, index) values.Add(channel & ":" & value)
        Dim channel201 As DeviceModule.CounterChannel = Bound(201, 13)
        Dim none As New DeviceModule.CounterChannel
        none.Bind(0, 16)
        AddHandler DeviceModule.CounterChannel.ChannelValueChanged, handler
        Try
            channel201.AddCount(25)
            channel201.AddCount(5)
            channel201.AddCount(3)
            channel201.SubtractCount(29)
            channel201.SubtractCount(28)
            none.AddCount(1)
            none.StartUpCounting()
        Finally
            RemoveHandler DeviceModule.CounterChannel.ChannelValueChanged, handler
        End Try
        Assert.Equal(New String() {"201:25", "201:28", "201:0"}, values)
    End Sub

    ' a speed the central sets is adopted when it differs from what the channel queued, and the
    ' run state is reset; while a step drive is in progress it is only reported; both at the
    ' channel's index
    <Fact>
    Public Sub CountInputIsAdoptedUnlessADriveIsInProgress()
        Dim counts As New List(Of Integer)
        Dim runs As New List(Of Boolean)
        Dim channel As DeviceModule.CounterChannel = Bound(202, 14)
        AddHandler channel.CountChanged, Sub(value, index)
                                             If index = 14 Then SyncLock counts : counts.Add(value) : End SyncLock
                                         End Sub
        AddHandler channel.RunStateChanged, Sub(loco, stopped) runs.Add(stopped)
        channel.AddCount(4)
        Assert.True(MainFormTests.Pump(Function() counts.Contains(4)))
        Assert.Empty(runs)
        _store.SetWeight(202, 9)
        Assert.True(MainFormTests.Pump(Function() counts.Contains(9)))
        Assert.Equal(New Boolean() {False}, runs)
        channel.AddCount(1)
        Assert.True(MainFormTests.Pump(Function() _store.GetWeight(202) = 10))
        channel.SetUpRate(100)
        channel.StartUpCounting()
        Assert.True(MainFormTests.Pump(Function() counts.Contains(11)))
        _store.SetWeight(202, 5)
        Assert.True(MainFormTests.Pump(Function() counts.Contains(5)))
        channel.ClearChannel()
        channel.AddCount(1)
        Assert.True(MainFormTests.Pump(Function() _store.GetWeight(202) = 12))
        Assert.Equal(New Boolean() {False}, runs)
    End Sub

    ' stop with a down rate and resume with an up rate: the timers step the speed one by one to 0
    ' and back to the speed before the stop, then stop
    <Fact>
    Public Sub TimersRampTheSpeedToItsValue()
        Dim channel As DeviceModule.CounterChannel = Bound(203, 15)
        channel.AddCount(3)
        Assert.True(MainFormTests.Pump(Function() _store.GetWeight(203) = 3))
        AddHandler DeviceModule.Commands.StatusChanged, AddressOf OnWeight
        Try
            channel.SetDownRate(1)
            channel.SetStopped(True)
            Assert.True(MainFormTests.Pump(Function() _store.GetWeight(203) = 0))
            channel.SetUpRate(1)
            channel.SetStopped(False)
            Assert.True(MainFormTests.Pump(Function() _store.GetWeight(203) = 3))
            Threading.Thread.Sleep(300)
        Finally
            RemoveHandler DeviceModule.Commands.StatusChanged, AddressOf OnWeight
        End Try
        Assert.Equal(New Integer() {2, 1, 0, 1, 2, 3}, _weights)
    End Sub

    Private Sub OnWeight(ByRef index As Integer, ByRef value As Integer)
        If index = 203 Then _weights.Add(value)
    End Sub

End Class
