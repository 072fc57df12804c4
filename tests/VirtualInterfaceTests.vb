''' <summary>
''' The program's virtual interfaces (VirtualCentral, the virtual central, and VirtualSxInterface,
''' the virtual SX interface) against the device stand-in's client modes. Each begins behind the
''' licence check with the connected flag set as a central connection sets it.
''' </summary>
Public Class VirtualInterfaceTests
    Implements IDisposable

    Private ReadOnly _store As DeviceModule.Commands = AppState.GetRmxStore()
    Private ReadOnly _bits As New DeviceModule.BitStore
    Private _pair As StandInPair

    Public Sub New()
        Text.Encoding.RegisterProvider(New CodePages.CodePageProvider())
        _store.SetConnectedFlag(True)
    End Sub

    Private Shared Function WaitUntil(ByVal condition As Func(Of Boolean)) As Boolean
        Dim deadline As Date = Now.AddSeconds(5)
        Do Until condition()
            If Now > deadline Then Return False
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    ' Record 4321 (10 E1) on address 9, named Test; SX bus 1 channel 5 holds 42.
    <Fact>
    Public Sub CentralClientGetsTheStoreAndWritesIntoIt()
        _store.WriteCentralStatus(&HE0)
        _store.SetLink(4321, 9)
        _store.SetTagName(4321, "Test")
        _bits.SetState(5, 1, 42)
        _pair = New StandInPair("central-client")
        My.Settings.VRMXPort = _pair.PortName
        Assert.True(DeviceModule.VirtualCentral.Connect())
        Assert.True(_store.GetVrmxFlag())
        _pair.Type("04 00")
        Assert.True(_pair.WaitFor("< 7D 05 04 E0 9C"))
        _pair.Type("06 01 05")
        Assert.True(_pair.WaitFor("< 7D 07 06 01 05 2A 52"))
        _pair.Type("20 10 E1")
        Assert.True(_pair.WaitFor("< 7D 09 20 10 E1 09 00 00 AC"))
        _pair.Type("08 02")
        Assert.True(_pair.WaitFor("< 7D 0C 08 10 E1 00 00 54 65 73 74 BE"))
        Assert.True(_pair.WaitFor("< 7D 05 00 00 78"))
        _pair.Type("24 09 0C 01")
        Assert.True(_pair.WaitFor("< 7D 07 24 09 0C 01 5A"))
        Assert.Equal(12, _store.GetWeight(4321))
        Assert.Equal(1, _store.ReadCounter(4321))
        DeviceModule.VirtualCentral.Disconnect()
        Assert.False(_store.GetVrmxFlag())
    End Sub

    ' Byte mode: a read is two bytes and gets the bare value. Block mode (FE 90: on, output off):
    ' a read is one byte and gets address and value; a write is not echoed with output off.
    <Fact>
    Public Sub SxClientReadsAndWritesInBothBlockModes()
        _bits.SetState(5, 0, 42)
        _pair = New StandInPair("sx-client")
        My.Settings.VSXPort = _pair.PortName
        My.Settings.VSXSecondBus = False
        My.Settings.VSXExpertMode = False
        Assert.True(DeviceModule.VirtualSxInterface.OpenPort())
        Assert.True(_store.GetVsxFlag())
        _pair.Type("05 00")
        Assert.True(_pair.WaitFor("< 2A"))
        _pair.Type("86 11")
        Assert.True(WaitUntil(Function() _bits.ReadState(6, 0) = 17))
        _pair.Type("FE 90")
        Threading.Thread.Sleep(300)
        _pair.Type("87 2B")
        Assert.True(WaitUntil(Function() _bits.ReadState(7, 0) = 43))
        _pair.Type("07")
        Assert.True(_pair.WaitFor("< 07 2B"))
        DeviceModule.VirtualSxInterface.ClosePort()
        Assert.False(_store.GetVsxFlag())
    End Sub

    Private Sub OpenSx(ByVal secondBus As Boolean)
        _pair = New StandInPair("sx-client")
        My.Settings.VSXPort = _pair.PortName
        My.Settings.VSXSecondBus = secondBus
        My.Settings.VSXExpertMode = False
        Assert.True(DeviceModule.VirtualSxInterface.OpenPort())
    End Sub

    ' With two buses, block mode on (FE 80) sends both buses; each ends with address 127 (FF on
    ' the second bus) and its global bit.
    <Fact>
    Public Sub SxClientGetsTheGlobalBitOfBothBusesInBlockMode()
        _store.WriteCentralStatus(&HE0)
        OpenSx(True)
        _pair.Type("FE 80")
        Assert.True(_pair.WaitFor("FF 80"))
    End Sub

    ' After a read ended with the separator 3B, a request with a byte above 127 in its address
    ' place is dropped, and the next read is answered.
    <Fact>
    Public Sub SxClientRequestWithHighAddressAfterSeparatorIsDropped()
        _bits.SetState(8, 0, 45)
        _bits.SetState(9, 0, 46)
        OpenSx(False)
        _pair.Type("08 3B")
        Assert.True(_pair.WaitFor("< 2D"))
        _pair.Type("06 85 3B")
        _pair.Type("09 3B")
        Assert.True(_pair.WaitFor("< 2E"))
    End Sub

    ' The cable of both virtual interfaces is pulled: the virtual central disconnects itself, the
    ' virtual SX interface's port closes on ClosePort and opens again on a new port.
    <Fact>
    Public Sub UnpluggedVirtualInterfacesCloseAndOpenAgain()
        _bits.SetState(8, 0, 45)
        Using central As New StandInPair("central-client")
            My.Settings.VRMXPort = central.PortName
            Assert.True(DeviceModule.VirtualCentral.Connect())
            OpenSx(False)
            _pair.Dispose()
        End Using
        Assert.True(WaitUntil(Function() Not _store.GetVrmxFlag()))
        DeviceModule.VirtualSxInterface.ClosePort()
        OpenSx(False)
        _pair.Type("08 00")
        Assert.True(_pair.WaitFor("< 2D"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            DeviceModule.VirtualCentral.Disconnect()
            DeviceModule.VirtualSxInterface.ClosePort()
            _store.SetConnectedFlag(False)
        Finally
            If _pair IsNot Nothing Then _pair.Dispose()
        End Try
    End Sub

End Class
