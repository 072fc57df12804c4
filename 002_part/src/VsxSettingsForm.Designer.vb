<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VsxSettingsForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        If e AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(e)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.PortLabel = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.PortComboBox = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.BaudRateLabel = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.BaudRateComboBox = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.SecondBusCheckBox = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.ExpertModeCheckBox = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.EventHandlingCheckBox = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.Bus0Label = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.Bus0UpDown = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Me.Bus1Label = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.Bus1UpDown = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Me.TimeoutLabel = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.TimeoutUpDown = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Me.OkButton = New ComponentFactory.Krypton.Toolkit.KryptonButton
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.PortComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BaudRateComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.PortLabel)
        Me.MainPanel.Controls.Add(Me.PortComboBox)
        Me.MainPanel.Controls.Add(Me.BaudRateLabel)
        Me.MainPanel.Controls.Add(Me.BaudRateComboBox)
        Me.MainPanel.Controls.Add(Me.SecondBusCheckBox)
        Me.MainPanel.Controls.Add(Me.ExpertModeCheckBox)
        Me.MainPanel.Controls.Add(Me.EventHandlingCheckBox)
        Me.MainPanel.Controls.Add(Me.Bus0Label)
        Me.MainPanel.Controls.Add(Me.Bus0UpDown)
        Me.MainPanel.Controls.Add(Me.Bus1Label)
        Me.MainPanel.Controls.Add(Me.Bus1UpDown)
        Me.MainPanel.Controls.Add(Me.TimeoutLabel)
        Me.MainPanel.Controls.Add(Me.TimeoutUpDown)
        Me.MainPanel.Controls.Add(Me.OkButton)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(207, 275)
        Me.MainPanel.TabIndex = 0
        '
        'PortLabel
        '
        Me.PortLabel.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.PortLabel.Location = New System.Drawing.Point(12, 12)
        Me.PortLabel.Name = "PortLabel"
        Me.PortLabel.Size = New System.Drawing.Size(64, 20)
        Me.PortLabel.TabIndex = 1
        Me.PortLabel.Values.Text = "Port:"
        '
        'PortComboBox
        '
        Me.PortComboBox.DropButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.PortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PortComboBox.DropDownWidth = 95
        Me.PortComboBox.Location = New System.Drawing.Point(100, 11)
        Me.PortComboBox.Name = "PortComboBox"
        Me.PortComboBox.Size = New System.Drawing.Size(95, 25)
        Me.PortComboBox.StateCommon.ComboBox.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.PortComboBox.StateCommon.ComboBox.Border.Rounding = 5
        Me.PortComboBox.TabIndex = 2
        '
        'BaudRateLabel
        '
        Me.BaudRateLabel.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.BaudRateLabel.Location = New System.Drawing.Point(12, 38)
        Me.BaudRateLabel.Name = "BaudRateLabel"
        Me.BaudRateLabel.Size = New System.Drawing.Size(59, 20)
        Me.BaudRateLabel.TabIndex = 3
        Me.BaudRateLabel.Values.Text = "Baud rate:"
        '
        'BaudRateComboBox
        '
        Me.BaudRateComboBox.DropButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.BaudRateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BaudRateComboBox.DropDownWidth = 95
        Me.BaudRateComboBox.Location = New System.Drawing.Point(100, 37)
        Me.BaudRateComboBox.Name = "BaudRateComboBox"
        Me.BaudRateComboBox.Size = New System.Drawing.Size(95, 25)
        Me.BaudRateComboBox.StateCommon.ComboBox.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.BaudRateComboBox.StateCommon.ComboBox.Border.Rounding = 5
        Me.BaudRateComboBox.TabIndex = 4
        '
        'SecondBusCheckBox
        '
        Me.SecondBusCheckBox.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.SecondBusCheckBox.Location = New System.Drawing.Point(12, 68)
        Me.SecondBusCheckBox.Name = "SecondBusCheckBox"
        Me.SecondBusCheckBox.Size = New System.Drawing.Size(100, 20)
        Me.SecondBusCheckBox.TabIndex = 5
        Me.SecondBusCheckBox.Text = "Second bus"
        Me.SecondBusCheckBox.Values.Text = "Second bus"
        '
        'ExpertModeCheckBox
        '
        Me.ExpertModeCheckBox.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.ExpertModeCheckBox.Location = New System.Drawing.Point(12, 94)
        Me.ExpertModeCheckBox.Name = "ExpertModeCheckBox"
        Me.ExpertModeCheckBox.Size = New System.Drawing.Size(100, 20)
        Me.ExpertModeCheckBox.TabIndex = 6
        Me.ExpertModeCheckBox.Text = "Expert mode"
        Me.ExpertModeCheckBox.Values.Text = "Expert mode"
        '
        'EventHandlingCheckBox
        '
        Me.EventHandlingCheckBox.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.EventHandlingCheckBox.Location = New System.Drawing.Point(12, 120)
        Me.EventHandlingCheckBox.Name = "EventHandlingCheckBox"
        Me.EventHandlingCheckBox.Size = New System.Drawing.Size(150, 20)
        Me.EventHandlingCheckBox.TabIndex = 7
        Me.EventHandlingCheckBox.Text = "Enable Event-Handling"
        Me.EventHandlingCheckBox.Values.Text = "Enable Event-Handling"
        '
        'Bus0Label
        '
        Me.Bus0Label.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.Bus0Label.Location = New System.Drawing.Point(12, 148)
        Me.Bus0Label.Name = "Bus0Label"
        Me.Bus0Label.Size = New System.Drawing.Size(80, 20)
        Me.Bus0Label.TabIndex = 8
        Me.Bus0Label.Values.Text = "Bus 0:"
        '
        'Bus0UpDown
        '
        Me.Bus0UpDown.Location = New System.Drawing.Point(100, 147)
        Me.Bus0UpDown.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.Bus0UpDown.Name = "Bus0UpDown"
        Me.Bus0UpDown.Size = New System.Drawing.Size(95, 22)
        Me.Bus0UpDown.TabIndex = 9
        '
        'Bus1Label
        '
        Me.Bus1Label.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.Bus1Label.Location = New System.Drawing.Point(12, 174)
        Me.Bus1Label.Name = "Bus1Label"
        Me.Bus1Label.Size = New System.Drawing.Size(80, 20)
        Me.Bus1Label.TabIndex = 10
        Me.Bus1Label.Values.Text = "Bus 1:"
        '
        'Bus1UpDown
        '
        Me.Bus1UpDown.Location = New System.Drawing.Point(100, 173)
        Me.Bus1UpDown.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.Bus1UpDown.Name = "Bus1UpDown"
        Me.Bus1UpDown.Size = New System.Drawing.Size(95, 22)
        Me.Bus1UpDown.TabIndex = 11
        '
        'TimeoutLabel
        '
        Me.TimeoutLabel.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.TimeoutLabel.Location = New System.Drawing.Point(12, 200)
        Me.TimeoutLabel.Name = "TimeoutLabel"
        Me.TimeoutLabel.Size = New System.Drawing.Size(80, 20)
        Me.TimeoutLabel.TabIndex = 12
        Me.TimeoutLabel.Values.Text = "Timeout (ms):"
        '
        'TimeoutUpDown
        '
        Me.TimeoutUpDown.Location = New System.Drawing.Point(100, 199)
        Me.TimeoutUpDown.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.TimeoutUpDown.Name = "TimeoutUpDown"
        Me.TimeoutUpDown.Size = New System.Drawing.Size(95, 22)
        Me.TimeoutUpDown.TabIndex = 13
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(94, 232)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(101, 31)
        Me.OkButton.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.OkButton.StateCommon.Border.Rounding = 5
        Me.OkButton.TabIndex = 14
        Me.OkButton.Values.Text = "OK"
        '
        'VsxSettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(207, 275)
        Me.Controls.Add(Me.MainPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VsxSettingsForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Port Settings"
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        Me.MainPanel.PerformLayout()
        CType(Me.PortComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BaudRateComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents PortLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents PortComboBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents BaudRateLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents BaudRateComboBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents SecondBusCheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents ExpertModeCheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents EventHandlingCheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents Bus0Label As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents Bus0UpDown As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents Bus1Label As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents Bus1UpDown As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents TimeoutLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents TimeoutUpDown As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents OkButton As ComponentFactory.Krypton.Toolkit.KryptonButton
End Class
