Public Class KsxControl
	Private WithEvents RMX As DeviceModule.Commands = AppState.GetRmxStore()
	Private _Rmx_Sps As New DeviceModule.PortSettings
	Public Sub New()
		InitializeComponent()
	End Sub

	Private Sub ds_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		DeviceModule.Commands.AddHsxFlagChanged(New DeviceModule.Commands.ErrorChangedHandler(AddressOf TransferAvailable))
		DeviceModule.Commands.AddStarted(New DeviceModule.Commands.ResumeHandler(AddressOf ErrorAvailable))
		DeviceModule.Commands.AddConnectedChanged(New DeviceModule.Commands.ConnectedChangedHandler(AddressOf NewRMXData))
		AddHandler Application.ThreadExit, AddressOf ds_Unload
	End Sub
	Private Sub ds_Unload(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
		RemoveHandler Application.ThreadExit, AddressOf ds_Unload
		DeviceModule.Commands.RemoveHsxFlagChanged(New DeviceModule.Commands.ErrorChangedHandler(AddressOf TransferAvailable))
		DeviceModule.Commands.RemoveStarted(New DeviceModule.Commands.ResumeHandler(AddressOf ErrorAvailable))
		DeviceModule.Commands.RemoveConnectedChanged(New DeviceModule.Commands.ConnectedChangedHandler(AddressOf NewRMXData))
	End Sub

	Private Sub setTransferButton()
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
	Private Sub TransferAvailable(ByRef Cancel As Boolean)
		If Me.InvokeRequired Then
			Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf setTransferButton))
		Else
			setTransferButton()
		End If
	End Sub

	Private Sub KryptonButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KryptonButton4.Click
		If Not RMX.GetHsxFlag() Then
			_Rmx_Sps.ConnectSxInterface(0)
		Else
			Me.KryptonButton4.Enabled = False
			_Rmx_Sps.DisconnectSxInterface(0)
		End If
	End Sub

	Private Sub setErrorButton()
		Me.KryptonButton4.Text = "&Error"
		Me.KryptonButton4.Enabled = False
		Me.LbLed5.LedColor = Color.Yellow
		Me.LbLed5.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Blink
	End Sub
	Private Sub ErrorAvailable()
		If Me.InvokeRequired Then
			Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf setErrorButton))
		Else
			setErrorButton()
		End If
	End Sub

	Private Sub setNewRmxDataButton()
		KryptonButton4.Enabled = RMX.GetConnectedFlag()
	End Sub
	Private Sub NewRMXData(ByRef Cancel As Boolean)
		If Me.InvokeRequired Then
			Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf setNewRmxDataButton))
		Else
			setNewRmxDataButton()
		End If
	End Sub

End Class
