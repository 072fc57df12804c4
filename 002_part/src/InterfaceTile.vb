''' <summary>
''' A tile of the remote control panel for one connection, laid out as KsxControl: the button
''' connects and disconnects it, the LED and the button text follow its flag, and the button is
''' usable only while the central is connected unless CanSwitch says otherwise.
''' </summary>
Friend MustInherit Class InterfaceTile
    Inherits System.Windows.Forms.UserControl

    Protected WithEvents RMX As DeviceModule.Commands = AppState.GetRmxStore()
    Friend WithEvents TileGroup As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents TileLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TileButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents TileLed As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents TileLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel

    Protected MustOverride Function IsConnected() As Boolean
    Protected MustOverride Sub SetConnected(ByVal value As Boolean)

    Protected Overridable Function CanSwitch() As Boolean
        Return RMX.GetConnectedFlag()
    End Function

    Protected Sub New(ByVal caption As String)
        Me.TileGroup = New ComponentFactory.Krypton.Toolkit.KryptonGroup
        Me.TileLayoutPanel = New System.Windows.Forms.TableLayoutPanel
        Me.TileButton = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.TileLed = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.TileLabel = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.TileGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.TileGroup.GroupBackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.TileGroup.Panel.Controls.Add(Me.TileLayoutPanel)
        Me.TileGroup.Panel.Controls.Add(Me.TileLabel)
        Me.TileGroup.Size = New System.Drawing.Size(146, 53)
        Me.TileGroup.StateCommon.Border.Rounding = 8
        Me.TileGroup.StateCommon.Border.Width = 3
        Me.TileLayoutPanel.BackColor = System.Drawing.Color.Transparent
        Me.TileLayoutPanel.ColumnCount = 2
        Me.TileLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TileLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TileLayoutPanel.Controls.Add(Me.TileButton, 0, 0)
        Me.TileLayoutPanel.Controls.Add(Me.TileLed, 1, 0)
        Me.TileLayoutPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TileLayoutPanel.RowCount = 1
        Me.TileLayoutPanel.Size = New System.Drawing.Size(136, 24)
        Me.TileButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TileButton.Enabled = False
        Me.TileButton.Margin = New System.Windows.Forms.Padding(0)
        Me.TileButton.StateCommon.Border.Rounding = 5
        Me.TileButton.StateCommon.Content.ShortText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TileButton.Values.Text = "&Connect"
        Me.TileLed.BackColor = System.Drawing.Color.Transparent
        Me.TileLed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TileLed.LedColor = System.Drawing.Color.Lime
        Me.TileLed.LedSize = New System.Drawing.SizeF(15.0!, 15.0!)
        Me.TileLed.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.TileLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TileLabel.LabelStyle = CType(7, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.TileLabel.StateCommon.ShortText.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TileLabel.Values.Text = caption
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TileGroup)
        Me.Size = New System.Drawing.Size(146, 53)
    End Sub

    Private Sub Tile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        DeviceModule.Commands.AddConnectedChanged(New DeviceModule.Commands.ConnectedChangedHandler(AddressOf FlagChanged))
        DeviceModule.Commands.AddHsxFlagChanged(New DeviceModule.Commands.ErrorChangedHandler(AddressOf FlagChanged))
        DeviceModule.Commands.AddVrmxFlagChanged(New DeviceModule.Commands.BusyChangedHandler(AddressOf FlagChanged))
        DeviceModule.Commands.AddVsxFlagChanged(New DeviceModule.Commands.ConnectedHandler(AddressOf FlagChanged))
        AddHandler Application.ThreadExit, AddressOf Tile_Unload
        ShowState()
    End Sub

    Private Sub Tile_Unload(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler Application.ThreadExit, AddressOf Tile_Unload
        DeviceModule.Commands.RemoveConnectedChanged(New DeviceModule.Commands.ConnectedChangedHandler(AddressOf FlagChanged))
        DeviceModule.Commands.RemoveHsxFlagChanged(New DeviceModule.Commands.ErrorChangedHandler(AddressOf FlagChanged))
        DeviceModule.Commands.RemoveVrmxFlagChanged(New DeviceModule.Commands.BusyChangedHandler(AddressOf FlagChanged))
        DeviceModule.Commands.RemoveVsxFlagChanged(New DeviceModule.Commands.ConnectedHandler(AddressOf FlagChanged))
    End Sub

    Private Sub TileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileButton.Click
        SetConnected(Not IsConnected())
        ShowState()
    End Sub

    Private Sub FlagChanged(ByRef value As Boolean)
        If Me.InvokeRequired Then
            Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf ShowState))
        Else
            ShowState()
        End If
    End Sub

    Private Sub ShowState()
        Me.TileButton.Enabled = CanSwitch()
        If IsConnected() Then
            Me.TileButton.Text = "&Disconnect"
            Me.TileLed.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.On
        Else
            Me.TileButton.Text = "&Connect"
            Me.TileLed.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        End If
    End Sub

End Class
