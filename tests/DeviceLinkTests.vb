''' <summary>
''' The central link against the central-unit stand-in on a pty pair. Each test sets the licence
''' state itself (kind Unlimited skips the licence exchange), as tests begin behind the check.
''' </summary>
Public Class DeviceLinkTests
    Implements IDisposable

    Private ReadOnly _store As DeviceModule.Commands = AppState.GetRmxStore()
    Private ReadOnly _link As New DeviceModule.PortSettings
    Private _pair As StandInPair

    Private Function Connect(ByVal watchdog As Boolean) As StandInPair
        _pair = New StandInPair("central")
        LicenseModule.ActiveLicenseKind = LicenseModule.LicenseKind.Unlimited
        My.Settings.RMXPort = _pair.PortName
        My.Settings.RMXWatchDog = watchdog
        _link.Connect(0)
        Return _pair
    End Function

    Private Shared Function WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal timeoutMs As Integer = 3000) As Boolean
        Dim deadline As Date = Now.AddMilliseconds(timeoutMs)
        Do Until condition()
            If Now > deadline Then Return False
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    <Fact>
    Public Sub ConnectPowerSxValueAndDisconnect()
        Dim seen As New Threading.ManualResetEvent(False)
        Dim handler As DeviceModule.BitStore.ChannelNotifyHandler = Sub(channel, value, bus)
                                                                        If channel = 5 AndAlso value = 42 AndAlso bus = 1 Then seen.Set()
                                                                    End Sub
        Dim pair As StandInPair = Connect(False)
        Assert.True(_store.GetConnectedFlag())
        For Each packet As String In {"< 7D 05 00 00 78", "< 7D 06 06 00 6D 10", "< 7D 06 03 00 20 58", "< 7D 06 03 01 20 59"}
            Assert.True(pair.WaitFor(packet), packet)
        Next
        _link.SetActive(True)
        Assert.True(pair.WaitFor("< 7D 06 03 00 80 F8"))
        Assert.True(WaitUntil(Function() _store.ReadCentralStatus() = &HE0))
        _link.SetActive(False)
        Assert.True(pair.WaitFor("< 7D 06 03 00 40 38"))
        Assert.True(WaitUntil(Function() _store.ReadCentralStatus() = &H60))
        AddHandler DeviceModule.BitStore.StateNotified, handler
        pair.Type("sx 1 5 42")
        Assert.True(seen.WaitOne(3000))
        RemoveHandler DeviceModule.BitStore.StateNotified, handler
        Assert.Equal(42, New DeviceModule.BitStore().ReadState(5, 1))
        _link.Disconnect()
        Assert.False(_store.GetConnectedFlag())
    End Sub

    ' The store's speed change goes out as 24 with the SX address the central gave the loco; the
    ' central's echo ends the exchange, and its own speed change comes back into the store.
    <Fact>
    Public Sub LocoCommandGoesOutAndItsEchoIsAccepted()
        Dim pair As StandInPair = Connect(False)
        _link.SetActive(True)
        Assert.True(WaitUntil(Function() _store.ReadCentralStatus() = &HE0))
        Assert.True(DeviceModule.CentralProxy.TryHandleCommand(1234, 1, 28, "", False))
        _store.SetWeight(1234, 10)
        Assert.True(pair.WaitFor("> 7D 09 20 04 D2 01 1C 1C 83"))
        Assert.True(pair.WaitFor("> 7D 07 24 01 0A 00 55"))
        _store.SetWeight(1234, 12)
        Assert.True(pair.WaitFor("> 7D 07 24 01 0C 00 53"))
        pair.Type("send 24 01 05 00")
        Assert.True(WaitUntil(Function() _store.GetWeight(1234) = 5))
        ' moved to address 2 by the central, the loco takes no speed sent to address 1
        pair.Type("send 20 04 D2 02 1C 1C")
        pair.Type("send 24 02 06 00")
        pair.Type("send 24 01 07 00")
        pair.Type("send 28 02 01 00 00")
        Assert.True(WaitUntil(Function() _store.GetPriority(1234) = 1))
        Assert.Equal(6, _store.GetWeight(1234))
        Assert.True(_store.GetConnectedFlag())
    End Sub

    <Fact>
    Public Sub WatchdogPollClosesTheLinkWhenTheDeviceFallsSilent()
        Dim pair As StandInPair = Connect(True)
        Assert.True(pair.WaitFor("< 7D 06 03 00 04 7C"))
        Assert.True(pair.WaitFor("< 7D 05 04 00 7C", 5000))
        pair.Freeze(True)
        Assert.True(WaitUntil(Function() Not _store.GetConnectedFlag(), 15000))
        pair.Freeze(False)
    End Sub

    ' The link is closed before the stand-in ends; a vanished port fails the reader thread.
    Public Sub Dispose() Implements IDisposable.Dispose
        _link.Disconnect()
        If _pair IsNot Nothing Then _pair.Dispose()
    End Sub

End Class
