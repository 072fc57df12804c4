<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial NotInheritable Class ModeSwitchView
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
    Friend WithEvents ValdarixCheckButton As ComponentFactory.Krypton.Toolkit.KryptonCheckButton

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ValdarixCheckButton = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.UMCheckButton = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton
        Me.KryptonCheckSet1 = New ComponentFactory.Krypton.Toolkit.KryptonCheckSet(Me.components)
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.UMComboBox = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.UMEmptyTabControl = New AC.ExtendedRenderer.Navigator.KryptonEmptyTabControl(Me.components)
        Me.BM8 = New System.Windows.Forms.TabPage
        Me.FD8 = New System.Windows.Forms.TabPage
        Me.RHEmptyTabControl = New AC.ExtendedRenderer.Navigator.KryptonEmptyTabControl(Me.components)
        Me.SLX808 = New System.Windows.Forms.TabPage
        Me.SLX812 = New System.Windows.Forms.TabPage
        Me.SLX815 = New System.Windows.Forms.TabPage
        Me.SLX816 = New System.Windows.Forms.TabPage
        Me.SLX818 = New System.Windows.Forms.TabPage
        Me.SLX826 = New System.Windows.Forms.TabPage
        Me.SLX828 = New System.Windows.Forms.TabPage
        Me.SLX516 = New System.Windows.Forms.TabPage
        Me.SLX518 = New System.Windows.Forms.TabPage
        Me.RHComboBox = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.SLX813N = New System.Windows.Forms.TabPage
        Me.KSwitcherBig4 = New BigSwitcher
        Me.KSwitcherBig3 = New BigSwitcher
        Me.KSwitcherBig2 = New BigSwitcher
        Me.KSwitcherBig1 = New BigSwitcher
        Me.SLX8081 = New ParameterGrid
        Me.SlX8121 = New ChartPanel
        Me.SLX8151 = New LogPanel
        Me.SLX8161 = New ReportPanel
        Me.SLX8181 = New TrendPanel
        Me.SlX8261 = New AlarmPanel
        Me.SLX8281 = New StatusPanel
        Me.SlX5161 = New ProfilePanel
        Me.SlX5181 = New HistoryPanel
        Me.SlX813N1 = New OptionsPanel
        Me.BM81 = New SummaryPanel
        Me.FD81 = New DetailPanel
        CType(Me.KryptonCheckSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        CType(Me.UMComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UMEmptyTabControl.SuspendLayout()
        Me.BM8.SuspendLayout()
        Me.FD8.SuspendLayout()
        Me.RHEmptyTabControl.SuspendLayout()
        Me.SLX808.SuspendLayout()
        Me.SLX812.SuspendLayout()
        Me.SLX815.SuspendLayout()
        Me.SLX816.SuspendLayout()
        Me.SLX818.SuspendLayout()
        Me.SLX826.SuspendLayout()
        Me.SLX828.SuspendLayout()
        Me.SLX516.SuspendLayout()
        Me.SLX518.SuspendLayout()
        CType(Me.RHComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SLX813N.SuspendLayout()
        Me.SuspendLayout()
        '
        'ValdarixCheckButton
        '
        Me.ValdarixCheckButton.Checked = True
        Me.ValdarixCheckButton.Location = New System.Drawing.Point(3, 8)
        Me.ValdarixCheckButton.Name = "ValdarixCheckButton"
        Me.ValdarixCheckButton.Size = New System.Drawing.Size(145, 35)
        Me.ValdarixCheckButton.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.ValdarixCheckButton.StateCommon.Border.Rounding = 5
        Me.ValdarixCheckButton.StateCommon.Content.ShortText.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValdarixCheckButton.TabIndex = 7
        Me.ValdarixCheckButton.Values.Text = "Valdarix"
        '
        'UMCheckButton
        '
        Me.UMCheckButton.Location = New System.Drawing.Point(3, 49)
        Me.UMCheckButton.Name = "UMCheckButton"
        Me.UMCheckButton.Size = New System.Drawing.Size(145, 35)
        Me.UMCheckButton.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.UMCheckButton.StateCommon.Border.Rounding = 5
        Me.UMCheckButton.StateCommon.Content.ShortText.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UMCheckButton.TabIndex = 8
        Me.UMCheckButton.Values.Text = "Umformer"
        '
        'KryptonCheckSet1
        '
        Me.KryptonCheckSet1.CheckButtons.Add(Me.ValdarixCheckButton)
        Me.KryptonCheckSet1.CheckButtons.Add(Me.UMCheckButton)
        Me.KryptonCheckSet1.CheckedButton = Me.ValdarixCheckButton
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Controls.Add(Me.UMComboBox)
        Me.KryptonPanel1.Controls.Add(Me.KSwitcherBig4)
        Me.KryptonPanel1.Controls.Add(Me.KSwitcherBig3)
        Me.KryptonPanel1.Controls.Add(Me.KSwitcherBig2)
        Me.KryptonPanel1.Controls.Add(Me.KSwitcherBig1)
        Me.KryptonPanel1.Controls.Add(Me.RHEmptyTabControl)
        Me.KryptonPanel1.Controls.Add(Me.ValdarixCheckButton)
        Me.KryptonPanel1.Controls.Add(Me.UMCheckButton)
        Me.KryptonPanel1.Controls.Add(Me.RHComboBox)
        Me.KryptonPanel1.Controls.Add(Me.UMEmptyTabControl)
        Me.KryptonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.Size = New System.Drawing.Size(949, 486)
        Me.KryptonPanel1.TabIndex = 13
        '
        'UMComboBox
        '
        Me.UMComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UMComboBox.DropDownWidth = 129
        Me.UMComboBox.Location = New System.Drawing.Point(3, 90)
        Me.UMComboBox.Name = "UMComboBox"
        Me.UMComboBox.Size = New System.Drawing.Size(145, 28)
        Me.UMComboBox.StateCommon.ComboBox.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.UMComboBox.StateCommon.ComboBox.Border.Rounding = 5
        Me.UMComboBox.StateCommon.ComboBox.Content.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UMComboBox.TabIndex = 22
        Me.UMComboBox.Visible = False
        '
        'UMEmptyTabControl
        '
        Me.UMEmptyTabControl.Controls.Add(Me.BM8)
        Me.UMEmptyTabControl.Controls.Add(Me.FD8)
        Me.UMEmptyTabControl.DrawBorder = False
        Me.UMEmptyTabControl.Enabled = False
        Me.UMEmptyTabControl.Location = New System.Drawing.Point(151, 3)
        Me.UMEmptyTabControl.Margin = New System.Windows.Forms.Padding(0)
        Me.UMEmptyTabControl.Name = "UMEmptyTabControl"
        Me.UMEmptyTabControl.SelectedIndex = 0
        Me.UMEmptyTabControl.Size = New System.Drawing.Size(463, 368)
        Me.UMEmptyTabControl.TabIndex = 21
        Me.UMEmptyTabControl.Visible = False
        '
        'BM8
        '
        Me.BM8.Controls.Add(Me.BM81)
        Me.BM8.Location = New System.Drawing.Point(4, 14)
        Me.BM8.Name = "BM8"
        Me.BM8.Padding = New System.Windows.Forms.Padding(3)
        Me.BM8.Size = New System.Drawing.Size(455, 350)
        Me.BM8.TabIndex = 0
        Me.BM8.Text = "BM8"
        Me.BM8.UseVisualStyleBackColor = True
        '
        'FD8
        '
        Me.FD8.Controls.Add(Me.FD81)
        Me.FD8.Location = New System.Drawing.Point(4, 14)
        Me.FD8.Name = "FD8"
        Me.FD8.Size = New System.Drawing.Size(455, 350)
        Me.FD8.TabIndex = 1
        Me.FD8.Text = "FD8"
        Me.FD8.UseVisualStyleBackColor = True
        '
        'RHEmptyTabControl
        '
        Me.RHEmptyTabControl.Controls.Add(Me.SLX808)
        Me.RHEmptyTabControl.Controls.Add(Me.SLX812)
        Me.RHEmptyTabControl.Controls.Add(Me.SLX813N)
        Me.RHEmptyTabControl.Controls.Add(Me.SLX815)
        Me.RHEmptyTabControl.Controls.Add(Me.SLX816)
        Me.RHEmptyTabControl.Controls.Add(Me.SLX818)
        Me.RHEmptyTabControl.Controls.Add(Me.SLX826)
        Me.RHEmptyTabControl.Controls.Add(Me.SLX828)
        Me.RHEmptyTabControl.Controls.Add(Me.SLX516)
        Me.RHEmptyTabControl.Controls.Add(Me.SLX518)
        Me.RHEmptyTabControl.DrawBorder = False
        Me.RHEmptyTabControl.Enabled = False
        Me.RHEmptyTabControl.Location = New System.Drawing.Point(151, 3)
        Me.RHEmptyTabControl.Margin = New System.Windows.Forms.Padding(0)
        Me.RHEmptyTabControl.Name = "RHEmptyTabControl"
        Me.RHEmptyTabControl.SelectedIndex = 0
        Me.RHEmptyTabControl.Size = New System.Drawing.Size(463, 368)
        Me.RHEmptyTabControl.TabIndex = 16
        '
        'SLX808
        '
        Me.SLX808.Controls.Add(Me.SLX8081)
        Me.SLX808.Location = New System.Drawing.Point(4, 14)
        Me.SLX808.Margin = New System.Windows.Forms.Padding(0)
        Me.SLX808.Name = "SLX808"
        Me.SLX808.Size = New System.Drawing.Size(455, 350)
        Me.SLX808.TabIndex = 0
        Me.SLX808.Text = "SLX808"
        Me.SLX808.UseVisualStyleBackColor = True
        '
        'SLX812
        '
        Me.SLX812.Controls.Add(Me.SlX8121)
        Me.SLX812.Location = New System.Drawing.Point(4, 14)
        Me.SLX812.Name = "SLX812"
        Me.SLX812.Padding = New System.Windows.Forms.Padding(3)
        Me.SLX812.Size = New System.Drawing.Size(455, 350)
        Me.SLX812.TabIndex = 8
        Me.SLX812.Text = "SLX812"
        Me.SLX812.UseVisualStyleBackColor = True
        '
        'SLX815
        '
        Me.SLX815.Controls.Add(Me.SLX8151)
        Me.SLX815.Location = New System.Drawing.Point(4, 14)
        Me.SLX815.Name = "SLX815"
        Me.SLX815.Size = New System.Drawing.Size(455, 350)
        Me.SLX815.TabIndex = 2
        Me.SLX815.Text = "SLX815"
        Me.SLX815.UseVisualStyleBackColor = True
        '
        'SLX816
        '
        Me.SLX816.Controls.Add(Me.SLX8161)
        Me.SLX816.Location = New System.Drawing.Point(4, 14)
        Me.SLX816.Name = "SLX816"
        Me.SLX816.Size = New System.Drawing.Size(455, 350)
        Me.SLX816.TabIndex = 4
        Me.SLX816.Text = "SLX816"
        Me.SLX816.UseVisualStyleBackColor = True
        '
        'SLX818
        '
        Me.SLX818.Controls.Add(Me.SLX8181)
        Me.SLX818.Location = New System.Drawing.Point(4, 14)
        Me.SLX818.Name = "SLX818"
        Me.SLX818.Size = New System.Drawing.Size(455, 350)
        Me.SLX818.TabIndex = 5
        Me.SLX818.Text = "SLX818"
        Me.SLX818.UseVisualStyleBackColor = True
        '
        'SLX826
        '
        Me.SLX826.Controls.Add(Me.SlX8261)
        Me.SLX826.Location = New System.Drawing.Point(4, 14)
        Me.SLX826.Name = "SLX826"
        Me.SLX826.Size = New System.Drawing.Size(455, 350)
        Me.SLX826.TabIndex = 3
        Me.SLX826.Text = "SLX826"
        Me.SLX826.UseVisualStyleBackColor = True
        '
        'SLX828
        '
        Me.SLX828.Controls.Add(Me.SLX8281)
        Me.SLX828.Location = New System.Drawing.Point(4, 14)
        Me.SLX828.Name = "SLX828"
        Me.SLX828.Padding = New System.Windows.Forms.Padding(3)
        Me.SLX828.Size = New System.Drawing.Size(455, 350)
        Me.SLX828.TabIndex = 1
        Me.SLX828.Text = "SLX828"
        Me.SLX828.UseVisualStyleBackColor = True
        '
        'SLX516
        '
        Me.SLX516.Controls.Add(Me.SlX5161)
        Me.SLX516.Location = New System.Drawing.Point(4, 14)
        Me.SLX516.Name = "SLX516"
        Me.SLX516.Padding = New System.Windows.Forms.Padding(3)
        Me.SLX516.Size = New System.Drawing.Size(455, 350)
        Me.SLX516.TabIndex = 6
        Me.SLX516.Text = "SLX516"
        Me.SLX516.UseVisualStyleBackColor = True
        '
        'SLX518
        '
        Me.SLX518.Controls.Add(Me.SlX5181)
        Me.SLX518.Location = New System.Drawing.Point(4, 14)
        Me.SLX518.Name = "SLX518"
        Me.SLX518.Padding = New System.Windows.Forms.Padding(3)
        Me.SLX518.Size = New System.Drawing.Size(455, 350)
        Me.SLX518.TabIndex = 7
        Me.SLX518.Text = "SLX518"
        Me.SLX518.UseVisualStyleBackColor = True
        '
        'RHComboBox
        '
        Me.RHComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RHComboBox.DropDownWidth = 129
        Me.RHComboBox.Location = New System.Drawing.Point(3, 90)
        Me.RHComboBox.Name = "RHComboBox"
        Me.RHComboBox.Size = New System.Drawing.Size(145, 28)
        Me.RHComboBox.StateCommon.ComboBox.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.RHComboBox.StateCommon.ComboBox.Border.Rounding = 5
        Me.RHComboBox.StateCommon.ComboBox.Content.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RHComboBox.TabIndex = 0
        '
        'SLX813N
        '
        Me.SLX813N.Controls.Add(Me.SlX813N1)
        Me.SLX813N.Location = New System.Drawing.Point(4, 14)
        Me.SLX813N.Name = "SLX813N"
        Me.SLX813N.Padding = New System.Windows.Forms.Padding(3)
        Me.SLX813N.Size = New System.Drawing.Size(455, 350)
        Me.SLX813N.TabIndex = 9
        Me.SLX813N.Text = "SLX813N"
        Me.SLX813N.UseVisualStyleBackColor = True
        '
        'KSwitcherBig4
        '
        Me.KSwitcherBig4.ArrowCount = 1
        Me.KSwitcherBig4.ArrowOffset = 0
        Me.KSwitcherBig4.BackColor = System.Drawing.Color.Transparent
        Me.KSwitcherBig4.CausesValidation = False
        Me.KSwitcherBig4.Clickable = False
        Me.KSwitcherBig4.Location = New System.Drawing.Point(333, 374)
        Me.KSwitcherBig4.Name = "KSwitcherBig4"
        Me.KSwitcherBig4.ShowText = False
        Me.KSwitcherBig4.Size = New System.Drawing.Size(324, 105)
        Me.KSwitcherBig4.TabIndex = 20
        Me.KSwitcherBig4.Visible = False
        '
        'KSwitcherBig3
        '
        Me.KSwitcherBig3.ArrowCount = 1
        Me.KSwitcherBig3.ArrowOffset = 0
        Me.KSwitcherBig3.BackColor = System.Drawing.Color.Transparent
        Me.KSwitcherBig3.CausesValidation = False
        Me.KSwitcherBig3.Clickable = False
        Me.KSwitcherBig3.Location = New System.Drawing.Point(3, 374)
        Me.KSwitcherBig3.Name = "KSwitcherBig3"
        Me.KSwitcherBig3.ShowText = False
        Me.KSwitcherBig3.Size = New System.Drawing.Size(324, 105)
        Me.KSwitcherBig3.TabIndex = 19
        Me.KSwitcherBig3.Visible = False
        '
        'KSwitcherBig2
        '
        Me.KSwitcherBig2.ArrowCount = 1
        Me.KSwitcherBig2.ArrowOffset = 0
        Me.KSwitcherBig2.BackColor = System.Drawing.Color.Transparent
        Me.KSwitcherBig2.CausesValidation = False
        Me.KSwitcherBig2.Clickable = False
        Me.KSwitcherBig2.Location = New System.Drawing.Point(617, 119)
        Me.KSwitcherBig2.Name = "KSwitcherBig2"
        Me.KSwitcherBig2.ShowText = False
        Me.KSwitcherBig2.Size = New System.Drawing.Size(324, 105)
        Me.KSwitcherBig2.TabIndex = 18
        '
        'KSwitcherBig1
        '
        Me.KSwitcherBig1.ArrowCount = 1
        Me.KSwitcherBig1.ArrowOffset = 0
        Me.KSwitcherBig1.BackColor = System.Drawing.Color.Transparent
        Me.KSwitcherBig1.CausesValidation = False
        Me.KSwitcherBig1.Clickable = False
        Me.KSwitcherBig1.Location = New System.Drawing.Point(617, 8)
        Me.KSwitcherBig1.Name = "KSwitcherBig1"
        Me.KSwitcherBig1.ShowText = False
        Me.KSwitcherBig1.Size = New System.Drawing.Size(324, 105)
        Me.KSwitcherBig1.TabIndex = 17
        '
        'SLX8081
        '
        Me.SLX8081.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SLX8081.BackColor = System.Drawing.Color.Transparent
        Me.SLX8081.Location = New System.Drawing.Point(0, 0)
        Me.SLX8081.Margin = New System.Windows.Forms.Padding(0)
        Me.SLX8081.Name = "SLX8081"
        Me.SLX8081.Size = New System.Drawing.Size(455, 342)
        Me.SLX8081.TabIndex = 15
        '
        'SlX8121
        '
        Me.SlX8121.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SlX8121.BackColor = System.Drawing.Color.Transparent
        Me.SlX8121.Location = New System.Drawing.Point(0, 0)
        Me.SlX8121.Margin = New System.Windows.Forms.Padding(0)
        Me.SlX8121.Name = "SlX8121"
        Me.SlX8121.Size = New System.Drawing.Size(452, 342)
        Me.SlX8121.TabIndex = 0
        '
        'SLX8151
        '
        Me.SLX8151.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SLX8151.BackColor = System.Drawing.Color.Transparent
        Me.SLX8151.Location = New System.Drawing.Point(0, 0)
        Me.SLX8151.Margin = New System.Windows.Forms.Padding(0)
        Me.SLX8151.Name = "SLX8151"
        Me.SLX8151.Size = New System.Drawing.Size(452, 342)
        Me.SLX8151.TabIndex = 0
        '
        'SLX8161
        '
        Me.SLX8161.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SLX8161.BackColor = System.Drawing.Color.Transparent
        Me.SLX8161.Location = New System.Drawing.Point(0, 0)
        Me.SLX8161.Margin = New System.Windows.Forms.Padding(0)
        Me.SLX8161.Name = "SLX8161"
        Me.SLX8161.Size = New System.Drawing.Size(452, 342)
        Me.SLX8161.TabIndex = 0
        '
        'SLX8181
        '
        Me.SLX8181.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SLX8181.BackColor = System.Drawing.Color.Transparent
        Me.SLX8181.Location = New System.Drawing.Point(0, 0)
        Me.SLX8181.Margin = New System.Windows.Forms.Padding(0)
        Me.SLX8181.Name = "SLX8181"
        Me.SLX8181.Size = New System.Drawing.Size(452, 342)
        Me.SLX8181.TabIndex = 0
        '
        'SlX8261
        '
        Me.SlX8261.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SlX8261.BackColor = System.Drawing.Color.Transparent
        Me.SlX8261.Location = New System.Drawing.Point(0, 0)
        Me.SlX8261.Margin = New System.Windows.Forms.Padding(0)
        Me.SlX8261.Name = "SLX8261"
        Me.SlX8261.Size = New System.Drawing.Size(452, 342)
        Me.SlX8261.TabIndex = 0
        '
        'SLX8281
        '
        Me.SLX8281.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SLX8281.BackColor = System.Drawing.Color.Transparent
        Me.SLX8281.Location = New System.Drawing.Point(0, 0)
        Me.SLX8281.Margin = New System.Windows.Forms.Padding(0)
        Me.SLX8281.Name = "SLX8281"
        Me.SLX8281.Size = New System.Drawing.Size(452, 342)
        Me.SLX8281.TabIndex = 0
        '
        'SlX5161
        '
        Me.SlX5161.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SlX5161.BackColor = System.Drawing.Color.Transparent
        Me.SlX5161.Location = New System.Drawing.Point(0, 0)
        Me.SlX5161.Margin = New System.Windows.Forms.Padding(0)
        Me.SlX5161.Name = "SlX5161"
        Me.SlX5161.Size = New System.Drawing.Size(452, 342)
        Me.SlX5161.TabIndex = 0
        '
        'SlX5181
        '
        Me.SlX5181.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SlX5181.BackColor = System.Drawing.Color.Transparent
        Me.SlX5181.Location = New System.Drawing.Point(0, 0)
        Me.SlX5181.Margin = New System.Windows.Forms.Padding(0)
        Me.SlX5181.Name = "SlX5181"
        Me.SlX5181.Size = New System.Drawing.Size(452, 342)
        Me.SlX5181.TabIndex = 0
        '
        'SlX813N1
        '
        Me.SlX813N1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SlX813N1.BackColor = System.Drawing.Color.Transparent
        Me.SlX813N1.Location = New System.Drawing.Point(0, 0)
        Me.SlX813N1.Margin = New System.Windows.Forms.Padding(0)
        Me.SlX813N1.Name = "SLX813N1"
        Me.SlX813N1.Size = New System.Drawing.Size(452, 342)
        Me.SlX813N1.TabIndex = 0
        '
        'BM81
        '
        Me.BM81.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BM81.BackColor = System.Drawing.Color.Transparent
        Me.BM81.Location = New System.Drawing.Point(0, 0)
        Me.BM81.Margin = New System.Windows.Forms.Padding(0)
        Me.BM81.Name = "BM81"
        Me.BM81.Size = New System.Drawing.Size(452, 342)
        Me.BM81.TabIndex = 0
        '
        'FD81
        '
        Me.FD81.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FD81.BackColor = System.Drawing.Color.Transparent
        Me.FD81.Location = New System.Drawing.Point(0, 0)
        Me.FD81.Margin = New System.Windows.Forms.Padding(0)
        Me.FD81.Name = "FD81"
        Me.FD81.Size = New System.Drawing.Size(452, 342)
        Me.FD81.TabIndex = 0
        '
        'ModeSwitchView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.KryptonPanel1)
        Me.Name = "ModeSwitchView"
        Me.Size = New System.Drawing.Size(949, 486)
        CType(Me.KryptonCheckSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        CType(Me.UMComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UMEmptyTabControl.ResumeLayout(False)
        Me.BM8.ResumeLayout(False)
        Me.FD8.ResumeLayout(False)
        Me.RHEmptyTabControl.ResumeLayout(False)
        Me.SLX808.ResumeLayout(False)
        Me.SLX812.ResumeLayout(False)
        Me.SLX815.ResumeLayout(False)
        Me.SLX816.ResumeLayout(False)
        Me.SLX818.ResumeLayout(False)
        Me.SLX826.ResumeLayout(False)
        Me.SLX828.ResumeLayout(False)
        Me.SLX516.ResumeLayout(False)
        Me.SLX518.ResumeLayout(False)
        CType(Me.RHComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SLX813N.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UMCheckButton As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents KryptonCheckSet1 As ComponentFactory.Krypton.Toolkit.KryptonCheckSet
    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents RHComboBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents SLX8081 As ParameterGrid
    Friend WithEvents RHEmptyTabControl As AC.ExtendedRenderer.Navigator.KryptonEmptyTabControl
    Friend WithEvents SLX808 As System.Windows.Forms.TabPage
    Friend WithEvents SLX828 As System.Windows.Forms.TabPage
    Friend WithEvents SLX8281 As StatusPanel
    Friend WithEvents SLX815 As System.Windows.Forms.TabPage
    Friend WithEvents SLX8151 As LogPanel
    Friend WithEvents SLX826 As System.Windows.Forms.TabPage
    Friend WithEvents SlX8261 As AlarmPanel
    Friend WithEvents SLX816 As System.Windows.Forms.TabPage
    Friend WithEvents SLX8161 As ReportPanel
    Friend WithEvents SLX818 As System.Windows.Forms.TabPage
    Friend WithEvents SLX8181 As TrendPanel
    Friend WithEvents KSwitcherBig2 As BigSwitcher
    Friend WithEvents KSwitcherBig1 As BigSwitcher
    Friend WithEvents KSwitcherBig4 As BigSwitcher
    Friend WithEvents KSwitcherBig3 As BigSwitcher
    Friend WithEvents SLX516 As System.Windows.Forms.TabPage
    Friend WithEvents SLX518 As System.Windows.Forms.TabPage
    Friend WithEvents SlX5161 As ProfilePanel
    Friend WithEvents SlX5181 As HistoryPanel
    Friend WithEvents SLX812 As System.Windows.Forms.TabPage
    Friend WithEvents SlX8121 As ChartPanel
    Friend WithEvents UMEmptyTabControl As AC.ExtendedRenderer.Navigator.KryptonEmptyTabControl
    Friend WithEvents BM8 As System.Windows.Forms.TabPage
    Friend WithEvents BM81 As SummaryPanel
    Friend WithEvents FD8 As System.Windows.Forms.TabPage
    Friend WithEvents UMComboBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents FD81 As DetailPanel
    Friend WithEvents SLX813N As System.Windows.Forms.TabPage
    Friend WithEvents SlX813N1 As OptionsPanel

End Class
