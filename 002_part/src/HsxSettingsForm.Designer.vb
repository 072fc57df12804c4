<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial NotInheritable Class HsxSettingsForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.InterfaceType3RadioButton = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
        Me.InterfaceType2RadioButton = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
        Me.InterfaceType4RadioButton = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
        Me.InterfaceType1RadioButton = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
        Me.InterfaceType0RadioButton = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
        Me.InterfaceType6RadioButton = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
        Me.InterfaceType5RadioButton = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
        Me.InterfaceType7RadioButton = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
        Me.AutoConnectCheckBox = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.PortComboBox = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.BaudRateComboBox = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.CancelButton = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.OkButton = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.Bus0ComboBox = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.Bus1ComboBox = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.Bus2ComboBox = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.Bus2EnabledCheckBox = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.Bus1EnabledCheckBox = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.Bus0EnabledCheckBox = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.MainPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.InterfaceGroup = New ComponentFactory.Krypton.Toolkit.KryptonGroup
        Me.PortGroup = New ComponentFactory.Krypton.Toolkit.KryptonGroup
        Me.BusGroup = New ComponentFactory.Krypton.Toolkit.KryptonGroup
        Me.PortLabel = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.BaudRateLabel = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.InterfaceGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InterfaceGroup.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InterfaceGroup.Panel.SuspendLayout()
        Me.InterfaceGroup.SuspendLayout()
        CType(Me.PortGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PortGroup.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PortGroup.Panel.SuspendLayout()
        Me.PortGroup.SuspendLayout()
        CType(Me.BusGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BusGroup.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BusGroup.Panel.SuspendLayout()
        Me.BusGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'InterfaceType3RadioButton
        '
        Me.InterfaceType3RadioButton.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.InterfaceType3RadioButton.Location = New System.Drawing.Point(3, 141)
        Me.InterfaceType3RadioButton.Name = "InterfaceType3RadioButton"
        Me.InterfaceType3RadioButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.InterfaceType3RadioButton.Size = New System.Drawing.Size(142, 20)
        Me.InterfaceType3RadioButton.TabIndex = 27
        Me.InterfaceType3RadioButton.Text = "MIDI (Timing Fix)"
        Me.InterfaceType3RadioButton.Values.ExtraText = String.Empty
        Me.InterfaceType3RadioButton.Values.Image = Nothing
        Me.InterfaceType3RadioButton.Values.Text = "MIDI (Timing Fix)"
        '
        'InterfaceType2RadioButton
        '
        Me.InterfaceType2RadioButton.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.InterfaceType2RadioButton.Location = New System.Drawing.Point(3, 118)
        Me.InterfaceType2RadioButton.Name = "InterfaceType2RadioButton"
        Me.InterfaceType2RadioButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.InterfaceType2RadioButton.Size = New System.Drawing.Size(155, 20)
        Me.InterfaceType2RadioButton.TabIndex = 26
        Me.InterfaceType2RadioButton.Text = "Auto HSX Controller"
        Me.InterfaceType2RadioButton.Values.ExtraText = String.Empty
        Me.InterfaceType2RadioButton.Values.Image = Nothing
        Me.InterfaceType2RadioButton.Values.Text = "Auto HSX Controller"
        '
        'InterfaceType4RadioButton
        '
        Me.InterfaceType4RadioButton.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.InterfaceType4RadioButton.Location = New System.Drawing.Point(3, 72)
        Me.InterfaceType4RadioButton.Name = "InterfaceType4RadioButton"
        Me.InterfaceType4RadioButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.InterfaceType4RadioButton.Size = New System.Drawing.Size(79, 20)
        Me.InterfaceType4RadioButton.TabIndex = 25
        Me.InterfaceType4RadioButton.Text = "Serial 57600"
        Me.InterfaceType4RadioButton.Values.ExtraText = String.Empty
        Me.InterfaceType4RadioButton.Values.Image = Nothing
        Me.InterfaceType4RadioButton.Values.Text = "Serial 57600"
        '
        'InterfaceType1RadioButton
        '
        Me.InterfaceType1RadioButton.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.InterfaceType1RadioButton.Location = New System.Drawing.Point(3, 49)
        Me.InterfaceType1RadioButton.Name = "InterfaceType1RadioButton"
        Me.InterfaceType1RadioButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.InterfaceType1RadioButton.Size = New System.Drawing.Size(129, 20)
        Me.InterfaceType1RadioButton.TabIndex = 24
        Me.InterfaceType1RadioButton.Text = "Parallel Printer Port"
        Me.InterfaceType1RadioButton.Values.ExtraText = String.Empty
        Me.InterfaceType1RadioButton.Values.Image = Nothing
        Me.InterfaceType1RadioButton.Values.Text = "Parallel Printer Port"
        '
        'InterfaceType0RadioButton
        '
        Me.InterfaceType0RadioButton.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.InterfaceType0RadioButton.Location = New System.Drawing.Point(3, 26)
        Me.InterfaceType0RadioButton.Name = "InterfaceType0RadioButton"
        Me.InterfaceType0RadioButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.InterfaceType0RadioButton.Size = New System.Drawing.Size(129, 20)
        Me.InterfaceType0RadioButton.TabIndex = 22
        Me.InterfaceType0RadioButton.Text = "Serial Port (USB)"
        Me.InterfaceType0RadioButton.Values.ExtraText = String.Empty
        Me.InterfaceType0RadioButton.Values.Image = Nothing
        Me.InterfaceType0RadioButton.Values.Text = "Serial Port (USB)"
        '
        'InterfaceType6RadioButton
        '
        Me.InterfaceType6RadioButton.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.InterfaceType6RadioButton.Location = New System.Drawing.Point(3, 164)
        Me.InterfaceType6RadioButton.Name = "InterfaceType6RadioButton"
        Me.InterfaceType6RadioButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.InterfaceType6RadioButton.Size = New System.Drawing.Size(135, 20)
        Me.InterfaceType6RadioButton.TabIndex = 21
        Me.InterfaceType6RadioButton.Text = "HSX Controller Box"
        Me.InterfaceType6RadioButton.Values.ExtraText = String.Empty
        Me.InterfaceType6RadioButton.Values.Image = Nothing
        Me.InterfaceType6RadioButton.Values.Text = "HSX Controller Box"
        '
        'InterfaceType5RadioButton
        '
        Me.InterfaceType5RadioButton.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.InterfaceType5RadioButton.Location = New System.Drawing.Point(3, 95)
        Me.InterfaceType5RadioButton.Name = "InterfaceType5RadioButton"
        Me.InterfaceType5RadioButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.InterfaceType5RadioButton.Size = New System.Drawing.Size(79, 20)
        Me.InterfaceType5RadioButton.TabIndex = 20
        Me.InterfaceType5RadioButton.Text = "Serial 115k"
        Me.InterfaceType5RadioButton.Values.ExtraText = String.Empty
        Me.InterfaceType5RadioButton.Values.Image = Nothing
        Me.InterfaceType5RadioButton.Values.Text = "Serial 115k"
        '
        'InterfaceType7RadioButton
        '
        Me.InterfaceType7RadioButton.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.InterfaceType7RadioButton.Location = New System.Drawing.Point(3, 3)
        Me.InterfaceType7RadioButton.Name = "InterfaceType7RadioButton"
        Me.InterfaceType7RadioButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.InterfaceType7RadioButton.Size = New System.Drawing.Size(72, 20)
        Me.InterfaceType7RadioButton.TabIndex = 19
        Me.InterfaceType7RadioButton.Text = "DMP Nano"
        Me.InterfaceType7RadioButton.Values.ExtraText = String.Empty
        Me.InterfaceType7RadioButton.Values.Image = Nothing
        Me.InterfaceType7RadioButton.Values.Text = "DMP Nano"
        '
        'AutoConnectCheckBox
        '
        Me.AutoConnectCheckBox.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.AutoConnectCheckBox.Location = New System.Drawing.Point(3, 65)
        Me.AutoConnectCheckBox.Name = "AutoConnectCheckBox"
        Me.AutoConnectCheckBox.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.AutoConnectCheckBox.Size = New System.Drawing.Size(95, 20)
        Me.AutoConnectCheckBox.TabIndex = 23
        Me.AutoConnectCheckBox.Text = "Serial 115200"
        Me.AutoConnectCheckBox.Values.ExtraText = String.Empty
        Me.AutoConnectCheckBox.Values.Image = Nothing
        Me.AutoConnectCheckBox.Values.Text = "Serial 115200"
        '
        'PortComboBox
        '
        Me.PortComboBox.DropBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.PortComboBox.DropButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.PortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PortComboBox.DropDownWidth = 77
        Me.PortComboBox.FormattingEnabled = True
        Me.PortComboBox.InputControlStyle = ComponentFactory.Krypton.Toolkit.InputControlStyle.Standalone
        Me.PortComboBox.Items.AddRange(New Object() {"LPT 1", "LPT 2", "LPT 3", "COM 1", "COM 2", "COM 3", "COM 4", "COM 5", "COM 6", "COM 7"})
        Me.PortComboBox.ItemStyle = CType(12, ComponentFactory.Krypton.Toolkit.ButtonStyle)
        Me.PortComboBox.Location = New System.Drawing.Point(70, 3)
        Me.PortComboBox.Name = "PortComboBox"
        Me.PortComboBox.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.PortComboBox.Size = New System.Drawing.Size(77, 25)
        Me.PortComboBox.StateCommon.ComboBox.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.PortComboBox.StateCommon.ComboBox.Border.Rounding = 5
        Me.PortComboBox.TabIndex = 15
        '
        'BaudRateComboBox
        '
        Me.BaudRateComboBox.DropBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.BaudRateComboBox.DropButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.BaudRateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BaudRateComboBox.DropDownWidth = 91
        Me.BaudRateComboBox.FormattingEnabled = True
        Me.BaudRateComboBox.InputControlStyle = ComponentFactory.Krypton.Toolkit.InputControlStyle.Standalone
        Me.BaudRateComboBox.ItemStyle = CType(12, ComponentFactory.Krypton.Toolkit.ButtonStyle)
        Me.BaudRateComboBox.Location = New System.Drawing.Point(70, 34)
        Me.BaudRateComboBox.Name = "BaudRateComboBox"
        Me.BaudRateComboBox.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.BaudRateComboBox.Size = New System.Drawing.Size(91, 25)
        Me.BaudRateComboBox.StateCommon.ComboBox.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.BaudRateComboBox.StateCommon.ComboBox.Border.Rounding = 5
        Me.BaudRateComboBox.TabIndex = 16
        '
        'CancelButton
        '
        Me.CancelButton.ButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.CancelButton.Location = New System.Drawing.Point(153, 220)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.CancelButton.Size = New System.Drawing.Size(103, 31)
        Me.CancelButton.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CancelButton.StateCommon.Border.Rounding = 5
        Me.CancelButton.TabIndex = 21
        Me.CancelButton.Text = "Reset"
        Me.CancelButton.Values.ExtraText = String.Empty
        Me.CancelButton.Values.Image = Nothing
        Me.CancelButton.Values.ImageStates.ImageCheckedNormal = Nothing
        Me.CancelButton.Values.ImageStates.ImageCheckedPressed = Nothing
        Me.CancelButton.Values.ImageStates.ImageCheckedTracking = Nothing
        Me.CancelButton.Values.Text = "Reset"
        Me.CancelButton.Visible = False
        '
        'OkButton
        '
        Me.OkButton.ButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.OkButton.Location = New System.Drawing.Point(262, 220)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.OkButton.Size = New System.Drawing.Size(101, 31)
        Me.OkButton.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.OkButton.StateCommon.Border.Rounding = 5
        Me.OkButton.TabIndex = 22
        Me.OkButton.Text = "Help"
        Me.OkButton.Values.ExtraText = String.Empty
        Me.OkButton.Values.Image = Nothing
        Me.OkButton.Values.ImageStates.ImageCheckedNormal = Nothing
        Me.OkButton.Values.ImageStates.ImageCheckedPressed = Nothing
        Me.OkButton.Values.ImageStates.ImageCheckedTracking = Nothing
        Me.OkButton.Values.Text = "Help"
        '
        'Bus0ComboBox
        '
        Me.Bus0ComboBox.DropBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.Bus0ComboBox.DropButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.Bus0ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Bus0ComboBox.DropDownWidth = 60
        Me.Bus0ComboBox.InputControlStyle = ComponentFactory.Krypton.Toolkit.InputControlStyle.Standalone
        Me.Bus0ComboBox.Items.AddRange(New Object() {"COM 1", "COM 2", "COM 3", "COM 4", "COM 5", "COM 6", "COM 7", "COM 8", "COM 9", "COM 10"})
        Me.Bus0ComboBox.ItemStyle = CType(12, ComponentFactory.Krypton.Toolkit.ButtonStyle)
        Me.Bus0ComboBox.Location = New System.Drawing.Point(56, 3)
        Me.Bus0ComboBox.Name = "Bus0ComboBox"
        Me.Bus0ComboBox.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.Bus0ComboBox.Size = New System.Drawing.Size(60, 25)
        Me.Bus0ComboBox.StateCommon.ComboBox.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.Bus0ComboBox.StateCommon.ComboBox.Border.Rounding = 5
        Me.Bus0ComboBox.TabIndex = 3
        Me.Bus0ComboBox.Text = "COM 10"
        '
        'Bus1ComboBox
        '
        Me.Bus1ComboBox.DropBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.Bus1ComboBox.DropButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.Bus1ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Bus1ComboBox.DropDownWidth = 60
        Me.Bus1ComboBox.Enabled = False
        Me.Bus1ComboBox.InputControlStyle = ComponentFactory.Krypton.Toolkit.InputControlStyle.Standalone
        Me.Bus1ComboBox.Items.AddRange(New Object() {"COM 1", "COM 2", "COM 3", "COM 4", "COM 5", "COM 6", "COM 7", "COM 8", "COM 9", "COM 10"})
        Me.Bus1ComboBox.ItemStyle = CType(12, ComponentFactory.Krypton.Toolkit.ButtonStyle)
        Me.Bus1ComboBox.Location = New System.Drawing.Point(56, 34)
        Me.Bus1ComboBox.Name = "Bus1ComboBox"
        Me.Bus1ComboBox.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.Bus1ComboBox.Size = New System.Drawing.Size(60, 25)
        Me.Bus1ComboBox.StateCommon.ComboBox.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.Bus1ComboBox.StateCommon.ComboBox.Border.Rounding = 5
        Me.Bus1ComboBox.StateCommon.Item.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.Bus1ComboBox.StateCommon.Item.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.Bus1ComboBox.TabIndex = 4
        Me.Bus1ComboBox.Text = "COM 2"
        '
        'Bus2ComboBox
        '
        Me.Bus2ComboBox.DropBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.Bus2ComboBox.DropButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.Bus2ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Bus2ComboBox.DropDownWidth = 60
        Me.Bus2ComboBox.Enabled = False
        Me.Bus2ComboBox.InputControlStyle = ComponentFactory.Krypton.Toolkit.InputControlStyle.Standalone
        Me.Bus2ComboBox.Items.AddRange(New Object() {"COM 1", "COM 2", "COM 3", "COM 4", "COM 5", "COM 6", "COM 7", "COM 8", "COM 9", "COM 10"})
        Me.Bus2ComboBox.ItemStyle = CType(12, ComponentFactory.Krypton.Toolkit.ButtonStyle)
        Me.Bus2ComboBox.Location = New System.Drawing.Point(56, 65)
        Me.Bus2ComboBox.Name = "Bus2ComboBox"
        Me.Bus2ComboBox.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.Bus2ComboBox.Size = New System.Drawing.Size(60, 25)
        Me.Bus2ComboBox.StateCommon.ComboBox.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.Bus2ComboBox.StateCommon.ComboBox.Border.Rounding = 5
        Me.Bus2ComboBox.StateCommon.Item.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.Bus2ComboBox.StateCommon.Item.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.Bus2ComboBox.TabIndex = 5
        Me.Bus2ComboBox.Text = "COM 3"
        '
        'Bus2EnabledCheckBox
        '
        Me.Bus2EnabledCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Bus2EnabledCheckBox.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.Bus2EnabledCheckBox.Location = New System.Drawing.Point(3, 65)
        Me.Bus2EnabledCheckBox.Name = "Bus2EnabledCheckBox"
        Me.Bus2EnabledCheckBox.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.Bus2EnabledCheckBox.Size = New System.Drawing.Size(47, 20)
        Me.Bus2EnabledCheckBox.TabIndex = 2
        Me.Bus2EnabledCheckBox.Text = "Bus 2"
        Me.Bus2EnabledCheckBox.Values.ExtraText = String.Empty
        Me.Bus2EnabledCheckBox.Values.Image = Nothing
        Me.Bus2EnabledCheckBox.Values.Text = "Bus 2"
        '
        'Bus1EnabledCheckBox
        '
        Me.Bus1EnabledCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Bus1EnabledCheckBox.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.Bus1EnabledCheckBox.Location = New System.Drawing.Point(3, 34)
        Me.Bus1EnabledCheckBox.Name = "Bus1EnabledCheckBox"
        Me.Bus1EnabledCheckBox.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.Bus1EnabledCheckBox.Size = New System.Drawing.Size(47, 20)
        Me.Bus1EnabledCheckBox.TabIndex = 1
        Me.Bus1EnabledCheckBox.Text = "Bus 1"
        Me.Bus1EnabledCheckBox.Values.ExtraText = String.Empty
        Me.Bus1EnabledCheckBox.Values.Image = Nothing
        Me.Bus1EnabledCheckBox.Values.Text = "Bus 1"
        '
        'Bus0EnabledCheckBox
        '
        Me.Bus0EnabledCheckBox.AutoCheck = False
        Me.Bus0EnabledCheckBox.Checked = True
        Me.Bus0EnabledCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Bus0EnabledCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Bus0EnabledCheckBox.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.Bus0EnabledCheckBox.Location = New System.Drawing.Point(3, 3)
        Me.Bus0EnabledCheckBox.Name = "Bus0EnabledCheckBox"
        Me.Bus0EnabledCheckBox.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.Bus0EnabledCheckBox.Size = New System.Drawing.Size(47, 20)
        Me.Bus0EnabledCheckBox.TabIndex = 0
        Me.Bus0EnabledCheckBox.Text = "Bus 0"
        Me.Bus0EnabledCheckBox.Values.ExtraText = String.Empty
        Me.Bus0EnabledCheckBox.Values.Image = Nothing
        Me.Bus0EnabledCheckBox.Values.Text = "Bus 0"
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.BusGroup)
        Me.MainPanel.Controls.Add(Me.PortGroup)
        Me.MainPanel.Controls.Add(Me.InterfaceGroup)
        Me.MainPanel.Controls.Add(Me.OkButton)
        Me.MainPanel.Controls.Add(Me.CancelButton)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.MainPanel.PanelBackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.MainPanel.Size = New System.Drawing.Size(372, 263)
        Me.MainPanel.TabIndex = 28
        '
        'InterfaceGroup
        '
        Me.InterfaceGroup.GroupBackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.InterfaceGroup.GroupBorderStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me.InterfaceGroup.Location = New System.Drawing.Point(3, 3)
        Me.InterfaceGroup.Name = "InterfaceGroup"
        Me.InterfaceGroup.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        '
        'InterfaceGroup.Panel
        '
        Me.InterfaceGroup.Panel.Controls.Add(Me.InterfaceType7RadioButton)
        Me.InterfaceGroup.Panel.Controls.Add(Me.InterfaceType5RadioButton)
        Me.InterfaceGroup.Panel.Controls.Add(Me.InterfaceType3RadioButton)
        Me.InterfaceGroup.Panel.Controls.Add(Me.InterfaceType6RadioButton)
        Me.InterfaceGroup.Panel.Controls.Add(Me.InterfaceType0RadioButton)
        Me.InterfaceGroup.Panel.Controls.Add(Me.InterfaceType2RadioButton)
        Me.InterfaceGroup.Panel.Controls.Add(Me.InterfaceType1RadioButton)
        Me.InterfaceGroup.Panel.Controls.Add(Me.InterfaceType4RadioButton)
        Me.InterfaceGroup.Size = New System.Drawing.Size(174, 211)
        Me.InterfaceGroup.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.InterfaceGroup.StateCommon.Border.Rounding = 8
        Me.InterfaceGroup.StateCommon.Border.Width = 2
        Me.InterfaceGroup.TabIndex = 28
        '
        'PortGroup
        '
        Me.PortGroup.GroupBackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.PortGroup.GroupBorderStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me.PortGroup.Location = New System.Drawing.Point(183, 3)
        Me.PortGroup.Name = "PortGroup"
        Me.PortGroup.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        '
        'PortGroup.Panel
        '
        Me.PortGroup.Panel.Controls.Add(Me.BaudRateLabel)
        Me.PortGroup.Panel.Controls.Add(Me.PortLabel)
        Me.PortGroup.Panel.Controls.Add(Me.PortComboBox)
        Me.PortGroup.Panel.Controls.Add(Me.BaudRateComboBox)
        Me.PortGroup.Panel.Controls.Add(Me.AutoConnectCheckBox)
        Me.PortGroup.Size = New System.Drawing.Size(180, 100)
        Me.PortGroup.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.PortGroup.StateCommon.Border.Rounding = 8
        Me.PortGroup.StateCommon.Border.Width = 2
        Me.PortGroup.TabIndex = 29
        '
        'BusGroup
        '
        Me.BusGroup.GroupBackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.BusGroup.GroupBorderStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me.BusGroup.Location = New System.Drawing.Point(183, 109)
        Me.BusGroup.Name = "BusGroup"
        Me.BusGroup.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        '
        'BusGroup.Panel
        '
        Me.BusGroup.Panel.Controls.Add(Me.Bus0EnabledCheckBox)
        Me.BusGroup.Panel.Controls.Add(Me.Bus1EnabledCheckBox)
        Me.BusGroup.Panel.Controls.Add(Me.Bus2EnabledCheckBox)
        Me.BusGroup.Panel.Controls.Add(Me.Bus0ComboBox)
        Me.BusGroup.Panel.Controls.Add(Me.Bus2ComboBox)
        Me.BusGroup.Panel.Controls.Add(Me.Bus1ComboBox)
        Me.BusGroup.Size = New System.Drawing.Size(180, 105)
        Me.BusGroup.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.BusGroup.StateCommon.Border.Rounding = 8
        Me.BusGroup.StateCommon.Border.Width = 2
        Me.BusGroup.TabIndex = 30
        '
        'PortLabel
        '
        Me.PortLabel.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.PortLabel.Location = New System.Drawing.Point(3, 3)
        Me.PortLabel.Name = "PortLabel"
        Me.PortLabel.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.PortLabel.Size = New System.Drawing.Size(64, 20)
        Me.PortLabel.TabIndex = 24
        Me.PortLabel.Text = "Interface:"
        Me.PortLabel.Values.ExtraText = String.Empty
        Me.PortLabel.Values.Image = Nothing
        Me.PortLabel.Values.Text = "Interface:"
        '
        'BaudRateLabel
        '
        Me.BaudRateLabel.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.BaudRateLabel.Location = New System.Drawing.Point(3, 34)
        Me.BaudRateLabel.Name = "BaudRateLabel"
        Me.BaudRateLabel.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.BaudRateLabel.Size = New System.Drawing.Size(59, 20)
        Me.BaudRateLabel.TabIndex = 25
        Me.BaudRateLabel.Text = "Port COM"
        Me.BaudRateLabel.Values.ExtraText = String.Empty
        Me.BaudRateLabel.Values.Image = Nothing
        Me.BaudRateLabel.Values.Text = "Port COM"
        '
        'HsxSettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 263)
        Me.Controls.Add(Me.MainPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HsxSettingsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "HSX Setup"
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.InterfaceGroup.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InterfaceGroup.Panel.ResumeLayout(False)
        Me.InterfaceGroup.Panel.PerformLayout()
        CType(Me.InterfaceGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InterfaceGroup.ResumeLayout(False)
        CType(Me.PortGroup.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PortGroup.Panel.ResumeLayout(False)
        Me.PortGroup.Panel.PerformLayout()
        CType(Me.PortGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PortGroup.ResumeLayout(False)
        CType(Me.BusGroup.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BusGroup.Panel.ResumeLayout(False)
        Me.BusGroup.Panel.PerformLayout()
        CType(Me.BusGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BusGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AutoConnectCheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents InterfaceType0RadioButton As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents InterfaceType6RadioButton As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents InterfaceType5RadioButton As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents InterfaceType7RadioButton As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents PortComboBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents BaudRateComboBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend Shadows WithEvents CancelButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents OkButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents InterfaceType2RadioButton As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents InterfaceType4RadioButton As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents InterfaceType1RadioButton As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents InterfaceType3RadioButton As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents Bus2EnabledCheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents Bus1EnabledCheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents Bus0EnabledCheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents Bus0ComboBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents Bus1ComboBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents Bus2ComboBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents MainPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents BusGroup As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents PortGroup As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents BaudRateLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents PortLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents InterfaceGroup As ComponentFactory.Krypton.Toolkit.KryptonGroup
End Class
