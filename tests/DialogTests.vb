Public Class DialogTests

    ' the central settings dialog saves port, baud rate and the four flags and shows them again
    <Fact>
    Public Sub CentralSettingsRoundTrip()
        Dim dialog As New PositionedSettingsDialog
        dialog.Show()
        dialog.BaudRateComboBox.Text = "19200"
        dialog.WatchDogCheckBox.Checked = True
        dialog.SaveRMX0CheckBox.Checked = False
        dialog.SaveRMX1CheckBox.Checked = True
        dialog.StopOnDisconnectCheckBox.Checked = True
        Dim port As String = dialog.PortComboBox.Text
        dialog.OkButton.PerformClick()
        My.Settings.Reload()
        Assert.Equal(19200, My.Settings.RMXBaudRate)
        Assert.True(My.Settings.RMXWatchDog)
        dialog = New PositionedSettingsDialog
        Try
            dialog.Show()
            Assert.Equal(port, dialog.PortComboBox.Text)
            Assert.Equal("19200", dialog.BaudRateComboBox.Text)
            Assert.Equal({True, False, True, True}, {dialog.WatchDogCheckBox.Checked, dialog.SaveRMX0CheckBox.Checked, dialog.SaveRMX1CheckBox.Checked, dialog.StopOnDisconnectCheckBox.Checked})
        Finally
            dialog.Close()
            My.Settings.Reset()
        End Try
    End Sub

    ' a stored baud rate that is not in its dialog's list shows no item: OK keeps it and closes
    <Fact>
    Public Sub OkKeepsAStoredBaudRateThatIsNotListed()
        My.Settings.VRMXBaudRate = 250000
        My.Settings.VSXBaudRate = 250000
        My.Settings.RMXBaudRate = 250000
        My.Settings.HSXBaudRate = 250000
        Try
            Dim vrmx As New VrmxSettingsForm, vsx As New VsxSettingsForm, central As New PositionedSettingsDialog, sx As New HsxSettingsForm
            ShowAndConfirm(vrmx, vrmx.OkButton)
            ShowAndConfirm(vsx, vsx.OkButton)
            ShowAndConfirm(central, central.OkButton)
            ShowAndConfirm(sx, sx.OkButton)
            My.Settings.Reload()
            Assert.Equal({250000, 250000, 250000, 250000}, {My.Settings.VRMXBaudRate, My.Settings.VSXBaudRate, My.Settings.RMXBaudRate, My.Settings.HSXBaudRate})
        Finally
            My.Settings.Reset()
        End Try
    End Sub

    Private Shared Sub ShowAndConfirm(ByVal dialog As Form, ByVal ok As Button)
        dialog.Show()
        ok.PerformClick()
        Assert.True(dialog.IsDisposed)
    End Sub

    ' the licence dialog keeps its update button off for a made-up serial and for an empty one
    <Fact>
    Public Sub LicenceDialogRefusesMadeUpAndEmptySerial()
        Using dialog As New RegistryValueDialog
            dialog.Show()
            dialog.KryptonMaskedTextBox1.Text = "123456789012"
            Assert.False(dialog.KryptonButton2.Enabled)
            dialog.KryptonMaskedTextBox1.Text = ""
            Assert.False(dialog.KryptonButton2.Enabled)
        End Using
    End Sub

End Class
