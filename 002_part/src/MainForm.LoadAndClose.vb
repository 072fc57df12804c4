' Sets up the main window from saved settings when it loads and writes them back when it closes.
' Load restores the palette, loco numbers, the window title, panel visibility, the collapsed state
' of the system panel and a bus and an address for each of nine pages. Load then subscribes six
' form methods to change notifications from DeviceModule.Commands. Closing removes those same six
' handlers, saves the loco numbers and writes the nine pages and the collapse arrow back to
' My.Settings. The collapsed state passes between runs only through SystemPanelCollapsed, which
' the arrow direction of the action button sets at close.
Partial Friend NotInheritable Class MainForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    Friend WithEvents kpnl_LoGDirect As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents BHGLoco_Direct As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents kryptonPanelLoco As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents bHGLokdirect6 As MonthlyScheduleControl
    Friend WithEvents tabControl_Loco As System.Windows.Forms.TabPage
    Friend WithEvents grpBox_Weichen As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents bHGLokFunk1 As MonthlyScheduleControl
    Friend WithEvents bHGLokFunk2 As MonthlyScheduleControl
    Friend WithEvents bHGLokFunk3 As MonthlyScheduleControl
    Friend WithEvents bHGLokFunk4 As MonthlyScheduleControl
    Friend WithEvents bHGLokFunk5 As MonthlyScheduleControl
    Friend WithEvents bHGlokdirect1 As MonthlyScheduleControl
    Friend WithEvents bHGLokdirect2 As MonthlyScheduleControl
    Friend WithEvents bHGLokdirect3 As MonthlyScheduleControl
    Friend WithEvents bHGLokdirect4 As MonthlyScheduleControl
    Friend WithEvents bHGLokdirect5 As MonthlyScheduleControl
    Friend WithEvents tap_Routen As System.Windows.Forms.TabPage
    Friend WithEvents ucRoute As LocoEditor
    Friend WithEvents ucTurnout As DecoderProgrammer
    Friend WithEvents BHGWeichen As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents pnl_Turnout As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents grpBoxSignal As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents BHGSignal As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents pnl_Signal As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents ucSignals As ModeSwitchView
    Friend WithEvents ucLocoBild As CentralHeaderView
    Friend WithEvents ucGleisBild As ScrollPanel
    Friend WithEvents tstStopAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmiLogTimespanOnOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeTimeSpanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeMobilePCtoDisplayToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Locoboard2MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmiLocobase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RMXPCZTooltipsAktivToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportFirstMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportSecondMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportThirdMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents miProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents RMXPCZToolbarSpeicherortToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SortSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mmiLocoAlpha As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents MachineStop As System.Windows.Forms.ToolStripButton
    Private WithEvents _rmxConnection As DeviceModule.Commands
    Private WithEvents _cuConnection As DeviceModule.PortSettings

    ''' <summary>
    ''' The order matters here: ApplyLoadedSettings records the expanded layout sizes before the
    ''' simulated collapse click can change them, and the device notifications are attached last,
    ''' once the controls they update are set.
    ''' </summary>
    Private Sub OnMainFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        AppState.GetManager().GlobalPaletteMode = My.Settings.KGlobalPalette
        ' Loco numbers are loaded here and saved again by the form's closing handler, so changes
        ' made during the run carry over to the next start.
        Call New AppState.LocoNumberPersister().LoadLocoNumbers()
        ApplyLoadedSettings()
        LogModule.LogWriter.WriteLine(StringDecoder.DecodeString(2001855237))
        GetCentralInfoMenuItem.Checked = My.Settings.CentralHeaderVisible
        GetCentralInfo.Visible = GetCentralInfoMenuItem.Checked
        ' The handler must be attached before the PerformClick below, or restoring a collapsed
        ' panel would raise a click with nothing listening.
        AddHandler GetActionButtonSpec.Click, AddressOf ToggleSystemPanelCollapsed
        If My.Settings.SystemPanelCollapsed Then
            ' Restores the collapsed state: the simulated click folds the panel and turns the
            ' arrow, whose direction is what the close saves.
            GetActionButtonSpec.PerformClick()
        End If
        ' These six subscriptions go to shared DeviceModule.Commands events, so the form stays
        ' reachable from them until OnMainFormClosing removes each one.
        DeviceModule.Commands.AddConnectedChanged(New DeviceModule.Commands.ConnectedChangedHandler(AddressOf ForwardRefreshConnectButton))
        DeviceModule.Commands.AddHsxFlagChanged(New DeviceModule.Commands.ErrorChangedHandler(AddressOf ForwardUpdateSxSettingsItem))
        DeviceModule.Commands.AddVrmxFlagChanged(New DeviceModule.Commands.BusyChangedHandler(AddressOf ForwardUpdateVirtualCentralSettingsItem))
        DeviceModule.Commands.AddVsxFlagChanged(New DeviceModule.Commands.ConnectedHandler(AddressOf ForwardUpdateVirtualSxSettingsItem))
        DeviceModule.Commands.AddCentralStatusChanged(New DeviceModule.Commands.CentralStatusChangedHandler(AddressOf ForwardRefreshPowerButton))
        DeviceModule.Commands.AddRefresh(New DeviceModule.Commands.PauseHandler(AddressOf UpdateImageSafe))
    End Sub

    Private Sub ApplyLoadedSettings()
        Dim titleSuffix As String = String.Empty
        ' Only the demo license kind adds a title suffix and hides the log time-span menu item;
        ' any other kind keeps the suffix empty and leaves the item as designed.
        If LicenseModule.ActiveLicenseKind = LicenseModule.LicenseKind.Demo Then
            titleSuffix = StringDecoder.DecodeString(2001855291)
            mmiLogTimespanOnOff.Visible = False
        End If
        ' The format receives three arguments in order: the major version, the minor version and
        ' the suffix, which is empty outside demo mode.
        Text = String.Format(StringDecoder.DecodeString(2001855698), CStr(My.Application.Info.Version.Major), CStr(My.Application.Info.Version.Minor), titleSuffix)
        ' These sizes are read while the panel is still expanded, because OnMainFormLoad only
        ' calls PerformClick to collapse it after this method returns.
        _expandedSplitterDistance = GetSystemSplitContainer.SplitterDistance
        _expandedHeaderHeight = GetTopHeader.Height
        GetCentralInfo.Visible = My.Settings.CentralHeaderVisible
        GetMonitorHeaderGroup.Visible = My.Settings.MonitorVisible
        GetSwitchboardHeaderGroup.Visible = My.Settings.SwitchboardVisible
        GetLocoboardHeaderGroup.Visible = My.Settings.LocoboardVisible
        kpnl_LoGDirect.Visible = My.Settings.Locoboard2Visible
        GetCentralInfoMenuItem.Checked = My.Settings.CentralHeaderVisible
        GetCentralInfo.Visible = GetCentralInfoMenuItem.Checked
        GetGroupItems.SetRmxMode(My.Settings.MonitorRMXMode)
        GetGroupItems.SetSxBus(CByte(My.Settings.MonitorSXBus))
        ' Selecting the first navigation button gives the content header a heading at startup, and
        ' that heading is taken from the selected button's text.
        GetOutlookBar.Buttons(0).Selected = True
        GetContentHeaderGroup.ValuesPrimary.Heading = GetOutlookBar.SelectedButton.ToString()
        ' These calls set the connect button and the two virtual settings items from the current
        ' values before any change notification arrives.
        RefreshConnectButtonSafe()
        UpdateVirtualCentralSettingsItemSafe()
        UpdateVirtualSxSettingsItemSafe()
        ' Each of the three panels is passed to HideControlsOutsideBounds, which works on the
        ' controls inside that panel.
        HideControlsOutsideBounds(GetLowerPanel)
        HideControlsOutsideBounds(GetFooterPanel)
        HideControlsOutsideBounds(kryptonPanelLoco)
        ' Each of the nine pages gets its bus and address from its own pair of settings, numbered
        ' 1 to 9; SaveSettingsOnClose writes the same pairs back in the same order.
        GetFirstPage.SetActiveBus(My.Settings.WDActiveBus1)
        GetFirstPage.SetAddress(My.Settings.WDAddr1)
        GetSecondPage.SetActiveBus(My.Settings.WDActiveBus2)
        GetSecondPage.SetAddress(My.Settings.WDAddr2)
        GetThirdPage.SetActiveBus(My.Settings.WDActiveBus3)
        GetThirdPage.SetAddress(My.Settings.WDAddr3)
        GetFourthPage.SetActiveBus(My.Settings.WDActiveBus4)
        GetFourthPage.SetAddress(My.Settings.WDAddr4)
        GetFifthPage.SetActiveBus(My.Settings.WDActiveBus5)
        GetFifthPage.SetAddress(My.Settings.WDAddr5)
        GetSixthPage.SetActiveBus(My.Settings.WDActiveBus6)
        GetSixthPage.SetAddress(My.Settings.WDAddr6)
        GetSeventhPage.SetActiveBus(My.Settings.WDActiveBus7)
        GetSeventhPage.SetAddress(My.Settings.WDAddr7)
        GetEighthPage.SetActiveBus(My.Settings.WDActiveBus8)
        GetEighthPage.SetAddress(My.Settings.WDAddr8)
        GetNinthPage.SetActiveBus(My.Settings.WDActiveBus9)
        GetNinthPage.SetAddress(My.Settings.WDAddr9)
    End Sub

    Private Sub OnMainFormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Each removal builds a new delegate over the same method of this form, and .NET delegates
        ' over the same target and method compare equal to the ones added at load.
        DeviceModule.Commands.RemoveCentralStatusChanged(New DeviceModule.Commands.CentralStatusChangedHandler(AddressOf ForwardRefreshPowerButton))
        DeviceModule.Commands.RemoveRefresh(New DeviceModule.Commands.PauseHandler(AddressOf UpdateImageSafe))
        DeviceModule.Commands.RemoveConnectedChanged(New DeviceModule.Commands.ConnectedChangedHandler(AddressOf ForwardRefreshConnectButton))
        DeviceModule.Commands.RemoveHsxFlagChanged(New DeviceModule.Commands.ErrorChangedHandler(AddressOf ForwardUpdateSxSettingsItem))
        DeviceModule.Commands.RemoveVrmxFlagChanged(New DeviceModule.Commands.BusyChangedHandler(AddressOf ForwardUpdateVirtualCentralSettingsItem))
        DeviceModule.Commands.RemoveVsxFlagChanged(New DeviceModule.Commands.ConnectedHandler(AddressOf ForwardUpdateVirtualSxSettingsItem))
        ' The save runs after the handlers are gone, so no device notification can reach the form
        ' while settings are being written.
        Call New AppState.LocoNumberPersister().SaveLocoNumbers()
        SaveSettingsOnClose()
    End Sub

    Private Sub SaveSettingsOnClose()
        My.Settings.WDActiveBus1 = GetFirstPage.GetActiveBus()
        ' CByte throws OverflowException for an address outside 0 to 255, for example 300. That
        ' would stop the remaining assignments and the My.Settings.Save call at the end.
        My.Settings.WDAddr1 = CByte(GetFirstPage.GetAddress())
        My.Settings.WDActiveBus2 = GetSecondPage.GetActiveBus()
        My.Settings.WDAddr2 = CByte(GetSecondPage.GetAddress())
        My.Settings.WDActiveBus3 = GetThirdPage.GetActiveBus()
        My.Settings.WDAddr3 = CByte(GetThirdPage.GetAddress())
        My.Settings.WDActiveBus4 = GetFourthPage.GetActiveBus()
        My.Settings.WDAddr4 = CByte(GetFourthPage.GetAddress())
        My.Settings.WDActiveBus5 = GetFifthPage.GetActiveBus()
        My.Settings.WDAddr5 = CByte(GetFifthPage.GetAddress())
        My.Settings.WDActiveBus6 = GetSixthPage.GetActiveBus()
        My.Settings.WDAddr6 = CByte(GetSixthPage.GetAddress())
        My.Settings.WDActiveBus7 = GetSeventhPage.GetActiveBus()
        My.Settings.WDAddr7 = CByte(GetSeventhPage.GetAddress())
        My.Settings.WDActiveBus8 = GetEighthPage.GetActiveBus()
        My.Settings.WDAddr8 = CByte(GetEighthPage.GetAddress())
        My.Settings.WDActiveBus9 = GetNinthPage.GetActiveBus()
        My.Settings.WDAddr9 = CByte(GetNinthPage.GetAddress())
        My.Settings.KGlobalPalette = AppState.GetManager().GlobalPaletteMode
        ' Only the two arrow styles change the setting: ArrowRight stores collapsed and ArrowLeft
        ' stores expanded. Any other button style keeps the value loaded at startup.
        Select Case GetActionButtonSpec.Type
            Case ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowRight
                My.Settings.SystemPanelCollapsed = True
            Case ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowLeft
                My.Settings.SystemPanelCollapsed = False
        End Select
        ' Nothing assigned above is persisted until this call, so an exception earlier in the
        ' method leaves the stored settings unchanged.
        My.Settings.Save()
    End Sub

    Private Sub OnCollapseButtonClick(sender As Object, e As EventArgs) Handles ActionButtonSpec.Click
        ' The returned value is kept and passed back in on the next click, so each click works from
        ' the previous result.
        _isCompact = ToggleCompactLayout(_isCompact)
    End Sub

    Private Sub OnOutlookBarSelectionChanged(sender As Object, e As EventArgs) Handles OutlookBar.SelectedButtonChanged
        ' DirectCast only succeeds because the Handles clause wires this method to the outlook bar
        ' alone; any other sender would raise InvalidCastException.
        Dim bar As AC.ExtendedRenderer.Navigator.OutlookBar = DirectCast(sender, AC.ExtendedRenderer.Navigator.OutlookBar)
        ' The tab page is found through the selected button's BuddyPage2 value, so each button
        ' opens its own page and sets the matching heading.
        GetContentTabControl.SelectedTab = GetContentTabControl.TabPages(bar.SelectedButton.BuddyPage2)
        GetContentHeaderGroup.ValuesPrimary.Heading = bar.SelectedButton.ToString()
    End Sub
End Class
