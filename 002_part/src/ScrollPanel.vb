''' <summary>
''' A panel of five buttons, each opening a modal settings dialog, four of them placed at the mouse
''' cursor. Four of the buttons are disabled while a matching flag on the shared RMX command store
''' is set; the fifth follows the same connected flag as the first. On load the panel subscribes a
''' thread-safe wrapper to each flag's change event, then sets every button from the current flags.
''' Each wrapper moves its work onto the UI thread and drops any exception, so a failed update
''' leaves the button's state as it was.
''' </summary>
Public NotInheritable Class ScrollPanel

#Region " Fields "

    'required fields
    Private WithEvents RMX As DeviceModule.Commands = AppState.GetRmxStore()

#End Region

#Region " Event Handlers "

    Private Sub OpenCentralSettings(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonButton1.Click
        ' Manual start position is needed for DesktopLocation to take effect, so the dialog's
        ' top-left corner lands at the cursor; Dispose follows because a dialog shown with
        ' ShowDialog is not disposed when it closes.
        Dim frm As New PositionedSettingsDialog
        frm.StartPosition = FormStartPosition.Manual
        frm.DesktopLocation = MousePosition
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub OpenSxSettings(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonButton2.Click
        Dim frm As New HsxSettingsForm
        frm.StartPosition = FormStartPosition.Manual
        frm.DesktopLocation = MousePosition
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub OpenVirtualCentralSettings(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonButton3.Click
        Dim frm As New VrmxSettingsForm
        frm.StartPosition = FormStartPosition.Manual
        frm.DesktopLocation = MousePosition
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub OpenVirtualSxSettings(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonButton4.Click
        Dim frm As New VsxSettingsForm
        frm.StartPosition = FormStartPosition.Manual
        frm.DesktopLocation = MousePosition
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub OpenSignalProgrammer(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonButton5.Click
        ' Unlike the other four dialogs, this one opens at its own default start position rather
        ' than at the cursor.
        Dim frm As New PreferencesDialog
        frm.ShowDialog()
        frm.Dispose()
    End Sub

#End Region

#Region " Threading "

    Private Sub UpdateCentralAndSignalButtonsSafe()
        Try
            ' The update is marshalled to the UI thread whenever the panel has a window, hidden or
            ' not; before that it runs on the calling thread.
            If InvokeRequired Then
                Invoke(New MethodInvoker(AddressOf UpdateCentralAndSignalButtons))
            Else
                UpdateCentralAndSignalButtons()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same marshalling pattern as the central/signal wrapper above, for the virtual central flag.
    ''' </summary>
    Private Sub UpdateVirtualCentralButtonSafe()
        Try
            If InvokeRequired Then
                Invoke(New MethodInvoker(AddressOf UpdateVirtualCentralButton))
            Else
                UpdateVirtualCentralButton()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub UpdateVirtualSxButtonSafe()
        Try
            If InvokeRequired Then
                Invoke(New MethodInvoker(AddressOf UpdateVirtualSxButton))
            Else
                UpdateVirtualSxButton()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub UpdateSxButtonSafe()
        Try
            If InvokeRequired Then
                Invoke(New MethodInvoker(AddressOf UpdateSxButton))
            Else
                UpdateSxButton()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub UpdateCentralAndSignalButtons()
        ' Both buttons follow one flag: when the connected flag reads True, buttons 1 and 5 are
        ' disabled; when it reads False, both are enabled again.
        KryptonButton1.Enabled = Not RMX.GetConnectedFlag()
        KryptonButton5.Enabled = Not RMX.GetConnectedFlag()
    End Sub

    Private Sub UpdateVirtualCentralButton()
        KryptonButton3.Enabled = Not RMX.GetVrmxFlag()
    End Sub

    Private Sub UpdateVirtualSxButton()
        KryptonButton4.Enabled = Not RMX.GetVsxFlag()
    End Sub

    Private Sub UpdateSxButton()
        KryptonButton2.Enabled = Not RMX.GetHsxFlag()
    End Sub

#End Region

    ''' <summary>
    ''' The subscriptions go through static Add methods on the Commands type, not through the RMX
    ''' instance, and they are made before the initial sync so that a change arriving during load
    ''' still reaches the buttons.
    ''' </summary>
    Private Sub ScrollPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'event handles - threading
        DeviceModule.Commands.AddConnectedChanged(AddressOf UpdateCentralAndSignalButtonsSafe)
        DeviceModule.Commands.AddHsxFlagChanged(AddressOf UpdateSxButtonSafe)
        DeviceModule.Commands.AddVrmxFlagChanged(AddressOf UpdateVirtualCentralButtonSafe)
        DeviceModule.Commands.AddVsxFlagChanged(AddressOf UpdateVirtualSxButtonSafe)
        ' The panel loads when first shown, perhaps after a connect: the buttons start from the
        ' flags as they are now.
        UpdateCentralAndSignalButtons()
        UpdateVirtualCentralButton()
        UpdateVirtualSxButton()
        UpdateSxButton()
    End Sub

End Class
