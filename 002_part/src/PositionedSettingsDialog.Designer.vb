<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PositionedSettingsDialog
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.PortLabel = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.PortComboBox = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.BaudRateLabel = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.BaudRateComboBox = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.WatchDogCheckBox = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.SaveRMX0CheckBox = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.SaveRMX1CheckBox = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.StopOnDisconnectCheckBox = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.OkButton = New ComponentFactory.Krypton.Toolkit.KryptonButton
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.PortLabel)
        Me.MainPanel.Controls.Add(Me.PortComboBox)
        Me.MainPanel.Controls.Add(Me.BaudRateLabel)
        Me.MainPanel.Controls.Add(Me.BaudRateComboBox)
        Me.MainPanel.Controls.Add(Me.WatchDogCheckBox)
        Me.MainPanel.Controls.Add(Me.SaveRMX0CheckBox)
        Me.MainPanel.Controls.Add(Me.SaveRMX1CheckBox)
        Me.MainPanel.Controls.Add(Me.StopOnDisconnectCheckBox)
        Me.MainPanel.Controls.Add(Me.OkButton)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(185, 205)
        '
        'PortLabel
        '
        Me.PortLabel.Location = New System.Drawing.Point(12, 12)
        Me.PortLabel.Size = New System.Drawing.Size(64, 20)
        Me.PortLabel.Values.Text = "Port:"
        '
        'PortComboBox
        '
        Me.PortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PortComboBox.Location = New System.Drawing.Point(82, 11)
        Me.PortComboBox.Size = New System.Drawing.Size(95, 25)
        Me.PortComboBox.TabIndex = 0
        '
        'BaudRateLabel
        '
        Me.BaudRateLabel.Location = New System.Drawing.Point(12, 38)
        Me.BaudRateLabel.Size = New System.Drawing.Size(64, 20)
        Me.BaudRateLabel.Values.Text = "Baud rate:"
        '
        'BaudRateComboBox
        '
        Me.BaudRateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BaudRateComboBox.Location = New System.Drawing.Point(82, 37)
        Me.BaudRateComboBox.Size = New System.Drawing.Size(95, 25)
        Me.BaudRateComboBox.TabIndex = 1
        '
        'WatchDogCheckBox
        '
        Me.WatchDogCheckBox.Location = New System.Drawing.Point(12, 68)
        Me.WatchDogCheckBox.Size = New System.Drawing.Size(160, 20)
        Me.WatchDogCheckBox.TabIndex = 2
        Me.WatchDogCheckBox.Values.Text = "Watchdog"
        '
        'SaveRMX0CheckBox
        '
        Me.SaveRMX0CheckBox.Location = New System.Drawing.Point(12, 94)
        Me.SaveRMX0CheckBox.Size = New System.Drawing.Size(160, 20)
        Me.SaveRMX0CheckBox.TabIndex = 3
        Me.SaveRMX0CheckBox.Values.Text = "Save loco data"
        '
        'SaveRMX1CheckBox
        '
        Me.SaveRMX1CheckBox.Location = New System.Drawing.Point(12, 120)
        Me.SaveRMX1CheckBox.Size = New System.Drawing.Size(160, 20)
        Me.SaveRMX1CheckBox.TabIndex = 4
        Me.SaveRMX1CheckBox.Values.Text = "Save bus 1"
        '
        'StopOnDisconnectCheckBox
        '
        Me.StopOnDisconnectCheckBox.Location = New System.Drawing.Point(12, 146)
        Me.StopOnDisconnectCheckBox.Size = New System.Drawing.Size(160, 20)
        Me.StopOnDisconnectCheckBox.TabIndex = 5
        Me.StopOnDisconnectCheckBox.Values.Text = "Power off on disconnect"
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(76, 170)
        Me.OkButton.Size = New System.Drawing.Size(101, 31)
        Me.OkButton.TabIndex = 6
        Me.OkButton.Values.Text = "OK"
        '
        'PositionedSettingsDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(185, 205)
        Me.Controls.Add(Me.MainPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PositionedSettingsDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Port Settings"
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        Me.MainPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents PortLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents PortComboBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents BaudRateLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents BaudRateComboBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents WatchDogCheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents SaveRMX0CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents SaveRMX1CheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents StopOnDisconnectCheckBox As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents OkButton As ComponentFactory.Krypton.Toolkit.KryptonButton
End Class
