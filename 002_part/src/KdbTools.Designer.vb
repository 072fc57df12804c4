<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KdbTools
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KdbTools))
        Me.BackgroundPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.DBCancelButton = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.DBProgressBar = New AC.ExtendedRenderer.Toolkit.KryptonProgressBar
        Me.DBStatusLabel = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.ImportButton = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.DBCloseButton = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.DBButtonGroup = New ComponentFactory.Krypton.Toolkit.KryptonGroup
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.CentralSaveButton = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.SyncButton = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.CentralLoadButton = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.CentralDeleteButton = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.DBDeleteButton = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.DBSaveButton = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.ExportButton = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.CentralSaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.CentralLoadFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.DBSaveFileDialog = New System.Windows.Forms.SaveFileDialog
        CType(Me.BackgroundPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BackgroundPanel.SuspendLayout()
        CType(Me.DBButtonGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DBButtonGroup.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DBButtonGroup.Panel.SuspendLayout()
        Me.DBButtonGroup.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.DBCancelButton)
        Me.BackgroundPanel.Controls.Add(Me.DBProgressBar)
        Me.BackgroundPanel.Controls.Add(Me.DBStatusLabel)
        Me.BackgroundPanel.Controls.Add(Me.ImportButton)
        Me.BackgroundPanel.Controls.Add(Me.DBCloseButton)
        Me.BackgroundPanel.Controls.Add(Me.DBButtonGroup)
        Me.BackgroundPanel.Controls.Add(Me.ExportButton)
        Me.BackgroundPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Name = "BackgroundPanel"
        Me.BackgroundPanel.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.BackgroundPanel.PanelBackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.BackgroundPanel.Size = New System.Drawing.Size(528, 375)
        Me.BackgroundPanel.TabIndex = 0
        '
        'DBCancelButton
        '
        Me.DBCancelButton.ButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.DBCancelButton.Cursor = System.Windows.Forms.Cursors.AppStarting
        Me.DBCancelButton.Location = New System.Drawing.Point(298, 339)
        Me.DBCancelButton.Name = "DBCancelButton"
        Me.DBCancelButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.DBCancelButton.Size = New System.Drawing.Size(106, 27)
        Me.DBCancelButton.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.DBCancelButton.StateCommon.Border.Rounding = 5
        Me.DBCancelButton.TabIndex = 22
        Me.DBCancelButton.Text = "取消任务"
        Me.DBCancelButton.Values.ExtraText = String.Empty
        Me.DBCancelButton.Values.Image = ImageResources.GetCancelImage()
        Me.DBCancelButton.Values.ImageStates.ImageCheckedNormal = Nothing
        Me.DBCancelButton.Values.ImageStates.ImageCheckedPressed = Nothing
        Me.DBCancelButton.Values.ImageStates.ImageCheckedTracking = Nothing
        Me.DBCancelButton.Values.Text = "取消任务"
        Me.DBCancelButton.Visible = False
        '
        'DBProgressBar
        '
        Me.DBProgressBar.BackColor = System.Drawing.Color.Transparent
        Me.DBProgressBar.EndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.DBProgressBar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.DBProgressBar.Location = New System.Drawing.Point(10, 306)
        Me.DBProgressBar.Name = "DBProgressBar"
        Me.DBProgressBar.Size = New System.Drawing.Size(506, 27)
        Me.DBProgressBar.StartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.DBProgressBar.TabIndex = 21
        '
        'DBStatusLabel
        '
        Me.DBStatusLabel.LabelStyle = CType(7, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.DBStatusLabel.Location = New System.Drawing.Point(10, 284)
        Me.DBStatusLabel.Name = "DBStatusLabel"
        Me.DBStatusLabel.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.DBStatusLabel.Size = New System.Drawing.Size(45, 16)
        Me.DBStatusLabel.StateCommon.ShortText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DBStatusLabel.TabIndex = 19
        Me.DBStatusLabel.Text = "系统状态"
        Me.DBStatusLabel.Values.ExtraText = String.Empty
        Me.DBStatusLabel.Values.Image = Nothing
        Me.DBStatusLabel.Values.Text = "系统状态"
        '
        'ImportButton
        '
        Me.ImportButton.ButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.ImportButton.Enabled = False
        Me.ImportButton.Location = New System.Drawing.Point(30, 339)
        Me.ImportButton.Name = "ImportButton"
        Me.ImportButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.ImportButton.Size = New System.Drawing.Size(250, 27)
        Me.ImportButton.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.ImportButton.StateCommon.Border.Rounding = 5
        Me.ImportButton.TabIndex = 14
        Me.ImportButton.Text = "导入信息"
        Me.ImportButton.Values.ExtraText = String.Empty
        Me.ImportButton.Values.Image = ImageResources.GetImportImage()
        Me.ImportButton.Values.ImageStates.ImageCheckedNormal = Nothing
        Me.ImportButton.Values.ImageStates.ImageCheckedPressed = Nothing
        Me.ImportButton.Values.ImageStates.ImageCheckedTracking = Nothing
        Me.ImportButton.Values.Text = "导入信息"
        Me.ImportButton.Visible = False
        '
        'DBCloseButton
        '
        Me.DBCloseButton.ButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.DBCloseButton.Location = New System.Drawing.Point(410, 339)
        Me.DBCloseButton.Name = "DBCloseButton"
        Me.DBCloseButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.DBCloseButton.Size = New System.Drawing.Size(106, 27)
        Me.DBCloseButton.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.DBCloseButton.StateCommon.Border.Rounding = 5
        Me.DBCloseButton.TabIndex = 18
        Me.DBCloseButton.Text = "关闭本地数据库"
        Me.DBCloseButton.Values.ExtraText = String.Empty
        Me.DBCloseButton.Values.Image = ImageResources.GetCloseImage()
        Me.DBCloseButton.Values.ImageStates.ImageCheckedNormal = Nothing
        Me.DBCloseButton.Values.ImageStates.ImageCheckedPressed = Nothing
        Me.DBCloseButton.Values.ImageStates.ImageCheckedTracking = Nothing
        Me.DBCloseButton.Values.Text = "关闭本地数据库"
        '
        'DBButtonGroup
        '
        Me.DBButtonGroup.GroupBackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.DBButtonGroup.GroupBorderStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me.DBButtonGroup.Location = New System.Drawing.Point(3, 3)
        Me.DBButtonGroup.Name = "DBButtonGroup"
        Me.DBButtonGroup.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        '
        'DBButtonGroup.Panel
        '
        Me.DBButtonGroup.Panel.Controls.Add(Me.PictureBox1)
        Me.DBButtonGroup.Panel.Controls.Add(Me.CentralSaveButton)
        Me.DBButtonGroup.Panel.Controls.Add(Me.SyncButton)
        Me.DBButtonGroup.Panel.Controls.Add(Me.CentralLoadButton)
        Me.DBButtonGroup.Panel.Controls.Add(Me.CentralDeleteButton)
        Me.DBButtonGroup.Panel.Controls.Add(Me.DBDeleteButton)
        Me.DBButtonGroup.Panel.Controls.Add(Me.DBSaveButton)
        Me.DBButtonGroup.Size = New System.Drawing.Size(522, 275)
        Me.DBButtonGroup.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.DBButtonGroup.StateCommon.Border.Rounding = 8
        Me.DBButtonGroup.TabIndex = 16
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(248, 257)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'CentralSaveButton
        '
        Me.CentralSaveButton.ButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.CentralSaveButton.Location = New System.Drawing.Point(259, 3)
        Me.CentralSaveButton.Name = "CentralSaveButton"
        Me.CentralSaveButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.CentralSaveButton.Size = New System.Drawing.Size(250, 27)
        Me.CentralSaveButton.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CentralSaveButton.StateCommon.Border.Rounding = 5
        Me.CentralSaveButton.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.CentralSaveButton.TabIndex = 8
        Me.CentralSaveButton.Text = "将数据库另存到云端"
        Me.CentralSaveButton.Values.ExtraText = String.Empty
        Me.CentralSaveButton.Values.Image = ImageResources.GetSaveImage()
        Me.CentralSaveButton.Values.ImageStates.ImageCheckedNormal = Nothing
        Me.CentralSaveButton.Values.ImageStates.ImageCheckedPressed = Nothing
        Me.CentralSaveButton.Values.ImageStates.ImageCheckedTracking = Nothing
        Me.CentralSaveButton.Values.Text = "将数据库另存到云端"
        '
        'SyncButton
        '
        Me.SyncButton.ButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.SyncButton.Location = New System.Drawing.Point(259, 234)
        Me.SyncButton.Name = "SyncButton"
        Me.SyncButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.SyncButton.Size = New System.Drawing.Size(250, 27)
        Me.SyncButton.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.SyncButton.StateCommon.Border.Rounding = 5
        Me.SyncButton.TabIndex = 6
        Me.SyncButton.Text = "同步所有客户信息"
        Me.SyncButton.Values.ExtraText = String.Empty
        Me.SyncButton.Values.Image = ImageResources.GetSyncImage()
        Me.SyncButton.Values.ImageStates.ImageCheckedNormal = Nothing
        Me.SyncButton.Values.ImageStates.ImageCheckedPressed = Nothing
        Me.SyncButton.Values.ImageStates.ImageCheckedTracking = Nothing
        Me.SyncButton.Values.Text = "同步所有客户信息"
        '
        'CentralLoadButton
        '
        Me.CentralLoadButton.ButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.CentralLoadButton.Location = New System.Drawing.Point(259, 36)
        Me.CentralLoadButton.Name = "CentralLoadButton"
        Me.CentralLoadButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.CentralLoadButton.Size = New System.Drawing.Size(250, 27)
        Me.CentralLoadButton.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CentralLoadButton.StateCommon.Border.Rounding = 5
        Me.CentralLoadButton.TabIndex = 9
        Me.CentralLoadButton.Text = "从云端载入"
        Me.CentralLoadButton.Values.ExtraText = String.Empty
        Me.CentralLoadButton.Values.Image = ImageResources.GetLoadImage()
        Me.CentralLoadButton.Values.ImageStates.ImageCheckedNormal = Nothing
        Me.CentralLoadButton.Values.ImageStates.ImageCheckedPressed = Nothing
        Me.CentralLoadButton.Values.ImageStates.ImageCheckedTracking = Nothing
        Me.CentralLoadButton.Values.Text = "从云端载入"
        '
        'CentralDeleteButton
        '
        Me.CentralDeleteButton.ButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.CentralDeleteButton.Location = New System.Drawing.Point(259, 69)
        Me.CentralDeleteButton.Name = "CentralDeleteButton"
        Me.CentralDeleteButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.CentralDeleteButton.Size = New System.Drawing.Size(250, 27)
        Me.CentralDeleteButton.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.CentralDeleteButton.StateCommon.Border.Rounding = 5
        Me.CentralDeleteButton.TabIndex = 10
        Me.CentralDeleteButton.Text = "删除云端全部信息"
        Me.CentralDeleteButton.Values.ExtraText = String.Empty
        Me.CentralDeleteButton.Values.Image = ImageResources.GetDeleteImage()
        Me.CentralDeleteButton.Values.ImageStates.ImageCheckedNormal = Nothing
        Me.CentralDeleteButton.Values.ImageStates.ImageCheckedPressed = Nothing
        Me.CentralDeleteButton.Values.ImageStates.ImageCheckedTracking = Nothing
        Me.CentralDeleteButton.Values.Text = "删除云端全部信息"
        '
        'DBDeleteButton
        '
        Me.DBDeleteButton.ButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.DBDeleteButton.Location = New System.Drawing.Point(259, 168)
        Me.DBDeleteButton.Name = "DBDeleteButton"
        Me.DBDeleteButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.DBDeleteButton.Size = New System.Drawing.Size(250, 27)
        Me.DBDeleteButton.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.DBDeleteButton.StateCommon.Border.Rounding = 5
        Me.DBDeleteButton.TabIndex = 12
        Me.DBDeleteButton.Text = "删除本地数据库信息"
        Me.DBDeleteButton.Values.ExtraText = String.Empty
        Me.DBDeleteButton.Values.Image = ImageResources.GetDeleteImage()
        Me.DBDeleteButton.Values.ImageStates.ImageCheckedNormal = Nothing
        Me.DBDeleteButton.Values.ImageStates.ImageCheckedPressed = Nothing
        Me.DBDeleteButton.Values.ImageStates.ImageCheckedTracking = Nothing
        Me.DBDeleteButton.Values.Text = "删除本地数据库信息"
        '
        'DBSaveButton
        '
        Me.DBSaveButton.ButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.DBSaveButton.Location = New System.Drawing.Point(259, 135)
        Me.DBSaveButton.Name = "DBSaveButton"
        Me.DBSaveButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.DBSaveButton.Size = New System.Drawing.Size(250, 27)
        Me.DBSaveButton.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.DBSaveButton.StateCommon.Border.Rounding = 5
        Me.DBSaveButton.TabIndex = 11
        Me.DBSaveButton.Text = "将数据另存到本地文件"
        Me.DBSaveButton.Values.ExtraText = String.Empty
        Me.DBSaveButton.Values.Image = ImageResources.GetSaveImage()
        Me.DBSaveButton.Values.ImageStates.ImageCheckedNormal = Nothing
        Me.DBSaveButton.Values.ImageStates.ImageCheckedPressed = Nothing
        Me.DBSaveButton.Values.ImageStates.ImageCheckedTracking = Nothing
        Me.DBSaveButton.Values.Text = "将数据另存到本地文件"
        '
        'ExportButton
        '
        Me.ExportButton.ButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Standalone
        Me.ExportButton.Enabled = False
        Me.ExportButton.Location = New System.Drawing.Point(10, 339)
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Global
        Me.ExportButton.Size = New System.Drawing.Size(250, 27)
        Me.ExportButton.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                        Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.ExportButton.StateCommon.Border.Rounding = 5
        Me.ExportButton.TabIndex = 13
        Me.ExportButton.Text = "设备信息一键生成"
        Me.ExportButton.Values.ExtraText = String.Empty
        Me.ExportButton.Values.Image = ImageResources.GetExportImage()
        Me.ExportButton.Values.ImageStates.ImageCheckedNormal = Nothing
        Me.ExportButton.Values.ImageStates.ImageCheckedPressed = Nothing
        Me.ExportButton.Values.ImageStates.ImageCheckedTracking = Nothing
        Me.ExportButton.Values.Text = "设备信息一键生成"
        Me.ExportButton.Visible = False
        '
        'CentralSaveFileDialog
        '
        Me.CentralSaveFileDialog.DefaultExt = "msd"
        Me.CentralSaveFileDialog.Filter = "MSD数据库|*.msd"
        Me.CentralSaveFileDialog.Title = "将数据库保存到远程中心数据库"
        '
        'CentralLoadFileDialog
        '
        Me.CentralLoadFileDialog.DefaultExt = "msd"
        Me.CentralLoadFileDialog.Filter = "MSD数据库|*.msd"
        Me.CentralLoadFileDialog.Title = "从远程中心数据库载入数据"
        '
        'DBSaveFileDialog
        '
        Me.DBSaveFileDialog.DefaultExt = "msd"
        Me.DBSaveFileDialog.Filter = "MSD数据库|*.msd"
        Me.DBSaveFileDialog.Title = "将数据库另存到本地文件"
        '
        'KdbTools
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BackgroundPanel)
        Me.Name = "KdbTools"
        Me.Size = New System.Drawing.Size(528, 375)
        CType(Me.BackgroundPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BackgroundPanel.ResumeLayout(False)
        Me.BackgroundPanel.PerformLayout()
        CType(Me.DBButtonGroup.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DBButtonGroup.Panel.ResumeLayout(False)
        CType(Me.DBButtonGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DBButtonGroup.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackgroundPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents SyncButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents DBDeleteButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents DBSaveButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents CentralDeleteButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents CentralLoadButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents CentralSaveButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ImportButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ExportButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents DBButtonGroup As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents DBCloseButton As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents DBStatusLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents CentralSaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents CentralLoadFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DBSaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents DBProgressBar As AC.ExtendedRenderer.Toolkit.KryptonProgressBar
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents DBCancelButton As ComponentFactory.Krypton.Toolkit.KryptonButton

End Class
