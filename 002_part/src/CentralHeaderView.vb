''' <summary>
''' Keeps a persisted set of BigSwitcher controls in FlowLayoutPanel1, one for each LocoID and
''' LocoTheme pair stored in the SwitchBoard table. On load, the table fills the dataset and a
''' switcher is built for each stored row. A pick from BusMonitor1 adds a row and a control only
''' when that pair is not yet stored. A delete removes the row and writes the change back to the
''' database. A label is shown or hidden as the panel's control count changes.
''' </summary>
Friend NotInheritable Class CentralHeaderView
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#Region "Picked loco"
    ''' <summary>
    ''' Its Number_Delete is wired through Handles, while switchers made in LoadSwitch are wired
    ''' with AddHandler.
    ''' </summary>
    WithEvents SwitcherChild As New BigSwitcher
    Private Sub ShowPickedLoco(ByVal loco As Integer) Handles BusMonitor1.NumberPicked
        KLoco1.SetLoco(loco)
    End Sub

    Private Sub Number_Click(ByVal LocoID As Integer, ByVal LocoTheme As Byte) Handles BusMonitor1.Number_Click
        ' For LocoID 3 and LocoTheme 1 the filter is "LocoID = 3 AND LocoTheme = 1", so a count of
        ' zero means the pair is new.
        SwitchBoardBindingSource.Filter = String.Format("LocoID = {0} AND LocoTheme = {1}", LocoID, LocoTheme)

        If SwitchBoardBindingSource.Count = 0 Then
            LoadSwitch(LocoID, LocoTheme)
            SwitchBoardBindingSource.AddNew()
            SwitchBoardBindingSource.MoveLast()
            SwitchBoardBindingSource.Current("LocoID") = LocoID
            SwitchBoardBindingSource.Current("LocoTheme") = LocoTheme
            ' EndEdit commits the new row to the dataset so that Update inserts it.
            SwitchBoardBindingSource.EndEdit()
            TableAdapterManager.SwitchBoardTableAdapter.Update(RMXDataDataSet)
        End If
        ' The filter is cleared on both paths, so later code sees every row.
        SwitchBoardBindingSource.RemoveFilter()
    End Sub
#End Region

#Region "Loading routines"
    Private Sub Number_Delete(ByVal LocoID As Integer, ByVal LocoTheme As Byte) Handles SwitcherChild.Number_Delete
        ' Only the first row that matches is removed.
        SwitchBoardBindingSource.Filter = String.Format("LocoID = {0} AND LocoTheme = {1}", LocoID, LocoTheme)
        SwitchBoardBindingSource.MoveFirst()
        SwitchBoardBindingSource.RemoveCurrent()
        SwitchBoardBindingSource.RemoveFilter()
        SwitchBoardBindingSource.EndEdit()
        TableAdapterManager.SwitchBoardTableAdapter.Update(RMXDataDataSet)
    End Sub

    Private Sub LoadSwitch(ByVal LocoID As Integer, ByVal LocoTheme As Byte)
        Dim Switcher As New BigSwitcher
        Switcher.IsTheme = True
        Switcher.LocoID = LocoID
        Switcher.LocoTheme = LocoTheme
        AddHandler Switcher.Number_Delete, AddressOf Number_Delete
        FlowLayoutPanel1.Controls.Add(Switcher)
    End Sub

#Region " Controls Dock in"
    Private Sub Loccontrol_moved(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonPanel7.SizeChanged
        If Not DesignMode Then
            KZones_Control_Moved(sender)
        End If
    End Sub
    Private Sub KZones_Control_Moved(ByVal Control As Control)
        Dim Screensize As Integer
        Screensize = Control.Location.X + Control.ClientSize.Width
        For Each ctl As Control In Control.Controls
            If TypeOf (ctl) Is MonthlyScheduleControl Then
                ' A schedule control is shown only if its right edge stays within the container's
                ' right edge.
                If ctl.Location.X + ctl.ClientSize.Width > Screensize Then ctl.Visible = False Else ctl.Visible = True
            End If
        Next
    End Sub
#End Region
#End Region

#Region "Controls and Themes"
    Private Sub HideLabel() Handles FlowLayoutPanel1.ControlAdded
        ' The label hides when the panel reaches two controls and shows again when it drops back
        ' to one.
        If FlowLayoutPanel1.Controls.Count = 2 Then
            KryptonLabel1.Visible = False
        End If
    End Sub

    Private Sub ShowLabel() Handles FlowLayoutPanel1.ControlRemoved
        If FlowLayoutPanel1.Controls.Count = 1 Then
            KryptonLabel1.Visible = True
        End If
    End Sub
#End Region

    Private Sub CentralHeaderView_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The connection string must be set before Fill queries the database.
        SwitchBoardTableAdapter.Connection.ConnectionString = AppState._connectionString
        SwitchBoardTableAdapter.Fill(RMXDataDataSet.SwitchBoard)
        For Each row As DataRow In SwitchBoardTableAdapter.GetData()
            ' Column 0 is read as LocoID and column 1 as LocoTheme.
            LoadSwitch(CInt(row(0)), CByte(row(1)))
        Next row
    End Sub


End Class
