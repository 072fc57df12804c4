<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VrmxSettingsForm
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
        Me.OkButton = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.BaudRateLabel = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.PortLabel = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.AutoConnectCheckBox = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.BaudRateComboBox = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.PortComboBox = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.EventHandlingCheckBox = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.BaudRateComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PortComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.EventHandlingCheckBox)
        Me.MainPanel.Controls.Add(Me.OkButton)
        Me.MainPanel.Controls.Add(Me.BaudRateLabel)
        Me.MainPanel.Controls.Add(Me.PortLabel)
        Me.MainPanel.Controls.Add(Me.AutoConnectCheckBox)
        Me.MainPanel.Controls.Add(Me.BaudRateComboBox)
        Me.MainPanel.Controls.Add(Me.PortComboBox)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.Name = "KryptonPanel"
        Me.MainPanel.Size = New System.Drawing.Size(185, 155)
        Me.MainPanel.TabIndex = 0
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(76, 120)
        Me.OkButton.Name = "KryptonButton3"
        Me.OkButton.Size = New System.Drawing.Size(101, 31)
        Me.OkButton.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.OkButton.StateCommon.Border.Rounding = 5
        Me.OkButton.TabIndex = 23
        Me.OkButton.Values.Text = "OK"
        '
        'BaudRateLabel
        '
        Me.BaudRateLabel.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.BaudRateLabel.Location = New System.Drawing.Point(12, 38)
        Me.BaudRateLabel.Name = "KryptonLabel2"
        Me.BaudRateLabel.Size = New System.Drawing.Size(59, 20)
        Me.BaudRateLabel.TabIndex = 9
        Me.BaudRateLabel.Values.Text = "Baud rate:"
        '
        'PortLabel
        '
        Me.PortLabel.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.PortLabel.Location = New System.Drawing.Point(12, 12)
        Me.PortLabel.Name = "KryptonLabel1"
        Me.PortLabel.Size = New System.Drawing.Size(64, 20)
        Me.PortLabel.TabIndex = 8
        Me.PortLabel.Values.Text = "RMX Port:"
        '
        'AutoConnectCheckBox
        '
        Me.AutoConnectCheckBox.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.AutoConnectCheckBox.Location = New System.Drawing.Point(12, 68)
        Me.AutoConnectCheckBox.Name = "KryptonCheckBox1"
        Me.AutoConnectCheckBox.Size = New System.Drawing.Size(95, 20)
        Me.AutoConnectCheckBox.TabIndex = 7
        Me.AutoConnectCheckBox.Text = "Auto-Connect"
        Me.AutoConnectCheckBox.Values.Text = "Auto-Connect"
        '
        'BaudRateComboBox
        '
        Me.BaudRateComboBox.DropButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.BaudRateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BaudRateComboBox.DropDownWidth = 95
        Me.BaudRateComboBox.Location = New System.Drawing.Point(82, 37)
        Me.BaudRateComboBox.Name = "KryptonComboBox2"
        Me.BaudRateComboBox.Size = New System.Drawing.Size(95, 25)
        Me.BaudRateComboBox.StateCommon.ComboBox.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.BaudRateComboBox.StateCommon.ComboBox.Border.Rounding = 5
        Me.BaudRateComboBox.TabIndex = 6
        '
        'PortComboBox
        '
        Me.PortComboBox.DropButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.PortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PortComboBox.DropDownWidth = 95
        Me.PortComboBox.Location = New System.Drawing.Point(82, 11)
        Me.PortComboBox.Name = "KryptonComboBox1"
        Me.PortComboBox.Size = New System.Drawing.Size(95, 25)
        Me.PortComboBox.StateCommon.ComboBox.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.PortComboBox.StateCommon.ComboBox.Border.Rounding = 5
        Me.PortComboBox.TabIndex = 5
        '
        'EventHandlingCheckBox
        '
        Me.EventHandlingCheckBox.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.EventHandlingCheckBox.Location = New System.Drawing.Point(12, 94)
        Me.EventHandlingCheckBox.Name = "KryptonCheckBox2"
        Me.EventHandlingCheckBox.Size = New System.Drawing.Size(121, 20)
        Me.EventHandlingCheckBox.TabIndex = 24
        Me.EventHandlingCheckBox.Text = "Enable Event-Handling"
        Me.EventHandlingCheckBox.Values.Text = "Enable Event-Handling"
        '
        'VrmxSettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(185, 155)
        Me.Controls.Add(Me.MainPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "bm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Port Settings"
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        Me.MainPanel.PerformLayout()
        CType(Me.BaudRateComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PortComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents BaudRateLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents PortLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents AutoConnectCheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents BaudRateComboBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents PortComboBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents OkButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents EventHandlingCheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
End Class
