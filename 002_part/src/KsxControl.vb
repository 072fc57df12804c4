Public Class KsxControl
	Private WithEvents RMX As DeviceModule.Commands = AppState.GetRmxStore()
	Private _connection As New DeviceModule.PortSettings
	Public Sub New()
		InitializeComponent()
	End Sub

	Private Sub KsxControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		DeviceModule.Commands.AddHsxFlagChanged(New DeviceModule.Commands.ErrorChangedHandler(AddressOf OnSxConnectedChanged))
		DeviceModule.Commands.AddStarted(New DeviceModule.Commands.ResumeHandler(AddressOf OnSxOpenFailed))
		DeviceModule.Commands.AddConnectedChanged(New DeviceModule.Commands.ConnectedChangedHandler(AddressOf OnCentralConnectedChanged))
		AddHandler Application.ThreadExit, AddressOf KsxControl_Unload
	End Sub
	Private Sub KsxControl_Unload(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
		RemoveHandler Application.ThreadExit, AddressOf KsxControl_Unload
		DeviceModule.Commands.RemoveHsxFlagChanged(New DeviceModule.Commands.ErrorChangedHandler(AddressOf OnSxConnectedChanged))
		DeviceModule.Commands.RemoveStarted(New DeviceModule.Commands.ResumeHandler(AddressOf OnSxOpenFailed))
		DeviceModule.Commands.RemoveConnectedChanged(New DeviceModule.Commands.ConnectedChangedHandler(AddressOf OnCentralConnectedChanged))
	End Sub

	Private Sub ShowSxState()
		If Not RMX.GetHsxFlag() Then
			Me.KryptonButton4.Enabled = RMX.GetConnectedFlag()
			Me.KryptonButton4.Text = "&Transfer"
			Me.LbLed5.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
		Else
			Me.KryptonButton4.Enabled = True
			Me.KryptonButton4.Text = "&Online"
			Me.LbLed5.LedColor = Color.Lime
			Me.LbLed5.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.On
		End If
	End Sub
	Private Sub OnSxConnectedChanged(ByRef Cancel As Boolean)
		If Me.InvokeRequired Then
			Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf ShowSxState))
		Else
			ShowSxState()
		End If
	End Sub

	Private Sub KryptonButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KryptonButton4.Click
		If Not RMX.GetHsxFlag() Then
			_connection.ConnectSxInterface(0)
		Else
			Me.KryptonButton4.Enabled = False
			_connection.DisconnectSxInterface(0)
		End If
	End Sub

	Private Sub ShowSxError()
		Me.KryptonButton4.Text = "&Error"
		Me.KryptonButton4.Enabled = False
		Me.LbLed5.LedColor = Color.Yellow
		Me.LbLed5.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Blink
	End Sub
	Private Sub OnSxOpenFailed()
		If Me.InvokeRequired Then
			Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf ShowSxError))
		Else
			ShowSxError()
		End If
	End Sub

	Private Sub ShowCentralState()
		KryptonButton4.Enabled = RMX.GetConnectedFlag()
	End Sub
	Private Sub OnCentralConnectedChanged(ByRef Cancel As Boolean)
		If Me.InvokeRequired Then
			Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf ShowCentralState))
		Else
			ShowCentralState()
		End If
	End Sub

End Class
