''' <summary>
''' Settings of the central's link: port and baud rate, the watchdog, what is saved at disconnect
''' and whether the output power goes off then. The link reads them when it opens and closes.
''' </summary>
Partial Friend NotInheritable Class PositionedSettingsDialog

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub SaveRMXSettings()

        ' A stored port or baud rate that is not in its list shows no item and is kept as stored.
        If PortComboBox.SelectedIndex >= 0 Then AppSettings.GetSettings().RMXPort = PortComboBox.Text
        If BaudRateComboBox.SelectedIndex >= 0 Then AppSettings.GetSettings().RMXBaudRate = CInt(BaudRateComboBox.Text)
        AppSettings.GetSettings().RMXWatchDog = WatchDogCheckBox.Checked
        AppSettings.GetSettings().SaveRMX0 = SaveRMX0CheckBox.Checked
        AppSettings.GetSettings().SaveRMX1 = SaveRMX1CheckBox.Checked
        AppSettings.GetSettings().StopOnDisconnect = StopOnDisconnectCheckBox.Checked

        AppSettings.GetSettings().Save()

    End Sub

    Private Sub LoadRMXSettings()

        PortComboBox.Items.Clear()
        BaudRateComboBox.Items.Clear()

        PortComboBox.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
        ' A stored port that is not present now leaves no item selected.
        PortComboBox.Text = AppSettings.GetSettings().RMXPort
        BaudRateComboBox.Items.AddRange(DeviceModule.RelayChannel.GetBaudRates())
        BaudRateComboBox.Text = CStr(AppSettings.GetSettings().RMXBaudRate)

        WatchDogCheckBox.Checked = AppSettings.GetSettings().RMXWatchDog
        SaveRMX0CheckBox.Checked = AppSettings.GetSettings().SaveRMX0
        SaveRMX1CheckBox.Checked = AppSettings.GetSettings().SaveRMX1
        StopOnDisconnectCheckBox.Checked = AppSettings.GetSettings().StopOnDisconnect

    End Sub

    Private Sub PositionedSettingsDialog_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        LoadRMXSettings()

    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click

        SaveRMXSettings()
        Me.Close()

    End Sub
End Class
