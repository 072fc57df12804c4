' Settings dialog for the HSX interface: it loads the interface type, port, baud rate,
' auto-connect flag and three bus choices from My.Settings into the controls, and writes them back
' when OK is pressed. Each interface radio button's handler passes its type to
' DeviceModule.HsxInterface.SetInterfaceType straight away, refills the baud list from
' GetDriverBaudRates, and sets which of the bus 1 and bus 2 checkboxes may be used. The bus
' checkboxes in turn enable or disable their bus combo boxes. Load runs Refreshsettings, which
' checks the stored radio button first and loads the other values afterwards, so the radio
' handlers cannot overwrite them.
Partial Class HsxSettingsForm

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' The controls are filled at Load rather than in the constructor, so InitializeComponent has
    ''' already built them and attached the Handles clauses, and the radio handlers fire as
    ''' Refreshsettings checks a button.
    ''' </summary>
    Private Sub HsxSettingsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Refreshsettings()
    End Sub

    ''' <summary>
    ''' Closing here skips SaveSettings, so My.Settings keeps the values it had when the form was
    ''' loaded.
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Settings are saved before the form closes, and the interface is set again so that its
    ''' driver takes the buses just saved (the radio handlers set it from the earlier ones).
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        SaveSettings()
        DeviceModule.HsxInterface.SetInterfaceType(DeviceModule.HsxInterface.GetInterfaceType())
        Me.Close()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on the button being cleared as well as on the one being set, so only
    ''' the newly checked button acts. Items(0) requires GetDriverBaudRates to be non-empty. This
    ''' interface turns buses 1 and 2 off and locks them.
    ''' </summary>
    Private Sub InterfaceType7RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InterfaceType7RadioButton.CheckedChanged
        If InterfaceType7RadioButton.Checked Then
            DeviceModule.HsxInterface.SetInterfaceType(ProtocolTypes.InterfaceType.DmpNano)
            BaudRateComboBox.Items.Clear()
            BaudRateComboBox.Items.AddRange(DeviceModule.HsxInterface.GetDriverBaudRates())
            ' Items(0) is only a default for a choice the user makes by hand; while the form is
            ' loading, Refreshsettings replaces it with the stored rate.
            BaudRateComboBox.Text = BaudRateComboBox.Items(0)
            Bus1EnabledCheckBox.Enabled = False : Bus2EnabledCheckBox.Enabled = False
            ' Clearing these checkboxes raises their own CheckedChanged handlers, which disable
            ' Bus1ComboBox and Bus2ComboBox as well.
            Bus1EnabledCheckBox.Checked = False : Bus2EnabledCheckBox.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Serial115k follows the same pattern as DmpNano: the baud list is rebuilt, and buses 1 and 2
    ''' are turned off and locked.
    ''' </summary>
    Private Sub InterfaceType5RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InterfaceType5RadioButton.CheckedChanged
        If InterfaceType5RadioButton.Checked Then
            DeviceModule.HsxInterface.SetInterfaceType(ProtocolTypes.InterfaceType.Serial115k)
            BaudRateComboBox.Items.Clear()
            BaudRateComboBox.Items.AddRange(DeviceModule.HsxInterface.GetDriverBaudRates())
            BaudRateComboBox.Text = BaudRateComboBox.Items(0)
            Bus1EnabledCheckBox.Enabled = False : Bus2EnabledCheckBox.Enabled = False
            Bus1EnabledCheckBox.Checked = False : Bus2EnabledCheckBox.Checked = False
        End If
    End Sub

    Private Sub InterfaceType6RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InterfaceType6RadioButton.CheckedChanged
        If InterfaceType6RadioButton.Checked Then
            DeviceModule.HsxInterface.SetInterfaceType(ProtocolTypes.InterfaceType.HsxControllerBox)
            BaudRateComboBox.Items.Clear()
            BaudRateComboBox.Items.AddRange(DeviceModule.HsxInterface.GetDriverBaudRates())
            BaudRateComboBox.Text = BaudRateComboBox.Items(0)
            ' Bus 1 is unlocked but its checked state is left alone, so a tick made under another
            ' interface stays. Bus 2 is locked and cleared.
            Bus1EnabledCheckBox.Enabled = True : Bus2EnabledCheckBox.Enabled = False
            Bus2EnabledCheckBox.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' SerialUsb treats the buses the same way as HsxControllerBox: bus 1 is unlocked with its tick
    ''' kept, and bus 2 is locked and cleared.
    ''' </summary>
    Private Sub InterfaceType0RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InterfaceType0RadioButton.CheckedChanged
        If InterfaceType0RadioButton.Checked Then
            DeviceModule.HsxInterface.SetInterfaceType(ProtocolTypes.InterfaceType.SerialUsb)
            BaudRateComboBox.Items.Clear()
            BaudRateComboBox.Items.AddRange(DeviceModule.HsxInterface.GetDriverBaudRates())
            BaudRateComboBox.Text = BaudRateComboBox.Items(0)
            Bus1EnabledCheckBox.Enabled = True : Bus2EnabledCheckBox.Enabled = False
            Bus2EnabledCheckBox.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Checking a radio button below fires its CheckedChanged handler, which calls SetInterfaceType and
    ''' resets the baud list and bus boxes. That is why the baud and bus values are loaded from
    ''' settings only after this Select. Moving them above it would let the handler overwrite them.
    ''' An interface type not listed here checks no button, so no handler runs.
    ''' </summary>
    Private Sub Refreshsettings()
        Select Case DeviceModule.HsxInterface.GetInterfaceType()
            Case ProtocolTypes.InterfaceType.DmpNano
                InterfaceType7RadioButton.Checked = True
            Case ProtocolTypes.InterfaceType.Serial115k
                InterfaceType5RadioButton.Checked = True
            Case ProtocolTypes.InterfaceType.HsxControllerBox
                InterfaceType6RadioButton.Checked = True
            Case ProtocolTypes.InterfaceType.SerialUsb
                InterfaceType0RadioButton.Checked = True
            Case ProtocolTypes.InterfaceType.Serial57600
                InterfaceType4RadioButton.Checked = True
            Case ProtocolTypes.InterfaceType.AutoHsxController
                InterfaceType2RadioButton.Checked = True
            Case ProtocolTypes.InterfaceType.MidiTimingFix
                InterfaceType3RadioButton.Checked = True
            Case ProtocolTypes.InterfaceType.ParallelPort
                InterfaceType1RadioButton.Checked = True
        End Select

        ' The port list is rebuilt after the Select, once the handler has set the interface type.
        ' The stored port is then shown by text, not by index.
        PortComboBox.Items.Clear()
        PortComboBox.Items.AddRange(DeviceModule.HsxInterface.GetDriverNames())
        PortComboBox.Text = My.Settings.HSXPort

        BaudRateComboBox.Items.Clear()
        ' The handler already filled this list and chose Items(0). Refilling it here and setting
        ' the stored rate replaces that default with the saved value.
        BaudRateComboBox.Items.AddRange(DeviceModule.HsxInterface.GetDriverBaudRates())
        BaudRateComboBox.Text = My.Settings.HSXBaudRate

        AutoConnectCheckBox.Checked = My.Settings.HSXAutoConnect

        ' A checkbox whose value changes raises its bus CheckedChanged handler, which enables or
        ' disables the matching bus combo box.
        Bus0EnabledCheckBox.Checked = My.Settings.HSXBus0Enabled
        Bus1EnabledCheckBox.Checked = My.Settings.HSXBus1Enabled
        Bus2EnabledCheckBox.Checked = My.Settings.HSXBus2Enabled

        ' The stored integers are used directly as indexes. A value of -1 clears the selection,
        ' and any value outside -1 to Count-1 makes the ComboBox throw
        ' ArgumentOutOfRangeException.
        Bus0ComboBox.SelectedIndex = My.Settings.HSXBus0
        Bus1ComboBox.SelectedIndex = My.Settings.HSXBus1
        Bus2ComboBox.SelectedIndex = My.Settings.HSXBus2

    End Sub

    Private Sub SaveSettings()
        ' The interface is read back from HsxInterface, not from the radio buttons, because each
        ' handler has already passed the choice to SetInterfaceType.
        My.Settings.HSXIType = DeviceModule.HsxInterface.GetInterfaceType()
        ' A stored port or baud rate that is not in its list shows no item and is kept as stored.
        If PortComboBox.SelectedIndex >= 0 Then My.Settings.HSXPort = PortComboBox.Text
        If BaudRateComboBox.SelectedIndex >= 0 Then My.Settings.HSXBaudRate = BaudRateComboBox.Text
        My.Settings.HSXAutoConnect = AutoConnectCheckBox.Checked

        My.Settings.HSXBus0Enabled = Bus0EnabledCheckBox.Checked
        My.Settings.HSXBus1Enabled = Bus1EnabledCheckBox.Checked
        My.Settings.HSXBus2Enabled = Bus2EnabledCheckBox.Checked

        ' SelectedIndex is stored as it is, including -1 when nothing is selected. Refreshsettings
        ' reads -1 back as an empty selection.
        My.Settings.HSXBus0 = Bus0ComboBox.SelectedIndex
        My.Settings.HSXBus1 = Bus1ComboBox.SelectedIndex
        My.Settings.HSXBus2 = Bus2ComboBox.SelectedIndex
        ' Save writes the changed values out now, instead of leaving them only in memory for this
        ' session.
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' ParallelPort follows the same pattern as DmpNano: the baud list is rebuilt, and buses 1 and
    ''' 2 are turned off and locked.
    ''' </summary>
    Private Sub InterfaceType1RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InterfaceType1RadioButton.CheckedChanged
        If InterfaceType1RadioButton.Checked Then
            DeviceModule.HsxInterface.SetInterfaceType(ProtocolTypes.InterfaceType.ParallelPort)
            BaudRateComboBox.Items.Clear()
            BaudRateComboBox.Items.AddRange(DeviceModule.HsxInterface.GetDriverBaudRates())
            BaudRateComboBox.Text = BaudRateComboBox.Items(0)
            Bus1EnabledCheckBox.Enabled = False : Bus2EnabledCheckBox.Enabled = False
            Bus1EnabledCheckBox.Checked = False : Bus2EnabledCheckBox.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Serial57600 follows the same pattern as DmpNano: the baud list is rebuilt, and buses 1 and 2
    ''' are turned off and locked.
    ''' </summary>
    Private Sub InterfaceType4RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InterfaceType4RadioButton.CheckedChanged
        If InterfaceType4RadioButton.Checked Then
            DeviceModule.HsxInterface.SetInterfaceType(ProtocolTypes.InterfaceType.Serial57600)
            BaudRateComboBox.Items.Clear()
            BaudRateComboBox.Items.AddRange(DeviceModule.HsxInterface.GetDriverBaudRates())
            BaudRateComboBox.Text = BaudRateComboBox.Items(0)
            Bus1EnabledCheckBox.Enabled = False : Bus2EnabledCheckBox.Enabled = False
            Bus1EnabledCheckBox.Checked = False : Bus2EnabledCheckBox.Checked = False
        End If
    End Sub

    Private Sub InterfaceType2RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InterfaceType2RadioButton.CheckedChanged
        If InterfaceType2RadioButton.Checked Then
            DeviceModule.HsxInterface.SetInterfaceType(ProtocolTypes.InterfaceType.AutoHsxController)
            BaudRateComboBox.Items.Clear()
            BaudRateComboBox.Items.AddRange(DeviceModule.HsxInterface.GetDriverBaudRates())
            BaudRateComboBox.Text = BaudRateComboBox.Items(0)
            ' Both bus checkboxes are unlocked but none is ticked or cleared, so switching here
            ' from HsxControllerBox keeps an earlier bus 1 tick, while bus 2 stays unticked.
            Bus1EnabledCheckBox.Enabled = True : Bus2EnabledCheckBox.Enabled = True
        End If
    End Sub

    Private Sub InterfaceType3RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InterfaceType3RadioButton.CheckedChanged
        If InterfaceType3RadioButton.Checked Then
            ' MidiTimingFix handles the buses the same way as AutoHsxController: both checkboxes
            ' are unlocked, and their ticks are left unchanged.
            DeviceModule.HsxInterface.SetInterfaceType(ProtocolTypes.InterfaceType.MidiTimingFix)
            BaudRateComboBox.Items.Clear()
            BaudRateComboBox.Items.AddRange(DeviceModule.HsxInterface.GetDriverBaudRates())
            BaudRateComboBox.Text = BaudRateComboBox.Items(0)
            Bus1EnabledCheckBox.Enabled = True : Bus2EnabledCheckBox.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires only when the value actually changes. The combo box therefore follows
    ''' each tick made by the user, by a radio handler or by Refreshsettings, but setting the same
    ''' value again leaves it as it was.
    ''' </summary>
    Private Sub Bus1EnabledCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bus1EnabledCheckBox.CheckedChanged
        Bus1ComboBox.Enabled = Bus1EnabledCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Bus 2 follows the same rule as bus 1. Because every radio handler that locks bus 2 also
    ''' clears it, Bus2ComboBox ends up disabled whenever bus 2 is locked.
    ''' </summary>
    Private Sub Bus2EnabledCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bus2EnabledCheckBox.CheckedChanged
        Bus2ComboBox.Enabled = Bus2EnabledCheckBox.Checked
    End Sub
End Class
