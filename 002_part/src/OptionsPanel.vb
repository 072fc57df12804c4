' Declares a NotInheritable user control that gathers Krypton buttons, labels, numeric inputs, a
' combo box and a progress bar, along with sixteen LED indicators and two rows of eight check
' buttons. It also holds three BackgroundWorker components and four BindingSource objects over a
' SignalDataSet. Byte, flag and buffer fields sit in a region for program and firmware download,
' and two integer arrays have sixteen slots, the same count as the LED fields and the check button
' fields. Construction runs the field initializers first, which create the BitStore and
' DisplayController instances, and then calls InitializeComponent. Dispose releases the component
' container only on an explicit dispose, and it hands off to the base class even if that release
' throws.
Imports System.ComponentModel
Imports LBSoft.IndustrialCtrls.Leds
Imports ComponentFactory.Krypton.Toolkit
Imports AC.ExtendedRenderer.Toolkit

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class OptionsPanel
    Inherits System.Windows.Forms.UserControl

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field starts as Nothing. Assigning a control to it attaches any Handles
    ''' clauses declared for that field, and assigning a different instance later detaches them from
    ''' the old one.
    ''' </summary>
    Friend WithEvents MainGroup As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents ActionButton2 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents SubtitleLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents SignalPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents TitleLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents ActionButton1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ProgressBarMain As AC.ExtendedRenderer.Toolkit.KryptonProgressBar
    Friend WithEvents ProgressLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    ''' <summary>
    ''' A BackgroundWorker raises DoWork on a thread-pool thread, so DoWork handlers must not touch
    ''' these controls directly. ProgressChanged and RunWorkerCompleted come back on the thread that
    ''' called RunWorkerAsync.
    ''' </summary>
    Friend WithEvents WorkerOne As System.ComponentModel.BackgroundWorker
    Friend WithEvents ActionButton3 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ValueUpDownOne As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents ValueLabelOne As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents SignalComboBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents ValueLabelTwo As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents ValueUpDownTwo As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    ''' <summary>
    ''' Sixteen LBLed fields exist, Led1 through Led16, and they are declared out of numeric order.
    ''' Sixteen is also the length of _ledIndexMap.
    ''' </summary>
    Friend WithEvents Led1 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents Led4 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents Led3 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents Led2 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents Led16 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents Led10 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents Led11 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents Led12 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents Led13 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents Led14 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents Led15 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents Led9 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents Led8 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents Led7 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents Led6 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents Led5 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents WorkerTwo As System.ComponentModel.BackgroundWorker
    Friend WithEvents WorkerThree As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' The four BindingSource fields and SignalData are components whose data binding is set up
    ''' outside the code shown here. Code shown here reads none of them.
    ''' </summary>
    Friend WithEvents MasterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SignalData As RMXPCZ.SignalDataSet
    Friend WithEvents GroupBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SignalBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ItemBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ModePanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents ModeRadioOne As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents ModeRadioTwo As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents BitPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents RowOnePanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    ''' <summary>
    ''' Row one holds eight check buttons, namely CheckButtonOne, CheckButtonTwo and RowOneButton1
    ''' to RowOneButton6, with border edges between them. Together with the eight RowTwoButton
    ''' fields this makes sixteen, the length of _checkBuffer.
    ''' </summary>
    Friend WithEvents CheckButtonOne As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents RowOneEdge1 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents CheckButtonTwo As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents RowOneEdge2 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents RowOneButton6 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents RowOneEdge3 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents RowOneButton5 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents RowOneEdge4 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents RowOneButton4 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents RowOneEdge5 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents RowOneButton3 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents RowOneEdge6 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents RowOneButton2 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents BorderEdge As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents RowOneButton1 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents RowTwoPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents RowTwoButton8 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents RowTwoEdge7 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents RowTwoButton7 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents RowTwoEdge4 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents RowTwoButton6 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents RowTwoEdge5 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents RowTwoButton5 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents RowTwoEdge6 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents RowTwoButton4 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents RowTwoEdge3 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents RowTwoButton3 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents RowTwoEdge2 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents RowTwoButton2 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents RowTwoEdge1 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents RowTwoButton1 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents LabelOne As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents LabelTwo As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents ExtendedModeButton As ComponentFactory.Krypton.Toolkit.KryptonButton

#Region "程序下载和固件下载的公共变量"

    '程序下载的公共变量
    Dim _primaryAddress As Byte
    ''' <summary>
    ''' Dim at class level means Private, so these fields are no more visible than the Private ones
    ''' below.
    ''' </summary>
    Dim _secondaryAddress As Byte
    Dim _primaryLevel As Byte
    Dim _secondaryLevel As Byte
    Dim _statusByte5 As Byte
    ''' <summary>
    ''' VB runs field initializers before the constructor body, so _sxDevice already exists when
    ''' InitializeComponent runs. Because it is WithEvents, its Handles clauses attach at that
    ''' point.
    ''' </summary>
    Friend WithEvents _sxDevice As DeviceModule.BitStore = New DeviceModule.BitStore
    Dim _boolFlag1 As Boolean
    ''' <summary>
    ''' _ledDriver is created with the control, like _sxDevice, and it is not released in Dispose.
    ''' </summary>
    Dim _ledDriver As DisplayController = New DisplayController

    '下载到板卡的信号机或者轨道电路数据集合，和板卡上的LED对应
    Private _items As Microsoft.VisualBasic.Collection

    'Tab二中用到
    Private _currentLed As LBSoft.IndustrialCtrls.Leds.LBLed
    ''' <summary>
    ''' New Integer(15) {} gives an upper bound of 15, which means sixteen elements with indices 0
    ''' to 15, all starting at zero.
    ''' </summary>
    Private _ledIndexMap() As Integer = New Integer(15) {}

    'Tab三中用到
    Private _currentCheckButton As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    ''' <summary>
    ''' _checkBuffer likewise has sixteen zeroed elements, indices 0 to 15.
    ''' </summary>
    Private _checkBuffer() As Integer = New Integer(15) {}
    Private _boolFlag2 As Boolean
    Private _boolFlag3 As Boolean

    '固件下载公共变量
    Private _progressStep As Byte
    Private _cycleCount As Integer
    Private _pageIndex As Integer
    Private _totalCount As Integer
    Private _statusByte7 As Byte
    Private _boolFlag4 As Boolean
    ''' <summary>
    ''' _modeSelector starts at 1 rather than the Byte default of 0.
    ''' </summary>
    Private _modeSelector As Byte = 1
    ''' <summary>
    ''' _channelData has no size here, so it stays Nothing until a ReDim or an assignment, and
    ''' indexing it before then throws NullReferenceException.
    ''' </summary>
    Private _channelData() As ChannelInfo
    ''' <summary>
    ''' _frameBuffer(7) declares eight bytes, indices 0 to 7, allocated when the control is created.
    ''' </summary>
    Private _frameBuffer(7) As Byte
    Private _selectedCommand As Byte
    Private _statusText As String
#End Region
    ''' <summary>
    ''' _entryData is also unsized and stays Nothing until it is assigned or ReDimmed.
    ''' </summary>
    Private _entryData() As EntryInfo


    ''' <summary>
    ''' Field initializers such as those for _sxDevice, _ledDriver and the arrays have already run
    ''' when this body starts. InitializeComponent is called here so that the designer-declared
    ''' controls are in place before anyone uses the control.
    ''' </summary>
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

    End Sub

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        ' The Finally block makes the base Dispose run even if _components.Dispose throws.
        Try
            ' When e is False, as on the finalizer path, managed components are left alone. The
            ' null check covers a container that was never created.
            If e AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(e)
        End Try
    End Sub

    ''' <summary>
    ''' ChannelInfo and EntryInfo declare no members. Because they are reference types, each element
    ''' of an array of them starts as Nothing.
    ''' </summary>
    Private Class ChannelInfo : End Class
    Private Class EntryInfo : End Class

End Class
