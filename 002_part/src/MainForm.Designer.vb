Imports AC.ExtendedRenderer.Toolkit
Imports AC.ExtendedRenderer.Navigator

Partial Friend NotInheritable Class MainForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim OutlookBarButton5 As AC.ExtendedRenderer.Navigator.OutlookBarButton = New AC.ExtendedRenderer.Navigator.OutlookBarButton()
        Dim OutlookBarButton4 As AC.ExtendedRenderer.Navigator.OutlookBarButton
        Dim OutlookBarButton3 As AC.ExtendedRenderer.Navigator.OutlookBarButton
        Dim OutlookBarButton2 As AC.ExtendedRenderer.Navigator.OutlookBarButton
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        OutlookBarButton4 = New AC.ExtendedRenderer.Navigator.OutlookBarButton()
        OutlookBarButton3 = New AC.ExtendedRenderer.Navigator.OutlookBarButton()
        OutlookBarButton2 = New AC.ExtendedRenderer.Navigator.OutlookBarButton()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.tsmiStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.miProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.MainContainer = New System.Windows.Forms.ToolStripContainer()
        Me.SplitContainer = New ComponentFactory.Krypton.Toolkit.KryptonSplitContainer()
        Me.ContentPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.NavigatorTabs = New AC.ExtendedRenderer.Navigator.KryptonEmptyTabControl(Me._components)
        Me.FirstTab = New System.Windows.Forms.TabPage()
        Me.ProgressView = New RemoteControlPanel()
        Me.SecondTab = New System.Windows.Forms.TabPage()
        Me.ucGleisBild = New ScrollPanel()
        Me.OutlookBar = New AC.ExtendedRenderer.Navigator.OutlookBar()
        Me.TopHeader = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.ActionButtonSpec = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.LBGroup = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.ToolbarHeaderGroup = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.SecondNavigatorTabs = New AC.ExtendedRenderer.Navigator.KryptonEmptyTabControl(Me._components)
        Me.ThirdTab = New System.Windows.Forms.TabPage()
        Me.kpnl_LoGDirect = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.BHGLoco_Direct = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.kryptonPanelLoco = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.bHGlokdirect1 = New MonthlyScheduleControl()
        Me.bHGLokdirect2 = New MonthlyScheduleControl()
        Me.bHGLokdirect3 = New MonthlyScheduleControl()
        Me.bHGLokdirect4 = New MonthlyScheduleControl()
        Me.bHGLokdirect5 = New MonthlyScheduleControl()
        Me.bHGLokdirect6 = New MonthlyScheduleControl()
        Me.SideHeaderGroup = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.ToolbarSpecGroup = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.FooterPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.bHGLokFunk1 = New MonthlyScheduleControl()
        Me.bHGLokFunk2 = New MonthlyScheduleControl()
        Me.bHGLokFunk3 = New MonthlyScheduleControl()
        Me.bHGLokFunk4 = New MonthlyScheduleControl()
        Me.bHGLokFunk5 = New MonthlyScheduleControl()
        Me.DetailsPane = New MonthlyScheduleControl()
        Me.BottomHeaderGroup = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.SpecHeaderGroup = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.LowerPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.FirstPage = New StatusTile()
        Me.SecondPage = New StatusTile()
        Me.ThirdPage = New StatusTile()
        Me.FourthPage = New StatusTile()
        Me.FifthPage = New StatusTile()
        Me.SixthPage = New StatusTile()
        Me.SeventhPage = New StatusTile()
        Me.EighthPage = New StatusTile()
        Me.NinthPage = New StatusTile()
        Me.ListHeaderGroup = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.ListSpecGroup = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.ListPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.GroupItems = New BusMonitor()
        Me.FourthTab = New System.Windows.Forms.TabPage()
        Me.ucLocoBild = New CentralHeaderView()
        Me.tap_Routen = New System.Windows.Forms.TabPage()
        Me.ucRoute = New LocoEditor()
        Me.tabControl_Loco = New System.Windows.Forms.TabPage()
        Me.grpBoxSignal = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.BHGSignal = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.pnl_Signal = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.ucSignals = New ModeSwitchView()
        Me.grpBox_Weichen = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.BHGWeichen = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.pnl_Turnout = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.ucTurnout = New DecoderProgrammer()
        Me.SettingsItems = New StatusPanelControl()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.tsmiStop = New System.Windows.Forms.ToolStripButton()
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mmiLogTimespanOnOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeTimeSpanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MachineStop = New System.Windows.Forms.ToolStripButton()
        Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PageSetupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmiLocobase = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecentMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomInMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomOutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomResetMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstStopAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportFirstMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportSecondMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportThirdMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolbarSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.GridLinesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowRulersMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowStatusMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowToolbarMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LastMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Locoboard2MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mmiLocoAlpha = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmiInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeMobilePCtoDisplayToolbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.RMXPCZTooltipsAktivToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RMXPCZToolbarSpeicherortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBar.SuspendLayout()
        Me.MainContainer.ContentPanel.SuspendLayout()
        Me.MainContainer.TopToolStripPanel.SuspendLayout()
        Me.MainContainer.SuspendLayout()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer.Panel1.SuspendLayout()
        CType(Me.SplitContainer.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        CType(Me.ContentPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContentPanel.SuspendLayout()
        Me.NavigatorTabs.SuspendLayout()
        Me.FirstTab.SuspendLayout()
        Me.SecondTab.SuspendLayout()
        CType(Me.LBGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LBGroup.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LBGroup.Panel.SuspendLayout()
        Me.LBGroup.SuspendLayout()
        Me.SecondNavigatorTabs.SuspendLayout()
        Me.ThirdTab.SuspendLayout()
        CType(Me.kpnl_LoGDirect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.kpnl_LoGDirect.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.kpnl_LoGDirect.Panel.SuspendLayout()
        Me.kpnl_LoGDirect.SuspendLayout()
        CType(Me.kryptonPanelLoco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.kryptonPanelLoco.SuspendLayout()
        CType(Me.SideHeaderGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SideHeaderGroup.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SideHeaderGroup.Panel.SuspendLayout()
        Me.SideHeaderGroup.SuspendLayout()
        CType(Me.FooterPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FooterPanel.SuspendLayout()
        CType(Me.BottomHeaderGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomHeaderGroup.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BottomHeaderGroup.Panel.SuspendLayout()
        Me.BottomHeaderGroup.SuspendLayout()
        CType(Me.LowerPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LowerPanel.SuspendLayout()
        CType(Me.ListHeaderGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ListHeaderGroup.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ListHeaderGroup.Panel.SuspendLayout()
        Me.ListHeaderGroup.SuspendLayout()
        CType(Me.ListPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ListPanel.SuspendLayout()
        Me.FourthTab.SuspendLayout()
        Me.tap_Routen.SuspendLayout()
        Me.tabControl_Loco.SuspendLayout()
        CType(Me.grpBoxSignal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpBoxSignal.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBoxSignal.Panel.SuspendLayout()
        Me.grpBoxSignal.SuspendLayout()
        CType(Me.pnl_Signal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Signal.SuspendLayout()
        CType(Me.grpBox_Weichen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpBox_Weichen.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBox_Weichen.Panel.SuspendLayout()
        Me.grpBox_Weichen.SuspendLayout()
        CType(Me.pnl_Turnout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Turnout.SuspendLayout()
        Me.MainMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiStatusLabel, Me.miProgressBar})
        Me.StatusBar.Location = New System.Drawing.Point(0, 680)
        Me.StatusBar.Name = "StatusStrip1"
        Me.StatusBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusBar.Size = New System.Drawing.Size(1008, 22)
        Me.StatusBar.TabIndex = 7
        Me.StatusBar.Text = "StatusStrip1"
        '
        'tsmiStatusLabel
        '
        Me.tsmiStatusLabel.Name = "tsmiStatusLabel"
        Me.tsmiStatusLabel.Size = New System.Drawing.Size(121, 17)
        Me.tsmiStatusLabel.Text = "tsmiStatusLabel"
        Me.tsmiStatusLabel.Visible = False
        '
        'miProgressBar
        '
        Me.miProgressBar.Name = "miProgressBar"
        Me.miProgressBar.Size = New System.Drawing.Size(100, 16)
        Me.miProgressBar.Visible = False
        '
        '_mainToolStripContainer.ContentPanel
        '
        Me.MainContainer.ContentPanel.Controls.Add(Me.SplitContainer)
        Me.MainContainer.ContentPanel.Controls.Add(Me.SettingsItems)
        Me.MainContainer.ContentPanel.Size = New System.Drawing.Size(1008, 653)
        Me.MainContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainContainer.Location = New System.Drawing.Point(0, 0)
        Me.MainContainer.Name = "_mainToolStripContainer"
        Me.MainContainer.Size = New System.Drawing.Size(1008, 680)
        Me.MainContainer.TabIndex = 6
        Me.MainContainer.Text = "_mainToolStripContainer"
        '
        '_mainToolStripContainer.TopToolStripPanel
        '
        Me.MainContainer.TopToolStripPanel.Controls.Add(Me.MainMenu)
        '
        '_mainSplitter
        '
        Me.SplitContainer.Cursor = System.Windows.Forms.Cursors.Default
        Me.SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer.Location = New System.Drawing.Point(0, 59)
        Me.SplitContainer.Name = "_mainSplitter"
        '
        '_mainSplitter.Panel1
        '
        Me.SplitContainer.Panel1.Controls.Add(Me.ContentPanel)
        '
        '_mainSplitter.Panel2
        '
        Me.SplitContainer.Panel2.Controls.Add(Me.LBGroup)
        Me.SplitContainer.Size = New System.Drawing.Size(1008, 594)
        Me.SplitContainer.SplitterDistance = 156
        Me.SplitContainer.SplitterWidth = 0
        Me.SplitContainer.TabIndex = 1
        '
        '_mainPanel
        '
        Me.ContentPanel.Controls.Add(Me.NavigatorTabs)
        Me.ContentPanel.Controls.Add(Me.OutlookBar)
        Me.ContentPanel.Controls.Add(Me.TopHeader)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Name = "_mainPanel"
        Me.ContentPanel.Size = New System.Drawing.Size(156, 594)
        Me.ContentPanel.TabIndex = 0
        '
        'tab_Zentrale
        '
        Me.NavigatorTabs.Controls.Add(Me.FirstTab)
        Me.NavigatorTabs.Controls.Add(Me.SecondTab)
        Me.NavigatorTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigatorTabs.DrawBorder = True
        Me.NavigatorTabs.Location = New System.Drawing.Point(0, 30)
        Me.NavigatorTabs.Name = "tab_Zentrale"
        Me.NavigatorTabs.SelectedIndex = 0
        Me.NavigatorTabs.Size = New System.Drawing.Size(156, 396)
        Me.NavigatorTabs.TabIndex = 10
        '
        'tmp_ExtendedBar
        '
        Me.FirstTab.AutoScroll = True
        Me.FirstTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FirstTab.Controls.Add(Me.ProgressView)
        Me.FirstTab.Location = New System.Drawing.Point(4, 14)
        Me.FirstTab.Name = "tmp_ExtendedBar"
        Me.FirstTab.Size = New System.Drawing.Size(148, 378)
        Me.FirstTab.TabIndex = 0
        Me.FirstTab.Text = "tmp_ExtendedBar"
        Me.FirstTab.UseVisualStyleBackColor = True
        '
        'ExtendedBar1
        '
        Me.ProgressView.AutoSize = True
        Me.ProgressView.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgressView.Location = New System.Drawing.Point(0, 0)
        Me.ProgressView.Name = "ExtendedBar1"
        Me.ProgressView.Size = New System.Drawing.Size(131, 432)
        Me.ProgressView.TabIndex = 0
        '
        'EnhancedBar
        '
        Me.SecondTab.BackColor = System.Drawing.SystemColors.Window
        Me.SecondTab.Controls.Add(Me.ucGleisBild)
        Me.SecondTab.Location = New System.Drawing.Point(4, 14)
        Me.SecondTab.Name = "EnhancedBar"
        Me.SecondTab.Size = New System.Drawing.Size(148, 378)
        Me.SecondTab.TabIndex = 1
        Me.SecondTab.Text = "EnhancedBar"
        Me.SecondTab.UseVisualStyleBackColor = True
        '
        'ucGleisbild
        '
        Me.ucGleisBild.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGleisBild.Location = New System.Drawing.Point(0, 0)
        Me.ucGleisBild.Name = "ucGleisbild"
        Me.ucGleisBild.Size = New System.Drawing.Size(148, 378)
        Me.ucGleisBild.TabIndex = 0
        '
        'OutlookBar1
        '
        Me.OutlookBar.ButtonColorHoveringBottom = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.OutlookBar.ButtonColorHoveringTop = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.OutlookBar.ButtonColorPassiveBottom = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.OutlookBar.ButtonColorPassiveTop = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.OutlookBar.ButtonColorSelectedAndHoveringBottom = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.OutlookBar.ButtonColorSelectedAndHoveringTop = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.OutlookBar.ButtonColorSelectedBottom = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.OutlookBar.ButtonColorSelectedTop = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.OutlookBar.ButtonHeight = 35
        OutlookBarButton5.BuddyPage1 = "tmp_ExtendedBar"
        OutlookBarButton5.BuddyPage2 = "tab_Loco_Direct"
        OutlookBarButton5.Image = CType(resources.GetObject("OutlookBarButton5.Image"), System.Drawing.Icon)
        OutlookBarButton5.Selected = True
        OutlookBarButton5.Tag1 = "Fahren"
        OutlookBarButton5.Tag2 = "Fahren"
        OutlookBarButton5.Text = "Fahren"
        OutlookBarButton4.BuddyPage1 = "tmp_ExtendedBar"
        OutlookBarButton4.BuddyPage2 = "tab_Loco_Details"
        OutlookBarButton4.Image = CType(resources.GetObject("OutlookBarButton4.Image"), System.Drawing.Icon)
        OutlookBarButton4.Tag1 = Nothing
        OutlookBarButton4.Tag2 = Nothing
        OutlookBarButton4.Text = "Lok Details"
        OutlookBarButton3.BuddyPage1 = "tmp_ExtendedBar"
        OutlookBarButton3.BuddyPage2 = "tap_Routen"
        OutlookBarButton3.Image = CType(resources.GetObject("OutlookBarButton3.Image"), System.Drawing.Icon)
        OutlookBarButton3.Tag1 = Nothing
        OutlookBarButton3.Tag2 = Nothing
        OutlookBarButton3.Text = "Routen"
        OutlookBarButton2.BuddyPage1 = "tmp_ExtendedBar"
        OutlookBarButton2.BuddyPage2 = "tabControl_Loco"
        OutlookBarButton2.Image = CType(resources.GetObject("OutlookBarButton2.Image"), System.Drawing.Icon)
        OutlookBarButton2.Tag1 = Nothing
        OutlookBarButton2.Tag2 = Nothing
        OutlookBarButton2.Text = "Signalbox"
        Me.OutlookBar.Buttons.Add(OutlookBarButton5)
        Me.OutlookBar.Buttons.Add(OutlookBarButton4)
        Me.OutlookBar.Buttons.Add(OutlookBarButton3)
        Me.OutlookBar.Buttons.Add(OutlookBarButton2)
        Me.OutlookBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.OutlookBar.DrawBorders = True
        Me.OutlookBar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.OutlookBar.ForeColorSelected = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.OutlookBar.Location = New System.Drawing.Point(0, 426)
        Me.OutlookBar.MinimumSize = New System.Drawing.Size(16, 40)
        Me.OutlookBar.Name = "OutlookBar1"
        Me.OutlookBar.OutlookBarLineColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.OutlookBar.RemoveTopBorder = True
        Me.OutlookBar.Renderer = AC.ExtendedRenderer.Navigator.Renderer.Custom
        Me.OutlookBar.Size = New System.Drawing.Size(156, 168)
        Me.OutlookBar.TabIndex = 11
        Me.OutlookBar.Text = "OutlookBar1"
        '
        'khGleisbild_Steuertaste
        '
        Me.TopHeader.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.ActionButtonSpec})
        Me.TopHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopHeader.Location = New System.Drawing.Point(0, 0)
        Me.TopHeader.Name = "khGleisbild_Steuertaste"
        Me.TopHeader.Size = New System.Drawing.Size(156, 30)
        Me.TopHeader.StateNormal.Border.DrawBorders = CType(((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.TopHeader.TabIndex = 13
        Me.TopHeader.Values.Description = String.Empty
        Me.TopHeader.Values.Heading = "Steuertasten"
        Me.TopHeader.Values.Image = Nothing
        '
        'BildProtokoll1
        '
        Me.ActionButtonSpec.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowLeft
        Me.ActionButtonSpec.UniqueName = "0252A86CD438411BBD13FDF9CFDF793F"
        '
        'LBGroup
        '
        Me.LBGroup.AutoSize = True
        Me.LBGroup.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.ToolbarHeaderGroup})
        Me.LBGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBGroup.HeaderVisibleSecondary = False
        Me.LBGroup.Location = New System.Drawing.Point(0, 0)
        Me.LBGroup.Name = "LBGroup"
        '
        'LBGroup.Panel
        '
        Me.LBGroup.Panel.Controls.Add(Me.SecondNavigatorTabs)
        Me.LBGroup.Size = New System.Drawing.Size(852, 594)
        Me.LBGroup.TabIndex = 1
        Me.LBGroup.ValuesPrimary.Heading = "Gleisbild 1"
        Me.LBGroup.ValuesPrimary.Image = Nothing
        '
        'BHGLok_Randschaltung
        '
        Me.ToolbarHeaderGroup.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowUp
        Me.ToolbarHeaderGroup.UniqueName = "4170C18F7FC0404A89063E4ABC9E0C25"
        Me.ToolbarHeaderGroup.Visible = False
        '
        'tab_Loco
        '
        Me.SecondNavigatorTabs.Controls.Add(Me.ThirdTab)
        Me.SecondNavigatorTabs.Controls.Add(Me.FourthTab)
        Me.SecondNavigatorTabs.Controls.Add(Me.tap_Routen)
        Me.SecondNavigatorTabs.Controls.Add(Me.tabControl_Loco)
        Me.SecondNavigatorTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SecondNavigatorTabs.DrawBorder = False
        Me.SecondNavigatorTabs.Location = New System.Drawing.Point(0, 0)
        Me.SecondNavigatorTabs.Margin = New System.Windows.Forms.Padding(0)
        Me.SecondNavigatorTabs.Name = "tab_Loco"
        Me.SecondNavigatorTabs.SelectedIndex = 0
        Me.SecondNavigatorTabs.Size = New System.Drawing.Size(850, 562)
        Me.SecondNavigatorTabs.TabIndex = 0
        '
        'tab_Loco_Direct
        '
        Me.ThirdTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ThirdTab.Controls.Add(Me.kpnl_LoGDirect)
        Me.ThirdTab.Controls.Add(Me.SideHeaderGroup)
        Me.ThirdTab.Controls.Add(Me.BottomHeaderGroup)
        Me.ThirdTab.Controls.Add(Me.ListHeaderGroup)
        Me.ThirdTab.Location = New System.Drawing.Point(4, 14)
        Me.ThirdTab.Margin = New System.Windows.Forms.Padding(0)
        Me.ThirdTab.Name = "tab_Loco_Direct"
        Me.ThirdTab.Size = New System.Drawing.Size(842, 544)
        Me.ThirdTab.TabIndex = 0
        Me.ThirdTab.Text = "tab_Loco_Direct"
        Me.ThirdTab.UseVisualStyleBackColor = True
        '
        'grpBoxLok_Direct
        '
        Me.kpnl_LoGDirect.AutoSize = True
        Me.kpnl_LoGDirect.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.BHGLoco_Direct})
        Me.kpnl_LoGDirect.DataBindings.Add(New System.Windows.Forms.Binding("Visible", My.MySettings.Default, "Locoboard2Visible", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.kpnl_LoGDirect.Dock = System.Windows.Forms.DockStyle.Top
        Me.kpnl_LoGDirect.HeaderVisibleSecondary = False
        Me.kpnl_LoGDirect.Location = New System.Drawing.Point(0, 822)
        Me.kpnl_LoGDirect.Name = "grpBoxLok_Direct"
        '
        'grpBoxLok_Direct.Panel
        '
        Me.kpnl_LoGDirect.Panel.Controls.Add(Me.kryptonPanelLoco)
        Me.kpnl_LoGDirect.Size = New System.Drawing.Size(842, 339)
        Me.kpnl_LoGDirect.TabIndex = 5
        Me.kpnl_LoGDirect.ValuesPrimary.Heading = "Lokomotive steuern"
        Me.kpnl_LoGDirect.ValuesPrimary.Image = Nothing
        Me.kpnl_LoGDirect.Visible = My.MySettings.Default.Locoboard2Visible
        '
        'BHGLoco_Direct
        '
        Me.BHGLoco_Direct.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowUp
        Me.BHGLoco_Direct.UniqueName = "70B63C18343C4C7FACC1DF11FDEA8F68"
        '
        'kryptonPanelLoco
        '
        Me.kryptonPanelLoco.AutoSize = True
        Me.kryptonPanelLoco.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.kryptonPanelLoco.Controls.Add(Me.bHGlokdirect1)
        Me.kryptonPanelLoco.Controls.Add(Me.bHGLokdirect2)
        Me.kryptonPanelLoco.Controls.Add(Me.bHGLokdirect3)
        Me.kryptonPanelLoco.Controls.Add(Me.bHGLokdirect4)
        Me.kryptonPanelLoco.Controls.Add(Me.bHGLokdirect5)
        Me.kryptonPanelLoco.Controls.Add(Me.bHGLokdirect6)
        Me.kryptonPanelLoco.Dock = System.Windows.Forms.DockStyle.Top
        Me.kryptonPanelLoco.Location = New System.Drawing.Point(0, 0)
        Me.kryptonPanelLoco.MinimumSize = New System.Drawing.Size(0, 308)
        Me.kryptonPanelLoco.Name = "kryptonPanelLoco"
        Me.kryptonPanelLoco.Size = New System.Drawing.Size(840, 308)
        Me.kryptonPanelLoco.TabIndex = 4
        '
        'bHGlokdirect1
        '
        Me.bHGlokdirect1.CausesValidation = False
        Me.bHGlokdirect1.Location = New System.Drawing.Point(1010, 0)
        Me.bHGlokdirect1.SetLoco(0)
        Me.bHGlokdirect1.Margin = New System.Windows.Forms.Padding(0)
        Me.bHGlokdirect1.Name = "bHGlokdirect1"
        Me.bHGlokdirect1.SetSlot(12)
        Me.bHGlokdirect1.Size = New System.Drawing.Size(202, 308)
        Me.bHGlokdirect1.TabIndex = 6
        '
        'bHGLokdirect2
        '
        Me.bHGLokdirect2.CausesValidation = False
        Me.bHGLokdirect2.Location = New System.Drawing.Point(808, 0)
        Me.bHGLokdirect2.SetLoco(0)
        Me.bHGLokdirect2.Margin = New System.Windows.Forms.Padding(0)
        Me.bHGLokdirect2.Name = "bHGLokdirect2"
        Me.bHGLokdirect2.SetSlot(11)
        Me.bHGLokdirect2.Size = New System.Drawing.Size(202, 308)
        Me.bHGLokdirect2.TabIndex = 5
        '
        'bHGLokdirect3
        '
        Me.bHGLokdirect3.CausesValidation = False
        Me.bHGLokdirect3.Location = New System.Drawing.Point(606, 0)
        Me.bHGLokdirect3.SetLoco(0)
        Me.bHGLokdirect3.Margin = New System.Windows.Forms.Padding(0)
        Me.bHGLokdirect3.Name = "bHGLokdirect3"
        Me.bHGLokdirect3.SetSlot(10)
        Me.bHGLokdirect3.Size = New System.Drawing.Size(202, 308)
        Me.bHGLokdirect3.TabIndex = 4
        '
        'bHGLokdirect4
        '
        Me.bHGLokdirect4.CausesValidation = False
        Me.bHGLokdirect4.Location = New System.Drawing.Point(404, 0)
        Me.bHGLokdirect4.SetLoco(0)
        Me.bHGLokdirect4.Margin = New System.Windows.Forms.Padding(0)
        Me.bHGLokdirect4.Name = "bHGLokdirect4"
        Me.bHGLokdirect4.SetSlot(9)
        Me.bHGLokdirect4.Size = New System.Drawing.Size(202, 308)
        Me.bHGLokdirect4.TabIndex = 3
        '
        'bHGLokdirect5
        '
        Me.bHGLokdirect5.CausesValidation = False
        Me.bHGLokdirect5.Location = New System.Drawing.Point(202, -1)
        Me.bHGLokdirect5.SetLoco(0)
        Me.bHGLokdirect5.Margin = New System.Windows.Forms.Padding(0)
        Me.bHGLokdirect5.Name = "bHGLokdirect5"
        Me.bHGLokdirect5.SetSlot(8)
        Me.bHGLokdirect5.Size = New System.Drawing.Size(202, 308)
        Me.bHGLokdirect5.TabIndex = 2
        '
        'bHGLokdirect6
        '
        Me.bHGLokdirect6.CausesValidation = False
        Me.bHGLokdirect6.Location = New System.Drawing.Point(0, 0)
        Me.bHGLokdirect6.SetLoco(0)
        Me.bHGLokdirect6.Margin = New System.Windows.Forms.Padding(0)
        Me.bHGLokdirect6.Name = "bHGLokdirect6"
        Me.bHGLokdirect6.SetSlot(7)
        Me.bHGLokdirect6.Size = New System.Drawing.Size(202, 308)
        Me.bHGLokdirect6.TabIndex = 0
        '
        'grpBoxLok_F
        '
        Me.SideHeaderGroup.AutoSize = True
        Me.SideHeaderGroup.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.ToolbarSpecGroup})
        Me.SideHeaderGroup.DataBindings.Add(New System.Windows.Forms.Binding("Visible", My.MySettings.Default, "LocoboardVisible", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SideHeaderGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.SideHeaderGroup.HeaderVisibleSecondary = False
        Me.SideHeaderGroup.Location = New System.Drawing.Point(0, 483)
        Me.SideHeaderGroup.Name = "grpBoxLok_F"
        '
        'grpBoxLok_F.Panel
        '
        Me.SideHeaderGroup.Panel.Controls.Add(Me.FooterPanel)
        Me.SideHeaderGroup.Size = New System.Drawing.Size(842, 339)
        Me.SideHeaderGroup.TabIndex = 3
        Me.SideHeaderGroup.ValuesPrimary.Heading = "Lokfunktionen"
        Me.SideHeaderGroup.ValuesPrimary.Image = Nothing
        Me.SideHeaderGroup.Visible = My.MySettings.Default.LocoboardVisible
        '
        'BHGLoco_Funk
        '
        Me.ToolbarSpecGroup.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowUp
        Me.ToolbarSpecGroup.UniqueName = "70B63C18343C4C7FACC1DF11FDEA8F68"
        '
        'pnlLokFunk
        '
        Me.FooterPanel.AutoSize = True
        Me.FooterPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FooterPanel.Controls.Add(Me.bHGLokFunk1)
        Me.FooterPanel.Controls.Add(Me.bHGLokFunk2)
        Me.FooterPanel.Controls.Add(Me.bHGLokFunk3)
        Me.FooterPanel.Controls.Add(Me.bHGLokFunk4)
        Me.FooterPanel.Controls.Add(Me.bHGLokFunk5)
        Me.FooterPanel.Controls.Add(Me.DetailsPane)
        Me.FooterPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.FooterPanel.Location = New System.Drawing.Point(0, 0)
        Me.FooterPanel.MinimumSize = New System.Drawing.Size(0, 308)
        Me.FooterPanel.Name = "pnlLokFunk"
        Me.FooterPanel.Size = New System.Drawing.Size(840, 308)
        Me.FooterPanel.TabIndex = 4
        '
        'bHGLokFunk1
        '
        Me.bHGLokFunk1.CausesValidation = False
        Me.bHGLokFunk1.Location = New System.Drawing.Point(1010, 0)
        Me.bHGLokFunk1.SetLoco(0)
        Me.bHGLokFunk1.Margin = New System.Windows.Forms.Padding(0)
        Me.bHGLokFunk1.Name = "bHGLokFunk1"
        Me.bHGLokFunk1.SetSlot(6)
        Me.bHGLokFunk1.Size = New System.Drawing.Size(202, 308)
        Me.bHGLokFunk1.TabIndex = 5
        '
        'bHGLokFunk2
        '
        Me.bHGLokFunk2.CausesValidation = False
        Me.bHGLokFunk2.Location = New System.Drawing.Point(808, 0)
        Me.bHGLokFunk2.SetLoco(0)
        Me.bHGLokFunk2.Margin = New System.Windows.Forms.Padding(0)
        Me.bHGLokFunk2.Name = "bHGLokFunk2"
        Me.bHGLokFunk2.SetSlot(5)
        Me.bHGLokFunk2.Size = New System.Drawing.Size(202, 308)
        Me.bHGLokFunk2.TabIndex = 4
        '
        'bHGLokFunk3
        '
        Me.bHGLokFunk3.CausesValidation = False
        Me.bHGLokFunk3.Location = New System.Drawing.Point(606, 0)
        Me.bHGLokFunk3.SetLoco(0)
        Me.bHGLokFunk3.Margin = New System.Windows.Forms.Padding(0)
        Me.bHGLokFunk3.Name = "bHGLokFunk3"
        Me.bHGLokFunk3.SetSlot(4)
        Me.bHGLokFunk3.Size = New System.Drawing.Size(202, 308)
        Me.bHGLokFunk3.TabIndex = 3
        '
        'bHGLokFunk4
        '
        Me.bHGLokFunk4.CausesValidation = False
        Me.bHGLokFunk4.Location = New System.Drawing.Point(404, 0)
        Me.bHGLokFunk4.SetLoco(0)
        Me.bHGLokFunk4.Margin = New System.Windows.Forms.Padding(0)
        Me.bHGLokFunk4.Name = "bHGLokFunk4"
        Me.bHGLokFunk4.SetSlot(3)
        Me.bHGLokFunk4.Size = New System.Drawing.Size(202, 308)
        Me.bHGLokFunk4.TabIndex = 2
        '
        'bHGLokFunk5
        '
        Me.bHGLokFunk5.CausesValidation = False
        Me.bHGLokFunk5.Location = New System.Drawing.Point(202, 0)
        Me.bHGLokFunk5.SetLoco(0)
        Me.bHGLokFunk5.Margin = New System.Windows.Forms.Padding(0)
        Me.bHGLokFunk5.Name = "bHGLokFunk5"
        Me.bHGLokFunk5.SetSlot(2)
        Me.bHGLokFunk5.Size = New System.Drawing.Size(202, 308)
        Me.bHGLokFunk5.TabIndex = 1
        '
        'DetailsPane
        '
        Me.DetailsPane.CausesValidation = False
        Me.DetailsPane.Location = New System.Drawing.Point(0, 0)
        Me.DetailsPane.SetLoco(0)
        Me.DetailsPane.Margin = New System.Windows.Forms.Padding(0)
        Me.DetailsPane.Name = "DetailsPane"
        Me.DetailsPane.SetSlot(1)
        Me.DetailsPane.Size = New System.Drawing.Size(202, 308)
        Me.DetailsPane.TabIndex = 0
        '
        'BottomHeaderGroup
        '
        Me.BottomHeaderGroup.AutoSize = True
        Me.BottomHeaderGroup.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.SpecHeaderGroup})
        Me.BottomHeaderGroup.DataBindings.Add(New System.Windows.Forms.Binding("Visible", My.MySettings.Default, "SwitchboardVisible", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.BottomHeaderGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.BottomHeaderGroup.HeaderVisibleSecondary = False
        Me.BottomHeaderGroup.Location = New System.Drawing.Point(0, 345)
        Me.BottomHeaderGroup.Name = "BottomHeaderGroup"
        '
        'BottomHeaderGroup.Panel
        '
        Me.BottomHeaderGroup.Panel.Controls.Add(Me.LowerPanel)
        Me.BottomHeaderGroup.Size = New System.Drawing.Size(842, 138)
        Me.BottomHeaderGroup.TabIndex = 2
        Me.BottomHeaderGroup.ValuesPrimary.Heading = "Switchboard"
        Me.BottomHeaderGroup.ValuesPrimary.Image = Nothing
        Me.BottomHeaderGroup.Visible = My.MySettings.Default.SwitchboardVisible
        '
        'SpecHeaderGroup
        '
        Me.SpecHeaderGroup.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowUp
        Me.SpecHeaderGroup.UniqueName = "3B8E2F1A6C4D4E7F9A0B1C2D3E4F5A6B"
        '
        'LowerPanel
        '
        Me.LowerPanel.AutoSize = True
        Me.LowerPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LowerPanel.Controls.Add(Me.FirstPage)
        Me.LowerPanel.Controls.Add(Me.SecondPage)
        Me.LowerPanel.Controls.Add(Me.ThirdPage)
        Me.LowerPanel.Controls.Add(Me.FourthPage)
        Me.LowerPanel.Controls.Add(Me.FifthPage)
        Me.LowerPanel.Controls.Add(Me.SixthPage)
        Me.LowerPanel.Controls.Add(Me.SeventhPage)
        Me.LowerPanel.Controls.Add(Me.EighthPage)
        Me.LowerPanel.Controls.Add(Me.NinthPage)
        Me.LowerPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.LowerPanel.Location = New System.Drawing.Point(0, 0)
        Me.LowerPanel.Name = "LowerPanel"
        Me.LowerPanel.Size = New System.Drawing.Size(840, 107)
        Me.LowerPanel.TabIndex = 0
        '
        'bhgLokF1
        '
        Me.FirstPage.SetTileColumns(1)
        Me.FirstPage.SetTileOffset(0)
        Me.FirstPage.BackColor = System.Drawing.Color.Transparent
        Me.FirstPage.CausesValidation = False
        Me.FirstPage.Location = New System.Drawing.Point(0, 0)
        Me.FirstPage.Margin = New System.Windows.Forms.Padding(0)
        Me.FirstPage.Name = "bhgLokF1"
        Me.FirstPage.Size = New System.Drawing.Size(132, 107)
        Me.FirstPage.TabIndex = 12
        '
        'bhgLokF5
        '
        Me.SecondPage.SetTileColumns(1)
        Me.SecondPage.SetTileOffset(0)
        Me.SecondPage.BackColor = System.Drawing.Color.Transparent
        Me.SecondPage.CausesValidation = False
        Me.SecondPage.Location = New System.Drawing.Point(132, 0)
        Me.SecondPage.Margin = New System.Windows.Forms.Padding(0)
        Me.SecondPage.Name = "bhgLokF5"
        Me.SecondPage.Size = New System.Drawing.Size(132, 107)
        Me.SecondPage.TabIndex = 13
        '
        'bhgLokF9
        '
        Me.ThirdPage.SetTileColumns(1)
        Me.ThirdPage.SetTileOffset(0)
        Me.ThirdPage.BackColor = System.Drawing.Color.Transparent
        Me.ThirdPage.CausesValidation = False
        Me.ThirdPage.Location = New System.Drawing.Point(264, 0)
        Me.ThirdPage.Margin = New System.Windows.Forms.Padding(0)
        Me.ThirdPage.Name = "bhgLokF9"
        Me.ThirdPage.Size = New System.Drawing.Size(132, 107)
        Me.ThirdPage.TabIndex = 14
        '
        'bhgLokF13
        '
        Me.FourthPage.SetTileColumns(1)
        Me.FourthPage.SetTileOffset(0)
        Me.FourthPage.BackColor = System.Drawing.Color.Transparent
        Me.FourthPage.CausesValidation = False
        Me.FourthPage.Location = New System.Drawing.Point(396, 0)
        Me.FourthPage.Margin = New System.Windows.Forms.Padding(0)
        Me.FourthPage.Name = "bhgLokF13"
        Me.FourthPage.Size = New System.Drawing.Size(132, 107)
        Me.FourthPage.TabIndex = 15
        '
        'bhgLokF17
        '
        Me.FifthPage.SetTileColumns(1)
        Me.FifthPage.SetTileOffset(0)
        Me.FifthPage.BackColor = System.Drawing.Color.Transparent
        Me.FifthPage.CausesValidation = False
        Me.FifthPage.Location = New System.Drawing.Point(528, 0)
        Me.FifthPage.Margin = New System.Windows.Forms.Padding(0)
        Me.FifthPage.Name = "bhgLokF17"
        Me.FifthPage.Size = New System.Drawing.Size(132, 107)
        Me.FifthPage.TabIndex = 16
        '
        'bhgLokF21
        '
        Me.SixthPage.SetTileColumns(1)
        Me.SixthPage.SetTileOffset(0)
        Me.SixthPage.BackColor = System.Drawing.Color.Transparent
        Me.SixthPage.CausesValidation = False
        Me.SixthPage.Location = New System.Drawing.Point(660, 0)
        Me.SixthPage.Margin = New System.Windows.Forms.Padding(0)
        Me.SixthPage.Name = "bhgLokF21"
        Me.SixthPage.Size = New System.Drawing.Size(132, 107)
        Me.SixthPage.TabIndex = 17
        '
        'bhgLokF25
        '
        Me.SeventhPage.SetTileColumns(1)
        Me.SeventhPage.SetTileOffset(0)
        Me.SeventhPage.BackColor = System.Drawing.Color.Transparent
        Me.SeventhPage.CausesValidation = False
        Me.SeventhPage.Location = New System.Drawing.Point(792, 0)
        Me.SeventhPage.Margin = New System.Windows.Forms.Padding(0)
        Me.SeventhPage.Name = "bhgLokF25"
        Me.SeventhPage.Size = New System.Drawing.Size(132, 107)
        Me.SeventhPage.TabIndex = 18
        '
        'bhgLokF29
        '
        Me.EighthPage.SetTileColumns(1)
        Me.EighthPage.SetTileOffset(0)
        Me.EighthPage.BackColor = System.Drawing.Color.Transparent
        Me.EighthPage.CausesValidation = False
        Me.EighthPage.Location = New System.Drawing.Point(924, 0)
        Me.EighthPage.Margin = New System.Windows.Forms.Padding(0)
        Me.EighthPage.Name = "bhgLokF29"
        Me.EighthPage.Size = New System.Drawing.Size(132, 107)
        Me.EighthPage.TabIndex = 19
        '
        'bhgLokF31
        '
        Me.NinthPage.SetTileColumns(1)
        Me.NinthPage.SetTileOffset(0)
        Me.NinthPage.BackColor = System.Drawing.Color.Transparent
        Me.NinthPage.CausesValidation = False
        Me.NinthPage.Location = New System.Drawing.Point(1056, 0)
        Me.NinthPage.Margin = New System.Windows.Forms.Padding(0)
        Me.NinthPage.Name = "bhgLokF31"
        Me.NinthPage.Size = New System.Drawing.Size(132, 107)
        Me.NinthPage.TabIndex = 20
        '
        'GroupBoxLokConfig
        '
        Me.ListHeaderGroup.AutoSize = True
        Me.ListHeaderGroup.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
        Me.ListHeaderGroup.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.ListSpecGroup})
        Me.ListHeaderGroup.DataBindings.Add(New System.Windows.Forms.Binding("Visible", My.MySettings.Default, "MonitorVisible", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ListHeaderGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.ListHeaderGroup.HeaderVisibleSecondary = False
        Me.ListHeaderGroup.Location = New System.Drawing.Point(0, 0)
        Me.ListHeaderGroup.Name = "GroupBoxLokConfig"
        '
        'GroupBoxLokConfig.Panel
        '
        Me.ListHeaderGroup.Panel.Controls.Add(Me.ListPanel)
        Me.ListHeaderGroup.Size = New System.Drawing.Size(842, 345)
        Me.ListHeaderGroup.TabIndex = 4
        Me.ListHeaderGroup.ValuesPrimary.Heading = "LokConfig"
        Me.ListHeaderGroup.ValuesPrimary.Image = Nothing
        Me.ListHeaderGroup.Visible = My.MySettings.Default.MonitorVisible
        '
        'BHGLoco_Config
        '
        Me.ListSpecGroup.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowUp
        Me.ListSpecGroup.UniqueName = "70B63C18343C4C7FACC1DF11FDEA8F68"
        '
        'pnl_LocoConfig
        '
        Me.ListPanel.AutoSize = True
        Me.ListPanel.Controls.Add(Me.GroupItems)
        Me.ListPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ListPanel.Location = New System.Drawing.Point(0, 0)
        Me.ListPanel.MinimumSize = New System.Drawing.Size(0, 314)
        Me.ListPanel.Name = "pnl_LocoConfig"
        Me.ListPanel.Size = New System.Drawing.Size(840, 314)
        Me.ListPanel.TabIndex = 4
        '
        'ucLocoDetails
        '
        Me.GroupItems.SetBusAddress(0)
        Me.GroupItems.CausesValidation = False
        Me.GroupItems.Location = New System.Drawing.Point(0, 0)
        Me.GroupItems.SetMonitorEnabled(True)
        Me.GroupItems.Name = "ucLocoDetails"
        Me.GroupItems.Size = New System.Drawing.Size(946, 311)
        Me.GroupItems.TabIndex = 1
        '
        'tab_Loco_Details
        '
        Me.FourthTab.BackColor = System.Drawing.SystemColors.Window
        Me.FourthTab.Controls.Add(Me.ucLocoBild)
        Me.FourthTab.Location = New System.Drawing.Point(4, 14)
        Me.FourthTab.Margin = New System.Windows.Forms.Padding(0)
        Me.FourthTab.Name = "tab_Loco_Details"
        Me.FourthTab.Size = New System.Drawing.Size(842, 544)
        Me.FourthTab.TabIndex = 1
        Me.FourthTab.Text = "tab_Loco_Details"
        Me.FourthTab.UseVisualStyleBackColor = True
        '
        'ucLocoBild
        '
        Me.ucLocoBild.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucLocoBild.Location = New System.Drawing.Point(0, 0)
        Me.ucLocoBild.Name = "ucLocoBild"
        Me.ucLocoBild.Size = New System.Drawing.Size(842, 544)
        Me.ucLocoBild.TabIndex = 0
        '
        'tap_Routen
        '
        Me.tap_Routen.Controls.Add(Me.ucRoute)
        Me.tap_Routen.Location = New System.Drawing.Point(4, 14)
        Me.tap_Routen.Name = "tap_Routen"
        Me.tap_Routen.Size = New System.Drawing.Size(842, 544)
        Me.tap_Routen.TabIndex = 2
        Me.tap_Routen.Text = "tap_Routen"
        Me.tap_Routen.UseVisualStyleBackColor = True
        '
        'ucRoute
        '
        Me.ucRoute.AutoSize = True
        Me.ucRoute.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucRoute.Location = New System.Drawing.Point(0, 0)
        Me.ucRoute.Name = "ucRoute"
        Me.ucRoute.Size = New System.Drawing.Size(842, 544)
        Me.ucRoute.TabIndex = 6
        '
        'tabControl_Loco
        '
        Me.tabControl_Loco.Controls.Add(Me.grpBoxSignal)
        Me.tabControl_Loco.Controls.Add(Me.grpBox_Weichen)
        Me.tabControl_Loco.Location = New System.Drawing.Point(4, 14)
        Me.tabControl_Loco.Name = "tabControl_Loco"
        Me.tabControl_Loco.Size = New System.Drawing.Size(842, 544)
        Me.tabControl_Loco.TabIndex = 3
        Me.tabControl_Loco.Text = "tabControl_Loco"
        Me.tabControl_Loco.UseVisualStyleBackColor = True
        '
        'grpBoxSignal
        '
        Me.grpBoxSignal.AutoSize = True
        Me.grpBoxSignal.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.BHGSignal})
        Me.grpBoxSignal.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpBoxSignal.HeaderVisibleSecondary = False
        Me.grpBoxSignal.Location = New System.Drawing.Point(0, 383)
        Me.grpBoxSignal.Name = "grpBoxSignal"
        '
        'grpBoxSignal.Panel
        '
        Me.grpBoxSignal.Panel.Controls.Add(Me.pnl_Signal)
        Me.grpBoxSignal.Size = New System.Drawing.Size(842, 517)
        Me.grpBoxSignal.TabIndex = 1
        Me.grpBoxSignal.ValuesPrimary.Heading = "Signale"
        Me.grpBoxSignal.ValuesPrimary.Image = Nothing
        '
        'BHGSignal
        '
        Me.BHGSignal.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowUp
        Me.BHGSignal.UniqueName = "9C1D2E3F4A5B4C6D8E7F0A1B2C3D4E5F"
        '
        'pnl_Signal
        '
        Me.pnl_Signal.AutoSize = True
        Me.pnl_Signal.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnl_Signal.Controls.Add(Me.ucSignals)
        Me.pnl_Signal.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Signal.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Signal.Name = "pnl_Signal"
        Me.pnl_Signal.Size = New System.Drawing.Size(840, 486)
        Me.pnl_Signal.TabIndex = 1
        '
        'ucSignals
        '
        Me.ucSignals.AutoSize = True
        Me.ucSignals.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ucSignals.Dock = System.Windows.Forms.DockStyle.Top
        Me.ucSignals.Location = New System.Drawing.Point(0, 0)
        Me.ucSignals.MinimumSize = New System.Drawing.Size(0, 486)
        Me.ucSignals.Name = "ucSignals"
        Me.ucSignals.Size = New System.Drawing.Size(840, 486)
        Me.ucSignals.TabIndex = 1
        '
        'grpBox_Weichen
        '
        Me.grpBox_Weichen.AutoSize = True
        Me.grpBox_Weichen.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.BHGWeichen})
        Me.grpBox_Weichen.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpBox_Weichen.HeaderVisibleSecondary = False
        Me.grpBox_Weichen.Location = New System.Drawing.Point(0, 0)
        Me.grpBox_Weichen.Name = "grpBox_Weichen"
        '
        'grpBox_Weichen.Panel
        '
        Me.grpBox_Weichen.Panel.Controls.Add(Me.pnl_Turnout)
        Me.grpBox_Weichen.Size = New System.Drawing.Size(842, 383)
        Me.grpBox_Weichen.TabIndex = 0
        Me.grpBox_Weichen.ValuesPrimary.Heading = "Weichen"
        Me.grpBox_Weichen.ValuesPrimary.Image = Nothing
        Me.grpBox_Weichen.ValuesSecondary.Heading = "Gleisbild 2"
        '
        'BHGWeichen
        '
        Me.BHGWeichen.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowUp
        Me.BHGWeichen.UniqueName = "9C1D2E3F4A5B4C6D8E7F0A1B2C3D4E5F"
        '
        'pnl_Turnout
        '
        Me.pnl_Turnout.AutoSize = True
        Me.pnl_Turnout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnl_Turnout.Controls.Add(Me.ucTurnout)
        Me.pnl_Turnout.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Turnout.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Turnout.Name = "pnl_Turnout"
        Me.pnl_Turnout.Size = New System.Drawing.Size(840, 352)
        Me.pnl_Turnout.TabIndex = 1
        '
        'ucWeiche
        '
        Me.ucTurnout.Location = New System.Drawing.Point(0, 0)
        Me.ucTurnout.Name = "ucWeiche"
        Me.ucTurnout.Size = New System.Drawing.Size(840, 349)
        Me.ucTurnout.TabIndex = 0
        '
        'ucCentralInfo
        '
        Me.SettingsItems.DataBindings.Add(New System.Windows.Forms.Binding("Visible", My.MySettings.Default, "CentralHeaderVisible", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SettingsItems.Dock = System.Windows.Forms.DockStyle.Top
        Me.SettingsItems.Location = New System.Drawing.Point(0, 0)
        Me.SettingsItems.Name = "ucCentralInfo"
        Me.SettingsItems.Size = New System.Drawing.Size(1008, 59)
        Me.SettingsItems.TabIndex = 5
        Me.SettingsItems.Visible = My.MySettings.Default.CentralHeaderVisible
        '
        'Main_Menu
        '
        Me.MainMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.MainMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiStop, Me.FileMenuItem, Me.MachineStop, Me.PrintMenuItem, Me.RecentMenuItem, Me.ExportMenuItem, Me.mmiInfo})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "Main_Menu"
        Me.MainMenu.Size = New System.Drawing.Size(1008, 27)
        Me.MainMenu.TabIndex = 5
        Me.MainMenu.Text = "Main_Menu"
        '
        'tsmiStop
        '
        Me.tsmiStop.AutoSize = False
        Me.tsmiStop.Enabled = False
        Me.tsmiStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tsmiStop.Image = ImageResources.GetStopImage()
        Me.tsmiStop.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsmiStop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiStop.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.tsmiStop.Name = "tsmiStop"
        Me.tsmiStop.Overflow = System.Windows.Forms.ToolStripItemOverflow.[Never]
        Me.tsmiStop.Size = New System.Drawing.Size(66, 20)
        Me.tsmiStop.Text = "STOP!"
        Me.tsmiStop.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.tsmiStop.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'mmiFile
        '
        Me.FileMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewMenuItem, Me.FileSeparator, Me.mmiLogTimespanOnOff, Me.ChangeTimeSpanToolStripMenuItem, Me.OpenMenuItem})
        Me.FileMenuItem.Name = "mmiFile"
        Me.FileMenuItem.Size = New System.Drawing.Size(57, 23)
        Me.FileMenuItem.Text = "&Datei"
        '
        'mmiLogging
        '
        Me.ViewMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsMenuItem, Me.HelpMenuItem, Me.AboutMenuItem, Me.OptionsMenuItem})
        Me.ViewMenuItem.Name = "mmiLogging"
        Me.ViewMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ViewMenuItem.Text = "Session"
        Me.ViewMenuItem.Visible = False
        '
        'miLogChangeSession
        '
        Me.ToolsMenuItem.Name = "miLogChangeSession"
        Me.ToolsMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.ToolsMenuItem.Text = "Session wechseln"
        '
        'miLogShowSession
        '
        Me.HelpMenuItem.Name = "miLogShowSession"
        Me.HelpMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.HelpMenuItem.Text = "Session anzeigen"
        '
        'miLogMsgTrace
        '
        Me.AboutMenuItem.Name = "miLogMsgTrace"
        Me.AboutMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.AboutMenuItem.Text = "IO Trace anzeigen"
        '
        'miLogOpenSession
        '
        Me.OptionsMenuItem.Name = "miLogOpenSession"
        Me.OptionsMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.OptionsMenuItem.Text = "Session öffnen"
        '
        'miLogTimeSpanSeparator
        '
        Me.FileSeparator.Name = "miLogTimeSpanSeparator"
        Me.FileSeparator.Size = New System.Drawing.Size(180, 6)
        Me.FileSeparator.Visible = False
        '
        'mmiLogTimespanOnOff
        '
        Me.mmiLogTimespanOnOff.CheckOnClick = True
        Me.mmiLogTimespanOnOff.Name = "mmiLogTimespanOnOff"
        Me.mmiLogTimespanOnOff.Size = New System.Drawing.Size(183, 22)
        Me.mmiLogTimespanOnOff.Text = "Entprell-Zeiten einblenden"
        '
        'ChangeTimeSpanToolStripMenuItem
        '
        Me.ChangeTimeSpanToolStripMenuItem.Name = "ChangeTimeSpanToolStripMenuItem"
        Me.ChangeTimeSpanToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ChangeTimeSpanToolStripMenuItem.Text = "Zeitspanne ändern"
        Me.ChangeTimeSpanToolStripMenuItem.Visible = False
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Name = "OpenMenuItem"
        Me.OpenMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.OpenMenuItem.Text = "Beenden"
        '
        'MachineStop
        '
        Me.MachineStop.AutoSize = False
        Me.MachineStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.MachineStop.Image = ImageResources.GetStopImage()
        Me.MachineStop.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MachineStop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.MachineStop.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.MachineStop.Name = "MachineStop"
        Me.MachineStop.Overflow = System.Windows.Forms.ToolStripItemOverflow.[Never]
        Me.MachineStop.Size = New System.Drawing.Size(82, 20)
        Me.MachineStop.Text = "Nothalt"
        Me.MachineStop.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.MachineStop.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'mmiPreference
        '
        Me.PrintMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintPreviewMenuItem, Me.PageSetupMenuItem, Me.mmiLocobase})
        Me.PrintMenuItem.Name = "mmiPreference"
        Me.PrintMenuItem.Size = New System.Drawing.Size(76, 23)
        Me.PrintMenuItem.Text = "Optionen"
        '
        'mmiConnection
        '
        Me.PrintPreviewMenuItem.Name = "mmiConnection"
        Me.PrintPreviewMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.PrintPreviewMenuItem.Text = "Verbindungseinstellungen"
        '
        'mmiSimul
        '
        Me.PageSetupMenuItem.Name = "mmiSimul"
        Me.PageSetupMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.PageSetupMenuItem.Text = "Konfigurationsdateien"
        Me.PageSetupMenuItem.Visible = False
        '
        'mmiLocobase
        '
        Me.mmiLocobase.Name = "mmiLocobase"
        Me.mmiLocobase.Size = New System.Drawing.Size(224, 22)
        Me.mmiLocobase.Text = "Configuration takes place on ..."
        Me.mmiLocobase.Visible = False
        '
        'mmiSimulation
        '
        Me.RecentMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomMenuItem, Me.ZoomInMenuItem, Me.ZoomOutMenuItem, Me.ZoomResetMenuItem, Me.tstStopAll})
        Me.RecentMenuItem.Name = "mmiSimulation"
        Me.RecentMenuItem.Size = New System.Drawing.Size(90, 23)
        Me.RecentMenuItem.Text = "Simulation..."
        '
        'mmiConnectionSimulation
        '
        Me.ZoomMenuItem.Name = "mmiConnectionSimulation"
        Me.ZoomMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ZoomMenuItem.Text = "Simulationseinstellungen"
        '
        'tsmiCentralSimulation
        '
        Me.ZoomInMenuItem.Name = "tsmiCentralSimulation"
        Me.ZoomInMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ZoomInMenuItem.Text = "Central Simulation starten"
        '
        'ZoomOutMenuItem
        '
        Me.ZoomOutMenuItem.Name = "ZoomOutMenuItem"
        Me.ZoomOutMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ZoomOutMenuItem.Text = "Central Simulation stoppen"
        '
        'ZoomResetMenuItem
        '
        Me.ZoomResetMenuItem.Name = "ZoomResetMenuItem"
        Me.ZoomResetMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ZoomResetMenuItem.Text = "Simulation zurücksetzen"
        '
        'tstStopAll
        '
        Me.tstStopAll.Name = "tstStopAll"
        Me.tstStopAll.Size = New System.Drawing.Size(210, 22)
        Me.tstStopAll.Text = "Stopp All"
        '
        'ExportMenuItem
        '
        Me.ExportMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportMenuItem, Me.ToolbarSeparator, Me.GridLinesMenuItem, Me.ViewSeparator, Me.ShowRulersMenuItem, Me.SortSeparator, Me.mmiLocoAlpha})
        Me.ExportMenuItem.Name = "ExportMenuItem"
        Me.ExportMenuItem.Size = New System.Drawing.Size(59, 23)
        Me.ExportMenuItem.Text = "Ansicht"
        '
        'ImportMenuItem
        '
        Me.ImportMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportFirstMenuItem, Me.ImportSecondMenuItem, Me.ImportThirdMenuItem, Me.SearchMenuItem, Me.FindMenuItem, Me.ReplaceMenuItem, Me.UndoMenuItem, Me.RedoMenuItem, Me.CutMenuItem, Me.CopyMenuItem, Me.PasteMenuItem})
        Me.ImportMenuItem.Name = "ImportMenuItem"
        Me.ImportMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.ImportMenuItem.Text = "Bearbeiten"
        '
        'ImportFirstMenuItem
        '
        Me.ImportFirstMenuItem.Name = "ImportFirstMenuItem"
        Me.ImportFirstMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ImportFirstMenuItem.Text = "Importieren"
        '
        'ImportSecondMenuItem
        '
        Me.ImportSecondMenuItem.Name = "ImportSecondMenuItem"
        Me.ImportSecondMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ImportSecondMenuItem.Text = "Exportieren"
        '
        'ImportThirdMenuItem
        '
        Me.ImportThirdMenuItem.Name = "ImportThirdMenuItem"
        Me.ImportThirdMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ImportThirdMenuItem.Text = "Drucken"
        '
        'SearchMenuItem
        '
        Me.SearchMenuItem.Name = "SearchMenuItem"
        Me.SearchMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.SearchMenuItem.Text = "Suchen"
        '
        'FindMenuItem
        '
        Me.FindMenuItem.Name = "FindMenuItem"
        Me.FindMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.FindMenuItem.Text = "Weitersuchen"
        '
        'ReplaceMenuItem
        '
        Me.ReplaceMenuItem.Name = "ReplaceMenuItem"
        Me.ReplaceMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ReplaceMenuItem.Text = "Ersetzen"
        '
        'UndoMenuItem
        '
        Me.UndoMenuItem.Name = "UndoMenuItem"
        Me.UndoMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.UndoMenuItem.Text = "Rückgängig"
        Me.UndoMenuItem.Visible = False
        '
        'RedoMenuItem
        '
        Me.RedoMenuItem.Name = "RedoMenuItem"
        Me.RedoMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.RedoMenuItem.Text = "&Datei"
        Me.RedoMenuItem.Visible = False
        '
        'CutMenuItem
        '
        Me.CutMenuItem.Name = "CutMenuItem"
        Me.CutMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.CutMenuItem.Text = "Ausschneiden"
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = "CopyMenuItem"
        Me.CopyMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.CopyMenuItem.Text = "Kopieren"
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Name = "PasteMenuItem"
        Me.PasteMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.PasteMenuItem.Text = "Einfügen"
        '
        'ToolbarSeparator
        '
        Me.ToolbarSeparator.Name = "ToolbarSeparator"
        Me.ToolbarSeparator.Size = New System.Drawing.Size(237, 6)
        '
        'GridLinesMenuItem
        '
        Me.GridLinesMenuItem.Checked = My.MySettings.Default.CentralHeaderVisible
        Me.GridLinesMenuItem.CheckOnClick = True
        Me.GridLinesMenuItem.Name = "GridLinesMenuItem"
        Me.GridLinesMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.GridLinesMenuItem.Text = "Zentrale Info anzeigen"
        '
        'ViewSeparator
        '
        Me.ViewSeparator.Name = "ViewSeparator"
        Me.ViewSeparator.Size = New System.Drawing.Size(237, 6)
        '
        'ShowRulersMenuItem
        '
        Me.ShowRulersMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowStatusMenuItem, Me.ShowToolbarMenuItem, Me.LastMenuItem, Me.Locoboard2MenuItem})
        Me.ShowRulersMenuItem.Name = "ShowRulersMenuItem"
        Me.ShowRulersMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.ShowRulersMenuItem.Text = "Fahren"
        '
        'ShowStatusMenuItem
        '
        Me.ShowStatusMenuItem.Checked = My.MySettings.Default.MonitorVisible
        Me.ShowStatusMenuItem.CheckOnClick = True
        Me.ShowStatusMenuItem.Name = "ShowStatusMenuItem"
        Me.ShowStatusMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ShowStatusMenuItem.Text = "LokConfig anzeigen"
        '
        'ShowToolbarMenuItem
        '
        Me.ShowToolbarMenuItem.Checked = My.MySettings.Default.SwitchboardVisible
        Me.ShowToolbarMenuItem.CheckOnClick = True
        Me.ShowToolbarMenuItem.Name = "ShowToolbarMenuItem"
        Me.ShowToolbarMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ShowToolbarMenuItem.Text = "Switchboard anzeigen"
        '
        'LastMenuItem
        '
        Me.LastMenuItem.Checked = My.MySettings.Default.LocoboardVisible
        Me.LastMenuItem.CheckOnClick = True
        Me.LastMenuItem.Name = "LastMenuItem"
        Me.LastMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.LastMenuItem.Text = "Lokfunktionen anzeigen"
        '
        'Locoboard2MenuItem
        '
        Me.Locoboard2MenuItem.Checked = My.MySettings.Default.Locoboard2Visible
        Me.Locoboard2MenuItem.CheckOnClick = True
        Me.Locoboard2MenuItem.Name = "Locoboard2MenuItem"
        Me.Locoboard2MenuItem.Size = New System.Drawing.Size(177, 22)
        Me.Locoboard2MenuItem.Text = "Lokomotive steuern anzeigen"
        '
        'SortSeparator
        '
        Me.SortSeparator.Name = "SortSeparator"
        Me.SortSeparator.Size = New System.Drawing.Size(237, 6)
        '
        'LocoAlphaSorting
        '
        Me.mmiLocoAlpha.Checked = My.MySettings.Default.LocoAlphaSorting
        Me.mmiLocoAlpha.CheckOnClick = True
        Me.mmiLocoAlpha.Name = "LocoAlphaSorting"
        Me.mmiLocoAlpha.Size = New System.Drawing.Size(240, 22)
        Me.mmiLocoAlpha.Text = "Locomotiven alphabetisch sortieren"
        '
        'mmiInfo
        '
        Me.mmiInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeMobilePCtoDisplayToolbar, Me.RMXPCZTooltipsAktivToolStripMenuItem, Me.RMXPCZToolbarSpeicherortToolStripMenuItem})
        Me.mmiInfo.Name = "mmiInfo"
        Me.mmiInfo.Size = New System.Drawing.Size(44, 23)
        Me.mmiInfo.Text = "Info"
        '
        'ChangeMobilePCtoDisplayToolbar
        '
        Me.ChangeMobilePCtoDisplayToolbar.Name = "ChangeMobilePCtoDisplayToolbar"
        Me.ChangeMobilePCtoDisplayToolbar.Size = New System.Drawing.Size(202, 22)
        Me.ChangeMobilePCtoDisplayToolbar.Text = "IP Toolbar based"
        '
        'RMXPCZTooltipsAktiv
        '
        Me.RMXPCZTooltipsAktivToolStripMenuItem.Name = "RMXPCZTooltipsAktiv"
        Me.RMXPCZTooltipsAktivToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.RMXPCZTooltipsAktivToolStripMenuItem.Text = "Zeige Tooltips"
        '
        'RMXPCZToolbarSpeicherortToolStripMenuItem
        '
        Me.RMXPCZToolbarSpeicherortToolStripMenuItem.Name = "RMXPCZToolbarSpeicherortToolStripMenuItem"
        Me.RMXPCZToolbarSpeicherortToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.RMXPCZToolbarSpeicherortToolStripMenuItem.Text = "Speicherort anzeigen"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.ClientSize = New System.Drawing.Size(1008, 702)
        Me.Controls.Add(Me.MainContainer)
        Me.Controls.Add(Me.StatusBar)
        Me.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(50, 50)
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StateCommon.Header.Content.ShortText.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text = "Klick - Conrad II by Max Beispiel (max@beispiel.example)"
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.MainContainer.ContentPanel.ResumeLayout(False)
        Me.MainContainer.TopToolStripPanel.ResumeLayout(False)
        Me.MainContainer.TopToolStripPanel.PerformLayout()
        Me.MainContainer.ResumeLayout(False)
        Me.MainContainer.PerformLayout()
        CType(Me.SplitContainer.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.Panel2.ResumeLayout(False)
        Me.SplitContainer.Panel2.PerformLayout()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.ResumeLayout(False)
        CType(Me.ContentPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContentPanel.ResumeLayout(False)
        Me.ContentPanel.PerformLayout()
        Me.NavigatorTabs.ResumeLayout(False)
        Me.FirstTab.ResumeLayout(False)
        Me.FirstTab.PerformLayout()
        Me.SecondTab.ResumeLayout(False)
        CType(Me.LBGroup.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LBGroup.Panel.ResumeLayout(False)
        CType(Me.LBGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LBGroup.ResumeLayout(False)
        Me.SecondNavigatorTabs.ResumeLayout(False)
        Me.ThirdTab.ResumeLayout(False)
        Me.ThirdTab.PerformLayout()
        CType(Me.kpnl_LoGDirect.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.kpnl_LoGDirect.Panel.ResumeLayout(False)
        Me.kpnl_LoGDirect.Panel.PerformLayout()
        CType(Me.kpnl_LoGDirect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.kpnl_LoGDirect.ResumeLayout(False)
        CType(Me.kryptonPanelLoco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.kryptonPanelLoco.ResumeLayout(False)
        CType(Me.SideHeaderGroup.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SideHeaderGroup.Panel.ResumeLayout(False)
        Me.SideHeaderGroup.Panel.PerformLayout()
        CType(Me.SideHeaderGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SideHeaderGroup.ResumeLayout(False)
        CType(Me.FooterPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FooterPanel.ResumeLayout(False)
        CType(Me.BottomHeaderGroup.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BottomHeaderGroup.Panel.ResumeLayout(False)
        Me.BottomHeaderGroup.Panel.PerformLayout()
        CType(Me.BottomHeaderGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BottomHeaderGroup.ResumeLayout(False)
        CType(Me.LowerPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LowerPanel.ResumeLayout(False)
        CType(Me.ListHeaderGroup.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ListHeaderGroup.Panel.ResumeLayout(False)
        Me.ListHeaderGroup.Panel.PerformLayout()
        CType(Me.ListHeaderGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ListHeaderGroup.ResumeLayout(False)
        CType(Me.ListPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ListPanel.ResumeLayout(False)
        Me.FourthTab.ResumeLayout(False)
        Me.tap_Routen.ResumeLayout(False)
        Me.tap_Routen.PerformLayout()
        Me.tabControl_Loco.ResumeLayout(False)
        Me.tabControl_Loco.PerformLayout()
        CType(Me.grpBoxSignal.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBoxSignal.Panel.ResumeLayout(False)
        Me.grpBoxSignal.Panel.PerformLayout()
        CType(Me.grpBoxSignal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBoxSignal.ResumeLayout(False)
        CType(Me.pnl_Signal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Signal.ResumeLayout(False)
        Me.pnl_Signal.PerformLayout()
        CType(Me.grpBox_Weichen.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBox_Weichen.Panel.ResumeLayout(False)
        Me.grpBox_Weichen.Panel.PerformLayout()
        CType(Me.grpBox_Weichen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBox_Weichen.ResumeLayout(False)
        CType(Me.pnl_Turnout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Turnout.ResumeLayout(False)
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
