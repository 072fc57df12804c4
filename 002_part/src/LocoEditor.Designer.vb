Partial Friend NotInheritable Class LocoEditor
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
        'Windows フォーム デザイナーを使用して変更できます。  
        'コード エディターを使って変更しないでください。
        Me._components = New System.ComponentModel.Container()
        SetLayoutTable(New System.Windows.Forms.TableLayoutPanel())
        SetGridPanel(New ComponentFactory.Krypton.Toolkit.KryptonPanel())
        SetGrid(New ComponentFactory.Krypton.Toolkit.KryptonDataGridView())
        SetIndexColumn(New System.Windows.Forms.DataGridViewTextBoxColumn())
        SetNameColumn(New System.Windows.Forms.DataGridViewTextBoxColumn())
        SetTypeColumn(New System.Windows.Forms.DataGridViewTextBoxColumn())
        SetValueColumn(New System.Windows.Forms.DataGridViewTextBoxColumn())
        SetLabelColumn(New System.Windows.Forms.DataGridViewTextBoxColumn())
        SetActiveColumn(New System.Windows.Forms.DataGridViewCheckBoxColumn())
        SetAddressColumn(New System.Windows.Forms.DataGridViewTextBoxColumn())
        SetBlockColumn(New System.Windows.Forms.DataGridViewTextBoxColumn())
        SetRecordSource(New System.Windows.Forms.BindingSource(Me._components))
        SetDataSet(New RMXPCZ.RMXDataDataSet())
        SetTopPanel(New ComponentFactory.Krypton.Toolkit.KryptonPanel())
        SetButton1(New ComponentFactory.Krypton.Toolkit.KryptonButton())
        SetButton2(New ComponentFactory.Krypton.Toolkit.KryptonButton())
        SetButton3(New ComponentFactory.Krypton.Toolkit.KryptonButton())
        SetButton4(New ComponentFactory.Krypton.Toolkit.KryptonButton())
        SetButton5(New ComponentFactory.Krypton.Toolkit.KryptonButton())
        SetButton6(New ComponentFactory.Krypton.Toolkit.KryptonButton())
        SetGroup1(New ComponentFactory.Krypton.Toolkit.KryptonGroup())
        SetInnerGroup1(New ComponentFactory.Krypton.Toolkit.KryptonGroup())
        SetCheckBox1(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox2(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox3(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox4(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox5(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox6(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox7(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox8(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox9(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox10(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox11(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox12(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetLabel1(New ComponentFactory.Krypton.Toolkit.KryptonLabel())
        SetGroup2(New ComponentFactory.Krypton.Toolkit.KryptonGroup())
        SetInnerGroup2(New ComponentFactory.Krypton.Toolkit.KryptonGroup())
        SetNumericUpDown1(New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown())
        SetNumericUpDown2(New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown())
        SetLabel2(New ComponentFactory.Krypton.Toolkit.KryptonLabel())
        SetLabel3(New ComponentFactory.Krypton.Toolkit.KryptonLabel())
        SetLabel4(New ComponentFactory.Krypton.Toolkit.KryptonLabel())
        SetGroup3(New ComponentFactory.Krypton.Toolkit.KryptonGroup())
        SetInnerGroup3(New ComponentFactory.Krypton.Toolkit.KryptonGroup())
        SetCheckBox13(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox14(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox15(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox16(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox17(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox18(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox19(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox20(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox21(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetCheckBox22(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetLabel5(New ComponentFactory.Krypton.Toolkit.KryptonLabel())
        SetNumericUpDown3(New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown())
        SetLabel6(New ComponentFactory.Krypton.Toolkit.KryptonLabel())
        SetGroup4(New ComponentFactory.Krypton.Toolkit.KryptonGroup())
        SetInnerGroup4(New ComponentFactory.Krypton.Toolkit.KryptonGroup())
        SetNumericUpDown4(New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown())
        SetCheckBox23(New ComponentFactory.Krypton.Toolkit.KryptonCheckBox())
        SetComboBox1(New ComponentFactory.Krypton.Toolkit.KryptonComboBox())
        SetLookupSource(New System.Windows.Forms.BindingSource(Me._components))
        SetNumericUpDown5(New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown())
        SetTextBox1(New ComponentFactory.Krypton.Toolkit.KryptonTextBox())
        SetLabel7(New ComponentFactory.Krypton.Toolkit.KryptonLabel())
        SetLabel8(New ComponentFactory.Krypton.Toolkit.KryptonLabel())
        SetLabel9(New ComponentFactory.Krypton.Toolkit.KryptonLabel())
        SetLabel10(New ComponentFactory.Krypton.Toolkit.KryptonLabel())
        SetLabel11(New ComponentFactory.Krypton.Toolkit.KryptonLabel())
        SetScheduleControl(New MonthlyScheduleControl())
        SetComponentBundle(New ComponentBundle())
        SetBindingHost(New BindingHost())
        GetLayoutTable().SuspendLayout()
        CType(GetGridPanel(), System.ComponentModel.ISupportInitialize).BeginInit()
        GetGridPanel().SuspendLayout()
        CType(GetGrid(), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GetRecordSource(), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GetDataSet(), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GetTopPanel(), System.ComponentModel.ISupportInitialize).BeginInit()
        GetTopPanel().SuspendLayout()
        CType(GetGroup1(), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GetGroup1().Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        GetGroup1().Panel.SuspendLayout()
        GetGroup1().SuspendLayout()
        CType(GetInnerGroup1(), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GetInnerGroup1().Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        GetInnerGroup1().Panel.SuspendLayout()
        GetInnerGroup1().SuspendLayout()
        CType(GetGroup2(), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GetGroup2().Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        GetGroup2().Panel.SuspendLayout()
        GetGroup2().SuspendLayout()
        CType(GetInnerGroup2(), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GetInnerGroup2().Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        GetInnerGroup2().Panel.SuspendLayout()
        GetInnerGroup2().SuspendLayout()
        CType(GetGroup3(), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GetGroup3().Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        GetGroup3().Panel.SuspendLayout()
        GetGroup3().SuspendLayout()
        CType(GetInnerGroup3(), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GetInnerGroup3().Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        GetInnerGroup3().Panel.SuspendLayout()
        GetInnerGroup3().SuspendLayout()
        CType(GetGroup4(), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GetGroup4().Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        GetGroup4().Panel.SuspendLayout()
        GetGroup4().SuspendLayout()
        CType(GetInnerGroup4(), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GetInnerGroup4().Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        GetInnerGroup4().Panel.SuspendLayout()
        GetInnerGroup4().SuspendLayout()
        CType(GetComboBox1(), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GetLookupSource(), System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()

        GetLayoutTable().AutoSize = True
        GetLayoutTable().ColumnCount = 1
        GetLayoutTable().ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        GetLayoutTable().Controls.Add(GetGridPanel(), 0, 1)
        GetLayoutTable().Controls.Add(GetTopPanel(), 0, 0)
        GetLayoutTable().Dock = System.Windows.Forms.DockStyle.Fill
        GetLayoutTable().Location = New System.Drawing.Point(0, 0)
        GetLayoutTable().Name = StringDecoder.DecodeString(2001815538)
        GetLayoutTable().RowCount = 2
        GetLayoutTable().RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 330.0!))
        GetLayoutTable().RowStyles.Add(New System.Windows.Forms.RowStyle())
        GetLayoutTable().Size = New System.Drawing.Size(956, 473)
        GetLayoutTable().TabIndex = 0

        GetGridPanel().Controls.Add(GetGrid())
        GetGridPanel().Dock = System.Windows.Forms.DockStyle.Fill
        GetGridPanel().Location = New System.Drawing.Point(3, 333)
        GetGridPanel().Name = StringDecoder.DecodeString(2001817370)
        GetGridPanel().PanelBackStyle = CType(34, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        GetGridPanel().Size = New System.Drawing.Size(950, 137)
        GetGridPanel().TabIndex = 11

        GetGrid().AllowUserToAddRows = False
        GetGrid().AllowUserToDeleteRows = False
        GetGrid().AllowUserToResizeColumns = False
        GetGrid().AllowUserToResizeRows = False
        GetGrid().AutoGenerateColumns = False
        GetGrid().Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {GetIndexColumn(), GetNameColumn(), GetTypeColumn(), GetValueColumn(), GetLabelColumn(), GetActiveColumn(), GetAddressColumn(), GetBlockColumn()})
        GetGrid().DataSource = GetRecordSource()
        GetGrid().Dock = System.Windows.Forms.DockStyle.Fill
        GetGrid().EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        GetGrid().GridStyles.Style = ComponentFactory.Krypton.Toolkit.DataGridViewStyle.Sheet
        GetGrid().GridStyles.StyleBackground = CType(44, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        GetGrid().GridStyles.StyleColumn = ComponentFactory.Krypton.Toolkit.GridStyle.Sheet
        GetGrid().GridStyles.StyleDataCells = ComponentFactory.Krypton.Toolkit.GridStyle.Sheet
        GetGrid().GridStyles.StyleRow = ComponentFactory.Krypton.Toolkit.GridStyle.Sheet
        GetGrid().HideOuterBorders = True
        GetGrid().Location = New System.Drawing.Point(0, 0)
        GetGrid().MultiSelect = False
        GetGrid().Name = StringDecoder.DecodeString(2001815530)
        GetGrid().ReadOnly = True
        GetGrid().RowHeadersVisible = False
        GetGrid().RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        GetGrid().RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetGrid().SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        GetGrid().ShowCellErrors = False
        GetGrid().ShowCellToolTips = False
        GetGrid().ShowEditingIcon = False
        GetGrid().ShowRowErrors = False
        GetGrid().Size = New System.Drawing.Size(950, 137)
        GetGrid().StateCommon.Background.Color1 = System.Drawing.Color.Transparent
        GetGrid().StateCommon.BackStyle = CType(44, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        GetGrid().StateCommon.HeaderColumn.Content.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetGrid().TabIndex = 1

        GetIndexColumn().AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        GetIndexColumn().DataPropertyName = StringDecoder.DecodeString(2001815437)
        GetIndexColumn().HeaderText = StringDecoder.DecodeString(2001815476)
        GetIndexColumn().Name = StringDecoder.DecodeString(2001815458)
        GetIndexColumn().ReadOnly = True
        GetIndexColumn().Width = 94

        GetNameColumn().AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        GetNameColumn().DataPropertyName = StringDecoder.DecodeString(2001815365)
        GetNameColumn().HeaderText = StringDecoder.DecodeString(2001817961)
        GetNameColumn().Name = StringDecoder.DecodeString(2001815374)
        GetNameColumn().ReadOnly = True
        GetNameColumn().Width = 81

        GetTypeColumn().AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        GetTypeColumn().DataPropertyName = StringDecoder.DecodeString(2001815313)
        GetTypeColumn().HeaderText = StringDecoder.DecodeString(2001815324)
        GetTypeColumn().Name = StringDecoder.DecodeString(2001815311)
        GetTypeColumn().ReadOnly = True
        GetTypeColumn().Width = 123

        GetValueColumn().AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        GetValueColumn().DataPropertyName = StringDecoder.DecodeString(2001815342)
        GetValueColumn().HeaderText = StringDecoder.DecodeString(2001828059)
        GetValueColumn().Name = StringDecoder.DecodeString(2001828047)
        GetValueColumn().ReadOnly = True
        GetValueColumn().Width = 145

        GetLabelColumn().AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        GetLabelColumn().DataPropertyName = StringDecoder.DecodeString(2001828078)
        GetLabelColumn().HeaderText = StringDecoder.DecodeString(2001827993)
        GetLabelColumn().Name = StringDecoder.DecodeString(2001827976)
        GetLabelColumn().ReadOnly = True
        GetLabelColumn().Width = 117

        GetActiveColumn().AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        GetActiveColumn().DataPropertyName = StringDecoder.DecodeString(2001828011)
        GetActiveColumn().HeaderText = StringDecoder.DecodeString(2001827931)
        GetActiveColumn().Name = StringDecoder.DecodeString(2001827917)
        GetActiveColumn().ReadOnly = True
        GetActiveColumn().Width = 97

        GetAddressColumn().DataPropertyName = StringDecoder.DecodeString(2001827950)
        GetAddressColumn().HeaderText = StringDecoder.DecodeString(2001827869)
        GetAddressColumn().Name = StringDecoder.DecodeString(2001827950)
        GetAddressColumn().ReadOnly = True
        GetAddressColumn().Width = 150

        GetBlockColumn().AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        GetBlockColumn().HeaderText = String.Empty
        GetBlockColumn().Name = StringDecoder.DecodeString(2001827892)
        GetBlockColumn().ReadOnly = True

        GetRecordSource().DataMember = StringDecoder.DecodeString(2001827872)
        GetRecordSource().DataSource = GetDataSet()

        GetDataSet().DataSetName = StringDecoder.DecodeString(2001827886)
        GetDataSet().SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

        GetTopPanel().Controls.Add(GetButton1())
        GetTopPanel().Controls.Add(GetButton2())
        GetTopPanel().Controls.Add(GetButton3())
        GetTopPanel().Controls.Add(GetButton4())
        GetTopPanel().Controls.Add(GetButton5())
        GetTopPanel().Controls.Add(GetButton6())
        GetTopPanel().Controls.Add(GetGroup1())
        GetTopPanel().Controls.Add(GetGroup2())
        GetTopPanel().Controls.Add(GetGroup3())
        GetTopPanel().Controls.Add(GetGroup4())
        GetTopPanel().Controls.Add(GetScheduleControl())
        GetTopPanel().Location = New System.Drawing.Point(3, 3)
        GetTopPanel().Name = StringDecoder.DecodeString(2001820093)
        GetTopPanel().RightToLeft = System.Windows.Forms.RightToLeft.No
        GetTopPanel().Size = New System.Drawing.Size(950, 324)
        GetTopPanel().TabIndex = 0

        GetButton1().Enabled = False
        GetButton1().Location = New System.Drawing.Point(3, 266)
        GetButton1().Name = StringDecoder.DecodeString(2001828293)
        GetButton1().RightToLeft = System.Windows.Forms.RightToLeft.No
        GetButton1().Size = New System.Drawing.Size(113, 35)
        GetButton1().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetButton1().StateCommon.Border.Rounding = 5
        GetButton1().StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetButton1().TabIndex = 10
        GetButton1().Values.Text = StringDecoder.DecodeString(2001828344)

        GetButton2().Enabled = False
        GetButton2().Location = New System.Drawing.Point(3, 168)
        GetButton2().Name = StringDecoder.DecodeString(2001828333)
        GetButton2().Size = New System.Drawing.Size(113, 35)
        GetButton2().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetButton2().StateCommon.Border.Rounding = 5
        GetButton2().StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetButton2().TabIndex = 9
        GetButton2().Values.Text = StringDecoder.DecodeString(2001828224)

        GetButton3().Enabled = False
        GetButton3().Location = New System.Drawing.Point(3, 127)
        GetButton3().Name = StringDecoder.DecodeString(2001828276)
        GetButton3().Size = New System.Drawing.Size(113, 35)
        GetButton3().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetButton3().StateCommon.Border.Rounding = 5
        GetButton3().StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetButton3().TabIndex = 8
        GetButton3().Values.Text = StringDecoder.DecodeString(2001820293)

        GetButton4().Enabled = False
        GetButton4().Location = New System.Drawing.Point(3, 86)
        GetButton4().Name = StringDecoder.DecodeString(2001828269)
        GetButton4().Size = New System.Drawing.Size(113, 35)
        GetButton4().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetButton4().StateCommon.Border.Rounding = 5
        GetButton4().StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetButton4().TabIndex = 7
        GetButton4().Values.Text = StringDecoder.DecodeString(2001828162)

        GetButton5().Enabled = False
        GetButton5().Location = New System.Drawing.Point(3, 45)
        GetButton5().Name = StringDecoder.DecodeString(2001828212)
        GetButton5().Size = New System.Drawing.Size(113, 35)
        GetButton5().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetButton5().StateCommon.Border.Rounding = 5
        GetButton5().StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetButton5().TabIndex = 6
        GetButton5().Values.Text = StringDecoder.DecodeString(2001828203)

        GetButton6().Enabled = False
        GetButton6().Location = New System.Drawing.Point(3, 4)
        GetButton6().Name = StringDecoder.DecodeString(2001828126)
        GetButton6().Size = New System.Drawing.Size(113, 35)
        GetButton6().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetButton6().StateCommon.Border.Rounding = 5
        GetButton6().StateCommon.Content.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetButton6().TabIndex = 5
        GetButton6().Values.Text = StringDecoder.DecodeString(2001828146)

        GetGroup1().GroupBackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        GetGroup1().Location = New System.Drawing.Point(329, 197)
        GetGroup1().Name = StringDecoder.DecodeString(2001828131)
        GetGroup1().Panel.AutoScroll = True
        GetGroup1().Panel.Controls.Add(GetInnerGroup1())
        GetGroup1().Panel.Controls.Add(GetLabel1())
        GetGroup1().Size = New System.Drawing.Size(300, 105)
        GetGroup1().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetGroup1().StateCommon.Border.Rounding = 8
        GetGroup1().StateCommon.Border.Width = 2
        GetGroup1().TabIndex = 4

        GetInnerGroup1().Enabled = False
        GetInnerGroup1().GroupBackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        GetInnerGroup1().Location = New System.Drawing.Point(-5, 33)
        GetInnerGroup1().Name = StringDecoder.DecodeString(2001828567)
        GetInnerGroup1().Panel.Controls.Add(GetCheckBox1())
        GetInnerGroup1().Panel.Controls.Add(GetCheckBox2())
        GetInnerGroup1().Panel.Controls.Add(GetCheckBox3())
        GetInnerGroup1().Panel.Controls.Add(GetCheckBox4())
        GetInnerGroup1().Panel.Controls.Add(GetCheckBox5())
        GetInnerGroup1().Panel.Controls.Add(GetCheckBox6())
        GetInnerGroup1().Panel.Controls.Add(GetCheckBox7())
        GetInnerGroup1().Panel.Controls.Add(GetCheckBox8())
        GetInnerGroup1().Panel.Controls.Add(GetCheckBox9())
        GetInnerGroup1().Panel.Controls.Add(GetCheckBox10())
        GetInnerGroup1().Panel.Controls.Add(GetCheckBox11())
        GetInnerGroup1().Panel.Controls.Add(GetCheckBox12())
        GetInnerGroup1().Size = New System.Drawing.Size(292, 56)
        GetInnerGroup1().StateCommon.Border.Draw = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        GetInnerGroup1().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetInnerGroup1().TabIndex = 16

        GetCheckBox1().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001828601), True))
        GetCheckBox1().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox1().Location = New System.Drawing.Point(242, 28)
        GetCheckBox1().Name = StringDecoder.DecodeString(2001828579)
        GetCheckBox1().Size = New System.Drawing.Size(49, 19)
        GetCheckBox1().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox1().TabIndex = 15
        GetCheckBox1().Values.Text = StringDecoder.DecodeString(2001828601)

        GetCheckBox2().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001828506), True))
        GetCheckBox2().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox2().Location = New System.Drawing.Point(195, 28)
        GetCheckBox2().Name = StringDecoder.DecodeString(2001828484)
        GetCheckBox2().Size = New System.Drawing.Size(49, 19)
        GetCheckBox2().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox2().TabIndex = 14
        GetCheckBox2().Values.Text = StringDecoder.DecodeString(2001828506)

        GetCheckBox3().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001828543), True))
        GetCheckBox3().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox3().Location = New System.Drawing.Point(242, 3)
        GetCheckBox3().Name = StringDecoder.DecodeString(2001828518)
        GetCheckBox3().Size = New System.Drawing.Size(41, 19)
        GetCheckBox3().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox3().TabIndex = 9
        GetCheckBox3().Values.Text = StringDecoder.DecodeString(2001828543)

        GetCheckBox4().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001828446), True))
        GetCheckBox4().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox4().Location = New System.Drawing.Point(195, 3)
        GetCheckBox4().Name = StringDecoder.DecodeString(2001828425)
        GetCheckBox4().Size = New System.Drawing.Size(41, 19)
        GetCheckBox4().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox4().TabIndex = 8
        GetCheckBox4().Values.Text = StringDecoder.DecodeString(2001828446)

        GetCheckBox5().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001828449), True))
        GetCheckBox5().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox5().Location = New System.Drawing.Point(148, 28)
        GetCheckBox5().Name = StringDecoder.DecodeString(2001828459)
        GetCheckBox5().Size = New System.Drawing.Size(49, 19)
        GetCheckBox5().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox5().TabIndex = 13
        GetCheckBox5().Values.Text = StringDecoder.DecodeString(2001828449)

        GetCheckBox6().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001828354), True))
        GetCheckBox6().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox6().Location = New System.Drawing.Point(148, 3)
        GetCheckBox6().Name = StringDecoder.DecodeString(2001828365)
        GetCheckBox6().Size = New System.Drawing.Size(41, 19)
        GetCheckBox6().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox6().TabIndex = 6
        GetCheckBox6().Values.Text = StringDecoder.DecodeString(2001828354)

        GetCheckBox7().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001828389), True))
        GetCheckBox7().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox7().Location = New System.Drawing.Point(101, 28)
        GetCheckBox7().Name = StringDecoder.DecodeString(2001828396)
        GetCheckBox7().Size = New System.Drawing.Size(41, 19)
        GetCheckBox7().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox7().TabIndex = 12
        GetCheckBox7().Values.Text = StringDecoder.DecodeString(2001828389)

        GetCheckBox8().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001828804), True))
        GetCheckBox8().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox8().Location = New System.Drawing.Point(101, 3)
        GetCheckBox8().Name = StringDecoder.DecodeString(2001828815)
        GetCheckBox8().Size = New System.Drawing.Size(41, 19)
        GetCheckBox8().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox8().TabIndex = 4
        GetCheckBox8().Values.Text = StringDecoder.DecodeString(2001828804)

        GetCheckBox9().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001828839), True))
        GetCheckBox9().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox9().Location = New System.Drawing.Point(54, 28)
        GetCheckBox9().Name = StringDecoder.DecodeString(2001828846)
        GetCheckBox9().Size = New System.Drawing.Size(41, 19)
        GetCheckBox9().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox9().TabIndex = 11
        GetCheckBox9().Values.Text = StringDecoder.DecodeString(2001828839)

        GetCheckBox10().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001828742), True))
        GetCheckBox10().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox10().Location = New System.Drawing.Point(7, 28)
        GetCheckBox10().Name = StringDecoder.DecodeString(2001828785)
        GetCheckBox10().Size = New System.Drawing.Size(41, 19)
        GetCheckBox10().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox10().TabIndex = 10
        GetCheckBox10().Values.Text = StringDecoder.DecodeString(2001828742)

        GetCheckBox11().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001828777), True))
        GetCheckBox11().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox11().Location = New System.Drawing.Point(54, 3)
        GetCheckBox11().Name = StringDecoder.DecodeString(2001828688)
        GetCheckBox11().Size = New System.Drawing.Size(41, 19)
        GetCheckBox11().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox11().TabIndex = 2
        GetCheckBox11().Values.Text = StringDecoder.DecodeString(2001828777)

        GetCheckBox12().AutoCheck = False
        GetCheckBox12().Checked = True
        GetCheckBox12().CheckState = System.Windows.Forms.CheckState.Checked
        GetCheckBox12().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox12().Location = New System.Drawing.Point(7, 3)
        GetCheckBox12().Name = StringDecoder.DecodeString(2001828680)
        GetCheckBox12().Size = New System.Drawing.Size(41, 19)
        GetCheckBox12().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox12().TabIndex = 7
        GetCheckBox12().Values.Text = StringDecoder.DecodeString(2001828704)

        GetLabel1().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetLabel1().Location = New System.Drawing.Point(3, 3)
        GetLabel1().Name = StringDecoder.DecodeString(2001821453)
        GetLabel1().Size = New System.Drawing.Size(143, 23)
        GetLabel1().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetLabel1().TabIndex = 0
        GetLabel1().Values.Text = StringDecoder.DecodeString(2001828715)

        GetGroup2().GroupBackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        GetGroup2().Location = New System.Drawing.Point(122, 197)
        GetGroup2().Name = StringDecoder.DecodeString(2001818032)
        GetGroup2().Panel.AutoScroll = True
        GetGroup2().Panel.Controls.Add(GetInnerGroup2())
        GetGroup2().Panel.Controls.Add(GetLabel2())
        GetGroup2().Panel.Controls.Add(GetLabel3())
        GetGroup2().Panel.Controls.Add(GetLabel4())
        GetGroup2().Size = New System.Drawing.Size(196, 105)
        GetGroup2().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetGroup2().StateCommon.Border.Rounding = 8
        GetGroup2().StateCommon.Border.Width = 2
        GetGroup2().TabIndex = 3

        GetInnerGroup2().Enabled = False
        GetInnerGroup2().GroupBackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        GetInnerGroup2().Location = New System.Drawing.Point(112, 26)
        GetInnerGroup2().Name = StringDecoder.DecodeString(2001828609)
        GetInnerGroup2().Panel.Controls.Add(GetNumericUpDown1())
        GetInnerGroup2().Panel.Controls.Add(GetNumericUpDown2())
        GetInnerGroup2().Size = New System.Drawing.Size(60, 66)
        GetInnerGroup2().StateCommon.Border.Draw = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        GetInnerGroup2().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetInnerGroup2().TabIndex = 15

        GetNumericUpDown1().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828663), GetRecordSource(), StringDecoder.DecodeString(2001828643), True))
        GetNumericUpDown1().Location = New System.Drawing.Point(7, 37)
        GetNumericUpDown1().Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        GetNumericUpDown1().Name = StringDecoder.DecodeString(2001829076)
        GetNumericUpDown1().Size = New System.Drawing.Size(46, 25)
        GetNumericUpDown1().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetNumericUpDown1().StateCommon.Border.Rounding = 5
        GetNumericUpDown1().StateCommon.Content.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetNumericUpDown1().TabIndex = 4
        GetNumericUpDown1().TextAlign = System.Windows.Forms.HorizontalAlignment.Center

        GetNumericUpDown2().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828663), GetRecordSource(), StringDecoder.DecodeString(2001829117), True))
        GetNumericUpDown2().Location = New System.Drawing.Point(7, 6)
        GetNumericUpDown2().Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        GetNumericUpDown2().Name = StringDecoder.DecodeString(2001829102)
        GetNumericUpDown2().Size = New System.Drawing.Size(46, 25)
        GetNumericUpDown2().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetNumericUpDown2().StateCommon.Border.Rounding = 5
        GetNumericUpDown2().StateCommon.Content.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetNumericUpDown2().TabIndex = 2
        GetNumericUpDown2().TextAlign = System.Windows.Forms.HorizontalAlignment.Center

        GetLabel2().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetLabel2().Location = New System.Drawing.Point(4, 58)
        GetLabel2().Name = StringDecoder.DecodeString(2001829047)
        GetLabel2().Size = New System.Drawing.Size(90, 19)
        GetLabel2().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetLabel2().TabIndex = 14
        GetLabel2().Values.Text = StringDecoder.DecodeString(2001829034)

        GetLabel3().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetLabel3().Location = New System.Drawing.Point(4, 33)
        GetLabel3().Name = StringDecoder.DecodeString(2001828956)
        GetLabel3().Size = New System.Drawing.Size(110, 19)
        GetLabel3().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetLabel3().TabIndex = 13
        GetLabel3().Values.Text = StringDecoder.DecodeString(2001828976)

        GetLabel4().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetLabel4().Location = New System.Drawing.Point(3, 3)
        GetLabel4().Name = StringDecoder.DecodeString(2001817709)
        GetLabel4().Size = New System.Drawing.Size(149, 23)
        GetLabel4().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetLabel4().TabIndex = 0
        GetLabel4().Values.Text = StringDecoder.DecodeString(2001828967)

        GetGroup3().GroupBackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        GetGroup3().Location = New System.Drawing.Point(356, 4)
        GetGroup3().Name = StringDecoder.DecodeString(2001817817)
        GetGroup3().Panel.AutoScroll = True
        GetGroup3().Panel.Controls.Add(GetInnerGroup3())
        GetGroup3().Panel.Controls.Add(GetLabel5())
        GetGroup3().Panel.Controls.Add(GetNumericUpDown3())
        GetGroup3().Panel.Controls.Add(GetLabel6())
        GetGroup3().Size = New System.Drawing.Size(273, 187)
        GetGroup3().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetGroup3().StateCommon.Border.Rounding = 8
        GetGroup3().StateCommon.Border.Width = 2
        GetGroup3().TabIndex = 2

        GetInnerGroup3().Enabled = False
        GetInnerGroup3().GroupBackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        GetInnerGroup3().Location = New System.Drawing.Point(-5, 57)
        GetInnerGroup3().Name = StringDecoder.DecodeString(2001828892)
        GetInnerGroup3().Panel.Controls.Add(GetCheckBox13())
        GetInnerGroup3().Panel.Controls.Add(GetCheckBox14())
        GetInnerGroup3().Panel.Controls.Add(GetCheckBox15())
        GetInnerGroup3().Panel.Controls.Add(GetCheckBox16())
        GetInnerGroup3().Panel.Controls.Add(GetCheckBox17())
        GetInnerGroup3().Panel.Controls.Add(GetCheckBox18())
        GetInnerGroup3().Panel.Controls.Add(GetCheckBox19())
        GetInnerGroup3().Panel.Controls.Add(GetCheckBox20())
        GetInnerGroup3().Panel.Controls.Add(GetCheckBox21())
        GetInnerGroup3().Panel.Controls.Add(GetCheckBox22())
        GetInnerGroup3().Size = New System.Drawing.Size(265, 106)
        GetInnerGroup3().StateCommon.Border.Draw = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        GetInnerGroup3().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetInnerGroup3().TabIndex = 19

        GetCheckBox13().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001816164), True))
        GetCheckBox13().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox13().Location = New System.Drawing.Point(205, 78)
        GetCheckBox13().Name = StringDecoder.DecodeString(2001828918)
        GetCheckBox13().Size = New System.Drawing.Size(59, 19)
        GetCheckBox13().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox13().TabIndex = 18
        GetCheckBox13().Values.Text = StringDecoder.DecodeString(2001816164)

        GetCheckBox14().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001829328), True))
        GetCheckBox14().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox14().Location = New System.Drawing.Point(7, 3)
        GetCheckBox14().Name = StringDecoder.DecodeString(2001829343)
        GetCheckBox14().Size = New System.Drawing.Size(68, 19)
        GetCheckBox14().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox14().TabIndex = 4
        GetCheckBox14().Values.Text = StringDecoder.DecodeString(2001829371)

        GetCheckBox15().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001829353), True))
        GetCheckBox15().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox15().Location = New System.Drawing.Point(7, 28)
        GetCheckBox15().Name = StringDecoder.DecodeString(2001829268)
        GetCheckBox15().Size = New System.Drawing.Size(84, 19)
        GetCheckBox15().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox15().TabIndex = 6
        GetCheckBox15().Values.Text = StringDecoder.DecodeString(2001829296)

        GetCheckBox16().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001816249), True))
        GetCheckBox16().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox16().Location = New System.Drawing.Point(7, 53)
        GetCheckBox16().Name = StringDecoder.DecodeString(2001829280)
        GetCheckBox16().Size = New System.Drawing.Size(62, 19)
        GetCheckBox16().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox16().TabIndex = 8
        GetCheckBox16().Values.Text = StringDecoder.DecodeString(2001816249)

        GetCheckBox17().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001816226), True))
        GetCheckBox17().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox17().Location = New System.Drawing.Point(75, 53)
        GetCheckBox17().Name = StringDecoder.DecodeString(2001829210)
        GetCheckBox17().Size = New System.Drawing.Size(59, 19)
        GetCheckBox17().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox17().TabIndex = 10
        GetCheckBox17().Values.Text = StringDecoder.DecodeString(2001816226)

        GetCheckBox18().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001816239), True))
        GetCheckBox18().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox18().Location = New System.Drawing.Point(140, 53)
        GetCheckBox18().Name = StringDecoder.DecodeString(2001829236)
        GetCheckBox18().Size = New System.Drawing.Size(59, 19)
        GetCheckBox18().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox18().TabIndex = 12
        GetCheckBox18().Values.Text = StringDecoder.DecodeString(2001816239)

        GetCheckBox19().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001816152), True))
        GetCheckBox19().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox19().Location = New System.Drawing.Point(205, 53)
        GetCheckBox19().Name = StringDecoder.DecodeString(2001829230)
        GetCheckBox19().Size = New System.Drawing.Size(59, 19)
        GetCheckBox19().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox19().TabIndex = 14
        GetCheckBox19().Values.Text = StringDecoder.DecodeString(2001816152)

        GetCheckBox20().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001816133), True))
        GetCheckBox20().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox20().Location = New System.Drawing.Point(7, 78)
        GetCheckBox20().Name = StringDecoder.DecodeString(2001829128)
        GetCheckBox20().Size = New System.Drawing.Size(59, 19)
        GetCheckBox20().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox20().TabIndex = 15
        GetCheckBox20().Values.Text = StringDecoder.DecodeString(2001816133)

        GetCheckBox21().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001816142), True))
        GetCheckBox21().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox21().Location = New System.Drawing.Point(75, 78)
        GetCheckBox21().Name = StringDecoder.DecodeString(2001829154)
        GetCheckBox21().Size = New System.Drawing.Size(59, 19)
        GetCheckBox21().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox21().TabIndex = 16
        GetCheckBox21().Values.Text = StringDecoder.DecodeString(2001816142)

        GetCheckBox22().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001816187), True))
        GetCheckBox22().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox22().Location = New System.Drawing.Point(140, 78)
        GetCheckBox22().Name = StringDecoder.DecodeString(2001829596)
        GetCheckBox22().Size = New System.Drawing.Size(59, 19)
        GetCheckBox22().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox22().TabIndex = 17
        GetCheckBox22().Values.Text = StringDecoder.DecodeString(2001816187)

        GetLabel5().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetLabel5().Location = New System.Drawing.Point(3, 32)
        GetLabel5().Name = StringDecoder.DecodeString(2001829622)
        GetLabel5().Size = New System.Drawing.Size(85, 19)
        GetLabel5().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetLabel5().TabIndex = 13
        GetLabel5().Values.Text = StringDecoder.DecodeString(2001829613)

        GetNumericUpDown3().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828663), GetRecordSource(), StringDecoder.DecodeString(2001827950), True))
        GetNumericUpDown3().Enabled = False
        GetNumericUpDown3().Location = New System.Drawing.Point(94, 32)
        GetNumericUpDown3().Maximum = New Decimal(New Integer() {103, 0, 0, 0})
        GetNumericUpDown3().Name = StringDecoder.DecodeString(2001829532)
        GetNumericUpDown3().Size = New System.Drawing.Size(72, 25)
        GetNumericUpDown3().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetNumericUpDown3().StateCommon.Border.Rounding = 5
        GetNumericUpDown3().StateCommon.Content.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetNumericUpDown3().TabIndex = 2
        GetNumericUpDown3().TextAlign = System.Windows.Forms.HorizontalAlignment.Center

        GetLabel6().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetLabel6().Location = New System.Drawing.Point(3, 3)
        GetLabel6().Name = StringDecoder.DecodeString(2001817759)
        GetLabel6().Size = New System.Drawing.Size(177, 23)
        GetLabel6().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetLabel6().TabIndex = 0
        GetLabel6().Values.Text = StringDecoder.DecodeString(2001829567)

        GetGroup4().GroupBackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        GetGroup4().Location = New System.Drawing.Point(122, 4)
        GetGroup4().Name = StringDecoder.DecodeString(2001821465)
        GetGroup4().Panel.AutoScroll = True
        GetGroup4().Panel.Controls.Add(GetInnerGroup4())
        GetGroup4().Panel.Controls.Add(GetLabel7())
        GetGroup4().Panel.Controls.Add(GetLabel8())
        GetGroup4().Panel.Controls.Add(GetLabel9())
        GetGroup4().Panel.Controls.Add(GetLabel10())
        GetGroup4().Panel.Controls.Add(GetLabel11())
        GetGroup4().Size = New System.Drawing.Size(228, 187)
        GetGroup4().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetGroup4().StateCommon.Border.Rounding = 8
        GetGroup4().StateCommon.Border.Width = 2
        GetGroup4().TabIndex = 1

        GetInnerGroup4().Enabled = False
        GetInnerGroup4().GroupBackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        GetInnerGroup4().Location = New System.Drawing.Point(67, 23)
        GetInnerGroup4().Name = StringDecoder.DecodeString(2001829466)
        GetInnerGroup4().Panel.Controls.Add(GetNumericUpDown4())
        GetInnerGroup4().Panel.Controls.Add(GetCheckBox23())
        GetInnerGroup4().Panel.Controls.Add(GetComboBox1())
        GetInnerGroup4().Panel.Controls.Add(GetNumericUpDown5())
        GetInnerGroup4().Panel.Controls.Add(GetTextBox1())
        GetInnerGroup4().Size = New System.Drawing.Size(148, 151)
        GetInnerGroup4().StateCommon.Border.Draw = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        GetInnerGroup4().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetInnerGroup4().TabIndex = 14

        GetNumericUpDown4().Location = New System.Drawing.Point(3, 38)
        GetNumericUpDown4().Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        GetNumericUpDown4().Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        GetNumericUpDown4().Name = StringDecoder.DecodeString(2001829491)
        GetNumericUpDown4().Size = New System.Drawing.Size(72, 25)
        GetNumericUpDown4().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetNumericUpDown4().StateCommon.Border.Rounding = 5
        GetNumericUpDown4().StateCommon.Content.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetNumericUpDown4().TabIndex = 13
        GetNumericUpDown4().TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        GetNumericUpDown4().Value = New Decimal(New Integer() {1, 0, 0, 0})

        GetCheckBox23().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001828550), GetRecordSource(), StringDecoder.DecodeString(2001828011), True))
        GetCheckBox23().Enabled = False
        GetCheckBox23().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetCheckBox23().Location = New System.Drawing.Point(3, 129)
        GetCheckBox23().Name = StringDecoder.DecodeString(2001829392)
        GetCheckBox23().Size = New System.Drawing.Size(90, 19)
        GetCheckBox23().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetCheckBox23().TabIndex = 8
        GetCheckBox23().Values.Text = StringDecoder.DecodeString(2001827931)

        GetComboBox1().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001829425), GetRecordSource(), StringDecoder.DecodeString(2001829413), True))
        GetComboBox1().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001829840), GetLookupSource(), StringDecoder.DecodeString(2001829413), True))
        GetComboBox1().DataSource = GetLookupSource()
        GetComboBox1().DisplayMember = StringDecoder.DecodeString(2001829827)
        GetComboBox1().DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        GetComboBox1().DropDownWidth = 121
        GetComboBox1().Location = New System.Drawing.Point(3, 8)
        GetComboBox1().Name = StringDecoder.DecodeString(2001829875)
        GetComboBox1().Size = New System.Drawing.Size(142, 24)
        GetComboBox1().StateCommon.ComboBox.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetComboBox1().StateCommon.ComboBox.Border.Rounding = 5
        GetComboBox1().StateCommon.ComboBox.Content.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetComboBox1().TabIndex = 6
        GetComboBox1().ValueMember = StringDecoder.DecodeString(2001829413)

        GetLookupSource().DataMember = StringDecoder.DecodeString(2001829871)
        GetLookupSource().DataSource = GetDataSet()

        GetNumericUpDown5().Enabled = False
        GetNumericUpDown5().Location = New System.Drawing.Point(3, 98)
        GetNumericUpDown5().Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        GetNumericUpDown5().Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        GetNumericUpDown5().Name = StringDecoder.DecodeString(2001829761)
        GetNumericUpDown5().Size = New System.Drawing.Size(72, 25)
        GetNumericUpDown5().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetNumericUpDown5().StateCommon.Border.Rounding = 5
        GetNumericUpDown5().StateCommon.Content.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetNumericUpDown5().TabIndex = 4
        GetNumericUpDown5().TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        GetNumericUpDown5().Value = New Decimal(New Integer() {1, 0, 0, 0})

        GetTextBox1().DataBindings.Add(New System.Windows.Forms.Binding(StringDecoder.DecodeString(2001829820), GetRecordSource(), StringDecoder.DecodeString(2001815365), True))
        GetTextBox1().Location = New System.Drawing.Point(3, 69)
        GetTextBox1().MaxLength = 12
        GetTextBox1().Name = StringDecoder.DecodeString(2001829801)
        GetTextBox1().Size = New System.Drawing.Size(142, 23)
        GetTextBox1().StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        GetTextBox1().StateCommon.Border.Rounding = 5
        GetTextBox1().StateCommon.Content.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetTextBox1().TabIndex = 2

        GetLabel7().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetLabel7().Location = New System.Drawing.Point(4, 122)
        GetLabel7().Name = StringDecoder.DecodeString(2001829696)
        GetLabel7().Size = New System.Drawing.Size(57, 19)
        GetLabel7().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetLabel7().TabIndex = 12
        GetLabel7().Values.Text = StringDecoder.DecodeString(2001815476)

        GetLabel8().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetLabel8().Location = New System.Drawing.Point(4, 93)
        GetLabel8().Name = StringDecoder.DecodeString(2001829748)
        GetLabel8().Size = New System.Drawing.Size(48, 19)
        GetLabel8().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetLabel8().TabIndex = 11
        GetLabel8().Values.Text = StringDecoder.DecodeString(2001817961)

        GetLabel9().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetLabel9().Location = New System.Drawing.Point(3, 62)
        GetLabel9().Name = StringDecoder.DecodeString(2001817805)
        GetLabel9().Size = New System.Drawing.Size(62, 19)
        GetLabel9().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetLabel9().TabIndex = 10
        GetLabel9().Values.Text = StringDecoder.DecodeString(2001816065)

        GetLabel10().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetLabel10().Location = New System.Drawing.Point(3, 32)
        GetLabel10().Name = StringDecoder.DecodeString(2001820053)
        GetLabel10().Size = New System.Drawing.Size(34, 19)
        GetLabel10().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetLabel10().TabIndex = 9
        GetLabel10().Values.Text = StringDecoder.DecodeString(2001829736)

        GetLabel11().LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        GetLabel11().Location = New System.Drawing.Point(3, 3)
        GetLabel11().Name = StringDecoder.DecodeString(2001818012)
        GetLabel11().Size = New System.Drawing.Size(144, 23)
        GetLabel11().StateCommon.ShortText.Font = New System.Drawing.Font(StringDecoder.DecodeString(2001819697), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GetLabel11().TabIndex = 0
        GetLabel11().Values.Text = StringDecoder.DecodeString(2001829650)

        GetScheduleControl().CausesValidation = False
        GetScheduleControl().Location = New System.Drawing.Point(632, 4)
        GetScheduleControl().SetLoco(0)
        GetScheduleControl().Margin = New System.Windows.Forms.Padding(0)
        GetScheduleControl().Name = StringDecoder.DecodeString(2001819344)
        GetScheduleControl().SetSlot(22)
        GetScheduleControl().Size = New System.Drawing.Size(202, 308)
        GetScheduleControl().TabIndex = 0

        GetComponentBundle().SetActive(True)
        GetBindingHost().SetActive(True)

        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(GetLayoutTable())
        Me.Name = StringDecoder.DecodeString(2001829640)
        Me.Size = New System.Drawing.Size(956, 473)
        GetLayoutTable().ResumeLayout(False)
        CType(GetGridPanel(), System.ComponentModel.ISupportInitialize).EndInit()
        GetGridPanel().ResumeLayout(False)
        CType(GetGrid(), System.ComponentModel.ISupportInitialize).EndInit()
        CType(GetRecordSource(), System.ComponentModel.ISupportInitialize).EndInit()
        CType(GetDataSet(), System.ComponentModel.ISupportInitialize).EndInit()
        CType(GetTopPanel(), System.ComponentModel.ISupportInitialize).EndInit()
        GetTopPanel().ResumeLayout(False)
        CType(GetGroup1().Panel, System.ComponentModel.ISupportInitialize).EndInit()
        GetGroup1().Panel.ResumeLayout(False)
        GetGroup1().Panel.PerformLayout()
        CType(GetGroup1(), System.ComponentModel.ISupportInitialize).EndInit()
        GetGroup1().ResumeLayout(False)
        CType(GetInnerGroup1().Panel, System.ComponentModel.ISupportInitialize).EndInit()
        GetInnerGroup1().Panel.ResumeLayout(False)
        GetInnerGroup1().Panel.PerformLayout()
        CType(GetInnerGroup1(), System.ComponentModel.ISupportInitialize).EndInit()
        GetInnerGroup1().ResumeLayout(False)
        CType(GetGroup2().Panel, System.ComponentModel.ISupportInitialize).EndInit()
        GetGroup2().Panel.ResumeLayout(False)
        GetGroup2().Panel.PerformLayout()
        CType(GetGroup2(), System.ComponentModel.ISupportInitialize).EndInit()
        GetGroup2().ResumeLayout(False)
        CType(GetInnerGroup2().Panel, System.ComponentModel.ISupportInitialize).EndInit()
        GetInnerGroup2().Panel.ResumeLayout(False)
        CType(GetInnerGroup2(), System.ComponentModel.ISupportInitialize).EndInit()
        GetInnerGroup2().ResumeLayout(False)
        CType(GetGroup3().Panel, System.ComponentModel.ISupportInitialize).EndInit()
        GetGroup3().Panel.ResumeLayout(False)
        GetGroup3().Panel.PerformLayout()
        CType(GetGroup3(), System.ComponentModel.ISupportInitialize).EndInit()
        GetGroup3().ResumeLayout(False)
        CType(GetInnerGroup3().Panel, System.ComponentModel.ISupportInitialize).EndInit()
        GetInnerGroup3().Panel.ResumeLayout(False)
        GetInnerGroup3().Panel.PerformLayout()
        CType(GetInnerGroup3(), System.ComponentModel.ISupportInitialize).EndInit()
        GetInnerGroup3().ResumeLayout(False)
        CType(GetGroup4().Panel, System.ComponentModel.ISupportInitialize).EndInit()
        GetGroup4().Panel.ResumeLayout(False)
        GetGroup4().Panel.PerformLayout()
        CType(GetGroup4(), System.ComponentModel.ISupportInitialize).EndInit()
        GetGroup4().ResumeLayout(False)
        CType(GetInnerGroup4().Panel, System.ComponentModel.ISupportInitialize).EndInit()
        GetInnerGroup4().Panel.ResumeLayout(False)
        GetInnerGroup4().Panel.PerformLayout()
        CType(GetInnerGroup4(), System.ComponentModel.ISupportInitialize).EndInit()
        GetInnerGroup4().ResumeLayout(False)
        CType(GetComboBox1(), System.ComponentModel.ISupportInitialize).EndInit()
        CType(GetLookupSource(), System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
