' Declares the child controls of MainForm, a Krypton-styled form, as fields of this partial class:
' a toolstrip container, split container, tab controls, header groups, a menu strip with its
' items, a status strip and several custom panels. Every field is declared WithEvents, so methods
' of the class can bind to their events with Handles clauses. None of them has an initializer, so
' each stays Nothing until code in the class assigns it, and reading one earlier throws
' NullReferenceException.
Imports ComponentFactory.Krypton.Toolkit
Imports AC.ExtendedRenderer.Navigator

Partial Friend NotInheritable Class MainForm
    Inherits KryptonForm

#Region " Form Designer Fields"
    ''' <summary>
    ''' Assigning a new control to a WithEvents field unhooks Handles-bound handlers from the old
    ''' instance and hooks them to the new one, so a control replaced at run time keeps its
    ''' handlers.
    ''' </summary>
    Private WithEvents MainContainer As System.Windows.Forms.ToolStripContainer
    Private WithEvents SplitContainer As ComponentFactory.Krypton.Toolkit.KryptonSplitContainer
    Private WithEvents ContentPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    ''' <summary>
    ''' Two KryptonEmptyTabControl fields are declared, each followed by two TabPage fields. Which
    ''' pages belong to which control is set by the code that fills each control's TabPages
    ''' collection, not by the order of these declarations.
    ''' </summary>
    Private WithEvents NavigatorTabs As AC.ExtendedRenderer.Navigator.KryptonEmptyTabControl
    Private WithEvents FirstTab As System.Windows.Forms.TabPage
    Private WithEvents SecondTab As System.Windows.Forms.TabPage
    Private WithEvents OutlookBar As AC.ExtendedRenderer.Navigator.OutlookBar
    Private WithEvents TopHeader As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Private WithEvents LBGroup As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Private WithEvents SecondNavigatorTabs As AC.ExtendedRenderer.Navigator.KryptonEmptyTabControl
    Private WithEvents ThirdTab As System.Windows.Forms.TabPage
    Private WithEvents FourthTab As System.Windows.Forms.TabPage
    Private WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Private WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' From here on most fields are Friend rather than Private, so any code in the same assembly
    ''' can reach these controls directly. Renaming one or changing its type can break callers
    ''' outside this class.
    ''' </summary>
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents BottomHeaderGroup As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    ''' <summary>
    ''' ButtonSpecHeaderGroup is a button shown in a KryptonHeaderGroup header rather than a
    ''' standalone control. Declaring it WithEvents lets Handles clauses catch its Click event.
    ''' </summary>
    Friend WithEvents SpecHeaderGroup As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents SideHeaderGroup As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents ViewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageSetupMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecentMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomInMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomOutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomResetMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmiInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplaceMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolbarSpecGroup As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents LowerPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    ''' <summary>
    ''' The nine StatusTile fields are declared one by one rather than as an array, so code that
    ''' treats them alike must name each field.
    ''' </summary>
    Friend WithEvents FirstPage As StatusTile
    Friend WithEvents SecondPage As StatusTile
    Friend WithEvents ThirdPage As StatusTile
    Friend WithEvents FourthPage As StatusTile
    Friend WithEvents FifthPage As StatusTile
    Friend WithEvents SixthPage As StatusTile
    Friend WithEvents SeventhPage As StatusTile
    Friend WithEvents EighthPage As StatusTile
    Friend WithEvents NinthPage As StatusTile
    Friend WithEvents FooterPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents DetailsPane As MonthlyScheduleControl
    Friend WithEvents ProgressView As RemoteControlPanel
    ''' <summary>
    ''' Unlike the neighbouring button specs, this one is Private, so only MainForm itself can reach
    ''' it.
    ''' </summary>
    Private WithEvents ActionButtonSpec As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents ToolbarHeaderGroup As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents ListHeaderGroup As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents ListSpecGroup As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents ListPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents GroupItems As BusMonitor
    Friend WithEvents SettingsItems As StatusPanelControl
    ''' <summary>
    ''' Separators raise no useful events, but WithEvents is still allowed on them and costs only an
    ''' unused event binding.
    ''' </summary>
    Friend WithEvents ToolbarSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GridLinesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowRulersMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowStatusMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowToolbarMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Where a menu item appears is set by the order it is added to its parent's DropDownItems, not
    ''' by where its field is declared.
    ''' </summary>
    Friend WithEvents LastMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region

End Class
