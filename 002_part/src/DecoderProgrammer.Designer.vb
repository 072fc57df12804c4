<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DecoderProgrammer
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
        Me.MainGroup = New System.Windows.Forms.GroupBox
        Me.OutputGroup = New System.Windows.Forms.GroupBox
        Me.DescriptionBox = New System.Windows.Forms.TextBox()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.StatusTextBox = New System.Windows.Forms.TextBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ReadButton = New System.Windows.Forms.Button()
        Me.WriteButton = New System.Windows.Forms.Button()
        Me.ConfigGroup = New System.Windows.Forms.GroupBox()
        Me.OverflowLabel = New System.Windows.Forms.Label()
        Me.ItemLabel = New System.Windows.Forms.Label()
        Me.PresetRadio = New System.Windows.Forms.RadioButton()
        Me.ChannelLabel = New System.Windows.Forms.Label()
        Me.SlotNumeric = New System.Windows.Forms.NumericUpDown()
        Me.IndexNumeric = New System.Windows.Forms.NumericUpDown()
        Me.ByteNumeric = New System.Windows.Forms.NumericUpDown()
        Me.EntryCombo = New System.Windows.Forms.ComboBox()
        Me.EnableRadio = New System.Windows.Forms.RadioButton()
        Me.RootPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.MainGroup.SuspendLayout()
        Me.OutputGroup.SuspendLayout()
        Me.ConfigGroup.SuspendLayout()
        CType(Me.SlotNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IndexNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ByteNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RootPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RootPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainGroup
        '
        Me.MainGroup.Controls.Add(Me.OutputGroup)
        Me.MainGroup.Controls.Add(Me.ResetButton)
        Me.MainGroup.Controls.Add(Me.StatusTextBox)
        Me.MainGroup.Controls.Add(Me.StatusLabel)
        Me.MainGroup.Controls.Add(Me.ReadButton)
        Me.MainGroup.Controls.Add(Me.WriteButton)
        Me.MainGroup.Controls.Add(Me.ConfigGroup)
        Me.MainGroup.ForeColor = System.Drawing.Color.Black
        Me.MainGroup.Location = New System.Drawing.Point(4, 4)
        Me.MainGroup.Name = "GroupBox1"
        Me.MainGroup.Size = New System.Drawing.Size(314, 298)
        Me.MainGroup.TabIndex = 0
        Me.MainGroup.TabStop = False
        Me.MainGroup.Text = "Porta de comunicação"
        '
        'OutputGroup
        '
        Me.OutputGroup.Controls.Add(Me.DescriptionBox)
        Me.OutputGroup.Location = New System.Drawing.Point(7, 132)
        Me.OutputGroup.Name = "GroupBox2"
        Me.OutputGroup.Size = New System.Drawing.Size(299, 103)
        Me.OutputGroup.TabIndex = 7
        Me.OutputGroup.TabStop = False
        Me.OutputGroup.Text = "Log"
        '
        'DescriptionBox
        '
        Me.DescriptionBox.Location = New System.Drawing.Point(5, 19)
        Me.DescriptionBox.Multiline = True
        Me.DescriptionBox.Name = "TextBox2"
        Me.DescriptionBox.ReadOnly = True
        Me.DescriptionBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionBox.Size = New System.Drawing.Size(283, 74)
        Me.DescriptionBox.TabIndex = 0
        Me.DescriptionBox.Text = "----"
        '
        'ResetButton
        '
        Me.ResetButton.Location = New System.Drawing.Point(231, 241)
        Me.ResetButton.Name = "Button3"
        Me.ResetButton.Size = New System.Drawing.Size(75, 23)
        Me.ResetButton.TabIndex = 6
        Me.ResetButton.Text = "Limpar Log"
        Me.ResetButton.UseVisualStyleBackColor = True
        '
        'StatusTextBox
        '
        Me.StatusTextBox.Location = New System.Drawing.Point(87, 270)
        Me.StatusTextBox.Name = "TextBox1"
        Me.StatusTextBox.ReadOnly = True
        Me.StatusTextBox.Size = New System.Drawing.Size(219, 20)
        Me.StatusTextBox.TabIndex = 5
        Me.StatusTextBox.Text = "...Aguardando"
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Location = New System.Drawing.Point(3, 273)
        Me.StatusLabel.Name = "Label1"
        Me.StatusLabel.Size = New System.Drawing.Size(80, 13)
        Me.StatusLabel.TabIndex = 4
        Me.StatusLabel.Text = "Status processo"
        '
        'ReadButton
        '
        Me.ReadButton.Location = New System.Drawing.Point(87, 241)
        Me.ReadButton.Name = "Button1"
        Me.ReadButton.Size = New System.Drawing.Size(75, 23)
        Me.ReadButton.TabIndex = 3
        Me.ReadButton.Text = "Ler"
        Me.ReadButton.UseVisualStyleBackColor = True
        '
        'WriteButton
        '
        Me.WriteButton.Location = New System.Drawing.Point(6, 241)
        Me.WriteButton.Name = "Button2"
        Me.WriteButton.Size = New System.Drawing.Size(75, 23)
        Me.WriteButton.TabIndex = 2
        Me.WriteButton.Text = "Gravar"
        Me.WriteButton.UseVisualStyleBackColor = True
        '
        'ConfigGroup
        '
        Me.ConfigGroup.Controls.Add(Me.OverflowLabel)
        Me.ConfigGroup.Controls.Add(Me.ItemLabel)
        Me.ConfigGroup.Controls.Add(Me.PresetRadio)
        Me.ConfigGroup.Controls.Add(Me.ChannelLabel)
        Me.ConfigGroup.Controls.Add(Me.SlotNumeric)
        Me.ConfigGroup.Controls.Add(Me.IndexNumeric)
        Me.ConfigGroup.Controls.Add(Me.ByteNumeric)
        Me.ConfigGroup.Controls.Add(Me.EntryCombo)
        Me.ConfigGroup.Controls.Add(Me.EnableRadio)
        Me.ConfigGroup.Location = New System.Drawing.Point(6, 19)
        Me.ConfigGroup.Name = "GroupBox4"
        Me.ConfigGroup.Size = New System.Drawing.Size(300, 106)
        Me.ConfigGroup.TabIndex = 0
        Me.ConfigGroup.TabStop = False
        Me.ConfigGroup.Text = "Dados Gerais"
        '
        'OverflowLabel
        '
        Me.OverflowLabel.AutoSize = True
        Me.OverflowLabel.ForeColor = System.Drawing.Color.Red
        Me.OverflowLabel.Location = New System.Drawing.Point(176, 75)
        Me.OverflowLabel.Name = "Label2"
        Me.OverflowLabel.Size = New System.Drawing.Size(39, 13)
        Me.OverflowLabel.TabIndex = 9
        Me.OverflowLabel.Text = "Label2"
        Me.OverflowLabel.Visible = False
        '
        'ItemLabel
        '
        Me.ItemLabel.AutoSize = True
        Me.ItemLabel.Location = New System.Drawing.Point(22, 49)
        Me.ItemLabel.Name = "Label3"
        Me.ItemLabel.Size = New System.Drawing.Size(75, 13)
        Me.ItemLabel.TabIndex = 8
        Me.ItemLabel.Text = "Início posição"
        '
        'PresetRadio
        '
        Me.PresetRadio.AutoSize = True
        Me.PresetRadio.Location = New System.Drawing.Point(6, 73)
        Me.PresetRadio.Name = "RadioButton3"
        Me.PresetRadio.Size = New System.Drawing.Size(99, 17)
        Me.PresetRadio.TabIndex = 7
        Me.PresetRadio.Text = "Posição espec."
        Me.PresetRadio.UseVisualStyleBackColor = True
        '
        'ChannelLabel
        '
        Me.ChannelLabel.AutoSize = True
        Me.ChannelLabel.Location = New System.Drawing.Point(191, 49)
        Me.ChannelLabel.Name = "Label4"
        Me.ChannelLabel.Size = New System.Drawing.Size(33, 13)
        Me.ChannelLabel.TabIndex = 6
        Me.ChannelLabel.Text = "S_SET"
        '
        'SlotNumeric
        '
        Me.SlotNumeric.Enabled = False
        Me.SlotNumeric.Location = New System.Drawing.Point(111, 73)
        Me.SlotNumeric.Maximum = New Decimal(New Integer() {10239, 0, 0, 0})
        Me.SlotNumeric.Name = "NumericUpDown3"
        Me.SlotNumeric.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SlotNumeric.Size = New System.Drawing.Size(59, 20)
        Me.SlotNumeric.TabIndex = 5
        Me.SlotNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'IndexNumeric
        '
        Me.IndexNumeric.Location = New System.Drawing.Point(111, 47)
        Me.IndexNumeric.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.IndexNumeric.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.IndexNumeric.Name = "NumericUpDown2"
        Me.IndexNumeric.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IndexNumeric.Size = New System.Drawing.Size(59, 20)
        Me.IndexNumeric.TabIndex = 4
        Me.IndexNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.IndexNumeric.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ByteNumeric
        '
        Me.ByteNumeric.Location = New System.Drawing.Point(230, 47)
        Me.ByteNumeric.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.ByteNumeric.Name = "NumericUpDown1"
        Me.ByteNumeric.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ByteNumeric.Size = New System.Drawing.Size(59, 20)
        Me.ByteNumeric.TabIndex = 5
        Me.ByteNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'EntryCombo
        '
        Me.EntryCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EntryCombo.FormattingEnabled = True
        Me.EntryCombo.Location = New System.Drawing.Point(111, 20)
        Me.EntryCombo.Name = "ComboBox1"
        Me.EntryCombo.Size = New System.Drawing.Size(178, 21)
        Me.EntryCombo.TabIndex = 3
        '
        'EnableRadio
        '
        Me.EnableRadio.AutoSize = True
        Me.EnableRadio.Checked = True
        Me.EnableRadio.Location = New System.Drawing.Point(6, 21)
        Me.EnableRadio.Name = "RadioButton1"
        Me.EnableRadio.Size = New System.Drawing.Size(107, 17)
        Me.EnableRadio.TabIndex = 0
        Me.EnableRadio.TabStop = True
        Me.EnableRadio.Text = "CFG: Endereço"
        Me.EnableRadio.UseVisualStyleBackColor = True
        '
        'RootPanel
        '
        Me.RootPanel.Controls.Add(Me.MainGroup)
        Me.RootPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootPanel.Location = New System.Drawing.Point(0, 0)
        Me.RootPanel.Name = "KryptonPanel1"
        Me.RootPanel.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.RootPanel.PanelBackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.RootPanel.Size = New System.Drawing.Size(325, 307)
        Me.RootPanel.TabIndex = 1
        '
        'MemoryEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RootPanel)
        Me.Name = "g"
        Me.Size = New System.Drawing.Size(325, 307)
        Me.MainGroup.ResumeLayout(False)
        Me.MainGroup.PerformLayout()
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.ConfigGroup.ResumeLayout(False)
        Me.ConfigGroup.PerformLayout()
        CType(Me.SlotNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IndexNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ByteNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RootPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RootPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ConfigGroup As System.Windows.Forms.GroupBox
    Friend WithEvents EnableRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ByteNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents SlotNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents IndexNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents EntryCombo As System.Windows.Forms.ComboBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents ReadButton As System.Windows.Forms.Button
    Friend WithEvents WriteButton As System.Windows.Forms.Button
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents StatusTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DescriptionBox As System.Windows.Forms.TextBox
    Friend WithEvents PresetRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ChannelLabel As System.Windows.Forms.Label
    Friend WithEvents ItemLabel As System.Windows.Forms.Label
    Friend WithEvents OverflowLabel As System.Windows.Forms.Label
    Friend WithEvents RootPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel

End Class
