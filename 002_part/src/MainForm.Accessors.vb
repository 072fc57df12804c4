Partial Friend NotInheritable Class MainForm

    ''' <summary>
    ''' The controls the layout, view and status code works on, as InitializeComponent creates them.
    ''' </summary>
    Private Function GetSystemSplitContainer() As ComponentFactory.Krypton.Toolkit.KryptonSplitContainer
        Return SplitContainer
    End Function
    Private Function GetTopHeader() As ComponentFactory.Krypton.Toolkit.KryptonHeader
        Return TopHeader
    End Function
    Private Function GetActionButtonSpec() As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
        Return ActionButtonSpec
    End Function
    Private Function GetOutlookBar() As AC.ExtendedRenderer.Navigator.OutlookBar
        Return OutlookBar
    End Function
    Private Function GetNavigatorTabs() As AC.ExtendedRenderer.Navigator.KryptonEmptyTabControl
        Return NavigatorTabs
    End Function
    Private Function GetContentTabControl() As AC.ExtendedRenderer.Navigator.KryptonEmptyTabControl
        Return SecondNavigatorTabs
    End Function
    Private Function GetContentHeaderGroup() As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
        Return LBGroup
    End Function
    Private Function GetMonitorHeaderGroup() As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
        Return ListHeaderGroup
    End Function
    Private Function GetSwitchboardHeaderGroup() As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
        Return BottomHeaderGroup
    End Function
    Private Function GetLocoboardHeaderGroup() As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
        Return SideHeaderGroup
    End Function
    Private Function GetLocoboard2HeaderGroup() As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
        Return kpnl_LoGDirect
    End Function
    Private Function GetLowerPanel() As ComponentFactory.Krypton.Toolkit.KryptonPanel
        Return LowerPanel
    End Function
    Private Function GetFooterPanel() As ComponentFactory.Krypton.Toolkit.KryptonPanel
        Return FooterPanel
    End Function
    Private Function GetCentralInfo() As StatusPanelControl
        Return SettingsItems
    End Function
    Private Function GetGroupItems() As BusMonitor
        Return GroupItems
    End Function
    Private Function GetFirstPage() As StatusTile
        Return FirstPage
    End Function
    Private Function GetSecondPage() As StatusTile
        Return SecondPage
    End Function
    Private Function GetThirdPage() As StatusTile
        Return ThirdPage
    End Function
    Private Function GetFourthPage() As StatusTile
        Return FourthPage
    End Function
    Private Function GetFifthPage() As StatusTile
        Return FifthPage
    End Function
    Private Function GetSixthPage() As StatusTile
        Return SixthPage
    End Function
    Private Function GetSeventhPage() As StatusTile
        Return SeventhPage
    End Function
    Private Function GetEighthPage() As StatusTile
        Return EighthPage
    End Function
    Private Function GetNinthPage() As StatusTile
        Return NinthPage
    End Function
    Private Function GetCentralInfoMenuItem() As ToolStripMenuItem
        Return GridLinesMenuItem
    End Function
    Private Function GetMonitorMenuItem() As ToolStripMenuItem
        Return ShowStatusMenuItem
    End Function
    Private Function GetSwitchboardMenuItem() As ToolStripMenuItem
        Return ShowToolbarMenuItem
    End Function
    Private Function GetLocoboardMenuItem() As ToolStripMenuItem
        Return LastMenuItem
    End Function
    Private Function GetLocoboard2MenuItem() As ToolStripMenuItem
        Return Locoboard2MenuItem
    End Function
    Private Function GetAlphaSortMenuItem() As ToolStripMenuItem
        Return mmiLocoAlpha
    End Function
    Private Function GetDebugModeMenuItem() As ToolStripMenuItem
        Return mmiLogTimespanOnOff
    End Function
    Private Function GetZoomMenuItem() As ToolStripMenuItem
        Return ZoomMenuItem
    End Function
    Private Function GetZoomInMenuItem() As ToolStripMenuItem
        Return ZoomInMenuItem
    End Function
    Private Function GetZoomOutMenuItem() As ToolStripMenuItem
        Return ZoomOutMenuItem
    End Function
    Private Function GetZoomResetMenuItem() As ToolStripMenuItem
        Return ZoomResetMenuItem
    End Function
    Private Function GetImportMenuItem() As ToolStripMenuItem
        Return ImportMenuItem
    End Function
    Private Function GetOptionsMenuItem() As ToolStripMenuItem
        Return PrintMenuItem
    End Function
    Private Function GetPreferencesMenuItem() As ToolStripMenuItem
        Return tstStopAll
    End Function
    Private Function GetPowerButton() As ToolStripButton
        Return tsmiStop
    End Function
    Private Function GetConnectButton() As ToolStripButton
        Return MachineStop
    End Function
    Private Function GetLocoManager() As DeviceModule.Commands
        Return RMX
    End Function
    Private Function GetController() As DeviceModule.PortSettings
        Return CU
    End Function

    ''' <summary>
    ''' The store's flag and counter handlers; each refreshes the part of the window that follows
    ''' that value. Added at load and removed at closing with the same methods.
    ''' </summary>
    Private Sub ForwardRefreshConnectButton(ByRef value As Boolean)
        RefreshConnectButtonSafe()
    End Sub
    Private Sub ForwardUpdateVirtualCentralSettingsItem(ByRef value As Boolean)
        UpdateVirtualCentralSettingsItemSafe()
    End Sub
    Private Sub ForwardUpdateVirtualSxSettingsItem(ByRef value As Boolean)
        UpdateVirtualSxSettingsItemSafe()
    End Sub
    Private Sub ForwardUpdateSxSettingsItem(ByRef value As Boolean)
        UpdateSxSettingsItemSafe()
    End Sub
    Private Sub ForwardRefreshPowerButton(ByRef value As Integer)
        RefreshPowerButtonSafe()
    End Sub

End Class
