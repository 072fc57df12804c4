<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial NotInheritable Class KsxControl
	Inherits System.Windows.Forms.UserControl

	'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal e As Boolean)
		Try
			If e AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(e)
		End Try
	End Sub

	'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer

	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.KryptonGroup3 = New ComponentFactory.Krypton.Toolkit.KryptonGroup
		Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
		Me.KryptonButton4 = New ComponentFactory.Krypton.Toolkit.KryptonButton
		Me.LbLed5 = New LBSoft.IndustrialCtrls.Leds.LBLed
		Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
		CType(Me.KryptonGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.KryptonGroup3.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.KryptonGroup3.Panel.SuspendLayout()
		Me.KryptonGroup3.SuspendLayout()
		Me.TableLayoutPanel3.SuspendLayout()
		Me.SuspendLayout()
		'
		'KryptonGroup3
		'
		Me.KryptonGroup3.Dock = System.Windows.Forms.DockStyle.Top
		Me.KryptonGroup3.GroupBackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
		Me.KryptonGroup3.Location = New System.Drawing.Point(0, 0)
		Me.KryptonGroup3.Name = "KryptonGroup3"
		'
		'KryptonGroup3.Panel
		'
		Me.KryptonGroup3.Panel.Controls.Add(Me.TableLayoutPanel3)
		Me.KryptonGroup3.Panel.Controls.Add(Me.KryptonLabel3)
		Me.KryptonGroup3.Size = New System.Drawing.Size(150, 53)
		Me.KryptonGroup3.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
								Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
							Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
		Me.KryptonGroup3.StateCommon.Border.Rounding = 8
		Me.KryptonGroup3.StateCommon.Border.Width = 3
		Me.KryptonGroup3.TabIndex = 22
		'
		'TableLayoutPanel3
		'
		Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Transparent
		Me.TableLayoutPanel3.ColumnCount = 2
		Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
		Me.TableLayoutPanel3.Controls.Add(Me.KryptonButton4, 0, 0)
		Me.TableLayoutPanel3.Controls.Add(Me.LbLed5, 1, 0)
		Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
		Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 19)
		Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
		Me.TableLayoutPanel3.RowCount = 1
		Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel3.Size = New System.Drawing.Size(140, 24)
		Me.TableLayoutPanel3.TabIndex = 0
		'
		'KryptonButton4
		'
		Me.KryptonButton4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.KryptonButton4.Enabled = False
		Me.KryptonButton4.Location = New System.Drawing.Point(0, 0)
		Me.KryptonButton4.Margin = New System.Windows.Forms.Padding(0)
		Me.KryptonButton4.Name = "KryptonButton4"
		Me.KryptonButton4.Size = New System.Drawing.Size(118, 24)
		Me.KryptonButton4.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
								Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
							Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
		Me.KryptonButton4.StateCommon.Border.Rounding = 5
		Me.KryptonButton4.StateCommon.Content.LongText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KryptonButton4.StateCommon.Content.ShortText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KryptonButton4.TabIndex = 14
		Me.KryptonButton4.Values.Text = "&Transfer"
		'
		'LbLed5
		'
		Me.LbLed5.BackColor = System.Drawing.Color.Transparent
		Me.LbLed5.BlinkInterval = 200
		Me.LbLed5.Dock = System.Windows.Forms.DockStyle.Fill
		Me.LbLed5.Label = String.Empty
		Me.LbLed5.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
		Me.LbLed5.LedColor = System.Drawing.Color.Lime
		Me.LbLed5.LedSize = New System.Drawing.SizeF(15.0!, 15.0!)
		Me.LbLed5.Location = New System.Drawing.Point(121, 3)
		Me.LbLed5.Name = "LbLed5"
		Me.LbLed5.Renderer = Nothing
		Me.LbLed5.Size = New System.Drawing.Size(16, 18)
		Me.LbLed5.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
		Me.LbLed5.Style = CType(0, LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle)
		Me.LbLed5.TabIndex = 16
		'
		'KryptonLabel3
		'
		Me.KryptonLabel3.Dock = System.Windows.Forms.DockStyle.Top
		Me.KryptonLabel3.LabelStyle = CType(7, ComponentFactory.Krypton.Toolkit.LabelStyle)
		Me.KryptonLabel3.Location = New System.Drawing.Point(0, 0)
		Me.KryptonLabel3.Name = "KryptonLabel3"
		Me.KryptonLabel3.Size = New System.Drawing.Size(140, 19)
		Me.KryptonLabel3.StateCommon.ShortText.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KryptonLabel3.TabIndex = 0
		Me.KryptonLabel3.Values.Text = "RMX Transfer"
		'
		'KsxControl
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.Transparent
		Me.Controls.Add(Me.KryptonGroup3)
		Me.Name = "KsxControl"
		Me.Size = New System.Drawing.Size(150, 53)
		CType(Me.KryptonGroup3.Panel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.KryptonGroup3.Panel.ResumeLayout(False)
		Me.KryptonGroup3.Panel.PerformLayout()
		CType(Me.KryptonGroup3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.KryptonGroup3.ResumeLayout(False)
		Me.TableLayoutPanel3.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents KryptonGroup3 As ComponentFactory.Krypton.Toolkit.KryptonGroup
	Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents KryptonButton4 As ComponentFactory.Krypton.Toolkit.KryptonButton
	Friend WithEvents LbLed5 As LBSoft.IndustrialCtrls.Leds.LBLed
	Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel

End Class
