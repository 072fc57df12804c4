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
        PortComboBox.Text = My.Settings.VSXPort
        BaudRateComboBox.Items.AddRange(DeviceModule.RelayChannel.GetBaudRates())
        BaudRateComboBox.Text = CStr(My.Settings.VSXBaudRate)
        EventHandlingCheckBox.Checked = My.Settings.VSXEventHandling
        SecondBusCheckBox.Checked = My.Settings.VSXSecondBus
        ExpertModeCheckBox.Checked = My.Settings.VSXExpertMode
        Bus0UpDown.Value = My.Settings.VSXBus0
        Bus1UpDown.Value = My.Settings.VSXBus1
        TimeoutUpDown.Value = My.Settings.VSXTimeout
    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        ' A stored port or baud rate that is not in its list shows no item and is kept as stored.
        If PortComboBox.SelectedIndex >= 0 Then My.Settings.VSXPort = PortComboBox.Text
        If BaudRateComboBox.SelectedIndex >= 0 Then My.Settings.VSXBaudRate = CInt(BaudRateComboBox.Text)
        My.Settings.VSXEventHandling = EventHandlingCheckBox.Checked
        My.Settings.VSXSecondBus = SecondBusCheckBox.Checked
        My.Settings.VSXExpertMode = ExpertModeCheckBox.Checked
        My.Settings.VSXBus0 = CInt(Bus0UpDown.Value)
        My.Settings.VSXBus1 = CInt(Bus1UpDown.Value)
        My.Settings.VSXTimeout = CInt(TimeoutUpDown.Value)
        My.Settings.Save()
        Me.Close()
    End Sub

End Class
