' Shows the relay auto-connect, event-handling, port and baud-rate settings and lets the user
' change them. On Load the form fills its controls from My.Settings and the two lists from
' DeviceModule.RelayChannel. Each change handler copies its control's value straight into
' My.Settings, and OK copies them again, persists them and closes.
Partial Friend NotInheritable Class VrmxSettingsForm

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub SaveVRMXSettings()

        My.Settings.VRMXAutoConnect = AutoConnectCheckBox.Checked
        My.Settings.VRMXEventHandling = EventHandlingCheckBox.Checked
        ' A stored port or baud rate that is not in its list shows no item and is kept as stored.
        If PortComboBox.SelectedIndex >= 0 Then My.Settings.VRMXPort = PortComboBox.Text
        If BaudRateComboBox.SelectedIndex >= 0 Then My.Settings.VRMXBaudRate = CInt(BaudRateComboBox.Text)

        ' Save persists the values; the change handlers only set them in memory.
        My.Settings.Save()

    End Sub

    Private Sub LoadVRMXSettings()

        AutoConnectCheckBox.Checked = My.Settings.VRMXAutoConnect
        EventHandlingCheckBox.Checked = My.Settings.VRMXEventHandling

        ' Both lists are emptied first so that loading again does not add duplicate items.
        PortComboBox.Items.Clear()
        BaudRateComboBox.Items.Clear()

        For Each s As String In DeviceModule.RelayChannel.GetPortNames()
            PortComboBox.Items.Add(s)
        Next

        PortComboBox.Text = My.Settings.VRMXPort
        BaudRateComboBox.Items.AddRange(DeviceModule.RelayChannel.GetBaudRates())
        ' The baud list is filled before its text is set so that the stored rate can match an
        ' item; a match selects that item and fires the handler, which writes back the same value.
        BaudRateComboBox.Text = CStr(My.Settings.VRMXBaudRate)


    End Sub

    Private Sub VrmxSettingsForm_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        LoadVRMXSettings()

    End Sub

    Private Sub AutoConnectCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles AutoConnectCheckBox.CheckedChanged

        My.Settings.VRMXAutoConnect = AutoConnectCheckBox.Checked

    End Sub

    Private Sub EventHandlingCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles EventHandlingCheckBox.CheckedChanged

        My.Settings.VRMXEventHandling = EventHandlingCheckBox.Checked

    End Sub

    Private Sub PortComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PortComboBox.SelectedIndexChanged

        My.Settings.VRMXPort = PortComboBox.Text

    End Sub

    Private Sub BaudRateComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles BaudRateComboBox.SelectedIndexChanged

        ' This handler only runs when an item is chosen, so the text is one of the listed rates.
        My.Settings.VRMXBaudRate = CInt(BaudRateComboBox.Text)

    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click

        SaveVRMXSettings()
        Me.Close()

    End Sub
End Class
