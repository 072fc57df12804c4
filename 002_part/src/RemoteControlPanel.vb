Friend NotInheritable Class RemoteControlPanel

    Private WithEvents RMX As DeviceModule.Commands = AppState.GetRmxStore()
    Private WithEvents CU As New DeviceModule.PortSettings


    Private Sub ControlCarcaza_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DeviceModule.Commands.AddConnectedChanged(New DeviceModule.Commands.ConnectedChangedHandler(AddressOf MupanHandlerModoMantenimientoRMX))
        DeviceModule.Commands.AddReset(New DeviceModule.Commands.GlobalCounterChangedHandler(AddressOf MupanHandlerHabilitadorMarchaChanged))
        ' Applies the current connection state once, so lamps and button are right before any
        ' event arrives.
        MupanHandlerModoMantenimientoRMX()
    End Sub

    Private Sub KryptonButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KryptonButton2.Click
        Try
            CU.OutputEnabled = Not CU.OutputEnabled
        Catch ex As Exception

        End Try
        ' Repaints from the stored flag, so the lamps show the actual mode even if the toggle
        ' failed.
        CambioModoOperacionRMX()
    End Sub

    Private Sub ActualizarModoOperacionRMX()
        If Me.InvokeRequired AndAlso Me.IsHandleCreated Then
            ' Events may come from another thread, so controls are only changed on the UI thread.
            Invoke(New MethodInvoker(AddressOf CambioModoOperacionRMX))
        Else
            CambioModoOperacionRMX()
        End If
    End Sub

    Private Sub CambioModoOperacionRMX()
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
    Private Sub MupanHandlerModoMantenimientoRMX(ByRef value As Boolean)
        If Me.InvokeRequired AndAlso Me.IsHandleCreated Then
            Invoke(New MethodInvoker(AddressOf MupanHandlerModoMantenimientoRMX))
        Else
            MupanHandlerModoMantenimientoRMX()
        End If
    End Sub

    Private Sub MupanHandlerModoMantenimientoRMX()
        If RMX.GetConnectedFlag() Then
            Me.KryptonButton2.Enabled = True
            CambioModoOperacionRMX()
        Else
            LbLed2.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
            LbLed1.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
            Me.KryptonButton2.Enabled = False
        End If

    End Sub

    Private Sub MupanHandlerHabilitadorMarchaChanged(ByRef value As Integer)
        ActualizarModoOperacionRMX()
    End Sub

End Class
