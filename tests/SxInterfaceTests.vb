''' <summary>
''' The SX interface (HsxInterface, the program's HsxController) against the device stand-in's SX
''' interface modes, one test per protocol family. Each begins behind the licence check: the
''' connected flag is set as a central connection sets it. Driver bus b maps to store bus 3 + b.
''' </summary>
Public Class SxInterfaceTests
    Implements IDisposable

    Private ReadOnly _store As DeviceModule.Commands = AppState.GetRmxStore()
    Private ReadOnly _bits As New DeviceModule.BitStore
    Private _pair As StandInPair

    Private Sub Connect(ByVal mode As String, ByVal kind As ProtocolTypes.InterfaceType)
        _pair = New StandInPair(mode)
        My.Settings.HSXPort = _pair.PortName
        My.Settings.HSXBaudRate = 9600
        My.Settings.HSXBus0 = 3
        My.Settings.HSXBus1 = 4
        My.Settings.HSXBus0Enabled = True
        My.Settings.HSXBus1Enabled = True
        _store.SetConnectedFlag(True)
        DeviceModule.HsxInterface.SetInterfaceType(kind)
        DeviceModule.HsxInterface.ConnectDriver()
        Assert.True(_store.GetHsxFlag())
    End Sub

    Private Shared Function WaitUntil(ByVal condition As Func(Of Boolean)) As Boolean
        Dim deadline As Date = Now.AddSeconds(5)
        Do Until condition()
            If Now > deadline Then Return False
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    <Fact>
    Public Sub PolledInterfaceReadsIntoTheStoreAndWritesItsChanges()
        Connect("polled", ProtocolTypes.InterfaceType.AutoHsxController)
        _pair.Type("1 5 42")
        Assert.True(WaitUntil(Function() _bits.ReadState(5, 4) = 42))
        _bits.SetState(6, 3, 17)
        Assert.True(_pair.WaitFor("< 86 11"))
        DeviceModule.HsxInterface.Disconnect()
        Assert.False(_store.GetHsxFlag())
    End Sub

    ' The store's value for the driver's second bus goes out on that bus (FE 01 selects it) before
    ' the interface's own report of its channels, so both sides keep it.
    <Fact>
    Public Sub PushedTwoByteInterfaceGetsTheStoreFirstThenPushes()
        _bits.SetState(9, 4, 33)
        Connect("pushed2", ProtocolTypes.InterfaceType.SerialUsb)
        Assert.True(_pair.WaitFor("< FE 01"))
        Assert.True(_pair.WaitFor("< 89 21"))
        _pair.Type("0 5 42")
        Assert.True(WaitUntil(Function() _bits.ReadState(5, 3) = 42))
        Assert.Equal(33, _bits.ReadState(9, 4))
        _bits.SetState(6, 4, 17)
        Assert.True(_pair.WaitFor("< 86 11"))
        DeviceModule.HsxInterface.Disconnect()
        Assert.False(_store.GetHsxFlag())
    End Sub

    <Fact>
    Public Sub DualBusInterfaceGetsTheStoreFirstThenPushesThreeByteFrames()
        _bits.SetState(9, 4, 42)
        Connect("dualbus", ProtocolTypes.InterfaceType.HsxControllerBox)
        Assert.True(_pair.WaitFor("< 89 2A"))
        _pair.Type("1 7 99")
        Assert.True(WaitUntil(Function() _bits.ReadState(7, 4) = 99))
        Assert.Equal(42, _bits.ReadState(9, 4))
        _bits.SetState(10, 3, 55)
        Assert.True(_pair.WaitFor("< 8A 37"))
        DeviceModule.HsxInterface.Disconnect()
        Assert.False(_store.GetHsxFlag())
    End Sub

    ' A burst of store changes queues writes while the poll thread sends them: none is lost.
    <Theory>
    <InlineData(CInt(ProtocolTypes.InterfaceType.DmpNano))>
    <InlineData(CInt(ProtocolTypes.InterfaceType.Serial57600))>
    <InlineData(CInt(ProtocolTypes.InterfaceType.AutoHsxController))>
    Public Sub PolledInterfaceSendsEveryQueuedWrite(ByVal kind As Integer)
        Connect("polled", CType(kind, ProtocolTypes.InterfaceType))
        For i As Integer = 1 To 100000
            _bits.SetState(CByte(i Mod 100), 3, CByte(i Mod 250))
        Next
        _bits.SetState(5, 3, 251)
        Assert.True(_pair.WaitFor("< 85 FB", 10000))
    End Sub

    ' The interface's cable is pulled while it runs: Disconnect still closes its port, so the
    ' same interface connects again on a new port.
    <Theory>
    <InlineData("pushed2", CInt(ProtocolTypes.InterfaceType.SerialUsb))>
    <InlineData("pushed", CInt(ProtocolTypes.InterfaceType.ParallelPort))>
    <InlineData("dualbus", CInt(ProtocolTypes.InterfaceType.HsxControllerBox))>
    <InlineData("polled", CInt(ProtocolTypes.InterfaceType.AutoHsxController))>
    Public Sub UnpluggedInterfaceDisconnectsAndConnectsAgain(ByVal mode As String, ByVal kind As Integer)
        _bits.SetState(8, 3, 0)
        Connect(mode, CType(kind, ProtocolTypes.InterfaceType))
        _pair.Dispose()
        Threading.Thread.Sleep(500)
        DeviceModule.HsxInterface.Disconnect()
        Assert.False(_store.GetHsxFlag())
        _pair = New StandInPair(mode)
        My.Settings.HSXPort = _pair.PortName
        DeviceModule.HsxInterface.ConnectDriver()
        _pair.Type("0 8 77")
        Assert.True(WaitUntil(Function() _bits.ReadState(8, 3) = 77))
    End Sub

    ' a bus ticked in the SX settings dialog and confirmed with OK once is polled at the connect
    <Fact>
    Public Sub BusTickedAndConfirmedOnceIsPolled()
        _pair = New StandInPair("polled")
        My.Settings.HSXBus1Enabled = False
        Try
            Using dialog As New HsxSettingsForm
                dialog.Show()
                dialog.InterfaceType2RadioButton.Checked = True
                dialog.Bus1EnabledCheckBox.Checked = True
                dialog.OkButton.PerformClick()
            End Using
            ' the dialog's port list was read before the pair was made
            My.Settings.HSXPort = _pair.PortName
            _store.SetConnectedFlag(True)
            DeviceModule.HsxInterface.ConnectDriver()
            Assert.True(_pair.WaitFor("< FE 01"))
        Finally
            My.Settings.Reset()
        End Try
    End Sub

    <Fact>
    Public Sub PortThatDoesNotOpenLeavesTheInterfaceOffAndReportsIt()
        Dim reported As Boolean = False
        Dim handler As New DeviceModule.Commands.ResumeHandler(Sub() reported = True)
        My.Settings.HSXPort = "/dev/ttyUSB-missing"
        _store.SetConnectedFlag(True)
        DeviceModule.Commands.AddStarted(handler)
        DeviceModule.HsxInterface.ConnectDriver()
        DeviceModule.Commands.RemoveStarted(handler)
        Assert.False(_store.GetHsxFlag())
        Assert.True(reported)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            DeviceModule.HsxInterface.Disconnect()
            _store.SetConnectedFlag(False)
        Finally
            If _pair IsNot Nothing Then _pair.Dispose()
        End Try
    End Sub

End Class
