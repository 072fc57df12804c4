' Declares the main window as a Krypton-styled form: its layout panels, tab pages, menu items,
' toolbar buttons, status strip and custom controls are all Friend fields of this
' designer-generated partial class. Two fields are not controls. RMX is a command object fetched
' from AppState, and CU is a port-settings object created with each form. Construction runs the
' field initializers first and then InitializeComponent. Dispose releases the component container
' before handing off to the Krypton base form. Three private fields hold a splitter distance, a
' header height and a compact flag.
Imports SlimDX
Imports SlimDX.DirectInput
Imports system.threading.thread
Imports System.Windows.Forms
Imports System.Management

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend NotInheritable Class MainForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm
    ''' <summary>
    ''' Dispose releases this container only when it is not Nothing, so a form whose container was
    ''' never created still disposes without an exception.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every field declared WithEvents can be the target of a Handles clause. Assigning a new
    ''' object to such a field detaches the handlers from the old object and attaches them to the
    ''' new one, so a replaced control keeps its event wiring. Friend access makes these controls
    ''' reachable from anywhere in the assembly, not just from this form.
    ''' </summary>
    Friend WithEvents toolStripContainer1 As System.Windows.Forms.ToolStripContainer
#Region "Vordergrunddesign"
    Friend WithEvents KryptonSplitContainerMain As ComponentFactory.Krypton.Toolkit.KryptonSplitContainer
    Friend WithEvents kryptonPanelMain As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents kryptonEmptyTabControl1 As AC.ExtendedRenderer.Navigator.KryptonEmptyTabControl
    Friend WithEvents tabPage1a As System.Windows.Forms.TabPage
    Friend WithEvents tabPage2a As System.Windows.Forms.TabPage
    Friend WithEvents outlookBar1 As AC.ExtendedRenderer.Navigator.OutlookBar
#End Region
#Region "Hintergrunddesign"
    Friend WithEvents kryptonHeaderCollapser As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Friend WithEvents kryptonHeaderGroup As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents kryptonEmptyTabControl2 As AC.ExtendedRenderer.Navigator.KryptonEmptyTabControl
    Friend WithEvents tabPage1b As System.Windows.Forms.TabPage
    Friend WithEvents tabPage2b As System.Windows.Forms.TabPage
#End Region

#Region "Menüumwalzung"
    Friend WithEvents menuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents fileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents closeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
#End Region

    Friend WithEvents KryptonHeaderGroup1 As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents ButtonSpecHeaderGroup3 As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents KryptonHeaderGroup2 As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents ConnectDisconnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RMXSystemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SXSystemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VirtuellesRMXInterfaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VirtuellesSXInterfaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DatenbankToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoklisteDruckenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EinstellungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RMXSystemToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SXSystemToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VirtuellesRMXInterfaceToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VirtuellesSXInterfaceToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Office2007BlauToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Office2007SilberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Office2007SchwarzToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Office2003ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SparkleBlueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SparkleOrangeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SparklePurpleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonSpecHeaderGroup2 As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    ''' <summary>
    ''' There are nine separate StatusTile fields rather than an array, so code that must touch all
    ''' of them has to name each one.
    ''' </summary>
    Friend WithEvents KSwitcher1 As StatusTile
    Friend WithEvents KSwitcher2 As StatusTile
    Friend WithEvents KSwitcher3 As StatusTile
    Friend WithEvents KSwitcher4 As StatusTile
    Friend WithEvents KSwitcher5 As StatusTile
    Friend WithEvents KSwitcher6 As StatusTile
    Friend WithEvents KSwitcher7 As StatusTile
    Friend WithEvents KSwitcher8 As StatusTile
    Friend WithEvents KSwitcher9 As StatusTile
    Friend WithEvents KryptonPanel2 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    ''' <summary>
    ''' Twelve MonthlyScheduleControl fields, KLoco1 to KLoco12, are spread over this list out of
    ''' numeric order. Only the number in the name, not the declaration position, identifies each
    ''' one.
    ''' </summary>
    Friend WithEvents KLoco1 As MonthlyScheduleControl
    Friend WithEvents KCentralControl1 As RemoteControlPanel
    Friend WithEvents buttonSpecAny1 As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents ButtonSpecHeaderGroup1 As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents KryptonHeaderGroup3 As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents ButtonSpecHeaderGroup4 As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents KryptonPanel3 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KrmxBusMonitor1 As BusMonitor
    Friend WithEvents KCentralControlSmall1 As StatusPanelControl
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StartSTOPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BetriebToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonitorAnzeigenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchaltpultAnzeigenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FahrpultAnzeigenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KryptonHeaderGroup4 As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents ButtonSpecHeaderGroup5 As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents KryptonPanel4 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KLoco7 As MonthlyScheduleControl
    Friend WithEvents tabPage4b As System.Windows.Forms.TabPage
    Friend WithEvents KryptonHeaderGroup5 As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents KLoco6 As MonthlyScheduleControl
    Friend WithEvents KLoco5 As MonthlyScheduleControl
    Friend WithEvents KLoco4 As MonthlyScheduleControl
    Friend WithEvents KLoco3 As MonthlyScheduleControl
    Friend WithEvents KLoco2 As MonthlyScheduleControl
    Friend WithEvents KLoco12 As MonthlyScheduleControl
    Friend WithEvents KLoco11 As MonthlyScheduleControl
    Friend WithEvents KLoco10 As MonthlyScheduleControl
    Friend WithEvents KLoco9 As MonthlyScheduleControl
    Friend WithEvents KLoco8 As MonthlyScheduleControl
    Friend WithEvents tabPage3b As System.Windows.Forms.TabPage
    Friend WithEvents KLocoTable1 As LocoEditor
    Friend WithEvents KDecoderProgrammer1 As DecoderProgrammer
    Friend WithEvents ButtonSpecHeaderGroup6 As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents KryptonPanel5 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonHeaderGroup6 As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents ButtonSpecHeaderGroup7 As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents KryptonPanel6 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KFunctionProgrammer1 As ModeSwitchView
    Friend WithEvents KSwitchPanel1 As CentralHeaderView
    Friend WithEvents KSystemOptions1 As ScrollPanel
    Friend WithEvents JoystickGamepadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebugModusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LasttestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Fahrpult2AnzeigenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BenutzerdefinierteAbfrageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PCFernwartungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Office2010BlauToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Office2010SilberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Office2010SchwarzToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents LizenzschlüsselÄndernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoklistenAlphabetischSortierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These two ToolStripButton fields are separate objects from the menu items
    ''' StartSTOPToolStripMenuItem and ConnectDisconnectToolStripMenuItem. Any state shown on one
    ''' has to be set on the other separately.
    ''' </summary>
    Friend WithEvents StartToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConnectToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' This initializer runs during construction, after the base form constructor and before
    ''' InitializeComponent, so RMX already holds its object while the controls are being built. The
    ''' object comes from AppState rather than being created here, and Dispose never disposes it, so
    ''' its lifetime is not tied to this form. Because the field is WithEvents, events raised by the
    ''' Commands object reach any handler declared with Handles RMX.
    ''' </summary>
    Friend WithEvents RMX As DeviceModule.Commands = AppState.GetRmxStore()
    ''' <summary>
    ''' Unlike RMX, a fresh PortSettings is created for every MainForm instance. Dispose does not
    ''' release it either.
    ''' </summary>
    Friend WithEvents CU As DeviceModule.PortSettings = New DeviceModule.PortSettings()
    ''' <summary>
    ''' _expandedSplitterDistance and _expandedHeaderHeight have no initializer and start at 0.
    ''' _isCompact is set to False explicitly, which is the same as its default.
    ''' </summary>
    Private _expandedSplitterDistance As Integer
    Private _expandedHeaderHeight As Integer
    Private _isCompact As Boolean = False

    ''' <summary>
    ''' The field initializers for RMX and CU have already run when this body starts. Any
    ''' constructor code that uses the controls must come after InitializeComponent, since they are
    ''' set up by that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' With Just My Code enabled, the debugger steps over this method instead of stopping inside
    ''' it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is True on an explicit Dispose call and False on the finalizer path.
        ' Managed objects such as the container are only touched in the first case, because during
        ' finalization they may already have been finalized.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' This call sits outside the If, so the Krypton base form runs its own cleanup on both the
        ' explicit and the finalizer path, always after the container has been handled.
        MyBase.Dispose(disposing)
    End Sub
End Class
