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
    ''' These Friend WithEvents fields are assigned in InitializeComponent. Replacing one at run
    ''' time detaches its Handles handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents _mainGroup As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents _programButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _descriptionLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _pictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _productLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _continueButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _programProgressBar As AC.ExtendedRenderer.Toolkit.KryptonProgressBar
    Friend WithEvents _statusLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _programWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _resetButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents _addr1UpDown As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents _addr1Label As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _simpleTypeComboBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents _addr2Label As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _addr2UpDown As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents _led1 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents _led4 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents _led3 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents _led2 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents _led16 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents _led10 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents _led11 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents _led12 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents _led13 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents _led14 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents _led15 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents _led9 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents _led8 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents _led7 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents _led6 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents _led5 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents _extendedReadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _extendedWriteWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _railwaysBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _signalDataSet As RMXPCZ.SignalDataSet
    Friend WithEvents _softSignalTypesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _simpleProgTypesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _hardwareSignalTypesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _kryptonPanel3 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents _pinRadioButton As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents _bitRadioButton As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents _bitButtonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents _lowerBitButtonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents _checkButton16 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents _borderEdge8 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents _checkButton15 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents _borderEdge9 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents _checkButton14 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents _borderEdge10 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents _checkButton13 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents _borderEdge11 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents _checkButton12 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents _borderEdge12 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents _checkButton11 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents _borderEdge13 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents _checkButton10 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents _borderEdge14 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents _checkButton9 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents _upperBitButtonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents _checkButton8 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents _borderEdge7 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents _checkButton7 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents _borderEdge4 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents _checkButton6 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents _borderEdge5 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents _checkButton5 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents _borderEdge6 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents _checkButton4 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents _borderEdge3 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents _checkButton3 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents _borderEdge2 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents _checkButton2 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents _borderEdge As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents _checkButton1 As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents _label1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _label2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents _extendedModeButton As ComponentFactory.Krypton.Toolkit.KryptonButton

#Region "程序下载和固件下载的公共变量"

    '程序下载的公共变量
    Dim _primaryAddress As Byte
    Dim _secondaryAddress As Byte
    Dim _primaryLevel As Byte
    Dim _secondaryLevel As Byte
    Dim _statusByte5 As Byte
    ''' <summary>
    ''' Field initializers run before the constructor body, so this object and _ledDriver already
    ''' exist when InitializeComponent runs. Because the field is WithEvents, handlers declared with
    ''' Handles are moved to any new object assigned here.
    ''' </summary>
    Friend WithEvents _sxDevice As DeviceModule.BitStore = New DeviceModule.BitStore
    Dim _boolFlag1 As Boolean
    Dim _ledDriver As DisplayController = New DisplayController

    '下载到板卡的信号机或者轨道电路数据集合，和板卡上的LED对应
    Private _items As Microsoft.VisualBasic.Collection

    'Tab二中用到
    Private _currentLed As LBSoft.IndustrialCtrls.Leds.LBLed
    ''' <summary>
    ''' Upper bound 15 gives 16 slots, indexes 0 to 15, one for each of the indicator lights _led1
    ''' to _led16. A light's number is one more than its slot here.
    ''' </summary>
    Private _ledIndexMap() As Integer = New Integer(15) {}

    'Tab三中用到
    Private _currentCheckButton As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    ''' <summary>
    ''' Also 16 slots, indexes 0 to 15, to match _checkButton1 to _checkButton16. Any code that
    ''' walks these arrays must stop at 15, not 16.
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
    ''' Starts at 1, not the Byte default of 0, so code that reads it before any assignment sees 1.
    ''' </summary>
    Private _modeSelector As Byte = 1
    ''' <summary>
    ''' Stays Nothing until an array is assigned. Reading Length or an element before then throws
    ''' NullReferenceException. The same holds for _entryData.
    ''' </summary>
    Private _channelData() As ChannelInfo
    ''' <summary>
    ''' VB declares an upper bound, not a length, so this buffer holds 8 bytes, indexes 0 to 7.
    ''' </summary>
    Private _frameBuffer(7) As Byte
    Private _selectedCommand As Byte
    Private _statusText As String
#End Region
    Private _entryData() As EntryInfo


    ''' <summary>
    ''' Every designer control field is Nothing until InitializeComponent returns. Code that touches
    ''' the controls must come after this call.
    ''' </summary>
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

    End Sub

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        Try
            ' e is False when called from the finalizer. Managed components must then be left
            ' alone, so they are disposed only when e is True. _components is Nothing when the
            ' designer created no container, which is why it is checked first.
            If e AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base control still releases its window handle even if
            ' disposing a component throws.
            MyBase.Dispose(e)
        End Try
    End Sub

End Class
