''' <summary>
''' The Set*/Get* pairs InitializeComponent calls, one pair per field of LocoEditor.Controls.vb,
''' and the load that fills the view's tables.
''' </summary>
Partial Friend NotInheritable Class LocoEditor

    ''' <summary>
    ''' The grid's loco list and the combo's names come from the two adapters of the designer.
    ''' </summary>
    Private Sub LocoEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetComponentBundle().Fill(GetDataSet().GetLocoRecords())
        GetBindingHost().Fill(GetDataSet().Tables(StringDecoder.DecodeString(2001829871)))
    End Sub

    Private Sub SetRepository(ByVal value As DeviceModule.Commands)
        _repository = value
    End Sub
    Private Function GetLayoutTable() As System.Windows.Forms.TableLayoutPanel
        Return _layoutTable
    End Function
    Private Sub SetLayoutTable(ByVal value As System.Windows.Forms.TableLayoutPanel)
        _layoutTable = value
    End Sub
    Private Function GetGridPanel() As ComponentFactory.Krypton.Toolkit.KryptonPanel
        Return _mainPanel
    End Function
    Private Sub SetGridPanel(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonPanel)
        _mainPanel = value
    End Sub
    Private Function GetGrid() As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
        Return _locoAllGrid
    End Function
    Private Sub SetGrid(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonDataGridView)
        _locoAllGrid = value
    End Sub
    Private Function GetIndexColumn() As System.Windows.Forms.DataGridViewTextBoxColumn
        Return _columnOne
    End Function
    Private Sub SetIndexColumn(ByVal value As System.Windows.Forms.DataGridViewTextBoxColumn)
        _columnOne = value
    End Sub
    Private Function GetNameColumn() As System.Windows.Forms.DataGridViewTextBoxColumn
        Return _columnTwo
    End Function
    Private Sub SetNameColumn(ByVal value As System.Windows.Forms.DataGridViewTextBoxColumn)
        _columnTwo = value
    End Sub
    Private Function GetTypeColumn() As System.Windows.Forms.DataGridViewTextBoxColumn
        Return _columnThree
    End Function
    Private Sub SetTypeColumn(ByVal value As System.Windows.Forms.DataGridViewTextBoxColumn)
        _columnThree = value
    End Sub
    Private Function GetValueColumn() As System.Windows.Forms.DataGridViewTextBoxColumn
        Return _columnFour
    End Function
    Private Sub SetValueColumn(ByVal value As System.Windows.Forms.DataGridViewTextBoxColumn)
        _columnFour = value
    End Sub
    Private Function GetLabelColumn() As System.Windows.Forms.DataGridViewTextBoxColumn
        Return _columnEight
    End Function
    Private Sub SetLabelColumn(ByVal value As System.Windows.Forms.DataGridViewTextBoxColumn)
        _columnEight = value
    End Sub
    Private Function GetActiveColumn() As System.Windows.Forms.DataGridViewCheckBoxColumn
        Return _activeColumn
    End Function
    Private Sub SetActiveColumn(ByVal value As System.Windows.Forms.DataGridViewCheckBoxColumn)
        _activeColumn = value
    End Sub
    Private Function GetAddressColumn() As System.Windows.Forms.DataGridViewTextBoxColumn
        Return _addressColumn
    End Function
    Private Sub SetAddressColumn(ByVal value As System.Windows.Forms.DataGridViewTextBoxColumn)
        _addressColumn = value
    End Sub
    Private Function GetBlockColumn() As System.Windows.Forms.DataGridViewTextBoxColumn
        Return _blockColumn
    End Function
    Private Sub SetBlockColumn(ByVal value As System.Windows.Forms.DataGridViewTextBoxColumn)
        _blockColumn = value
    End Sub
    Private Function GetRecordSource() As System.Windows.Forms.BindingSource
        Return _locoAllBindingSource
    End Function
    Private Sub SetRecordSource(ByVal value As System.Windows.Forms.BindingSource)
        _locoAllBindingSource = value
    End Sub
    Private Function GetDataSet() As RMXPCZ.RMXDataDataSet
        Return _rmxDataSet
    End Function
    Private Sub SetDataSet(ByVal value As RMXPCZ.RMXDataDataSet)
        _rmxDataSet = value
    End Sub
    Private Function GetTopPanel() As ComponentFactory.Krypton.Toolkit.KryptonPanel
        Return _detailsPanel
    End Function
    Private Sub SetTopPanel(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonPanel)
        _detailsPanel = value
    End Sub
    Private Function GetButton1() As ComponentFactory.Krypton.Toolkit.KryptonButton
        Return _newLocoButton
    End Function
    Private Sub SetButton1(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonButton)
        _newLocoButton = value
    End Sub
    Private Function GetButton2() As ComponentFactory.Krypton.Toolkit.KryptonButton
        Return _editLocoButton
    End Function
    Private Sub SetButton2(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonButton)
        _editLocoButton = value
    End Sub
    Private Function GetButton3() As ComponentFactory.Krypton.Toolkit.KryptonButton
        Return _databaseButton
    End Function
    Private Sub SetButton3(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonButton)
        _databaseButton = value
    End Sub
    Private Function GetButton4() As ComponentFactory.Krypton.Toolkit.KryptonButton
        Return _saveLocoButton
    End Function
    Private Sub SetButton4(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonButton)
        _saveLocoButton = value
    End Sub
    Private Function GetButton5() As ComponentFactory.Krypton.Toolkit.KryptonButton
        Return _cancelLocoButton
    End Function
    Private Sub SetButton5(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonButton)
        _cancelLocoButton = value
    End Sub
    Private Function GetButton6() As ComponentFactory.Krypton.Toolkit.KryptonButton
        Return _deleteLocoButton
    End Function
    Private Sub SetButton6(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonButton)
        _deleteLocoButton = value
    End Sub
    Private Function GetGroup1() As ComponentFactory.Krypton.Toolkit.KryptonGroup
        Return _locoGroup
    End Function
    Private Sub SetGroup1(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonGroup)
        _locoGroup = value
    End Sub
    Private Function GetGroup2() As ComponentFactory.Krypton.Toolkit.KryptonGroup
        Return _groupTwo
    End Function
    Private Sub SetGroup2(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonGroup)
        _groupTwo = value
    End Sub
    Private Function GetGroup3() As ComponentFactory.Krypton.Toolkit.KryptonGroup
        Return _groupThree
    End Function
    Private Sub SetGroup3(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonGroup)
        _groupThree = value
    End Sub
    Private Function GetGroup4() As ComponentFactory.Krypton.Toolkit.KryptonGroup
        Return _groupFour
    End Function
    Private Sub SetGroup4(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonGroup)
        _groupFour = value
    End Sub
    Private Function GetInnerGroup1() As ComponentFactory.Krypton.Toolkit.KryptonGroup
        Return _rGroup
    End Function
    Private Sub SetInnerGroup1(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonGroup)
        _rGroup = value
    End Sub
    Private Function GetInnerGroup2() As ComponentFactory.Krypton.Toolkit.KryptonGroup
        Return _accDecGroup
    End Function
    Private Sub SetInnerGroup2(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonGroup)
        _accDecGroup = value
    End Sub
    Private Function GetInnerGroup3() As ComponentFactory.Krypton.Toolkit.KryptonGroup
        Return _translaterGroup
    End Function
    Private Sub SetInnerGroup3(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonGroup)
        _translaterGroup = value
    End Sub
    Private Function GetInnerGroup4() As ComponentFactory.Krypton.Toolkit.KryptonGroup
        Return _decoderGroup
    End Function
    Private Sub SetInnerGroup4(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonGroup)
        _decoderGroup = value
    End Sub
    Private Function GetCheckBox1() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _r1CheckBox
    End Function
    Private Sub SetCheckBox1(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _r1CheckBox = value
    End Sub
    Private Function GetCheckBox2() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _r2CheckBox
    End Function
    Private Sub SetCheckBox2(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _r2CheckBox = value
    End Sub
    Private Function GetCheckBox3() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _r3CheckBox
    End Function
    Private Sub SetCheckBox3(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _r3CheckBox = value
    End Sub
    Private Function GetCheckBox4() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _r4CheckBox
    End Function
    Private Sub SetCheckBox4(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _r4CheckBox = value
    End Sub
    Private Function GetCheckBox5() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _r5CheckBox
    End Function
    Private Sub SetCheckBox5(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _r5CheckBox = value
    End Sub
    Private Function GetCheckBox6() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _r6CheckBox
    End Function
    Private Sub SetCheckBox6(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _r6CheckBox = value
    End Sub
    Private Function GetCheckBox7() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _r7CheckBox
    End Function
    Private Sub SetCheckBox7(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _r7CheckBox = value
    End Sub
    Private Function GetCheckBox8() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _r8CheckBox
    End Function
    Private Sub SetCheckBox8(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _r8CheckBox = value
    End Sub
    Private Function GetCheckBox9() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _r9CheckBox
    End Function
    Private Sub SetCheckBox9(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _r9CheckBox = value
    End Sub
    Private Function GetCheckBox10() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _r10CheckBox
    End Function
    Private Sub SetCheckBox10(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _r10CheckBox = value
    End Sub
    Private Function GetCheckBox11() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _r11CheckBox
    End Function
    Private Sub SetCheckBox11(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _r11CheckBox = value
    End Sub
    Private Function GetCheckBox12() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _r12CheckBox
    End Function
    Private Sub SetCheckBox12(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _r12CheckBox = value
    End Sub
    Private Function GetCheckBox13() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _vsx2CheckBox
    End Function
    Private Sub SetCheckBox13(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _vsx2CheckBox = value
    End Sub
    Private Function GetCheckBox14() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _vsx3CheckBox
    End Function
    Private Sub SetCheckBox14(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _vsx3CheckBox = value
    End Sub
    Private Function GetCheckBox15() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _vsx4CheckBox
    End Function
    Private Sub SetCheckBox15(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _vsx4CheckBox = value
    End Sub
    Private Function GetCheckBox16() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _vsx5CheckBox
    End Function
    Private Sub SetCheckBox16(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _vsx5CheckBox = value
    End Sub
    Private Function GetCheckBox17() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _vsx6CheckBox
    End Function
    Private Sub SetCheckBox17(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _vsx6CheckBox = value
    End Sub
    Private Function GetCheckBox18() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _vsx7CheckBox
    End Function
    Private Sub SetCheckBox18(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _vsx7CheckBox = value
    End Sub
    Private Function GetCheckBox19() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _vsx8CheckBox
    End Function
    Private Sub SetCheckBox19(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _vsx8CheckBox = value
    End Sub
    Private Function GetCheckBox20() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _rmx1CheckBox
    End Function
    Private Sub SetCheckBox20(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _rmx1CheckBox = value
    End Sub
    Private Function GetCheckBox21() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _zaddr1CheckBox
    End Function
    Private Sub SetCheckBox21(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _zaddr1CheckBox = value
    End Sub
    Private Function GetCheckBox22() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _zaddr2CheckBox
    End Function
    Private Sub SetCheckBox22(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _zaddr2CheckBox = value
    End Sub
    Private Function GetCheckBox23() As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Return _inCentralCheckBox
    End Function
    Private Sub SetCheckBox23(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonCheckBox)
        _inCentralCheckBox = value
    End Sub
    Private Function GetLabel1() As ComponentFactory.Krypton.Toolkit.KryptonLabel
        Return _headerLabel
    End Function
    Private Sub SetLabel1(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonLabel)
        _headerLabel = value
    End Sub
    Private Function GetLabel2() As ComponentFactory.Krypton.Toolkit.KryptonLabel
        Return _labelTwo
    End Function
    Private Sub SetLabel2(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonLabel)
        _labelTwo = value
    End Sub
    Private Function GetLabel3() As ComponentFactory.Krypton.Toolkit.KryptonLabel
        Return _labelThree
    End Function
    Private Sub SetLabel3(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonLabel)
        _labelThree = value
    End Sub
    Private Function GetLabel4() As ComponentFactory.Krypton.Toolkit.KryptonLabel
        Return _labelFour
    End Function
    Private Sub SetLabel4(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonLabel)
        _labelFour = value
    End Sub
    Private Function GetLabel5() As ComponentFactory.Krypton.Toolkit.KryptonLabel
        Return _labelFive
    End Function
    Private Sub SetLabel5(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonLabel)
        _labelFive = value
    End Sub
    Private Function GetLabel6() As ComponentFactory.Krypton.Toolkit.KryptonLabel
        Return _labelSix
    End Function
    Private Sub SetLabel6(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonLabel)
        _labelSix = value
    End Sub
    Private Function GetLabel7() As ComponentFactory.Krypton.Toolkit.KryptonLabel
        Return _labelSeven
    End Function
    Private Sub SetLabel7(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonLabel)
        _labelSeven = value
    End Sub
    Private Function GetLabel8() As ComponentFactory.Krypton.Toolkit.KryptonLabel
        Return _labelEight
    End Function
    Private Sub SetLabel8(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonLabel)
        _labelEight = value
    End Sub
    Private Function GetLabel9() As ComponentFactory.Krypton.Toolkit.KryptonLabel
        Return _labelNine
    End Function
    Private Sub SetLabel9(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonLabel)
        _labelNine = value
    End Sub
    Private Function GetLabel10() As ComponentFactory.Krypton.Toolkit.KryptonLabel
        Return _labelTen
    End Function
    Private Sub SetLabel10(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonLabel)
        _labelTen = value
    End Sub
    Private Function GetLabel11() As ComponentFactory.Krypton.Toolkit.KryptonLabel
        Return _labelEleven
    End Function
    Private Sub SetLabel11(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonLabel)
        _labelEleven = value
    End Sub
    Private Function GetNumericUpDown1() As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Return _accelerationNumeric
    End Function
    Private Sub SetNumericUpDown1(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown)
        _accelerationNumeric = value
    End Sub
    Private Function GetNumericUpDown2() As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Return _decelerationNumeric
    End Function
    Private Sub SetNumericUpDown2(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown)
        _decelerationNumeric = value
    End Sub
    Private Function GetNumericUpDown3() As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Return _sxAddrNumeric
    End Function
    Private Sub SetNumericUpDown3(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown)
        _sxAddrNumeric = value
    End Sub
    Private Function GetNumericUpDown4() As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Return _addrNumeric
    End Function
    Private Sub SetNumericUpDown4(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown)
        _addrNumeric = value
    End Sub
    Private Function GetNumericUpDown5() As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Return _lnNumeric
    End Function
    Private Sub SetNumericUpDown5(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown)
        _lnNumeric = value
    End Sub
    Private Function GetComboBox1() As ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Return _locoTypeComboBox
    End Function
    Private Sub SetComboBox1(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonComboBox)
        _locoTypeComboBox = value
    End Sub
    Private Function GetLookupSource() As System.Windows.Forms.BindingSource
        Return _opmodeNamesBindingSource
    End Function
    Private Sub SetLookupSource(ByVal value As System.Windows.Forms.BindingSource)
        _opmodeNamesBindingSource = value
    End Sub
    Private Function GetTextBox1() As ComponentFactory.Krypton.Toolkit.KryptonTextBox
        Return _nameTextBox
    End Function
    Private Sub SetTextBox1(ByVal value As ComponentFactory.Krypton.Toolkit.KryptonTextBox)
        _nameTextBox = value
    End Sub
    Private Function GetScheduleControl() As MonthlyScheduleControl
        Return _locoControl
    End Function
    Private Sub SetScheduleControl(ByVal value As MonthlyScheduleControl)
        _locoControl = value
    End Sub
    Private Function GetComponentBundle() As ComponentBundle
        Return _locoAllAdapter
    End Function
    Private Sub SetComponentBundle(ByVal value As ComponentBundle)
        _locoAllAdapter = value
    End Sub
    Private Function GetBindingHost() As BindingHost
        Return _opmodeNamesAdapter
    End Function
    Private Sub SetBindingHost(ByVal value As BindingHost)
        _opmodeNamesAdapter = value
    End Sub
End Class
