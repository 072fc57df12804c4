''' <summary>
''' Settings of the virtual SX interface (RelayChannel), as VrmxSettingsForm is for the virtual
''' central. Event handling, the bus ids and the timeout count only in expert mode.
''' </summary>
Partial Friend NotInheritable Class VsxSettingsForm

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub VsxSettingsForm_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        PortComboBox.Items.AddRange(DeviceModule.RelayChannel.GetPortNames())
        PortComboBox.Text = AppSettings.GetSettings().VSXPort
        BaudRateComboBox.Items.AddRange(DeviceModule.RelayChannel.GetBaudRates())
        BaudRateComboBox.Text = CStr(AppSettings.GetSettings().VSXBaudRate)
        EventHandlingCheckBox.Checked = AppSettings.GetSettings().VSXEventHandling
        SecondBusCheckBox.Checked = AppSettings.GetSettings().VSXSecondBus
        ExpertModeCheckBox.Checked = AppSettings.GetSettings().VSXExpertMode
        Bus0UpDown.Value = AppSettings.GetSettings().VSXBus0
        Bus1UpDown.Value = AppSettings.GetSettings().VSXBus1
        TimeoutUpDown.Value = AppSettings.GetSettings().VSXTimeout
    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        ' A stored port or baud rate that is not in its list shows no item and is kept as stored.
        If PortComboBox.SelectedIndex >= 0 Then AppSettings.GetSettings().VSXPort = PortComboBox.Text
        If BaudRateComboBox.SelectedIndex >= 0 Then AppSettings.GetSettings().VSXBaudRate = CInt(BaudRateComboBox.Text)
        AppSettings.GetSettings().VSXEventHandling = EventHandlingCheckBox.Checked
        AppSettings.GetSettings().VSXSecondBus = SecondBusCheckBox.Checked
        AppSettings.GetSettings().VSXExpertMode = ExpertModeCheckBox.Checked
        AppSettings.GetSettings().VSXBus0 = CInt(Bus0UpDown.Value)
        AppSettings.GetSettings().VSXBus1 = CInt(Bus1UpDown.Value)
        AppSettings.GetSettings().VSXTimeout = CInt(TimeoutUpDown.Value)
        AppSettings.GetSettings().Save()
        Me.Close()
    End Sub

End Class
