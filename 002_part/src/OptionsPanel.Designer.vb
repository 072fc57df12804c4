Partial Public NotInheritable Class OptionsPanel
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsPanel))
        Me.MainGroup = New ComponentFactory.Krypton.Toolkit.KryptonGroup
        Me.ExtendedModeButton = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.ModePanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.LabelOne = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.ModeRadioOne = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
        Me.ModeRadioTwo = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
        Me.BitPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.RowTwoPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.RowTwoButton1 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.RowTwoEdge1 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.RowTwoButton2 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.RowTwoEdge2 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.RowTwoButton3 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.RowTwoEdge3 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.RowTwoButton4 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.RowTwoEdge4 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.RowTwoButton5 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.RowTwoEdge5 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.RowTwoButton6 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.RowTwoEdge6 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.RowTwoButton7 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.RowTwoEdge7 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.RowTwoButton8 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.RowOnePanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.RowOneButton1 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.RowOneEdge1 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.RowOneButton2 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.RowOneEdge2 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.RowOneButton3 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.RowOneEdge3 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.RowOneButton4 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.RowOneEdge4 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.RowOneButton5 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.RowOneEdge5 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.RowOneButton6 = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.RowOneEdge6 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.CheckButtonTwo = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.BorderEdge = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.CheckButtonOne = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.LabelTwo = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.Led1 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Led2 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Led3 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Led4 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Led5 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Led6 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Led7 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Led8 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Led9 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Led10 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Led11 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Led12 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Led13 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Led14 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Led15 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.Led16 = New LBSoft.IndustrialCtrls.Leds.LBLed
        Me.SubtitleLabel = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.ProgressLabel = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.SignalComboBox = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.SignalBindingSource = New System.Windows.Forms.BindingSource(Me._components)
        Me.SignalData = New RMXPCZ.SignalDataSet
        Me.SignalPictureBox = New System.Windows.Forms.PictureBox
        Me.ActionButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.ActionButton2 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.ActionButton3 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.ValueLabelTwo = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.ValueUpDownTwo = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Me.ValueLabelOne = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.ValueUpDownOne = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Me.ProgressBarMain = New AC.ExtendedRenderer.Toolkit.KryptonProgressBar
        Me.TitleLabel = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.ItemBindingSource = New System.Windows.Forms.BindingSource(Me._components)
        Me.GroupBindingSource = New System.Windows.Forms.BindingSource(Me._components)
        Me.MasterBindingSource = New System.Windows.Forms.BindingSource(Me._components)
        Me.WorkerOne = New System.ComponentModel.BackgroundWorker
        Me.WorkerTwo = New System.ComponentModel.BackgroundWorker
        Me.WorkerThree = New System.ComponentModel.BackgroundWorker
        CType(Me.MainGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainGroup.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainGroup.Panel.SuspendLayout()
        Me.MainGroup.SuspendLayout()
        CType(Me.ModePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ModePanel.SuspendLayout()
        CType(Me.BitPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BitPanel.SuspendLayout()
        CType(Me.RowTwoPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RowTwoPanel.SuspendLayout()
        CType(Me.RowOnePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RowOnePanel.SuspendLayout()
        CType(Me.SignalComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SignalBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SignalData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SignalPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MasterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainGroup
        '
        Me.MainGroup.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.MainGroup.Location = New System.Drawing.Point(0, 0)
        Me.MainGroup.Margin = New System.Windows.Forms.Padding(0)
        Me.MainGroup.Name = StringDecoder.DecodeString(2001821465)
        '
        'MainGroup.Panel
        '
        Me.MainGroup.Panel.AutoScroll = True
        Me.MainGroup.Panel.Controls.Add(Me.ExtendedModeButton)
        Me.MainGroup.Panel.Controls.Add(Me.ModePanel)
        Me.MainGroup.Panel.Controls.Add(Me.BitPanel)
        Me.MainGroup.Panel.Controls.Add(Me.Led1)
        Me.MainGroup.Panel.Controls.Add(Me.Led2)
        Me.MainGroup.Panel.Controls.Add(Me.Led3)
        Me.MainGroup.Panel.Controls.Add(Me.Led4)
        Me.MainGroup.Panel.Controls.Add(Me.Led5)
        Me.MainGroup.Panel.Controls.Add(Me.Led6)
        Me.MainGroup.Panel.Controls.Add(Me.Led7)
        Me.MainGroup.Panel.Controls.Add(Me.Led8)
        Me.MainGroup.Panel.Controls.Add(Me.Led9)
        Me.MainGroup.Panel.Controls.Add(Me.Led10)
        Me.MainGroup.Panel.Controls.Add(Me.Led11)
        Me.MainGroup.Panel.Controls.Add(Me.Led12)
        Me.MainGroup.Panel.Controls.Add(Me.Led13)
        Me.MainGroup.Panel.Controls.Add(Me.Led14)
        Me.MainGroup.Panel.Controls.Add(Me.Led15)
        Me.MainGroup.Panel.Controls.Add(Me.Led16)
        Me.MainGroup.Panel.Controls.Add(Me.SubtitleLabel)
        Me.MainGroup.Panel.Controls.Add(Me.ProgressLabel)
        Me.MainGroup.Panel.Controls.Add(Me.SignalComboBox)
        Me.MainGroup.Panel.Controls.Add(Me.SignalPictureBox)
        Me.MainGroup.Panel.Controls.Add(Me.ActionButton1)
        Me.MainGroup.Panel.Controls.Add(Me.ActionButton2)
        Me.MainGroup.Panel.Controls.Add(Me.ActionButton3)
        Me.MainGroup.Panel.Controls.Add(Me.ValueLabelTwo)
        Me.MainGroup.Panel.Controls.Add(Me.ValueUpDownTwo)
        Me.MainGroup.Panel.Controls.Add(Me.ValueLabelOne)
        Me.MainGroup.Panel.Controls.Add(Me.ValueUpDownOne)
        Me.MainGroup.Panel.Controls.Add(Me.ProgressBarMain)
        Me.MainGroup.Panel.Controls.Add(Me.TitleLabel)
        Me.MainGroup.Size = New System.Drawing.Size(452, 342)
        Me.MainGroup.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.MainGroup.StateCommon.Border.Rounding = 8
        Me.MainGroup.TabIndex = 16
        '
        'ExtendedModeButton
        '
        Me.ExtendedModeButton.Location = New System.Drawing.Point(159, 17)
        Me.ExtendedModeButton.Name = StringDecoder.DecodeString(2001809029)
        Me.ExtendedModeButton.Size = New System.Drawing.Size(96, 25)
        Me.ExtendedModeButton.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.ExtendedModeButton.StateCommon.Border.Rounding = 3
        Me.ExtendedModeButton.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtendedModeButton.TabIndex = 56
        Me.ExtendedModeButton.Values.Text = StringDecoder.DecodeString(2001809084)
        '
        'ModePanel
        '
        Me.ModePanel.Controls.Add(Me.LabelOne)
        Me.ModePanel.Controls.Add(Me.ModeRadioOne)
        Me.ModePanel.Controls.Add(Me.ModeRadioTwo)
        Me.ModePanel.Location = New System.Drawing.Point(3, 259)
        Me.ModePanel.Name = StringDecoder.DecodeString(2001817237)
        Me.ModePanel.Size = New System.Drawing.Size(259, 26)
        Me.ModePanel.TabIndex = 47
        '
        'LabelOne
        '
        Me.LabelOne.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.LabelOne.Location = New System.Drawing.Point(3, 3)
        Me.LabelOne.Name = StringDecoder.DecodeString(2001818012)
        Me.LabelOne.Size = New System.Drawing.Size(57, 20)
        Me.LabelOne.TabIndex = 47
        Me.LabelOne.Values.Text = StringDecoder.DecodeString(2001808977)
        '
        'ModeRadioOne
        '
        Me.ModeRadioOne.Checked = True
        Me.ModeRadioOne.Location = New System.Drawing.Point(67, 3)
        Me.ModeRadioOne.Name = StringDecoder.DecodeString(2001808990)
        Me.ModeRadioOne.Size = New System.Drawing.Size(91, 20)
        Me.ModeRadioOne.TabIndex = 45
        Me.ModeRadioOne.Values.Text = StringDecoder.DecodeString(2001809013)
        '
        'ModeRadioTwo
        '
        Me.ModeRadioTwo.Location = New System.Drawing.Point(164, 3)
        Me.ModeRadioTwo.Name = StringDecoder.DecodeString(2001808999)
        Me.ModeRadioTwo.Size = New System.Drawing.Size(88, 20)
        Me.ModeRadioTwo.TabIndex = 46
        Me.ModeRadioTwo.Values.Text = StringDecoder.DecodeString(2001808922)
        '
        'BitPanel
        '
        Me.BitPanel.Controls.Add(Me.RowTwoPanel)
        Me.BitPanel.Controls.Add(Me.RowOnePanel)
        Me.BitPanel.Controls.Add(Me.LabelTwo)
        Me.BitPanel.Enabled = False
        Me.BitPanel.Location = New System.Drawing.Point(4, 163)
        Me.BitPanel.Name = StringDecoder.DecodeString(2001808908)
        Me.BitPanel.Size = New System.Drawing.Size(258, 90)
        Me.BitPanel.TabIndex = 44
        Me.BitPanel.Visible = False
        '
        'RowTwoPanel
        '
        Me.RowTwoPanel.AutoSize = True
        Me.RowTwoPanel.Controls.Add(Me.RowTwoButton1)
        Me.RowTwoPanel.Controls.Add(Me.RowTwoEdge1)
        Me.RowTwoPanel.Controls.Add(Me.RowTwoButton2)
        Me.RowTwoPanel.Controls.Add(Me.RowTwoEdge2)
        Me.RowTwoPanel.Controls.Add(Me.RowTwoButton3)
        Me.RowTwoPanel.Controls.Add(Me.RowTwoEdge3)
        Me.RowTwoPanel.Controls.Add(Me.RowTwoButton4)
        Me.RowTwoPanel.Controls.Add(Me.RowTwoEdge4)
        Me.RowTwoPanel.Controls.Add(Me.RowTwoButton5)
        Me.RowTwoPanel.Controls.Add(Me.RowTwoEdge5)
        Me.RowTwoPanel.Controls.Add(Me.RowTwoButton6)
        Me.RowTwoPanel.Controls.Add(Me.RowTwoEdge6)
        Me.RowTwoPanel.Controls.Add(Me.RowTwoButton7)
        Me.RowTwoPanel.Controls.Add(Me.RowTwoEdge7)
        Me.RowTwoPanel.Controls.Add(Me.RowTwoButton8)
        Me.RowTwoPanel.Location = New System.Drawing.Point(1, 57)
        Me.RowTwoPanel.Name = StringDecoder.DecodeString(2001808931)
        Me.RowTwoPanel.Size = New System.Drawing.Size(250, 30)
        Me.RowTwoPanel.TabIndex = 12
        Me.RowTwoPanel.Visible = False
        '
        'RowTwoButton1
        '
        Me.RowTwoButton1.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowTwoButton1.Location = New System.Drawing.Point(217, 0)
        Me.RowTwoButton1.Name = StringDecoder.DecodeString(2001814870)
        Me.RowTwoButton1.Size = New System.Drawing.Size(30, 30)
        Me.RowTwoButton1.StateCommon.Border.DrawBorders = CType(((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.RowTwoButton1.StateCommon.Border.Rounding = 5
        Me.RowTwoButton1.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RowTwoButton1.TabIndex = 5
        Me.RowTwoButton1.Values.Text = StringDecoder.DecodeString(2001826618)
        '
        'RowTwoEdge1
        '
        Me.RowTwoEdge1.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridHeaderColumnList
        Me.RowTwoEdge1.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowTwoEdge1.Location = New System.Drawing.Point(216, 0)
        Me.RowTwoEdge1.Name = StringDecoder.DecodeString(2001817251)
        Me.RowTwoEdge1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RowTwoEdge1.Size = New System.Drawing.Size(1, 30)
        Me.RowTwoEdge1.Text = StringDecoder.DecodeString(2001817251)
        '
        'RowTwoButton2
        '
        Me.RowTwoButton2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RowTwoButton2.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowTwoButton2.Location = New System.Drawing.Point(186, 0)
        Me.RowTwoButton2.Name = StringDecoder.DecodeString(2001814973)
        Me.RowTwoButton2.Size = New System.Drawing.Size(30, 30)
        Me.RowTwoButton2.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.RowTwoButton2.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RowTwoButton2.TabIndex = 4
        Me.RowTwoButton2.Values.Text = StringDecoder.DecodeString(2001826594)
        '
        'RowTwoEdge2
        '
        Me.RowTwoEdge2.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridHeaderColumnList
        Me.RowTwoEdge2.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowTwoEdge2.Location = New System.Drawing.Point(185, 0)
        Me.RowTwoEdge2.Name = StringDecoder.DecodeString(2001817204)
        Me.RowTwoEdge2.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RowTwoEdge2.Size = New System.Drawing.Size(1, 30)
        Me.RowTwoEdge2.Text = StringDecoder.DecodeString(2001817204)
        '
        'RowTwoButton3
        '
        Me.RowTwoButton3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RowTwoButton3.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowTwoButton3.Location = New System.Drawing.Point(155, 0)
        Me.RowTwoButton3.Name = StringDecoder.DecodeString(2001814912)
        Me.RowTwoButton3.Size = New System.Drawing.Size(30, 30)
        Me.RowTwoButton3.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.RowTwoButton3.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RowTwoButton3.TabIndex = 3
        Me.RowTwoButton3.Values.Text = StringDecoder.DecodeString(2001826602)
        '
        'RowTwoEdge3
        '
        Me.RowTwoEdge3.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridHeaderColumnList
        Me.RowTwoEdge3.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowTwoEdge3.Location = New System.Drawing.Point(154, 0)
        Me.RowTwoEdge3.Name = StringDecoder.DecodeString(2001817097)
        Me.RowTwoEdge3.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RowTwoEdge3.Size = New System.Drawing.Size(1, 30)
        Me.RowTwoEdge3.Text = StringDecoder.DecodeString(2001817097)
        '
        'RowTwoButton4
        '
        Me.RowTwoButton4.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowTwoButton4.Location = New System.Drawing.Point(124, 0)
        Me.RowTwoButton4.Name = StringDecoder.DecodeString(2001815015)
        Me.RowTwoButton4.Size = New System.Drawing.Size(30, 30)
        Me.RowTwoButton4.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.RowTwoButton4.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RowTwoButton4.TabIndex = 2
        Me.RowTwoButton4.Values.Text = StringDecoder.DecodeString(2001827026)
        '
        'RowTwoEdge4
        '
        Me.RowTwoEdge4.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridHeaderColumnList
        Me.RowTwoEdge4.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowTwoEdge4.Location = New System.Drawing.Point(123, 0)
        Me.RowTwoEdge4.Name = StringDecoder.DecodeString(2001817565)
        Me.RowTwoEdge4.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RowTwoEdge4.Size = New System.Drawing.Size(1, 30)
        Me.RowTwoEdge4.Text = StringDecoder.DecodeString(2001817565)
        '
        'RowTwoButton5
        '
        Me.RowTwoButton5.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowTwoButton5.Location = New System.Drawing.Point(93, 0)
        Me.RowTwoButton5.Name = StringDecoder.DecodeString(2001814986)
        Me.RowTwoButton5.Size = New System.Drawing.Size(30, 30)
        Me.RowTwoButton5.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.RowTwoButton5.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RowTwoButton5.TabIndex = 5
        Me.RowTwoButton5.Values.Text = StringDecoder.DecodeString(2001827034)
        '
        'RowTwoEdge5
        '
        Me.RowTwoEdge5.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridHeaderColumnList
        Me.RowTwoEdge5.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowTwoEdge5.Location = New System.Drawing.Point(92, 0)
        Me.RowTwoEdge5.Name = StringDecoder.DecodeString(2001817489)
        Me.RowTwoEdge5.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RowTwoEdge5.Size = New System.Drawing.Size(1, 30)
        Me.RowTwoEdge5.Text = StringDecoder.DecodeString(2001817489)
        '
        'RowTwoButton6
        '
        Me.RowTwoButton6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RowTwoButton6.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowTwoButton6.Location = New System.Drawing.Point(62, 0)
        Me.RowTwoButton6.Name = StringDecoder.DecodeString(2001814993)
        Me.RowTwoButton6.Size = New System.Drawing.Size(30, 30)
        Me.RowTwoButton6.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.RowTwoButton6.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RowTwoButton6.TabIndex = 4
        Me.RowTwoButton6.Values.Text = StringDecoder.DecodeString(2001827010)
        '
        'RowTwoEdge6
        '
        Me.RowTwoEdge6.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridHeaderColumnList
        Me.RowTwoEdge6.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowTwoEdge6.Location = New System.Drawing.Point(61, 0)
        Me.RowTwoEdge6.Name = StringDecoder.DecodeString(2001817509)
        Me.RowTwoEdge6.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RowTwoEdge6.Size = New System.Drawing.Size(1, 30)
        Me.RowTwoEdge6.Text = StringDecoder.DecodeString(2001817509)
        '
        'RowTwoButton7
        '
        Me.RowTwoButton7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RowTwoButton7.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowTwoButton7.Location = New System.Drawing.Point(31, 0)
        Me.RowTwoButton7.Name = StringDecoder.DecodeString(2001814580)
        Me.RowTwoButton7.Size = New System.Drawing.Size(30, 30)
        Me.RowTwoButton7.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.RowTwoButton7.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RowTwoButton7.TabIndex = 3
        Me.RowTwoButton7.Values.Text = StringDecoder.DecodeString(2001827018)
        '
        'RowTwoEdge7
        '
        Me.RowTwoEdge7.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridHeaderColumnList
        Me.RowTwoEdge7.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowTwoEdge7.Location = New System.Drawing.Point(30, 0)
        Me.RowTwoEdge7.Name = StringDecoder.DecodeString(2001817465)
        Me.RowTwoEdge7.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RowTwoEdge7.Size = New System.Drawing.Size(1, 30)
        Me.RowTwoEdge7.Text = StringDecoder.DecodeString(2001817465)
        '
        'RowTwoButton8
        '
        Me.RowTwoButton8.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowTwoButton8.Location = New System.Drawing.Point(0, 0)
        Me.RowTwoButton8.Name = StringDecoder.DecodeString(2001814892)
        Me.RowTwoButton8.Size = New System.Drawing.Size(30, 30)
        Me.RowTwoButton8.StateCommon.Border.DrawBorders = CType(((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.RowTwoButton8.StateCommon.Border.Rounding = 5
        Me.RowTwoButton8.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RowTwoButton8.TabIndex = 2
        Me.RowTwoButton8.Values.Text = StringDecoder.DecodeString(2001826730)
        '
        'RowOnePanel
        '
        Me.RowOnePanel.AutoSize = True
        Me.RowOnePanel.Controls.Add(Me.RowOneButton1)
        Me.RowOnePanel.Controls.Add(Me.RowOneEdge1)
        Me.RowOnePanel.Controls.Add(Me.RowOneButton2)
        Me.RowOnePanel.Controls.Add(Me.RowOneEdge2)
        Me.RowOnePanel.Controls.Add(Me.RowOneButton3)
        Me.RowOnePanel.Controls.Add(Me.RowOneEdge3)
        Me.RowOnePanel.Controls.Add(Me.RowOneButton4)
        Me.RowOnePanel.Controls.Add(Me.RowOneEdge4)
        Me.RowOnePanel.Controls.Add(Me.RowOneButton5)
        Me.RowOnePanel.Controls.Add(Me.RowOneEdge5)
        Me.RowOnePanel.Controls.Add(Me.RowOneButton6)
        Me.RowOnePanel.Controls.Add(Me.RowOneEdge6)
        Me.RowOnePanel.Controls.Add(Me.CheckButtonTwo)
        Me.RowOnePanel.Controls.Add(Me.BorderEdge)
        Me.RowOnePanel.Controls.Add(Me.CheckButtonOne)
        Me.RowOnePanel.Location = New System.Drawing.Point(1, 3)
        Me.RowOnePanel.Name = StringDecoder.DecodeString(2001809373)
        Me.RowOnePanel.Size = New System.Drawing.Size(250, 30)
        Me.RowOnePanel.TabIndex = 11
        '
        'RowOneButton1
        '
        Me.RowOneButton1.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowOneButton1.Location = New System.Drawing.Point(217, 0)
        Me.RowOneButton1.Name = StringDecoder.DecodeString(2001814790)
        Me.RowOneButton1.Size = New System.Drawing.Size(30, 30)
        Me.RowOneButton1.StateCommon.Border.DrawBorders = CType(((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.RowOneButton1.StateCommon.Border.Rounding = 5
        Me.RowOneButton1.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RowOneButton1.TabIndex = 5
        Me.RowOneButton1.Values.Text = StringDecoder.DecodeString(2001826618)
        '
        'RowOneEdge1
        '
        Me.RowOneEdge1.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridHeaderColumnList
        Me.RowOneEdge1.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowOneEdge1.Location = New System.Drawing.Point(216, 0)
        Me.RowOneEdge1.Name = StringDecoder.DecodeString(2001817382)
        Me.RowOneEdge1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RowOneEdge1.Size = New System.Drawing.Size(1, 30)
        Me.RowOneEdge1.Text = StringDecoder.DecodeString(2001817382)
        '
        'RowOneButton2
        '
        Me.RowOneButton2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RowOneButton2.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowOneButton2.Location = New System.Drawing.Point(186, 0)
        Me.RowOneButton2.Name = StringDecoder.DecodeString(2001814816)
        Me.RowOneButton2.Size = New System.Drawing.Size(30, 30)
        Me.RowOneButton2.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.RowOneButton2.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RowOneButton2.TabIndex = 4
        Me.RowOneButton2.Values.Text = StringDecoder.DecodeString(2001826594)
        '
        'RowOneEdge2
        '
        Me.RowOneEdge2.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridHeaderColumnList
        Me.RowOneEdge2.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowOneEdge2.Location = New System.Drawing.Point(185, 0)
        Me.RowOneEdge2.Name = StringDecoder.DecodeString(2001813595)
        Me.RowOneEdge2.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RowOneEdge2.Size = New System.Drawing.Size(1, 30)
        Me.RowOneEdge2.Text = StringDecoder.DecodeString(2001813595)
        '
        'RowOneButton3
        '
        Me.RowOneButton3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RowOneButton3.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowOneButton3.Location = New System.Drawing.Point(155, 0)
        Me.RowOneButton3.Name = StringDecoder.DecodeString(2001815258)
        Me.RowOneButton3.Size = New System.Drawing.Size(30, 30)
        Me.RowOneButton3.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.RowOneButton3.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RowOneButton3.TabIndex = 3
        Me.RowOneButton3.Values.Text = StringDecoder.DecodeString(2001826602)
        '
        'RowOneEdge3
        '
        Me.RowOneEdge3.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridHeaderColumnList
        Me.RowOneEdge3.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowOneEdge3.Location = New System.Drawing.Point(154, 0)
        Me.RowOneEdge3.Name = StringDecoder.DecodeString(2001813640)
        Me.RowOneEdge3.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RowOneEdge3.Size = New System.Drawing.Size(1, 30)
        Me.RowOneEdge3.Text = StringDecoder.DecodeString(2001813640)
        '
        'RowOneButton4
        '
        Me.RowOneButton4.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowOneButton4.Location = New System.Drawing.Point(124, 0)
        Me.RowOneButton4.Name = StringDecoder.DecodeString(2001815284)
        Me.RowOneButton4.Size = New System.Drawing.Size(30, 30)
        Me.RowOneButton4.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.RowOneButton4.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RowOneButton4.TabIndex = 2
        Me.RowOneButton4.Values.Text = StringDecoder.DecodeString(2001827026)
        '
        'RowOneEdge4
        '
        Me.RowOneEdge4.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridHeaderColumnList
        Me.RowOneEdge4.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowOneEdge4.Location = New System.Drawing.Point(123, 0)
        Me.RowOneEdge4.Name = StringDecoder.DecodeString(2001813753)
        Me.RowOneEdge4.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RowOneEdge4.Size = New System.Drawing.Size(1, 30)
        Me.RowOneEdge4.Text = StringDecoder.DecodeString(2001813753)
        '
        'RowOneButton5
        '
        Me.RowOneButton5.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowOneButton5.Location = New System.Drawing.Point(93, 0)
        Me.RowOneButton5.Name = StringDecoder.DecodeString(2001815278)
        Me.RowOneButton5.Size = New System.Drawing.Size(30, 30)
        Me.RowOneButton5.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.RowOneButton5.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RowOneButton5.TabIndex = 5
        Me.RowOneButton5.Values.Text = StringDecoder.DecodeString(2001827034)
        '
        'RowOneEdge5
        '
        Me.RowOneEdge5.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridHeaderColumnList
        Me.RowOneEdge5.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowOneEdge5.Location = New System.Drawing.Point(92, 0)
        Me.RowOneEdge5.Name = StringDecoder.DecodeString(2001813610)
        Me.RowOneEdge5.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RowOneEdge5.Size = New System.Drawing.Size(1, 30)
        Me.RowOneEdge5.Text = StringDecoder.DecodeString(2001813610)
        '
        'RowOneButton6
        '
        Me.RowOneButton6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RowOneButton6.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowOneButton6.Location = New System.Drawing.Point(62, 0)
        Me.RowOneButton6.Name = StringDecoder.DecodeString(2001815176)
        Me.RowOneButton6.Size = New System.Drawing.Size(30, 30)
        Me.RowOneButton6.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.RowOneButton6.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RowOneButton6.TabIndex = 4
        Me.RowOneButton6.Values.Text = StringDecoder.DecodeString(2001827010)
        '
        'RowOneEdge6
        '
        Me.RowOneEdge6.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridHeaderColumnList
        Me.RowOneEdge6.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowOneEdge6.Location = New System.Drawing.Point(61, 0)
        Me.RowOneEdge6.Name = StringDecoder.DecodeString(2001813565)
        Me.RowOneEdge6.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RowOneEdge6.Size = New System.Drawing.Size(1, 30)
        Me.RowOneEdge6.Text = StringDecoder.DecodeString(2001813565)
        '
        'CheckButtonTwo
        '
        Me.CheckButtonTwo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CheckButtonTwo.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckButtonTwo.Location = New System.Drawing.Point(31, 0)
        Me.CheckButtonTwo.Name = StringDecoder.DecodeString(2001815202)
        Me.CheckButtonTwo.Size = New System.Drawing.Size(30, 30)
        Me.CheckButtonTwo.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CheckButtonTwo.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButtonTwo.TabIndex = 3
        Me.CheckButtonTwo.Values.Text = StringDecoder.DecodeString(2001827018)
        '
        'BorderEdge
        '
        Me.BorderEdge.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridHeaderColumnList
        Me.BorderEdge.Dock = System.Windows.Forms.DockStyle.Left
        Me.BorderEdge.Location = New System.Drawing.Point(30, 0)
        Me.BorderEdge.Name = StringDecoder.DecodeString(2001813964)
        Me.BorderEdge.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BorderEdge.Size = New System.Drawing.Size(1, 30)
        Me.BorderEdge.Text = StringDecoder.DecodeString(2001813964)
        '
        'CheckButtonOne
        '
        Me.CheckButtonOne.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckButtonOne.Location = New System.Drawing.Point(0, 0)
        Me.CheckButtonOne.Name = StringDecoder.DecodeString(2001815132)
        Me.CheckButtonOne.Size = New System.Drawing.Size(30, 30)
        Me.CheckButtonOne.StateCommon.Border.DrawBorders = CType(((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CheckButtonOne.StateCommon.Border.Rounding = 5
        Me.CheckButtonOne.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButtonOne.TabIndex = 2
        Me.CheckButtonOne.Values.Text = StringDecoder.DecodeString(2001826730)
        '
        'LabelTwo
        '
        Me.LabelTwo.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.LabelTwo.Location = New System.Drawing.Point(51, 35)
        Me.LabelTwo.Name = StringDecoder.DecodeString(2001817759)
        Me.LabelTwo.Size = New System.Drawing.Size(146, 20)
        Me.LabelTwo.TabIndex = 13
        Me.LabelTwo.Values.Text = StringDecoder.DecodeString(2001809399)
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
        Me.Led1.Location = New System.Drawing.Point(34, 163)
        Me.Led1.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led1.Name = StringDecoder.DecodeString(2001809281)
        Me.Led1.Renderer = Nothing
        Me.Led1.Size = New System.Drawing.Size(24, 35)
        Me.Led1.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led1.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led1.TabIndex = 24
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
        Me.Led2.Location = New System.Drawing.Point(231, 204)
        Me.Led2.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led2.Name = StringDecoder.DecodeString(2001809292)
        Me.Led2.Renderer = Nothing
        Me.Led2.Size = New System.Drawing.Size(24, 35)
        Me.Led2.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led2.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led2.TabIndex = 34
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
        Me.Led3.Location = New System.Drawing.Point(141, 204)
        Me.Led3.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led3.Name = StringDecoder.DecodeString(2001809338)
        Me.Led3.Renderer = Nothing
        Me.Led3.Size = New System.Drawing.Size(24, 35)
        Me.Led3.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led3.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led3.TabIndex = 37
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
        Me.Led4.Location = New System.Drawing.Point(154, 163)
        Me.Led4.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led4.Name = StringDecoder.DecodeString(2001809320)
        Me.Led4.Renderer = Nothing
        Me.Led4.Size = New System.Drawing.Size(24, 35)
        Me.Led4.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led4.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led4.TabIndex = 36
        '
        'Led5
        '
        Me.Led5.BackColor = System.Drawing.Color.Transparent
        Me.Led5.BlinkInterval = 500
        Me.Led5.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Led5.Label = StringDecoder.DecodeString(2001809301)
        Me.Led5.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.Led5.LedColor = System.Drawing.Color.Red
        Me.Led5.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.Led5.Location = New System.Drawing.Point(171, 204)
        Me.Led5.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led5.Name = StringDecoder.DecodeString(2001809238)
        Me.Led5.Renderer = Nothing
        Me.Led5.Size = New System.Drawing.Size(24, 35)
        Me.Led5.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led5.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led5.TabIndex = 35
        '
        'Led6
        '
        Me.Led6.BackColor = System.Drawing.Color.Transparent
        Me.Led6.BlinkInterval = 500
        Me.Led6.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Led6.Label = StringDecoder.DecodeString(2001809301)
        Me.Led6.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.Led6.LedColor = System.Drawing.Color.Red
        Me.Led6.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.Led6.Location = New System.Drawing.Point(184, 163)
        Me.Led6.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led6.Name = StringDecoder.DecodeString(2001809220)
        Me.Led6.Renderer = Nothing
        Me.Led6.Size = New System.Drawing.Size(24, 35)
        Me.Led6.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led6.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led6.TabIndex = 33
        '
        'Led7
        '
        Me.Led7.BackColor = System.Drawing.Color.Transparent
        Me.Led7.BlinkInterval = 500
        Me.Led7.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Led7.Label = StringDecoder.DecodeString(2001809301)
        Me.Led7.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.Led7.LedColor = System.Drawing.Color.Red
        Me.Led7.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.Led7.Location = New System.Drawing.Point(201, 204)
        Me.Led7.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led7.Name = StringDecoder.DecodeString(2001809266)
        Me.Led7.Renderer = Nothing
        Me.Led7.Size = New System.Drawing.Size(24, 35)
        Me.Led7.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led7.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led7.TabIndex = 32
        '
        'Led8
        '
        Me.Led8.BackColor = System.Drawing.Color.Transparent
        Me.Led8.BlinkInterval = 500
        Me.Led8.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Led8.Label = StringDecoder.DecodeString(2001809301)
        Me.Led8.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.Led8.LedColor = System.Drawing.Color.Red
        Me.Led8.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.Led8.Location = New System.Drawing.Point(214, 163)
        Me.Led8.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led8.Name = StringDecoder.DecodeString(2001809248)
        Me.Led8.Renderer = Nothing
        Me.Led8.Size = New System.Drawing.Size(24, 35)
        Me.Led8.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led8.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led8.TabIndex = 31
        '
        'Led9
        '
        Me.Led9.BackColor = System.Drawing.Color.Transparent
        Me.Led9.BlinkInterval = 500
        Me.Led9.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Led9.Label = StringDecoder.DecodeString(2001809301)
        Me.Led9.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.Led9.LedColor = System.Drawing.Color.Red
        Me.Led9.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.Led9.Location = New System.Drawing.Point(124, 163)
        Me.Led9.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led9.Name = StringDecoder.DecodeString(2001809262)
        Me.Led9.Renderer = Nothing
        Me.Led9.Size = New System.Drawing.Size(24, 35)
        Me.Led9.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led9.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led9.TabIndex = 30
        '
        'Led10
        '
        Me.Led10.BackColor = System.Drawing.Color.Transparent
        Me.Led10.BlinkInterval = 500
        Me.Led10.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Led10.Label = StringDecoder.DecodeString(2001809301)
        Me.Led10.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.Led10.LedColor = System.Drawing.Color.Red
        Me.Led10.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.Led10.Location = New System.Drawing.Point(109, 204)
        Me.Led10.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led10.Name = StringDecoder.DecodeString(2001809181)
        Me.Led10.Renderer = Nothing
        Me.Led10.Size = New System.Drawing.Size(24, 35)
        Me.Led10.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led10.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led10.TabIndex = 26
        '
        'Led11
        '
        Me.Led11.BackColor = System.Drawing.Color.Transparent
        Me.Led11.BlinkInterval = 500
        Me.Led11.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Led11.Label = StringDecoder.DecodeString(2001809301)
        Me.Led11.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.Led11.LedColor = System.Drawing.Color.Red
        Me.Led11.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.Led11.Location = New System.Drawing.Point(94, 163)
        Me.Led11.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led11.Name = StringDecoder.DecodeString(2001819943)
        Me.Led11.Renderer = Nothing
        Me.Led11.Size = New System.Drawing.Size(24, 35)
        Me.Led11.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led11.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led11.TabIndex = 29
        '
        'Led12
        '
        Me.Led12.BackColor = System.Drawing.Color.Transparent
        Me.Led12.BlinkInterval = 500
        Me.Led12.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Led12.Label = StringDecoder.DecodeString(2001809301)
        Me.Led12.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.Led12.LedColor = System.Drawing.Color.Red
        Me.Led12.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.Led12.Location = New System.Drawing.Point(79, 204)
        Me.Led12.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led12.Name = StringDecoder.DecodeString(2001809160)
        Me.Led12.Renderer = Nothing
        Me.Led12.Size = New System.Drawing.Size(24, 35)
        Me.Led12.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led12.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led12.TabIndex = 28
        '
        'Led13
        '
        Me.Led13.BackColor = System.Drawing.Color.Transparent
        Me.Led13.BlinkInterval = 500
        Me.Led13.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Led13.Label = StringDecoder.DecodeString(2001809301)
        Me.Led13.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.Led13.LedColor = System.Drawing.Color.Red
        Me.Led13.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.Led13.Location = New System.Drawing.Point(64, 163)
        Me.Led13.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led13.Name = StringDecoder.DecodeString(2001826685)
        Me.Led13.Renderer = Nothing
        Me.Led13.Size = New System.Drawing.Size(24, 35)
        Me.Led13.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led13.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led13.TabIndex = 27
        '
        'Led14
        '
        Me.Led14.BackColor = System.Drawing.Color.Transparent
        Me.Led14.BlinkInterval = 500
        Me.Led14.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Led14.Label = StringDecoder.DecodeString(2001809301)
        Me.Led14.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.Led14.LedColor = System.Drawing.Color.Red
        Me.Led14.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.Led14.Location = New System.Drawing.Point(49, 204)
        Me.Led14.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led14.Name = StringDecoder.DecodeString(2001809207)
        Me.Led14.Renderer = Nothing
        Me.Led14.Size = New System.Drawing.Size(24, 35)
        Me.Led14.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led14.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led14.TabIndex = 26
        '
        'Led15
        '
        Me.Led15.BackColor = System.Drawing.Color.Transparent
        Me.Led15.BlinkInterval = 500
        Me.Led15.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Led15.Label = StringDecoder.DecodeString(2001809301)
        Me.Led15.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.Led15.LedColor = System.Drawing.Color.Red
        Me.Led15.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.Led15.Location = New System.Drawing.Point(19, 204)
        Me.Led15.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led15.Name = StringDecoder.DecodeString(2001819960)
        Me.Led15.Renderer = Nothing
        Me.Led15.Size = New System.Drawing.Size(24, 35)
        Me.Led15.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led15.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led15.TabIndex = 23
        '
        'Led16
        '
        Me.Led16.BackColor = System.Drawing.Color.Transparent
        Me.Led16.BlinkInterval = 500
        Me.Led16.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Led16.Label = StringDecoder.DecodeString(2001809301)
        Me.Led16.LabelPosition = LBSoft.IndustrialCtrls.Leds.LBLed.LedLabelPosition.Bottom
        Me.Led16.LedColor = System.Drawing.Color.Red
        Me.Led16.LedSize = New System.Drawing.SizeF(10.0!, 10.0!)
        Me.Led16.Location = New System.Drawing.Point(4, 163)
        Me.Led16.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Led16.Name = StringDecoder.DecodeString(2001819917)
        Me.Led16.Renderer = Nothing
        Me.Led16.Size = New System.Drawing.Size(24, 35)
        Me.Led16.State = LBSoft.IndustrialCtrls.Leds.LBLed.LedState.Off
        Me.Led16.Style = LBSoft.IndustrialCtrls.Leds.LBLed.LedStyle.Circle
        Me.Led16.TabIndex = 22
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.SubtitleLabel.Location = New System.Drawing.Point(3, 23)
        Me.SubtitleLabel.Name = StringDecoder.DecodeString(2001809411)
        Me.SubtitleLabel.Size = New System.Drawing.Size(127, 19)
        Me.SubtitleLabel.StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubtitleLabel.TabIndex = 2
        Me.SubtitleLabel.Target = Me.SubtitleLabel
        Me.SubtitleLabel.Values.Text = StringDecoder.DecodeString(2001809186)
        '
        'ProgressLabel
        '
        Me.ProgressLabel.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.ProgressLabel.Location = New System.Drawing.Point(3, 287)
        Me.ProgressLabel.Name = StringDecoder.DecodeString(2001813297)
        Me.ProgressLabel.Size = New System.Drawing.Size(51, 19)
        Me.ProgressLabel.StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressLabel.TabIndex = 17
        Me.ProgressLabel.Values.Text = StringDecoder.DecodeString(2001820253)
        '
        'SignalComboBox
        '
        Me.SignalComboBox.DataSource = Me.SignalBindingSource
        Me.SignalComboBox.DisplayMember = StringDecoder.DecodeString(2001817961)
        Me.SignalComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SignalComboBox.DropDownWidth = 129
        Me.SignalComboBox.Location = New System.Drawing.Point(4, 133)
        Me.SignalComboBox.Name = StringDecoder.DecodeString(2001805533)
        Me.SignalComboBox.Size = New System.Drawing.Size(437, 24)
        Me.SignalComboBox.StateCommon.ComboBox.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.SignalComboBox.StateCommon.ComboBox.Border.Rounding = 5
        Me.SignalComboBox.StateCommon.ComboBox.Content.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SignalComboBox.TabIndex = 23
        Me.SignalComboBox.ValueMember = StringDecoder.DecodeString(2001810230)
        '
        'SignalBindingSource
        '
        Me.SignalBindingSource.DataMember = StringDecoder.DecodeString(2001811109)
        Me.SignalBindingSource.DataSource = Me.SignalData
        '
        'SignalData
        '
        Me.SignalData.DataSetName = StringDecoder.DecodeString(2001807694)
        Me.SignalData.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'SignalPictureBox
        '
        Me.SignalPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.SignalPictureBox.ErrorImage = Nothing
        Me.SignalPictureBox.Image = CType(resources.GetObject(StringDecoder.DecodeString(2001820624)), System.Drawing.Image)
        Me.SignalPictureBox.InitialImage = Nothing
        Me.SignalPictureBox.Location = New System.Drawing.Point(261, 3)
        Me.SignalPictureBox.Name = StringDecoder.DecodeString(2001819985)
        Me.SignalPictureBox.Size = New System.Drawing.Size(180, 124)
        Me.SignalPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.SignalPictureBox.TabIndex = 1
        Me.SignalPictureBox.TabStop = False
        '
        'ActionButton1
        '
        Me.ActionButton1.Location = New System.Drawing.Point(268, 245)
        Me.ActionButton1.Name = StringDecoder.DecodeString(2001808118)
        Me.ActionButton1.Size = New System.Drawing.Size(173, 35)
        Me.ActionButton1.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.ActionButton1.StateCommon.Border.Rounding = 5
        Me.ActionButton1.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionButton1.TabIndex = 16
        Me.ActionButton1.Values.Text = StringDecoder.DecodeString(2001808109)
        Me.ActionButton1.Visible = False
        '
        'ActionButton2
        '
        Me.ActionButton2.Location = New System.Drawing.Point(268, 204)
        Me.ActionButton2.Name = StringDecoder.DecodeString(2001813283)
        Me.ActionButton2.Size = New System.Drawing.Size(173, 35)
        Me.ActionButton2.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.ActionButton2.StateCommon.Border.Rounding = 5
        Me.ActionButton2.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionButton2.TabIndex = 5
        Me.ActionButton2.Values.Text = StringDecoder.DecodeString(2001809623)
        '
        'ActionButton3
        '
        Me.ActionButton3.Location = New System.Drawing.Point(268, 163)
        Me.ActionButton3.Name = StringDecoder.DecodeString(2001826772)
        Me.ActionButton3.Size = New System.Drawing.Size(173, 35)
        Me.ActionButton3.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.ActionButton3.StateCommon.Border.Rounding = 5
        Me.ActionButton3.StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionButton3.TabIndex = 18
        Me.ActionButton3.Values.Text = StringDecoder.DecodeString(2001808095)
        '
        'ValueLabelTwo
        '
        Me.ValueLabelTwo.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.ValueLabelTwo.Location = New System.Drawing.Point(4, 108)
        Me.ValueLabelTwo.Name = StringDecoder.DecodeString(2001810327)
        Me.ValueLabelTwo.Size = New System.Drawing.Size(81, 19)
        Me.ValueLabelTwo.StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueLabelTwo.TabIndex = 24
        Me.ValueLabelTwo.Values.Text = StringDecoder.DecodeString(2001810310)
        Me.ValueLabelTwo.Visible = False
        '
        'ValueUpDownTwo
        '
        Me.ValueUpDownTwo.Location = New System.Drawing.Point(90, 105)
        Me.ValueUpDownTwo.Maximum = New Decimal(New Integer() {111, 0, 0, 0})
        Me.ValueUpDownTwo.Name = StringDecoder.DecodeString(2001810405)
        Me.ValueUpDownTwo.Size = New System.Drawing.Size(66, 25)
        Me.ValueUpDownTwo.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.ValueUpDownTwo.StateCommon.Border.Rounding = 5
        Me.ValueUpDownTwo.StateCommon.Content.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueUpDownTwo.TabIndex = 25
        Me.ValueUpDownTwo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ValueUpDownTwo.Value = New Decimal(New Integer() {2, 0, 0, 0})
        Me.ValueUpDownTwo.Visible = False
        '
        'ValueLabelOne
        '
        Me.ValueLabelOne.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.ValueLabelOne.Location = New System.Drawing.Point(21, 77)
        Me.ValueLabelOne.Name = StringDecoder.DecodeString(2001807961)
        Me.ValueLabelOne.Size = New System.Drawing.Size(66, 19)
        Me.ValueLabelOne.StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueLabelOne.TabIndex = 5
        Me.ValueLabelOne.Values.Text = StringDecoder.DecodeString(2001809426)
        '
        'ValueUpDownOne
        '
        Me.ValueUpDownOne.Location = New System.Drawing.Point(90, 74)
        Me.ValueUpDownOne.Maximum = New Decimal(New Integer() {111, 0, 0, 0})
        Me.ValueUpDownOne.Name = StringDecoder.DecodeString(2001809520)
        Me.ValueUpDownOne.Size = New System.Drawing.Size(66, 25)
        Me.ValueUpDownOne.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.ValueUpDownOne.StateCommon.Border.Rounding = 5
        Me.ValueUpDownOne.StateCommon.Content.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueUpDownOne.TabIndex = 6
        Me.ValueUpDownOne.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ValueUpDownOne.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ProgressBarMain
        '
        Me.ProgressBarMain.BackColor = System.Drawing.Color.Transparent
        Me.ProgressBarMain.EndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.ProgressBarMain.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001812894), 9.0!)
        Me.ProgressBarMain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ProgressBarMain.Location = New System.Drawing.Point(3, 312)
        Me.ProgressBarMain.Name = StringDecoder.DecodeString(2001809611)
        Me.ProgressBarMain.Size = New System.Drawing.Size(438, 19)
        Me.ProgressBarMain.StartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.ProgressBarMain.TabIndex = 15
        '
        'TitleLabel
        '
        Me.TitleLabel.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.TitleLabel.Location = New System.Drawing.Point(3, 3)
        Me.TitleLabel.Name = StringDecoder.DecodeString(2001809599)
        Me.TitleLabel.Size = New System.Drawing.Size(85, 23)
        Me.TitleLabel.StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.TabIndex = 6
        Me.TitleLabel.Values.Text = StringDecoder.DecodeString(2001819533)
        '
        'ItemBindingSource
        '
        Me.ItemBindingSource.DataMember = StringDecoder.DecodeString(2001811401)
        Me.ItemBindingSource.DataSource = Me.GroupBindingSource
        '
        'GroupBindingSource
        '
        Me.GroupBindingSource.DataMember = StringDecoder.DecodeString(2001811222)
        Me.GroupBindingSource.DataSource = Me.MasterBindingSource
        '
        'MasterBindingSource
        '
        Me.MasterBindingSource.DataMember = StringDecoder.DecodeString(2001810711)
        Me.MasterBindingSource.DataSource = Me.SignalData
        '
        'WorkerOne
        '
        Me.WorkerOne.WorkerReportsProgress = True
        Me.WorkerOne.WorkerSupportsCancellation = True
        '
        'WorkerTwo
        '
        Me.WorkerTwo.WorkerReportsProgress = True
        Me.WorkerTwo.WorkerSupportsCancellation = True
        '
        'WorkerThree
        '
        Me.WorkerThree.WorkerReportsProgress = True
        Me.WorkerThree.WorkerSupportsCancellation = True
        '
        'OptionsPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.MainGroup)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = StringDecoder.DecodeString(2001819533)
        Me.Size = New System.Drawing.Size(452, 342)
        CType(Me.MainGroup.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainGroup.Panel.ResumeLayout(False)
        Me.MainGroup.Panel.PerformLayout()
        CType(Me.MainGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainGroup.ResumeLayout(False)
        CType(Me.ModePanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ModePanel.ResumeLayout(False)
        Me.ModePanel.PerformLayout()
        CType(Me.BitPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BitPanel.ResumeLayout(False)
        Me.BitPanel.PerformLayout()
        CType(Me.RowTwoPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RowTwoPanel.ResumeLayout(False)
        Me.RowTwoPanel.PerformLayout()
        CType(Me.RowOnePanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RowOnePanel.ResumeLayout(False)
        Me.RowOnePanel.PerformLayout()
        CType(Me.SignalComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SignalBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SignalData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SignalPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MasterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBindingSource.Sort = StringDecoder.DecodeString(2001805556)
        Me.MasterBindingSource.Sort = StringDecoder.DecodeString(2001805556)
        Me.ResumeLayout(False)

    End Sub
End Class
