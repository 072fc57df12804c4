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
        If PortComboBox.SelectedIndex >= 0 Then My.Settings.RMXPort = PortComboBox.Text
        If BaudRateComboBox.SelectedIndex >= 0 Then My.Settings.RMXBaudRate = CInt(BaudRateComboBox.Text)
        My.Settings.RMXWatchDog = WatchDogCheckBox.Checked
        My.Settings.SaveRMX0 = SaveRMX0CheckBox.Checked
        My.Settings.SaveRMX1 = SaveRMX1CheckBox.Checked
        My.Settings.StopOnDisconnect = StopOnDisconnectCheckBox.Checked

        My.Settings.Save()

    End Sub

    Private Sub LoadRMXSettings()

        PortComboBox.Items.Clear()
        BaudRateComboBox.Items.Clear()

        PortComboBox.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
        ' A stored port that is not present now leaves no item selected.
        PortComboBox.Text = My.Settings.RMXPort
        BaudRateComboBox.Items.AddRange(DeviceModule.RelayChannel.GetBaudRates())
        BaudRateComboBox.Text = CStr(My.Settings.RMXBaudRate)

        WatchDogCheckBox.Checked = My.Settings.RMXWatchDog
        SaveRMX0CheckBox.Checked = My.Settings.SaveRMX0
        SaveRMX1CheckBox.Checked = My.Settings.SaveRMX1
        StopOnDisconnectCheckBox.Checked = My.Settings.StopOnDisconnect

    End Sub

    Private Sub PositionedSettingsDialog_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        LoadRMXSettings()

    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click

        SaveRMXSettings()
        Me.Close()

    End Sub
End Class
