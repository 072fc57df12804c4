Partial Friend NotInheritable Class PreferencesDialog
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PreferencesDialog))
        Me.Panel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.GroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox
        Me.lblneutr = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblLTeilnehmer = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.esport = New AC.ExtendedRenderer.Toolkit.KryptonProgressBar
        Me.titlesped = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Me.Button8 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.lblPautze = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.nbpautzen = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Me.Button9 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.Label1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.TextBox1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
        Me.lblVerbindungSta = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.Led1 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Led2 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Led3 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Led4 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.ledCLK = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.ledto4 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.ledto3 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.ledto2 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.ledto1 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.ledUP4 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.ledUP3 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.ledUp2 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.ledup1 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.ledto = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.ledup = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.ledsens = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Panel2 = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.Panel3 = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.CheckButton1 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.BorderEdge1 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.CheckButton2 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.BorderEdge2 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.CheckButton3 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.BorderEdge3 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.CheckButton4 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.BorderEdge4 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.CheckButton5 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.BorderEdge5 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.CheckButton6 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.BorderEdge6 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.CheckButton7 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.BorderEdge7 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.CheckButton8 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.Panel4 = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.CheckButton9 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.BorderEdge8 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.CheckButton10 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.BorderEdge9 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.CheckButton11 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.BorderEdge10 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.CheckButton12 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.BorderEdge11 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.CheckButton13 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.BorderEdge12 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.CheckButton14 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.BorderEdge13 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.CheckButton15 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.BorderEdge14 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.CheckButton16 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.Label2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.Button10 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.Button11 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.Button6 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.Button7 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.ListBox1 = New ComponentFactory.Krypton.Toolkit.KryptonListBox
        Me.CheckBox1 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.Source2 = New System.Windows.Forms.BindingSource(Me._components)
        Me.Source3 = New System.Windows.Forms.BindingSource(Me._components)
        Me.Source1 = New System.Windows.Forms.BindingSource(Me._components)
        Me.SignalData = New RMXPCZ.SignalDataSet
        Me.CheckBox2 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.ComboBox1 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.Button2 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.Button3 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.Button4 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.Button5 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.ComboBox2 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.Button1 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.Worker1 = New System.ComponentModel.BackgroundWorker
        Me.Worker2 = New System.ComponentModel.BackgroundWorker
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupBox1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.Panel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.Panel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.Panel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.Source2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Source3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Source1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SignalData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = StringDecoder.DecodeString(2001812176)
        Me.Panel1.Size = New System.Drawing.Size(657, 519)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = StringDecoder.DecodeString(2001816401)
        '
        'GroupBox1.Panel
        '
        Me.GroupBox1.Panel.Controls.Add(Me.lblneutr)
        Me.GroupBox1.Panel.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Panel.Controls.Add(Me.lblLTeilnehmer)
        Me.GroupBox1.Panel.Controls.Add(Me.esport)
        Me.GroupBox1.Panel.Controls.Add(Me.titlesped)
        Me.GroupBox1.Panel.Controls.Add(Me.Button8)
        Me.GroupBox1.Panel.Controls.Add(Me.lblPautze)
        Me.GroupBox1.Panel.Controls.Add(Me.nbpautzen)
        Me.GroupBox1.Panel.Controls.Add(Me.Button9)
        Me.GroupBox1.Panel.Controls.Add(Me.Label1)
        Me.GroupBox1.Panel.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Panel.Controls.Add(Me.lblVerbindungSta)
        Me.GroupBox1.Panel.Controls.Add(Me.Led1)
        Me.GroupBox1.Panel.Controls.Add(Me.Led2)
        Me.GroupBox1.Panel.Controls.Add(Me.Led3)
        Me.GroupBox1.Panel.Controls.Add(Me.Led4)
        Me.GroupBox1.Panel.Controls.Add(Me.ledCLK)
        Me.GroupBox1.Panel.Controls.Add(Me.ledto4)
        Me.GroupBox1.Panel.Controls.Add(Me.ledto3)
        Me.GroupBox1.Panel.Controls.Add(Me.ledto2)
        Me.GroupBox1.Panel.Controls.Add(Me.ledto1)
        Me.GroupBox1.Panel.Controls.Add(Me.ledUP4)
        Me.GroupBox1.Panel.Controls.Add(Me.ledUP3)
        Me.GroupBox1.Panel.Controls.Add(Me.ledUp2)
        Me.GroupBox1.Panel.Controls.Add(Me.ledup1)
        Me.GroupBox1.Panel.Controls.Add(Me.ledto)
        Me.GroupBox1.Panel.Controls.Add(Me.ledup)
        Me.GroupBox1.Panel.Controls.Add(Me.ledsens)
        Me.GroupBox1.Panel.Controls.Add(Me.Panel2)
        Me.GroupBox1.Panel.Controls.Add(Me.Button10)
        Me.GroupBox1.Panel.Controls.Add(Me.Button11)
        Me.GroupBox1.Panel.Controls.Add(Me.Button6)
        Me.GroupBox1.Panel.Controls.Add(Me.Button7)
        Me.GroupBox1.Panel.Controls.Add(Me.ListBox1)
        Me.GroupBox1.Panel.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Panel.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Panel.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Panel.Controls.Add(Me.Button2)
        Me.GroupBox1.Panel.Controls.Add(Me.Button3)
        Me.GroupBox1.Panel.Controls.Add(Me.Button4)
        Me.GroupBox1.Panel.Controls.Add(Me.Button5)
        Me.GroupBox1.Panel.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Size = New System.Drawing.Size(648, 474)
        Me.GroupBox1.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.GroupBox1.StateCommon.Border.Rounding = 5
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.Values.Heading = String.Empty
        '
        'lblneutr
        '
        Me.lblneutr.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.lblneutr.Location = New System.Drawing.Point(8, 209)
        Me.lblneutr.Name = StringDecoder.DecodeString(2001817709)
        Me.lblneutr.Size = New System.Drawing.Size(102, 20)
        Me.lblneutr.TabIndex = 87
        Me.lblneutr.Values.Text = StringDecoder.DecodeString(2001805724)
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Image = CType(resources.GetObject(StringDecoder.DecodeString(2001820624)), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(453, 7)
        Me.PictureBox1.Name = StringDecoder.DecodeString(2001819985)
        Me.PictureBox1.Size = New System.Drawing.Size(180, 168)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 86
        Me.PictureBox1.TabStop = False
        '
        'lblLTeilnehmer
        '
        Me.lblLTeilnehmer.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.lblLTeilnehmer.Location = New System.Drawing.Point(265, 384)
        Me.lblLTeilnehmer.Name = StringDecoder.DecodeString(2001810327)
        Me.lblLTeilnehmer.Size = New System.Drawing.Size(81, 19)
        Me.lblLTeilnehmer.StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLTeilnehmer.TabIndex = 84
        Me.lblLTeilnehmer.Values.Text = StringDecoder.DecodeString(2001810310)
        Me.lblLTeilnehmer.Visible = False
        '
        'esport
        '
        Me.esport.BackColor = System.Drawing.Color.Transparent
        Me.esport.EndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.esport.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001812894), 9.0!)
        Me.esport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.esport.Location = New System.Drawing.Point(8, 445)
        Me.esport.Name = StringDecoder.DecodeString(2001809611)
        Me.esport.Size = New System.Drawing.Size(625, 19)
        Me.esport.StartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.esport.TabIndex = 82
        '
        'titlesped
        '
        Me.titlesped.Location = New System.Drawing.Point(352, 381)
        Me.titlesped.Maximum = New Decimal(New Integer() {111, 0, 0, 0})
        Me.titlesped.Name = StringDecoder.DecodeString(2001810405)
        Me.titlesped.Size = New System.Drawing.Size(66, 25)
        Me.titlesped.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.titlesped.StateCommon.Border.Rounding = 5
        Me.titlesped.StateCommon.Content.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.titlesped.TabIndex = 85
        Me.titlesped.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.titlesped.Value = New Decimal(New Integer() {2, 0, 0, 0})
        Me.titlesped.Visible = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(268, 269)
        Me.Button8.Name = StringDecoder.DecodeString(2001805749)
        Me.Button8.Size = New System.Drawing.Size(70, 25)
        Me.Button8.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.Button8.StateCommon.Border.Rounding = 3
        Me.Button8.TabIndex = 59
        Me.Button8.Values.Text = StringDecoder.DecodeString(2001805732)
        Me.Button8.Visible = False
        '
        'lblPautze
        '
        Me.lblPautze.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.lblPautze.Location = New System.Drawing.Point(280, 330)
        Me.lblPautze.Name = StringDecoder.DecodeString(2001807961)
        Me.lblPautze.Size = New System.Drawing.Size(66, 19)
        Me.lblPautze.StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPautze.TabIndex = 80
        Me.lblPautze.Values.Text = StringDecoder.DecodeString(2001809426)
        '
        'nbpautzen
        '
        Me.nbpautzen.Location = New System.Drawing.Point(352, 327)
        Me.nbpautzen.Maximum = New Decimal(New Integer() {111, 0, 0, 0})
        Me.nbpautzen.Name = StringDecoder.DecodeString(2001809520)
        Me.nbpautzen.Size = New System.Drawing.Size(66, 25)
        Me.nbpautzen.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.nbpautzen.StateCommon.Border.Rounding = 5
        Me.nbpautzen.StateCommon.Content.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nbpautzen.TabIndex = 81
        Me.nbpautzen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nbpautzen.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(344, 269)
        Me.Button9.Name = StringDecoder.DecodeString(2001805649)
        Me.Button9.Size = New System.Drawing.Size(103, 25)
        Me.Button9.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.Button9.StateCommon.Border.Rounding = 3
        Me.Button9.TabIndex = 56
        Me.Button9.Values.Text = StringDecoder.DecodeString(2001805645)
        Me.Button9.Visible = False
        '
        'Label1
        '
        Me.Label1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.Label1.Location = New System.Drawing.Point(476, 183)
        Me.Label1.Name = StringDecoder.DecodeString(2001813335)
        Me.Label1.Size = New System.Drawing.Size(88, 19)
        Me.Label1.StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.TabIndex = 57
        Me.Label1.Values.Text = StringDecoder.DecodeString(2001805664)
        Me.Label1.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(567, 181)
        Me.TextBox1.Name = StringDecoder.DecodeString(2001813408)
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(66, 24)
        Me.TextBox1.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.TextBox1.StateCommon.Border.Rounding = 5
        Me.TextBox1.StateCommon.Content.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.TabIndex = 58
        Me.TextBox1.Text = StringDecoder.DecodeString(2001816316)
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox1.Visible = False
        Me.TextBox1.WordWrap = False
        '
        'lblVerbindungSta
        '
        Me.lblVerbindungSta.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.lblVerbindungSta.Location = New System.Drawing.Point(9, 420)
        Me.lblVerbindungSta.Name = StringDecoder.DecodeString(2001813297)
        Me.lblVerbindungSta.Size = New System.Drawing.Size(51, 19)
        Me.lblVerbindungSta.StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerbindungSta.TabIndex = 83
        Me.lblVerbindungSta.Values.Text = StringDecoder.DecodeString(2001820253)
        '
        'Led1
        '
        Me.Led1.BackColor = System.Drawing.Color.Transparent
        Me.Led1.BlinkInterval = 500
        Me.Led1.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Led1.Label = StringDecoder.DecodeString(2001809301)
        Me.Led1.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.Led1.LedColor = System.Drawing.Color.Red
        Me.Led1.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.Led1.Location = New System.Drawing.Point(38, 240)
        Me.Led1.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led1.Name = StringDecoder.DecodeString(2001809281)
        Me.Led1.Renderer = Nothing
        Me.Led1.Size = New System.Drawing.Size(24, 35)
        Me.Led1.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led1.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led1.TabIndex = 65
        '
        'Led2
        '
        Me.Led2.BackColor = System.Drawing.Color.Transparent
        Me.Led2.BlinkInterval = 500
        Me.Led2.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Led2.Label = StringDecoder.DecodeString(2001809301)
        Me.Led2.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.Led2.LedColor = System.Drawing.Color.Red
        Me.Led2.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.Led2.Location = New System.Drawing.Point(235, 281)
        Me.Led2.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led2.Name = StringDecoder.DecodeString(2001809292)
        Me.Led2.Renderer = Nothing
        Me.Led2.Size = New System.Drawing.Size(24, 35)
        Me.Led2.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led2.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led2.TabIndex = 75
        '
        'Led3
        '
        Me.Led3.BackColor = System.Drawing.Color.Transparent
        Me.Led3.BlinkInterval = 500
        Me.Led3.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Led3.Label = StringDecoder.DecodeString(2001809301)
        Me.Led3.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.Led3.LedColor = System.Drawing.Color.Red
        Me.Led3.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.Led3.Location = New System.Drawing.Point(145, 281)
        Me.Led3.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led3.Name = StringDecoder.DecodeString(2001809338)
        Me.Led3.Renderer = Nothing
        Me.Led3.Size = New System.Drawing.Size(24, 35)
        Me.Led3.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led3.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led3.TabIndex = 78
        '
        'Led4
        '
        Me.Led4.BackColor = System.Drawing.Color.Transparent
        Me.Led4.BlinkInterval = 500
        Me.Led4.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Led4.Label = StringDecoder.DecodeString(2001809301)
        Me.Led4.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.Led4.LedColor = System.Drawing.Color.Red
        Me.Led4.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.Led4.Location = New System.Drawing.Point(158, 240)
        Me.Led4.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led4.Name = StringDecoder.DecodeString(2001809320)
        Me.Led4.Renderer = Nothing
        Me.Led4.Size = New System.Drawing.Size(24, 35)
        Me.Led4.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led4.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led4.TabIndex = 77
        '
        'ledCLK
        '
        Me.ledCLK.BackColor = System.Drawing.Color.Transparent
        Me.ledCLK.BlinkInterval = 500
        Me.ledCLK.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ledCLK.Label = StringDecoder.DecodeString(2001809301)
        Me.ledCLK.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.ledCLK.LedColor = System.Drawing.Color.Red
        Me.ledCLK.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.ledCLK.Location = New System.Drawing.Point(175, 281)
        Me.ledCLK.MinimumSize = New System.Drawing.Size(1, 1)
        Me.ledCLK.Name = StringDecoder.DecodeString(2001809238)
        Me.ledCLK.Renderer = Nothing
        Me.ledCLK.Size = New System.Drawing.Size(24, 35)
        Me.ledCLK.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.ledCLK.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.ledCLK.TabIndex = 76
        '
        'ledto4
        '
        Me.ledto4.BackColor = System.Drawing.Color.Transparent
        Me.ledto4.BlinkInterval = 500
        Me.ledto4.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ledto4.Label = StringDecoder.DecodeString(2001809301)
        Me.ledto4.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.ledto4.LedColor = System.Drawing.Color.Red
        Me.ledto4.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.ledto4.Location = New System.Drawing.Point(188, 240)
        Me.ledto4.MinimumSize = New System.Drawing.Size(1, 1)
        Me.ledto4.Name = StringDecoder.DecodeString(2001809220)
        Me.ledto4.Renderer = Nothing
        Me.ledto4.Size = New System.Drawing.Size(24, 35)
        Me.ledto4.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.ledto4.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.ledto4.TabIndex = 74
        '
        'ledto3
        '
        Me.ledto3.BackColor = System.Drawing.Color.Transparent
        Me.ledto3.BlinkInterval = 500
        Me.ledto3.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ledto3.Label = StringDecoder.DecodeString(2001809301)
        Me.ledto3.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.ledto3.LedColor = System.Drawing.Color.Red
        Me.ledto3.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.ledto3.Location = New System.Drawing.Point(205, 281)
        Me.ledto3.MinimumSize = New System.Drawing.Size(1, 1)
        Me.ledto3.Name = StringDecoder.DecodeString(2001809266)
        Me.ledto3.Renderer = Nothing
        Me.ledto3.Size = New System.Drawing.Size(24, 35)
        Me.ledto3.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.ledto3.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.ledto3.TabIndex = 73
        '
        'ledto2
        '
        Me.ledto2.BackColor = System.Drawing.Color.Transparent
        Me.ledto2.BlinkInterval = 500
        Me.ledto2.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ledto2.Label = StringDecoder.DecodeString(2001809301)
        Me.ledto2.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.ledto2.LedColor = System.Drawing.Color.Red
        Me.ledto2.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.ledto2.Location = New System.Drawing.Point(218, 240)
        Me.ledto2.MinimumSize = New System.Drawing.Size(1, 1)
        Me.ledto2.Name = StringDecoder.DecodeString(2001809248)
        Me.ledto2.Renderer = Nothing
        Me.ledto2.Size = New System.Drawing.Size(24, 35)
        Me.ledto2.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.ledto2.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.ledto2.TabIndex = 72
        '
        'ledto1
        '
        Me.ledto1.BackColor = System.Drawing.Color.Transparent
        Me.ledto1.BlinkInterval = 500
        Me.ledto1.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ledto1.Label = StringDecoder.DecodeString(2001809301)
        Me.ledto1.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.ledto1.LedColor = System.Drawing.Color.Red
        Me.ledto1.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.ledto1.Location = New System.Drawing.Point(128, 240)
        Me.ledto1.MinimumSize = New System.Drawing.Size(1, 1)
        Me.ledto1.Name = StringDecoder.DecodeString(2001809262)
        Me.ledto1.Renderer = Nothing
        Me.ledto1.Size = New System.Drawing.Size(24, 35)
        Me.ledto1.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.ledto1.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.ledto1.TabIndex = 71
        '
        'ledUP4
        '
        Me.ledUP4.BackColor = System.Drawing.Color.Transparent
        Me.ledUP4.BlinkInterval = 500
        Me.ledUP4.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ledUP4.Label = StringDecoder.DecodeString(2001809301)
        Me.ledUP4.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.ledUP4.LedColor = System.Drawing.Color.Red
        Me.ledUP4.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.ledUP4.Location = New System.Drawing.Point(113, 281)
        Me.ledUP4.MinimumSize = New System.Drawing.Size(1, 1)
        Me.ledUP4.Name = StringDecoder.DecodeString(2001809181)
        Me.ledUP4.Renderer = Nothing
        Me.ledUP4.Size = New System.Drawing.Size(24, 35)
        Me.ledUP4.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.ledUP4.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.ledUP4.TabIndex = 67
        '
        'ledUP3
        '
        Me.ledUP3.BackColor = System.Drawing.Color.Transparent
        Me.ledUP3.BlinkInterval = 500
        Me.ledUP3.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ledUP3.Label = StringDecoder.DecodeString(2001809301)
        Me.ledUP3.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.ledUP3.LedColor = System.Drawing.Color.Red
        Me.ledUP3.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.ledUP3.Location = New System.Drawing.Point(98, 240)
        Me.ledUP3.MinimumSize = New System.Drawing.Size(1, 1)
        Me.ledUP3.Name = StringDecoder.DecodeString(2001819943)
        Me.ledUP3.Renderer = Nothing
        Me.ledUP3.Size = New System.Drawing.Size(24, 35)
        Me.ledUP3.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.ledUP3.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.ledUP3.TabIndex = 70
        '
        'ledUp2
        '
        Me.ledUp2.BackColor = System.Drawing.Color.Transparent
        Me.ledUp2.BlinkInterval = 500
        Me.ledUp2.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ledUp2.Label = StringDecoder.DecodeString(2001809301)
        Me.ledUp2.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.ledUp2.LedColor = System.Drawing.Color.Red
        Me.ledUp2.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.ledUp2.Location = New System.Drawing.Point(83, 281)
        Me.ledUp2.MinimumSize = New System.Drawing.Size(1, 1)
        Me.ledUp2.Name = StringDecoder.DecodeString(2001809160)
        Me.ledUp2.Renderer = Nothing
        Me.ledUp2.Size = New System.Drawing.Size(24, 35)
        Me.ledUp2.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.ledUp2.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.ledUp2.TabIndex = 69
        '
        'ledup1
        '
        Me.ledup1.BackColor = System.Drawing.Color.Transparent
        Me.ledup1.BlinkInterval = 500
        Me.ledup1.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ledup1.Label = StringDecoder.DecodeString(2001809301)
        Me.ledup1.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.ledup1.LedColor = System.Drawing.Color.Red
        Me.ledup1.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.ledup1.Location = New System.Drawing.Point(68, 240)
        Me.ledup1.MinimumSize = New System.Drawing.Size(1, 1)
        Me.ledup1.Name = StringDecoder.DecodeString(2001826685)
        Me.ledup1.Renderer = Nothing
        Me.ledup1.Size = New System.Drawing.Size(24, 35)
        Me.ledup1.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.ledup1.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.ledup1.TabIndex = 68
        '
        'ledto
        '
        Me.ledto.BackColor = System.Drawing.Color.Transparent
        Me.ledto.BlinkInterval = 500
        Me.ledto.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ledto.Label = StringDecoder.DecodeString(2001809301)
        Me.ledto.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.ledto.LedColor = System.Drawing.Color.Red
        Me.ledto.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.ledto.Location = New System.Drawing.Point(53, 281)
        Me.ledto.MinimumSize = New System.Drawing.Size(1, 1)
        Me.ledto.Name = StringDecoder.DecodeString(2001809207)
        Me.ledto.Renderer = Nothing
        Me.ledto.Size = New System.Drawing.Size(24, 35)
        Me.ledto.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.ledto.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.ledto.TabIndex = 66
        '
        'ledup
        '
        Me.ledup.BackColor = System.Drawing.Color.Transparent
        Me.ledup.BlinkInterval = 500
        Me.ledup.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ledup.Label = StringDecoder.DecodeString(2001809301)
        Me.ledup.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.ledup.LedColor = System.Drawing.Color.Red
        Me.ledup.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.ledup.Location = New System.Drawing.Point(23, 281)
        Me.ledup.MinimumSize = New System.Drawing.Size(1, 1)
        Me.ledup.Name = StringDecoder.DecodeString(2001819960)
        Me.ledup.Renderer = Nothing
        Me.ledup.Size = New System.Drawing.Size(24, 35)
        Me.ledup.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.ledup.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.ledup.TabIndex = 64
        '
        'ledsens
        '
        Me.ledsens.BackColor = System.Drawing.Color.Transparent
        Me.ledsens.BlinkInterval = 500
        Me.ledsens.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ledsens.Label = StringDecoder.DecodeString(2001809301)
        Me.ledsens.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.ledsens.LedColor = System.Drawing.Color.Red
        Me.ledsens.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.ledsens.Location = New System.Drawing.Point(8, 240)
        Me.ledsens.MinimumSize = New System.Drawing.Size(1, 1)
        Me.ledsens.Name = StringDecoder.DecodeString(2001819917)
        Me.ledsens.Renderer = Nothing
        Me.ledsens.Size = New System.Drawing.Size(24, 35)
        Me.ledsens.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.ledsens.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.ledsens.TabIndex = 63
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(8, 322)
        Me.Panel2.Name = StringDecoder.DecodeString(2001808908)
        Me.Panel2.Size = New System.Drawing.Size(258, 90)
        Me.Panel2.TabIndex = 62
        '
        'Panel3
        '
        Me.Panel3.AutoSize = True
        Me.Panel3.Controls.Add(Me.CheckButton1)
        Me.Panel3.Controls.Add(Me.BorderEdge1)
        Me.Panel3.Controls.Add(Me.CheckButton2)
        Me.Panel3.Controls.Add(Me.BorderEdge2)
        Me.Panel3.Controls.Add(Me.CheckButton3)
        Me.Panel3.Controls.Add(Me.BorderEdge3)
        Me.Panel3.Controls.Add(Me.CheckButton4)
        Me.Panel3.Controls.Add(Me.BorderEdge4)
        Me.Panel3.Controls.Add(Me.CheckButton5)
        Me.Panel3.Controls.Add(Me.BorderEdge5)
        Me.Panel3.Controls.Add(Me.CheckButton6)
        Me.Panel3.Controls.Add(Me.BorderEdge6)
        Me.Panel3.Controls.Add(Me.CheckButton7)
        Me.Panel3.Controls.Add(Me.BorderEdge7)
        Me.Panel3.Controls.Add(Me.CheckButton8)
        Me.Panel3.Enabled = False
        Me.Panel3.Location = New System.Drawing.Point(1, 57)
        Me.Panel3.Name = StringDecoder.DecodeString(2001808931)
        Me.Panel3.Size = New System.Drawing.Size(250, 30)
        Me.Panel3.TabIndex = 12
        Me.Panel3.Visible = False
        '
        'CheckButton1
        '
        Me.CheckButton1.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckButton1.Location = New System.Drawing.Point(217, 0)
        Me.CheckButton1.Name = StringDecoder.DecodeString(2001814870)
        Me.CheckButton1.Size = New System.Drawing.Size(30, 30)
        Me.CheckButton1.StateCommon.Border.DrawBorders = CType(((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CheckButton1.StateCommon.Border.Rounding = 5
        Me.CheckButton1.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButton1.TabIndex = 5
        Me.CheckButton1.Values.Text = StringDecoder.DecodeString(2001826618)
        '
        'BorderEdge1
        '
        Me.BorderEdge1.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.BorderEdge1.Dock = System.Windows.Forms.DockStyle.Left
        Me.BorderEdge1.Location = New System.Drawing.Point(216, 0)
        Me.BorderEdge1.Name = StringDecoder.DecodeString(2001817251)
        Me.BorderEdge1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BorderEdge1.Size = New System.Drawing.Size(1, 30)
        Me.BorderEdge1.Text = StringDecoder.DecodeString(2001817251)
        '
        'CheckButton2
        '
        Me.CheckButton2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CheckButton2.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckButton2.Location = New System.Drawing.Point(186, 0)
        Me.CheckButton2.Name = StringDecoder.DecodeString(2001814973)
        Me.CheckButton2.Size = New System.Drawing.Size(30, 30)
        Me.CheckButton2.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CheckButton2.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButton2.TabIndex = 4
        Me.CheckButton2.Values.Text = StringDecoder.DecodeString(2001826594)
        '
        'BorderEdge2
        '
        Me.BorderEdge2.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.BorderEdge2.Dock = System.Windows.Forms.DockStyle.Left
        Me.BorderEdge2.Location = New System.Drawing.Point(185, 0)
        Me.BorderEdge2.Name = StringDecoder.DecodeString(2001817204)
        Me.BorderEdge2.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BorderEdge2.Size = New System.Drawing.Size(1, 30)
        Me.BorderEdge2.Text = StringDecoder.DecodeString(2001817204)
        '
        'CheckButton3
        '
        Me.CheckButton3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CheckButton3.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckButton3.Location = New System.Drawing.Point(155, 0)
        Me.CheckButton3.Name = StringDecoder.DecodeString(2001814912)
        Me.CheckButton3.Size = New System.Drawing.Size(30, 30)
        Me.CheckButton3.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CheckButton3.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButton3.TabIndex = 3
        Me.CheckButton3.Values.Text = StringDecoder.DecodeString(2001826602)
        '
        'BorderEdge3
        '
        Me.BorderEdge3.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.BorderEdge3.Dock = System.Windows.Forms.DockStyle.Left
        Me.BorderEdge3.Location = New System.Drawing.Point(154, 0)
        Me.BorderEdge3.Name = StringDecoder.DecodeString(2001817097)
        Me.BorderEdge3.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BorderEdge3.Size = New System.Drawing.Size(1, 30)
        Me.BorderEdge3.Text = StringDecoder.DecodeString(2001817097)
        '
        'CheckButton4
        '
        Me.CheckButton4.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckButton4.Location = New System.Drawing.Point(124, 0)
        Me.CheckButton4.Name = StringDecoder.DecodeString(2001815015)
        Me.CheckButton4.Size = New System.Drawing.Size(30, 30)
        Me.CheckButton4.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CheckButton4.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButton4.TabIndex = 2
        Me.CheckButton4.Values.Text = StringDecoder.DecodeString(2001827026)
        '
        'BorderEdge4
        '
        Me.BorderEdge4.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.BorderEdge4.Dock = System.Windows.Forms.DockStyle.Left
        Me.BorderEdge4.Location = New System.Drawing.Point(123, 0)
        Me.BorderEdge4.Name = StringDecoder.DecodeString(2001817565)
        Me.BorderEdge4.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BorderEdge4.Size = New System.Drawing.Size(1, 30)
        Me.BorderEdge4.Text = StringDecoder.DecodeString(2001817565)
        '
        'CheckButton5
        '
        Me.CheckButton5.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckButton5.Location = New System.Drawing.Point(93, 0)
        Me.CheckButton5.Name = StringDecoder.DecodeString(2001814986)
        Me.CheckButton5.Size = New System.Drawing.Size(30, 30)
        Me.CheckButton5.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CheckButton5.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButton5.TabIndex = 5
        Me.CheckButton5.Values.Text = StringDecoder.DecodeString(2001827034)
        '
        'BorderEdge5
        '
        Me.BorderEdge5.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.BorderEdge5.Dock = System.Windows.Forms.DockStyle.Left
        Me.BorderEdge5.Location = New System.Drawing.Point(92, 0)
        Me.BorderEdge5.Name = StringDecoder.DecodeString(2001817489)
        Me.BorderEdge5.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BorderEdge5.Size = New System.Drawing.Size(1, 30)
        Me.BorderEdge5.Text = StringDecoder.DecodeString(2001817489)
        '
        'CheckButton6
        '
        Me.CheckButton6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CheckButton6.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckButton6.Location = New System.Drawing.Point(62, 0)
        Me.CheckButton6.Name = StringDecoder.DecodeString(2001814993)
        Me.CheckButton6.Size = New System.Drawing.Size(30, 30)
        Me.CheckButton6.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CheckButton6.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButton6.TabIndex = 4
        Me.CheckButton6.Values.Text = StringDecoder.DecodeString(2001827010)
        '
        'BorderEdge6
        '
        Me.BorderEdge6.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.BorderEdge6.Dock = System.Windows.Forms.DockStyle.Left
        Me.BorderEdge6.Location = New System.Drawing.Point(61, 0)
        Me.BorderEdge6.Name = StringDecoder.DecodeString(2001817509)
        Me.BorderEdge6.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BorderEdge6.Size = New System.Drawing.Size(1, 30)
        Me.BorderEdge6.Text = StringDecoder.DecodeString(2001817509)
        '
        'CheckButton7
        '
        Me.CheckButton7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CheckButton7.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckButton7.Location = New System.Drawing.Point(31, 0)
        Me.CheckButton7.Name = StringDecoder.DecodeString(2001814580)
        Me.CheckButton7.Size = New System.Drawing.Size(30, 30)
        Me.CheckButton7.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CheckButton7.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButton7.TabIndex = 3
        Me.CheckButton7.Values.Text = StringDecoder.DecodeString(2001827018)
        '
        'BorderEdge7
        '
        Me.BorderEdge7.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.BorderEdge7.Dock = System.Windows.Forms.DockStyle.Left
        Me.BorderEdge7.Location = New System.Drawing.Point(30, 0)
        Me.BorderEdge7.Name = StringDecoder.DecodeString(2001817465)
        Me.BorderEdge7.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BorderEdge7.Size = New System.Drawing.Size(1, 30)
        Me.BorderEdge7.Text = StringDecoder.DecodeString(2001817465)
        '
        'CheckButton8
        '
        Me.CheckButton8.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckButton8.Location = New System.Drawing.Point(0, 0)
        Me.CheckButton8.Name = StringDecoder.DecodeString(2001814892)
        Me.CheckButton8.Size = New System.Drawing.Size(30, 30)
        Me.CheckButton8.StateCommon.Border.DrawBorders = CType(((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CheckButton8.StateCommon.Border.Rounding = 5
        Me.CheckButton8.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButton8.TabIndex = 2
        Me.CheckButton8.Values.Text = StringDecoder.DecodeString(2001826730)
        '
        'Panel4
        '
        Me.Panel4.AutoSize = True
        Me.Panel4.Controls.Add(Me.CheckButton9)
        Me.Panel4.Controls.Add(Me.BorderEdge8)
        Me.Panel4.Controls.Add(Me.CheckButton10)
        Me.Panel4.Controls.Add(Me.BorderEdge9)
        Me.Panel4.Controls.Add(Me.CheckButton11)
        Me.Panel4.Controls.Add(Me.BorderEdge10)
        Me.Panel4.Controls.Add(Me.CheckButton12)
        Me.Panel4.Controls.Add(Me.BorderEdge11)
        Me.Panel4.Controls.Add(Me.CheckButton13)
        Me.Panel4.Controls.Add(Me.BorderEdge12)
        Me.Panel4.Controls.Add(Me.CheckButton14)
        Me.Panel4.Controls.Add(Me.BorderEdge13)
        Me.Panel4.Controls.Add(Me.CheckButton15)
        Me.Panel4.Controls.Add(Me.BorderEdge14)
        Me.Panel4.Controls.Add(Me.CheckButton16)
        Me.Panel4.Enabled = False
        Me.Panel4.Location = New System.Drawing.Point(1, 3)
        Me.Panel4.Name = StringDecoder.DecodeString(2001809373)
        Me.Panel4.Size = New System.Drawing.Size(250, 30)
        Me.Panel4.TabIndex = 11
        '
        'CheckButton9
        '
        Me.CheckButton9.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckButton9.Location = New System.Drawing.Point(217, 0)
        Me.CheckButton9.Name = StringDecoder.DecodeString(2001814790)
        Me.CheckButton9.Size = New System.Drawing.Size(30, 30)
        Me.CheckButton9.StateCommon.Border.DrawBorders = CType(((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CheckButton9.StateCommon.Border.Rounding = 5
        Me.CheckButton9.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButton9.TabIndex = 5
        Me.CheckButton9.Values.Text = StringDecoder.DecodeString(2001826618)
        '
        'BorderEdge8
        '
        Me.BorderEdge8.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.BorderEdge8.Dock = System.Windows.Forms.DockStyle.Left
        Me.BorderEdge8.Location = New System.Drawing.Point(216, 0)
        Me.BorderEdge8.Name = StringDecoder.DecodeString(2001817382)
        Me.BorderEdge8.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BorderEdge8.Size = New System.Drawing.Size(1, 30)
        Me.BorderEdge8.Text = StringDecoder.DecodeString(2001817382)
        '
        'CheckButton10
        '
        Me.CheckButton10.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CheckButton10.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckButton10.Location = New System.Drawing.Point(186, 0)
        Me.CheckButton10.Name = StringDecoder.DecodeString(2001814816)
        Me.CheckButton10.Size = New System.Drawing.Size(30, 30)
        Me.CheckButton10.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CheckButton10.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButton10.TabIndex = 4
        Me.CheckButton10.Values.Text = StringDecoder.DecodeString(2001826594)
        '
        'BorderEdge9
        '
        Me.BorderEdge9.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.BorderEdge9.Dock = System.Windows.Forms.DockStyle.Left
        Me.BorderEdge9.Location = New System.Drawing.Point(185, 0)
        Me.BorderEdge9.Name = StringDecoder.DecodeString(2001813595)
        Me.BorderEdge9.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BorderEdge9.Size = New System.Drawing.Size(1, 30)
        Me.BorderEdge9.Text = StringDecoder.DecodeString(2001813595)
        '
        'CheckButton11
        '
        Me.CheckButton11.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CheckButton11.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckButton11.Location = New System.Drawing.Point(155, 0)
        Me.CheckButton11.Name = StringDecoder.DecodeString(2001815258)
        Me.CheckButton11.Size = New System.Drawing.Size(30, 30)
        Me.CheckButton11.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CheckButton11.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButton11.TabIndex = 3
        Me.CheckButton11.Values.Text = StringDecoder.DecodeString(2001826602)
        '
        'BorderEdge10
        '
        Me.BorderEdge10.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.BorderEdge10.Dock = System.Windows.Forms.DockStyle.Left
        Me.BorderEdge10.Location = New System.Drawing.Point(154, 0)
        Me.BorderEdge10.Name = StringDecoder.DecodeString(2001813640)
        Me.BorderEdge10.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BorderEdge10.Size = New System.Drawing.Size(1, 30)
        Me.BorderEdge10.Text = StringDecoder.DecodeString(2001813640)
        '
        'CheckButton12
        '
        Me.CheckButton12.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckButton12.Location = New System.Drawing.Point(124, 0)
        Me.CheckButton12.Name = StringDecoder.DecodeString(2001815284)
        Me.CheckButton12.Size = New System.Drawing.Size(30, 30)
        Me.CheckButton12.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CheckButton12.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButton12.TabIndex = 2
        Me.CheckButton12.Values.Text = StringDecoder.DecodeString(2001827026)
        '
        'BorderEdge11
        '
        Me.BorderEdge11.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.BorderEdge11.Dock = System.Windows.Forms.DockStyle.Left
        Me.BorderEdge11.Location = New System.Drawing.Point(123, 0)
        Me.BorderEdge11.Name = StringDecoder.DecodeString(2001813753)
        Me.BorderEdge11.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BorderEdge11.Size = New System.Drawing.Size(1, 30)
        Me.BorderEdge11.Text = StringDecoder.DecodeString(2001813753)
        '
        'CheckButton13
        '
        Me.CheckButton13.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckButton13.Location = New System.Drawing.Point(93, 0)
        Me.CheckButton13.Name = StringDecoder.DecodeString(2001815278)
        Me.CheckButton13.Size = New System.Drawing.Size(30, 30)
        Me.CheckButton13.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CheckButton13.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButton13.TabIndex = 5
        Me.CheckButton13.Values.Text = StringDecoder.DecodeString(2001827034)
        '
        'BorderEdge12
        '
        Me.BorderEdge12.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.BorderEdge12.Dock = System.Windows.Forms.DockStyle.Left
        Me.BorderEdge12.Location = New System.Drawing.Point(92, 0)
        Me.BorderEdge12.Name = StringDecoder.DecodeString(2001813610)
        Me.BorderEdge12.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BorderEdge12.Size = New System.Drawing.Size(1, 30)
        Me.BorderEdge12.Text = StringDecoder.DecodeString(2001813610)
        '
        'CheckButton14
        '
        Me.CheckButton14.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CheckButton14.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckButton14.Location = New System.Drawing.Point(62, 0)
        Me.CheckButton14.Name = StringDecoder.DecodeString(2001815176)
        Me.CheckButton14.Size = New System.Drawing.Size(30, 30)
        Me.CheckButton14.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CheckButton14.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButton14.TabIndex = 4
        Me.CheckButton14.Values.Text = StringDecoder.DecodeString(2001827010)
        '
        'BorderEdge13
        '
        Me.BorderEdge13.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.BorderEdge13.Dock = System.Windows.Forms.DockStyle.Left
        Me.BorderEdge13.Location = New System.Drawing.Point(61, 0)
        Me.BorderEdge13.Name = StringDecoder.DecodeString(2001813565)
        Me.BorderEdge13.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BorderEdge13.Size = New System.Drawing.Size(1, 30)
        Me.BorderEdge13.Text = StringDecoder.DecodeString(2001813565)
        '
        'CheckButton15
        '
        Me.CheckButton15.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CheckButton15.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckButton15.Location = New System.Drawing.Point(31, 0)
        Me.CheckButton15.Name = StringDecoder.DecodeString(2001815202)
        Me.CheckButton15.Size = New System.Drawing.Size(30, 30)
        Me.CheckButton15.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CheckButton15.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButton15.TabIndex = 3
        Me.CheckButton15.Values.Text = StringDecoder.DecodeString(2001827018)
        '
        'BorderEdge14
        '
        Me.BorderEdge14.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.BorderEdge14.Dock = System.Windows.Forms.DockStyle.Left
        Me.BorderEdge14.Location = New System.Drawing.Point(30, 0)
        Me.BorderEdge14.Name = StringDecoder.DecodeString(2001813964)
        Me.BorderEdge14.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BorderEdge14.Size = New System.Drawing.Size(1, 30)
        Me.BorderEdge14.Text = StringDecoder.DecodeString(2001813964)
        '
        'CheckButton16
        '
        Me.CheckButton16.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckButton16.Location = New System.Drawing.Point(0, 0)
        Me.CheckButton16.Name = StringDecoder.DecodeString(2001815132)
        Me.CheckButton16.Size = New System.Drawing.Size(30, 30)
        Me.CheckButton16.StateCommon.Border.DrawBorders = CType(((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CheckButton16.StateCommon.Border.Rounding = 5
        Me.CheckButton16.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButton16.TabIndex = 2
        Me.CheckButton16.Values.Text = StringDecoder.DecodeString(2001826730)
        '
        'Label2
        '
        Me.Label2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.Label2.Location = New System.Drawing.Point(51, 35)
        Me.Label2.Name = StringDecoder.DecodeString(2001817759)
        Me.Label2.Size = New System.Drawing.Size(146, 20)
        Me.Label2.TabIndex = 13
        Me.Label2.Values.Text = StringDecoder.DecodeString(2001809399)
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(453, 290)
        Me.Button10.Name = StringDecoder.DecodeString(2001805586)
        Me.Button10.Size = New System.Drawing.Size(180, 35)
        Me.Button10.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.Button10.StateCommon.Border.Rounding = 5
        Me.Button10.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.TabIndex = 60
        Me.Button10.Values.Text = StringDecoder.DecodeString(2001809475)
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(453, 249)
        Me.Button11.Name = StringDecoder.DecodeString(2001805581)
        Me.Button11.Size = New System.Drawing.Size(180, 35)
        Me.Button11.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.Button11.StateCommon.Border.Rounding = 5
        Me.Button11.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.TabIndex = 61
        Me.Button11.Values.Text = StringDecoder.DecodeString(2001809623)
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(453, 208)
        Me.Button6.Name = StringDecoder.DecodeString(2001805604)
        Me.Button6.Size = New System.Drawing.Size(180, 35)
        Me.Button6.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.Button6.StateCommon.Border.Rounding = 5
        Me.Button6.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.TabIndex = 54
        Me.Button6.Values.Text = StringDecoder.DecodeString(2001820293)
        Me.Button6.Visible = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(453, 331)
        Me.Button7.Name = StringDecoder.DecodeString(2001806021)
        Me.Button7.Size = New System.Drawing.Size(180, 35)
        Me.Button7.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.Button7.StateCommon.Border.Rounding = 5
        Me.Button7.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.TabIndex = 55
        Me.Button7.Values.Text = StringDecoder.DecodeString(2001808109)
        Me.Button7.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(8, 7)
        Me.ListBox1.Name = StringDecoder.DecodeString(2001806052)
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.ListBox1.Size = New System.Drawing.Size(439, 168)
        Me.ListBox1.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.ListBox1.StateCommon.Border.Rounding = 5
        Me.ListBox1.StateCommon.Item.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.TabIndex = 45
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoCheck = False
        Me.CheckBox1.DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), Me.Source2, StringDecoder.DecodeString(2001810675), True))
        Me.CheckBox1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.CheckBox1.Location = New System.Drawing.Point(222, 209)
        Me.CheckBox1.Name = StringDecoder.DecodeString(2001805976)
        Me.CheckBox1.Size = New System.Drawing.Size(103, 20)
        Me.CheckBox1.TabIndex = 53
        Me.CheckBox1.Values.Text = StringDecoder.DecodeString(2001806004)
        '
        'Source2
        '
        Me.Source2.DataMember = StringDecoder.DecodeString(2001811401)
        Me.Source2.DataSource = Me.Source3
        '
        'Source3
        '
        Me.Source3.DataMember = StringDecoder.DecodeString(2001811222)
        Me.Source3.DataSource = Me.Source1
        '
        'Source1
        '
        Me.Source1.DataMember = StringDecoder.DecodeString(2001810711)
        Me.Source1.DataSource = Me.SignalData
        '
        'SignalData
        '
        Me.SignalData.DataSetName = StringDecoder.DecodeString(2001807694)
        Me.SignalData.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoCheck = False
        Me.CheckBox2.DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), Me.Source2, StringDecoder.DecodeString(2001810624), True))
        Me.CheckBox2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.CheckBox2.Location = New System.Drawing.Point(141, 209)
        Me.CheckBox2.Name = StringDecoder.DecodeString(2001805992)
        Me.CheckBox2.Size = New System.Drawing.Size(75, 20)
        Me.CheckBox2.TabIndex = 52
        Me.CheckBox2.Values.Text = StringDecoder.DecodeString(2001805891)
        '
        'ComboBox1
        '
        Me.ComboBox1.DataSource = Me.Source1
        Me.ComboBox1.DisplayMember = StringDecoder.DecodeString(2001817961)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.DropDownWidth = 129
        Me.ComboBox1.Location = New System.Drawing.Point(8, 181)
        Me.ComboBox1.Name = StringDecoder.DecodeString(2001805936)
        Me.ComboBox1.Size = New System.Drawing.Size(127, 24)
        Me.ComboBox1.StateCommon.ComboBox.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.ComboBox1.StateCommon.ComboBox.Border.Rounding = 5
        Me.ComboBox1.StateCommon.ComboBox.Content.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.TabIndex = 51
        Me.ComboBox1.ValueMember = StringDecoder.DecodeString(2001817961)
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(453, 208)
        Me.Button2.Name = StringDecoder.DecodeString(2001805933)
        Me.Button2.Size = New System.Drawing.Size(180, 35)
        Me.Button2.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.Button2.StateCommon.Border.Rounding = 5
        Me.Button2.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.TabIndex = 50
        Me.Button2.Values.Text = StringDecoder.DecodeString(2001820293)
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(453, 331)
        Me.Button3.Name = StringDecoder.DecodeString(2001805837)
        Me.Button3.Size = New System.Drawing.Size(180, 35)
        Me.Button3.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.Button3.StateCommon.Border.Rounding = 5
        Me.Button3.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.TabIndex = 49
        Me.Button3.Values.Text = StringDecoder.DecodeString(2001808109)
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(331, 238)
        Me.Button4.Name = StringDecoder.DecodeString(2001805871)
        Me.Button4.Size = New System.Drawing.Size(116, 25)
        Me.Button4.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.Button4.StateCommon.Border.Rounding = 3
        Me.Button4.TabIndex = 48
        Me.Button4.Values.Text = StringDecoder.DecodeString(2001806278)
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(331, 207)
        Me.Button5.Name = StringDecoder.DecodeString(2001806334)
        Me.Button5.Size = New System.Drawing.Size(116, 25)
        Me.Button5.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.Button5.StateCommon.Border.Rounding = 3
        Me.Button5.TabIndex = 47
        Me.Button5.Values.Text = StringDecoder.DecodeString(2001806228)
        '
        'ComboBox2
        '
        Me.ComboBox2.DataSource = Me.Source3
        Me.ComboBox2.DisplayMember = StringDecoder.DecodeString(2001817961)
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.DropDownWidth = 129
        Me.ComboBox2.Location = New System.Drawing.Point(141, 181)
        Me.ComboBox2.Name = StringDecoder.DecodeString(2001806220)
        Me.ComboBox2.Size = New System.Drawing.Size(306, 24)
        Me.ComboBox2.StateCommon.ComboBox.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.ComboBox2.StateCommon.ComboBox.Border.Rounding = 5
        Me.ComboBox2.StateCommon.ComboBox.Content.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.TabIndex = 46
        Me.ComboBox2.ValueMember = StringDecoder.DecodeString(2001810230)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(555, 483)
        Me.Button1.Name = StringDecoder.DecodeString(2001806255)
        Me.Button1.Size = New System.Drawing.Size(96, 31)
        Me.Button1.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.Button1.StateCommon.Border.Rounding = 5
        Me.Button1.TabIndex = 0
        Me.Button1.Values.Text = StringDecoder.DecodeString(2001820172)
        '
        'Worker1
        '
        Me.Worker1.WorkerReportsProgress = True
        Me.Worker1.WorkerSupportsCancellation = True
        '
        'Worker2
        '
        Me.Worker2.WorkerReportsProgress = True
        Me.Worker2.WorkerSupportsCancellation = True
        '
        'SignalMonitorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(657, 519)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject(StringDecoder.DecodeString(2001811795)), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringDecoder.DecodeString(2001806145)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = StringDecoder.DecodeString(2001806192)
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.GroupBox1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.Panel.ResumeLayout(False)
        Me.GroupBox1.Panel.PerformLayout()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.Panel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.Panel4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.Source2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Source3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Source1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SignalData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Source3.Sort = StringDecoder.DecodeString(2001805556)
        Me.Source1.Sort = StringDecoder.DecodeString(2001805556)
        CType(Me.ComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
