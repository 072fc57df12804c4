Imports ComponentFactory.Krypton.Toolkit
Imports AC.ExtendedRenderer.Navigator

Partial Friend NotInheritable Class MainForm
    Inherits KryptonForm

#Region " Form Designer Fields"
    ''' <summary>
    ''' Every field here is declared WithEvents, so methods can attach to it through Handles
    ''' clauses. Assigning another control to the field moves those handlers to the new control, and
    ''' setting it to Nothing detaches them.
    ''' </summary>
    Private WithEvents _mainToolStripContainer As System.Windows.Forms.ToolStripContainer
    Private WithEvents _splitContainerMain As ComponentFactory.Krypton.Toolkit.KryptonSplitContainer
    Private WithEvents _panelMain As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Private WithEvents _navigatorTabsLeft As AC.ExtendedRenderer.Navigator.KryptonEmptyTabControl
    Private WithEvents _tabLeftOne As System.Windows.Forms.TabPage
    Private WithEvents _tabLeftTwo As System.Windows.Forms.TabPage
    Private WithEvents _outlookBar As AC.ExtendedRenderer.Navigator.OutlookBar
    Private WithEvents _headerCollapser As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Private WithEvents _headerGroupMain As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Private WithEvents _navigatorTabsRight As AC.ExtendedRenderer.Navigator.KryptonEmptyTabControl
    Private WithEvents _tabRightOne As System.Windows.Forms.TabPage
    Private WithEvents _tabRightTwo As System.Windows.Forms.TabPage
    Private WithEvents _menuStrip As System.Windows.Forms.MenuStrip
    Private WithEvents _fileMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _closeMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' From here on the fields are Friend rather than Private, so any type in the assembly can
    ''' reach these controls. Narrowing or renaming them can break code outside this form.
    ''' </summary>
    Friend WithEvents _statusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents _headerGroupOne As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents _buttonSpecHeaderThree As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents _headerGroupTwo As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents _connectDisconnectMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _rmxSystemMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _sxSystemMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _virtualRmxInterfaceMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _virtualSxInterfaceMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorOne As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _databaseMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _editMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _printLocoListMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _settingsMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripItem belongs to one owner at a time, so offering the same choice in a second menu
    ''' needs a separate item like these. Checked and enabled state is not shared between such
    ''' copies.
    ''' </summary>
    Friend WithEvents _rmxSystemMenuTwo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _sxSystemMenuTwo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _virtualRmxInterfaceMenuTwo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _virtualSxInterfaceMenuTwo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _helpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _designMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _office2007BlueMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _office2007SilverMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _office2007BlackMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _office2003Menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _systemThemeMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _sparkleBlueMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _sparkleOrangeMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _sparklePurpleMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _buttonSpecHeaderTwo As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents _panelOne As ComponentFactory.Krypton.Toolkit.KryptonPanel
    ''' <summary>
    ''' The nine tiles are separate fields rather than an array, so a handler for all of them must
    ''' name each one in its Handles list.
    ''' </summary>
    Friend WithEvents _switcherOne As StatusTile
    Friend WithEvents _switcherTwo As StatusTile
    Friend WithEvents _switcherThree As StatusTile
    Friend WithEvents _switcherFour As StatusTile
    Friend WithEvents _switcherFive As StatusTile
    Friend WithEvents _switcherSix As StatusTile
    Friend WithEvents _switcherSeven As StatusTile
    Friend WithEvents _switcherEight As StatusTile
    Friend WithEvents _switcherNine As StatusTile
    Friend WithEvents _panelTwo As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents _locoOne As MonthlyScheduleControl
    Friend WithEvents _centralControlOne As RemoteControlPanel
    Private WithEvents _buttonSpecAnyOne As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents _buttonSpecHeaderOne As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents _headerGroupThree As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents _buttonSpecHeaderFour As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents _panelThree As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents _busMonitorOne As BusMonitor
    Friend WithEvents _centralControlSmallOne As StatusPanelControl
    Friend WithEvents _separatorTwo As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _tabsViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorThree As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _operationMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _monitorViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _switchPultViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _drivePultViewMenu As System.Windows.Forms.ToolStripMenuItem
#End Region

End Class
