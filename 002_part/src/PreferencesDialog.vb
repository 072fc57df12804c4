' Declares the controls and per-instance state of a Krypton-styled dialog, and supplies its
' constructor and disposal. The control fields are declared WithEvents, so any handler written
' with a Handles clause follows whatever object the field currently holds, and assigning a new
' control to a field moves those handlers with it. Field initializers such as SX and
' _chipController run before the constructor body, so they already exist when InitializeComponent
' runs. Dispose frees the component container only on an explicit dispose and then always defers
' to the base form.
Imports SlimDX

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class PreferencesDialog
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The control fields are Friend, so other code in the same assembly can reach them directly,
    ''' and each holds Nothing until it is assigned.
    ''' </summary>
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents CloseButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonGroupBox1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    ''' <summary>
    ''' A BackgroundWorker runs DoWork on a thread-pool thread and raises ProgressChanged and
    ''' RunWorkerCompleted on the starting thread when that thread has a synchronization context.
    ''' Controls on this form should only be touched from those two events, not from DoWork.
    ''' </summary>
    Friend WithEvents ExtendedReadBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ExtendedWriteBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SignalDataSet As RMXPCZ.SignalDataSet
    Friend WithEvents RailwaysBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents HardwareSignalTypesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SoftSignalTypesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SignalListBox As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents SwitchOffTypeCheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents RequiresHPCheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents RailwayNamesCombobox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents CancelExtendedWriteButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ContinueExtendedWriteButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents RemoveSignalButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents AddSignalButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ExtendedSignalTypeComboBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents VersionLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents CancelExtendedReadButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents VersionTextBox As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents ContinueExtendedReadButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents TestButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents SignalTypesEditButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ExtendedReadButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ExtendedProgButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents BitButtonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents LowerBitButtonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    ''' <summary>
    ''' Sixteen check buttons, KryptonCheckButton1 through KryptonCheckButton16, are declared here,
    ''' interleaved with fourteen border edges. The order of these declarations does not place them
    ''' on a panel or set their layout.
    ''' </summary>
    Friend WithEvents KryptonCheckButton16 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents KryptonBorderEdge8 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonCheckButton15 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents KryptonBorderEdge9 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonCheckButton14 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents KryptonBorderEdge10 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonCheckButton13 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents KryptonBorderEdge11 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonCheckButton12 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents KryptonBorderEdge12 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonCheckButton11 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents KryptonBorderEdge13 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonCheckButton10 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents KryptonBorderEdge14 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonCheckButton9 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents UpperBitButtonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonCheckButton8 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents KryptonBorderEdge7 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonCheckButton7 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents KryptonBorderEdge4 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonCheckButton6 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents KryptonBorderEdge5 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonCheckButton5 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents KryptonBorderEdge6 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonCheckButton4 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents KryptonBorderEdge3 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonCheckButton3 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents KryptonBorderEdge2 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonCheckButton2 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents KryptonBorderEdge1 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonCheckButton1 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    ''' <summary>
    ''' Sixteen LEDs, LbLed1 through LbLed16, match the count of the check buttons and the sixteen
    ''' slots of _readValues and _writeValues.
    ''' </summary>
    Friend WithEvents LbLed3 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents LbLed16 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents LbLed10 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents LbLed11 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents LbLed12 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents LbLed13 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents LbLed14 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents LbLed15 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents LbLed9 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents LbLed8 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents LbLed7 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents LbLed6 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents LbLed5 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents LbLed4 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents LbLed2 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents LbLed1 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents StatusLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents ADDR2Label As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents ADDR2UpDown As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents ADDR1Label As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents ADDR1UpDown As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents ProgramProgressBar As AC.ExtendedRenderer.Toolkit.KryptonProgressBar
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel

    ''' <summary>
    ''' These Byte fields hold only 0 to 255. Under VB's default overflow checking, storing a result
    ''' such as 255 + 1 in one of them throws OverflowException rather than wrapping to 0.
    ''' </summary>
    Private _deviceAddress As Byte
    Private _lastValue As Byte
    Private _writePhase As Byte
    Private _retryCount As Byte
    Private _deviceAddress2 As Byte
    ''' <summary>
    ''' A WithEvents field declared with New gets its object as each dialog is constructed, so
    ''' events from SX can reach Handles clauses from the start.
    ''' </summary>
    Friend WithEvents SX As New DeviceModule.BitStore
    Private _continueRequested As Boolean
    Private _chipController As New DisplayController
    ''' <summary>
    ''' This Collection has no New, so it is Nothing until assigned. A VB Collection is indexed from
    ''' 1, not 0.
    ''' </summary>
    Private _pendingItems As Collection

    Private _selectedLed As LBSoft.IndustrialCtrls.Leds.LBLed
    ''' <summary>
    ''' The bound 15 is the upper index, so the array has sixteen elements, 0 to 15. Index 16 throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private _readValues(15) As Integer
    Private _activeCheckButton As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    ''' <summary>
    ''' This is a separate sixteen-element array, indices 0 to 15, so values meant for writing are
    ''' stored apart from those in _readValues.
    ''' </summary>
    Private _writeValues(15) As Integer

    Private _extendedOperationActive As Boolean
    Private _currentSignalIndex As Byte

    Private _columnSum As Integer
    Private _rowSum As Integer

    Private _recordedStepCount As Integer

    Private _flaggedSteps As Byte
    Private _hasChanges As Boolean
    ''' <summary>
    ''' Unlike the other Byte fields, which start at 0, this one starts at 1. Code that treats it as
    ''' a zero-based index must subtract 1.
    ''' </summary>
    Private _bankIndex As Byte = 1
    ''' <summary>
    ''' This array has no size, so it stays Nothing until an array is assigned. Reading its Length
    ''' before that throws NullReferenceException.
    ''' </summary>
    Private _channelSettings As PreferencesDialog.ChannelSetting()
    ''' <summary>
    ''' The bound 7 gives eight bytes, indices 0 to 7, all zero when the dialog is created.
    ''' </summary>
    Private _buffer(7) As Byte
    Private _selectedItem As String

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because those fields hold
    ''' Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        ' The disposing flag is False when the call comes from a finalizer, and managed objects
        ' must not be touched then. AndAlso stops evaluation before _components is used when it is
        ' Nothing.
        If e AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' The base form is disposed on every call, whatever the flag and whether or not the
        ' container exists, so its window handle and other resources are released either way.
        MyBase.Dispose(e)
    End Sub

End Class
