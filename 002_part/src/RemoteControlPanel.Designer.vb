<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RemoteControlPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.KryptonButton2 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.KryptonButton6 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.KryptonGroup5 = New ComponentFactory.Krypton.Toolkit.KryptonGroup
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.VsxControl1 = New VsxControl
        Me.VrmxControl1 = New VrmxControl
        Me.KsxControl1 = New KsxControl
        Me.LbLed1 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.LbLed2 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.LbLed7 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.KrmxControl1 = New KrmxControl
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.KryptonGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup5.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup5.Panel.SuspendLayout()
        Me.KryptonGroup5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonButton2
        '
        Me.KryptonButton2.Location = New System.Drawing.Point(3, 62)
        Me.KryptonButton2.Name = "KryptonButton2"
        Me.KryptonButton2.Size = New System.Drawing.Size(130, 52)
        Me.KryptonButton2.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.KryptonButton2.StateCommon.Border.Rounding = 8
        Me.KryptonButton2.StateCommon.Content.LongText.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KryptonButton2.StateCommon.Content.ShortText.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KryptonButton2.TabIndex = 14
        Me.KryptonButton2.Values.Text = "INCORE"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.KryptonButton6, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LbLed7, 1, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 19)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(130, 24)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'KryptonButton6
        '
        Me.KryptonButton6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonButton6.Location = New System.Drawing.Point(0, 0)
        Me.KryptonButton6.Margin = New System.Windows.Forms.Padding(0)
        Me.KryptonButton6.Name = "KryptonButton6"
        Me.KryptonButton6.Size = New System.Drawing.Size(108, 24)
        Me.KryptonButton6.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.KryptonButton6.StateCommon.Border.Rounding = 5
        Me.KryptonButton6.StateCommon.Content.LongText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KryptonButton6.StateCommon.Content.ShortText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KryptonButton6.TabIndex = 14
        Me.KryptonButton6.Values.Text = "CINTA"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonLabel5.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel5.Location = New System.Drawing.Point(0, 0)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(130, 19)
        Me.KryptonLabel5.StateCommon.ShortText.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KryptonLabel5.TabIndex = 0
        Me.KryptonLabel5.Values.Text = "ESTADOS"
        '
        'KryptonGroup5
        '
        Me.KryptonGroup5.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonGroup5.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelCustom1
        Me.KryptonGroup5.Location = New System.Drawing.Point(0, 93)
        Me.KryptonGroup5.Name = "KryptonGroup5"
        '
        'KryptonGroup5.Panel
        '
        Me.KryptonGroup5.Panel.Controls.Add(Me.KryptonButton2)
        Me.KryptonGroup5.Panel.Controls.Add(Me.LbLed1)
        Me.KryptonGroup5.Panel.Controls.Add(Me.LbLed2)
        Me.KryptonGroup5.Size = New System.Drawing.Size(146, 127)
        Me.KryptonGroup5.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.KryptonGroup5.StateCommon.Border.Rounding = 8
        Me.KryptonGroup5.StateCommon.Border.Width = 3
        Me.KryptonGroup5.TabIndex = 23
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Image = ImageResources.GetBitmap23()
        Me.PictureBox1.InitialImage = ImageResources.GetBitmap23()
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(146, 93)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 26
        Me.PictureBox1.TabStop = False
        '
        'VsxControl1
        '
        Me.VsxControl1.BackColor = System.Drawing.Color.Transparent
        Me.VsxControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.VsxControl1.Location = New System.Drawing.Point(0, 379)
        Me.VsxControl1.Name = "VsxControl1"
        Me.VsxControl1.Size = New System.Drawing.Size(146, 53)
        Me.VsxControl1.TabIndex = 25
        '
        'VrmxControl1
        '
        Me.VrmxControl1.BackColor = System.Drawing.Color.Transparent
        Me.VrmxControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.VrmxControl1.Location = New System.Drawing.Point(0, 326)
        Me.VrmxControl1.Name = "VrmxControl1"
        Me.VrmxControl1.Size = New System.Drawing.Size(146, 53)
        Me.VrmxControl1.TabIndex = 24
        '
        'KsxControl1
        '
        Me.KsxControl1.BackColor = System.Drawing.Color.Transparent
        Me.KsxControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.KsxControl1.Location = New System.Drawing.Point(0, 273)
        Me.KsxControl1.Name = "KsxControl1"
        Me.KsxControl1.Size = New System.Drawing.Size(146, 53)
        Me.KsxControl1.TabIndex = 27
        '
        'LbLed1
        '
        Me.LbLed1.BackColor = System.Drawing.Color.Transparent
        Me.LbLed1.BlinkInterval = 500
        Me.LbLed1.Label = String.Empty
        Me.LbLed1.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.LbLed1.LedColor = System.Drawing.Color.Lime
        Me.LbLed1.LedSize = New System.Drawing.SizeF(50.0!, 50.0!)
        Me.LbLed1.Location = New System.Drawing.Point(3, 3)
        Me.LbLed1.Name = "LbLed1"
        Me.LbLed1.Renderer = Nothing
        Me.LbLed1.Size = New System.Drawing.Size(56, 53)
        Me.LbLed1.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.LbLed1.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.LbLed1.TabIndex = 11
        '
        'LbLed2
        '
        Me.LbLed2.BackColor = System.Drawing.Color.Transparent
        Me.LbLed2.BlinkInterval = 500
        Me.LbLed2.Label = String.Empty
        Me.LbLed2.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.LbLed2.LedColor = System.Drawing.Color.Red
        Me.LbLed2.LedSize = New System.Drawing.SizeF(50.0!, 50.0!)
        Me.LbLed2.Location = New System.Drawing.Point(77, 3)
        Me.LbLed2.Name = "LbLed2"
        Me.LbLed2.Renderer = Nothing
        Me.LbLed2.Size = New System.Drawing.Size(56, 53)
        Me.LbLed2.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.LbLed2.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.LbLed2.TabIndex = 12
        '
        'LbLed7
        '
        Me.LbLed7.BackColor = System.Drawing.Color.Transparent
        Me.LbLed7.BlinkInterval = 200
        Me.LbLed7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbLed7.Label = String.Empty
        Me.LbLed7.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.LbLed7.LedColor = System.Drawing.Color.Yellow
        Me.LbLed7.LedSize = New System.Drawing.SizeF(15.0!, 15.0!)
        Me.LbLed7.Location = New System.Drawing.Point(111, 3)
        Me.LbLed7.Name = "LbLed7"
        Me.LbLed7.Renderer = Nothing
        Me.LbLed7.Size = New System.Drawing.Size(16, 18)
        Me.LbLed7.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.LbLed7.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.LbLed7.TabIndex = 16
        '
        'KrmxControl1
        '
        Me.KrmxControl1.BackColor = System.Drawing.Color.Transparent
        Me.KrmxControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.KrmxControl1.Location = New System.Drawing.Point(0, 220)
        Me.KrmxControl1.Name = "KrmxControl1"
        Me.KrmxControl1.Size = New System.Drawing.Size(146, 53)
        Me.KrmxControl1.TabIndex = 28
        '
        'RemoteControlPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.VsxControl1)
        Me.Controls.Add(Me.VrmxControl1)
        Me.Controls.Add(Me.KsxControl1)
        Me.Controls.Add(Me.KrmxControl1)
        Me.Controls.Add(Me.KryptonGroup5)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "RemoteControlPanel"
        Me.Size = New System.Drawing.Size(146, 435)
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.KryptonGroup5.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup5.Panel.ResumeLayout(False)
        CType(Me.KryptonGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup5.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LbLed1 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents LbLed2 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents KryptonButton2 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents KryptonButton6 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents LbLed7 As LBSoft.IndustrialCtrls.Leds.LBLed
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonGroup5 As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents VrmxControl1 As VrmxControl
    Friend WithEvents VsxControl1 As VsxControl
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents KsxControl1 As KsxControl
    Friend WithEvents KrmxControl1 As KrmxControl

End Class
