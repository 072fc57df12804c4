Friend NotInheritable Class RemoteControlPanel

    Private WithEvents RMX As DeviceModule.Commands = AppState.GetRmxStore()
    Private WithEvents CU As New DeviceModule.PortSettings


    Private Sub RemoteControlPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DeviceModule.Commands.AddConnectedChanged(New DeviceModule.Commands.ConnectedChangedHandler(AddressOf OnCentralConnectedChanged))
        DeviceModule.Commands.AddCentralStatusChanged(New DeviceModule.Commands.CentralStatusChangedHandler(AddressOf OnPowerStateChanged))
        ' Applies the current connection state once, so lamps and button are right before any
        ' event arrives.
        OnCentralConnectedChanged()
    End Sub

    Private Sub KryptonButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KryptonButton2.Click
        Try
            CU.OutputEnabled = Not CU.OutputEnabled
        Catch ex As Exception

        End Try
        ' Repaints from the stored flag, so the lamps show the actual mode even if the toggle
        ' failed.
        ShowPowerState()
    End Sub

    Private Sub ShowPowerStateSafe()
        If Me.InvokeRequired AndAlso Me.IsHandleCreated Then
            ' Events may come from another thread, so controls are only changed on the UI thread.
            Invoke(New MethodInvoker(AddressOf ShowPowerState))
        Else
            ShowPowerState()
        End If
    End Sub

    Private Sub ShowPowerState()
        ' True lights the green lamp and shows AUTO; false lights the red lamp.
        If CU.OutputEnabled Then
            LbLed2.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
            LbLed1.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.On
            Me.KryptonButton2.Text = "AUTO"
        Else
            LbLed1.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
            LbLed2.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.On
            Me.KryptonButton2.Text = "INCORE"
        End If
    End Sub

    ''' <summary>
    ''' Matches the handler signature; the value is ignored and the connection is read again from
    ''' RMX.
    ''' </summary>
    Private Sub OnCentralConnectedChanged(ByRef value As Boolean)
        If Me.InvokeRequired AndAlso Me.IsHandleCreated Then
            Invoke(New MethodInvoker(AddressOf OnCentralConnectedChanged))
        Else
            OnCentralConnectedChanged()
        End If
    End Sub

    Private Sub OnCentralConnectedChanged()
        If RMX.GetConnectedFlag() Then
            Me.KryptonButton2.Enabled = True
            ShowPowerState()
        Else
            LbLed2.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
            LbLed1.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
            Me.KryptonButton2.Enabled = False
        End If

    End Sub

    Private Sub OnPowerStateChanged(ByRef value As Integer)
        ShowPowerStateSafe()
    End Sub

End Class
