Public Class MainFormTests

    ' the start as the program makes it: a new MainForm, as My.Forms makes it; its load restores the
    ' tiles' bus and address, the loco slots, the theme and the folded side panel from the settings
    <Fact>
    Public Sub StartRestoresTheSavedState()
        My.Settings.WDActiveBus3 = 1
        My.Settings.WDAddr3 = 5
        My.Settings.LocoNo2 = 17
        My.Settings.KGlobalPalette = ComponentFactory.Krypton.Toolkit.PaletteModeManager.SparkleBlue
        My.Settings.SystemPanelCollapsed = True
        Dim form As MainForm = New MainForm()
        Dim collapsed As Boolean
        Try
            form.Show()
            Assert.Equal(CByte(1), form.ThirdPage.GetActiveBus())
            Assert.Equal(5, form.ThirdPage.GetAddress())
            Assert.Equal(17, AppState.GetRmxStore().GetCategoryValue(2))
            Assert.Equal(ComponentFactory.Krypton.Toolkit.PaletteModeManager.SparkleBlue, AppState.GetManager().GlobalPaletteMode)
        Finally
            form.Close()
            collapsed = My.Settings.SystemPanelCollapsed
            My.Settings.Reset()
        End Try
        ' the folded side panel is saved folded again at close
        Assert.True(collapsed)
    End Sub

    ' a View item hides its panel, and after a restart the item and the panel are as left
    <Fact>
    Public Sub ViewItemKeepsItsPanelHiddenAcrossRestart()
        My.Settings.SwitchboardVisible = True
        Dim form As MainForm = New MainForm()
        form.Show()
        form.ShowToolbarMenuItem.PerformClick()
        Assert.False(form.BottomHeaderGroup.Visible)
        form.Close()
        My.Settings.Reload()
        form = New MainForm()
        Try
            form.Show()
            Assert.False(form.ShowToolbarMenuItem.Checked)
            Assert.False(form.BottomHeaderGroup.Visible)
            form.ShowToolbarMenuItem.PerformClick()
            Assert.True(form.BottomHeaderGroup.Visible)
        Finally
            form.Close()
            My.Settings.Reset()
        End Try
    End Sub

    ' behind the licence check (the test sets it): the connect button connects to the central
    ' stand-in, STOP!/Start and AUTO/INCORE switch its power with text and lamps following, a tile
    ' on bus 1 address 5 shows the value the stand-in sends, and the button disconnects again
    <Fact>
    Public Sub ConnectPowerAndTileBehindTheLicenceCheck()
        Using pair As New StandInPair("central")
            LicenseModule.ActiveLicenseKind = LicenseModule.LicenseKind.Unlimited
            My.Settings.RMXPort = pair.PortName
            AppState._dataCache.Start()
            Dim form As MainForm = New MainForm()
            Try
                form.Show()
                form.FirstPage.SetActiveBus(1)
                form.FirstPage.SetAddress(5)
                form.MachineStop.PerformClick()
                Assert.True(Pump(Function() form.tsmiStop.Enabled))
                Assert.Equal(StringDecoder.DecodeString(2001826586), form.MachineStop.Text)
                form.tsmiStop.PerformClick()
                Assert.True(pair.WaitFor("< 7D 06 03 00 80 F8"))
                Assert.True(Pump(Function() form.tsmiStop.Text = StringDecoder.DecodeString(2001820367) AndAlso form.ProgressView.KryptonButton2.Text = "AUTO"))
                form.ProgressView.KryptonButton2.PerformClick()
                Assert.True(pair.WaitFor("< 7D 06 03 00 40 38"))
                Assert.True(Pump(Function() form.tsmiStop.Text = StringDecoder.DecodeString(2001819690) AndAlso form.ProgressView.LbLed2.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.On))
                pair.Type("sx 1 5 42")
                Assert.True(Pump(Function() form.FirstPage.Controls(0).Text = "42 = 00101010"))
                form.MachineStop.PerformClick()
                Assert.True(Pump(Function() Not form.tsmiStop.Enabled))
            Finally
                form.CU.Disconnect()
                form.Close()
                AppState._dataCache.Stop()
                My.Settings.Reset()
            End Try
        End Using
    End Sub

    ' the side panel's buttons follow the link's flags: as set before the panel is first shown,
    ' and as set on another thread while it is hidden, on the window's thread
    <Fact>
    Public Sub SidePanelButtonsFollowTheFlagsWhileHidden()
        Dim store As DeviceModule.Commands = AppState.GetRmxStore()
        Dim panel As New ScrollPanel
        Dim updater As Threading.Thread = Nothing
        AddHandler panel.KryptonButton4.EnabledChanged, Sub() updater = Threading.Thread.CurrentThread
        store.SetVsxFlag(True)
        Using host As New Form
            Try
                host.Controls.Add(panel)
                host.Show()
                Assert.False(panel.KryptonButton4.Enabled)
                panel.Hide()
                Dim link As New Threading.Thread(Sub() store.SetVsxFlag(False))
                link.Start()
                Assert.True(Pump(Function() Not link.IsAlive))
                Assert.True(panel.KryptonButton4.Enabled)
                Assert.Same(Threading.Thread.CurrentThread, updater)
            Finally
                store.SetVsxFlag(False)
            End Try
        End Using
    End Sub

    ' waits while the window handles the link's events
    Friend Shared Function Pump(ByVal condition As Func(Of Boolean)) As Boolean
        Dim deadline As Date = Now.AddSeconds(5)
        Do Until condition()
            If Now > deadline Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

End Class
