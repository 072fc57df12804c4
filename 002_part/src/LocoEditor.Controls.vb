<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Friend NotInheritable Partial Class LocoEditor
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        ' The repository from AppState.GetRmxStore is passed to SetRepository before
        ' InitializeComponent runs, so it is already in place when the designer code creates and
        ' wires the child controls.
        SetRepository(AppState.GetRmxStore())
        ' An Integer field already starts at 0, so this line only makes the starting position
        ' explicit; it is set before any control exists, so control events fired during
        ' InitializeComponent see 0.
        _currentIndex = 0
        InitializeComponent()
    End Sub

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base UserControl cleanup in MyBase.Dispose still runs even if
        ' disposing the component container throws.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing is True), not
            ' during finalization. The null check covers the case where InitializeComponent never
            ' created the container.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The base Dispose is called with the same disposing flag, so the base class can
            ' choose the same managed-versus-finalizer cleanup path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field attaches any handler declared with a Handles clause for it when the
    ''' field is assigned in InitializeComponent. If one of these fields is reassigned later, those
    ''' handlers move from the old instance to the new one.
    ''' </summary>
    Friend WithEvents _layoutTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _mainPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents _locoGroup As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents _locoControl As MonthlyScheduleControl
    Friend WithEvents _headerLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _groupFour As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents _labelFour As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _groupThree As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents _labelThree As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _groupTwo As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents _labelTwo As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _newLocoButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _editLocoButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _databaseButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _saveLocoButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _cancelLocoButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _deleteLocoButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _decelerationNumeric As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    ''' <summary>
    ''' This BindingSource and _opmodeNamesBindingSource are components, not visible controls, so
    ''' their lifetime follows the component container rather than the control tree.
    ''' </summary>
    Friend WithEvents _locoAllBindingSource As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' The typed DataSet is held as a WithEvents field like the controls, so the designer code can
    ''' point the binding sources at this one instance.
    ''' </summary>
    Friend WithEvents _rmxDataSet As RMXPCZ.RMXDataDataSet
    Friend WithEvents _accelerationNumeric As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents _opmodeNamesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _lnNumeric As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents _nameTextBox As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents _locoAllAdapter As ComponentBundle
    Friend WithEvents _opmodeNamesAdapter As BindingHost
    ''' <summary>
    ''' The grid's columns are the DataGridViewTextBoxColumn and DataGridViewCheckBoxColumn fields
    ''' declared below, so changing the grid layout means editing both the grid and those column
    ''' fields.
    ''' </summary>
    Friend WithEvents _locoAllGrid As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents _locoTypeComboBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents _r4CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _r3CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _r2CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _vsx3CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _vsx2CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _rmx1CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _zaddr2CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _zaddr1CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _sxAddrNumeric As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents _inCentralCheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _labelEight As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _labelSeven As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _labelSix As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _labelFive As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _addrNumeric As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents _labelTen As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _labelNine As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _labelEleven As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _r1CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _vsx6CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _vsx5CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _vsx4CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _r6CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _r5CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _vsx8CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _vsx7CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _r12CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _r11CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _r10CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _r9CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _r8CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _r7CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents _detailsPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents _rGroup As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents _accDecGroup As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents _translaterGroup As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents _decoderGroup As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents _columnOne As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _columnFour As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _columnEight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _columnTwo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _columnThree As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A DataGridViewCheckBoxColumn shows its cell values as check boxes, unlike the other text
    ''' columns, so the data bound to it has to be something the check box cell can show.
    ''' </summary>
    Friend WithEvents _activeColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents _addressColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _blockColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' _repository is declared WithEvents, so any handler with a Handles clause for it moves to the
    ''' new instance each time the field is assigned.
    ''' </summary>
    Friend WithEvents _repository As DeviceModule.Commands

    ''' <summary>
    ''' This index starts at 0 from the constructor and is kept by the control itself, apart from
    ''' any position held by the binding sources.
    ''' </summary>
    Private _currentIndex As Integer
    ''' <summary>
    ''' No value is assigned to this field here, so it stays 0 until code elsewhere sets it.
    ''' </summary>
    Private _rowCount As Integer
    ''' <summary>
    ''' This field and the two after it hold DeviceModule.Commands member types. No value is
    ''' assigned to them here, so each keeps its type's default value until other code sets it.
    ''' </summary>
    Private _savedState As DeviceModule.Commands.CommandInfo
    Private _channel As DeviceModule.Commands.SlotState
    Private _command As DeviceModule.Commands.FlagSet
End Class
