' A user control that starts central and local database jobs (sync, save, load, delete) on a
' CentralSyncService and reflects their progress in a status label and progress bar. Each button
' handler calls BeginWork and then starts a job on the worker, and the job's completion or cancel
' handler calls EndWork. BeginWork records the output and interface states, then turns output off
' and disconnects the flagged interfaces; EndWork restores what was recorded and re-enables the
' buttons. Progress events from the worker all go through UpdateProgress, which ignores them while
' a cancel is pending.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Partial Public NotInheritable Class KdbTools
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Device command store obtained in the constructor; its flags decide which interfaces
    ''' BeginWork disconnects, and its QueueRefreshNotify is called after sync and local delete
    ''' finish.
    ''' </summary>
    Private WithEvents RMX As DeviceModule.Commands
    ''' <summary>
    ''' Declared WithEvents so that every DBWorker_* handler below is wired through its Handles
    ''' clause.
    ''' </summary>
    Private WithEvents DBWorker As DataServices.CentralSyncService
    ''' <summary>
    ''' Set only by the cancel button. While True, UpdateProgress drops all progress updates. Sync
    ''' start, sync completion and sync cancel clear it.
    ''' </summary>
    Private cancelRequested As Boolean
    ' What BeginWork paused, so that EndWork starts it again.
    Private wasOutputEnabled, wasVrmx, wasVsx, wasHsx As Boolean

    Public Sub New()
        RMX = AppState.GetRmxStore()
        DBWorker = New DataServices.CentralSyncService
        cancelRequested = False
        InitializeComponent()
    End Sub

    'Raised when the close button is pressed
    Friend Event Finished As CloseCallback


#Region "UI Controls"

    'Begin the work
    Private Sub BeginWork()
        ' The close button is disabled here and re-enabled only in EndWork, so Finished cannot be
        ' raised from that button while a job runs.
        Me.ParentForm.Cursor = Cursors.WaitCursor
        Me.DBButtonGroup.Enabled = False
        Me.DBCloseButton.Enabled = False
        ' All four states are read before output is switched off, so EndWork restores the state
        ' that held before the job rather than the paused one.
        wasOutputEnabled = DeviceModule.CentralProxy.GetOutputEnabled()
        wasVrmx = RMX.GetVrmxFlag()
        wasVsx = RMX.GetVsxFlag()
        wasHsx = RMX.GetHsxFlag()
        DeviceModule.CentralProxy.SetOutputEnabled(False)

        ' Each interface is disconnected only when its matching flag is set.
        If (RMX.GetVrmxFlag()) Then DeviceModule.VirtualCentral.Disconnect()
        If (RMX.GetVsxFlag()) Then DeviceModule.VirtualSxInterface.ClosePort()
        If (RMX.GetHsxFlag()) Then DeviceModule.HsxInterface.Disconnect()

        Me.Refresh()
    End Sub

    'Finish the work
    Private Sub EndWork()
        ' EndWork depends on the fields stored by the most recent BeginWork, so every started job
        ' must end in exactly one handler that calls EndWork.
        Me.ParentForm.Cursor = Cursors.Default
        Me.DBButtonGroup.Enabled = True
        Me.DBCloseButton.Enabled = True
        ' Only what was active before the job is restarted. For example, if only the Vsx flag was
        ' set, only OpenPort runs.
        If wasOutputEnabled Then DeviceModule.CentralProxy.SetOutputEnabled(True)
        If wasVrmx Then DeviceModule.VirtualCentral.Connect()
        If wasVsx Then DeviceModule.VirtualSxInterface.OpenPort()
        If wasHsx Then DeviceModule.HsxInterface.ConnectDriver()
        Me.Refresh()
    End Sub

    'Update percentage
    Private Sub UpdateProgress(ByVal percent As Integer, ByVal reason As String)
        ' While a cancel is pending, the label and bar stay at the cancel message that
        ' DBCancelButton_Click wrote just before setting the flag.
        If (Not cancelRequested) Then
            Me.DBStatusLabel.Text = reason
            ' A value of 0 fills the bar completely, and 1 to 100 are shown as given. For example,
            ' 0 gives 100 and 42 gives 42. Values outside 0 to 100 leave the bar unchanged, though
            ' the label is still updated.
            Select Case percent
                Case 0 : Me.DBProgressBar.Value = 100
                Case 1 To 100 : Me.DBProgressBar.Value = percent
            End Select
            Me.Refresh()
        End If
    End Sub

    'Sync all records
    Private Sub SyncButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SyncButton.Click
        cancelRequested = False
        ' The cancel button is made visible only here, so sync is the only job that offers it.
        Me.DBCancelButton.Visible = True
        BeginWork()
        DBWorker.StartSync()
    End Sub

    Private Sub DBWorker_SyncProgress(ByVal percent As Integer, ByVal reason As String) Handles DBWorker.SyncProgress
        UpdateProgress(percent, reason)
    End Sub

    'Sync is completed
    Private Sub DBWorker_SyncCompleted() Handles DBWorker.SyncCompleted
        ' Clears any pending cancel, so that the next job's progress is shown again.
        cancelRequested = False
        Me.DBCancelButton.Visible = False
        Me.Refresh()
        RMX.QueueRefreshNotify()
        EndWork()

    End Sub

    'Sync is cancelled
    Private Sub DBWorker_SyncCancelled() Handles DBWorker.SyncCancelled
        ' The flag is cleared before UpdateProgress so that the error text is not suppressed by
        ' the pending cancel.
        cancelRequested = False
        UpdateProgress(100, "同步错误，请及时重新启动应用程序。")
        Me.DBCancelButton.Visible = False
        Me.Refresh()
        RMX.QueueRefreshNotify()
        EndWork()
    End Sub

    'Save DB to central database
    Private Sub CentralSaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CentralSaveButton.Click
        ' Cancelling the dialog returns before BeginWork, so nothing is paused.
        If Me.CentralSaveFileDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Dim dbfilepath As String = Me.CentralSaveFileDialog.FileName
        ' An empty path skips both BeginWork and the save, which leaves the device state
        ' untouched.
        If dbfilepath <> "" Then
            BeginWork()
            DBWorker.StartCentralSave(dbfilepath)
        End If
    End Sub

    Private Sub DBWorker_CentralSaveProgress(ByVal percent As Integer, ByVal reason As String) Handles DBWorker.CentralSaveProgress
        UpdateProgress(percent, reason)
    End Sub

    Private Sub DBWorker_SaveCompleted() Handles DBWorker.SaveCompleted
        Me.DBCancelButton.Visible = False
        EndWork()
    End Sub

    'Load DB from central database
    Private Sub CentralLoadButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CentralLoadButton.Click
        If Me.CentralLoadFileDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Dim filetoload As String = Me.CentralLoadFileDialog.FileName
        If filetoload <> "" Then
            'ask user what is his or her choice
            Select Case MsgBox(ChrW(2000) & ChrW(38215) & ChrW(20026) & filetoload & ChrW(65311) & ChrW(21462) & ChrW(28040) & ChrW(23558) & ChrW(36866) & ChrW(25104) & ChrW(36870) & ChrW(29992) & ChrW(23558) & ChrW(38500) & ChrW(27969) & ChrW(21046) & ChrW(20026) & ChrW(23567) & ChrW(24577) & ChrW(25353) & ChrW(38043) & ChrW(65311), MsgBoxStyle.YesNo, ChrW(27880) & ChrW(24847))
                Case MsgBoxResult.Yes
                    BeginWork()
                    DBWorker.StartCentralLoad(filetoload)
                Case MsgBoxResult.No
                    Exit Sub
            End Select
        End If
    End Sub

    Private Sub DBWorker_CentralLoadProgress(ByVal percent As Integer, ByVal reason As String) Handles DBWorker.CentralLoadProgress
        UpdateProgress(percent, reason)
    End Sub

    Private Sub DBWorker_LoadCompleted() Handles DBWorker.LoadCompleted
        EndWork()
    End Sub

    'Delete central database
    Private Sub CentralDeleteButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CentralDeleteButton.Click
        ' The delete starts only after a Yes answer. BeginWork runs only in that branch, so
        ' declining never disconnects anything.
        Select Case MsgBox(ChrW(2000) & ChrW(30830) & ChrW(23450) & ChrW(35201) & ChrW(21024) & ChrW(38500) & ChrW(20013) & ChrW(24515) & ChrW(25968) & ChrW(25454) & ChrW(24211) & ChrW(25152) & ChrW(26377) & ChrW(19968) & ChrW(20999) & ChrW(25968) & ChrW(25454) & ChrW(65306) & ChrW(24403) & ChrW(23380) & ChrW(35770) & ChrW(26159) & ChrW(21542) & ChrW(30830) & ChrW(35748) & ChrW(65311), MsgBoxStyle.YesNo, ChrW(25171) & ChrW(23548) & ChrW(30830) & ChrW(35748) & ChrW(65311))
            Case MsgBoxResult.Yes
                BeginWork()
                DBWorker.StartCentralDelete()
            Case MsgBoxResult.No
                Exit Sub
        End Select
    End Sub

    Private Sub DBWorker_CentralDeleteProgress(ByVal percent As Integer, ByVal reason As String) Handles DBWorker.CentralDeleteProgress
        UpdateProgress(percent, reason)
    End Sub

    Private Sub DBWorker_CentralDeleteCompleted() Handles DBWorker.CentralDeleteCompleted
        EndWork()
    End Sub

    'Save DB to a local file
    Private Sub DBSaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DBSaveButton.Click
        If Me.DBSaveFileDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Dim dbfilepath As String = Me.DBSaveFileDialog.FileName
        If dbfilepath <> "" Then
            BeginWork()
            DBWorker.StartDbSave(dbfilepath)
        End If
    End Sub

    Private Sub DBWorker_DbSaveProgress(ByVal percent As Integer, ByVal reason As String) Handles DBWorker.DbSaveProgress
        UpdateProgress(percent, reason)
    End Sub

    ''' <summary>
    ''' The central delete's cancel event only restores the device state; it shows no message and
    ''' does not touch cancelRequested.
    ''' </summary>
    Private Sub DBWorker_CentralDeleteCancelled() Handles DBWorker.CentralDeleteCancelled
        EndWork()
    End Sub

    'Delete local database
    Private Sub DBDeleteButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DBDeleteButton.Click
        ' The local delete has the same Yes-only confirmation as the central delete.
        Select Case MsgBox(ChrW(2000) & ChrW(21363) & ChrW(22823) & ChrW(20322) & ChrW(30149) & ChrW(25163) & ChrW(24037) & ChrW(19994) & ChrW(30340) & ChrW(25152) & ChrW(26377) & ChrW(25968) & ChrW(25454) & ChrW(23558) & ChrW(34987) & ChrW(21024) & ChrW(38500) & ChrW(65306) & ChrW(24403) & ChrW(23380) & ChrW(35770) & ChrW(26159) & ChrW(21542) & ChrW(30830) & ChrW(35748) & ChrW(65311), MsgBoxStyle.YesNo, ChrW(25171) & ChrW(23548) & ChrW(30830) & ChrW(35748) & ChrW(65311))
            Case MsgBoxResult.Yes
                BeginWork()
                DBWorker.StartDbDelete()
            Case MsgBoxResult.No
                Exit Sub
        End Select
    End Sub

    Private Sub DBWorker_DbDeleteProgress(ByVal percent As Integer, ByVal reason As String) Handles DBWorker.DbDeleteProgress
        UpdateProgress(percent, reason)
    End Sub

    Private Sub DBWorker_DbDeleteCompleted() Handles DBWorker.DbDeleteCompleted
        Me.Refresh()
        ' Like sync, a local delete queues a refresh notification on RMX before the device state
        ' is restored.
        RMX.QueueRefreshNotify()
        EndWork()
    End Sub

    Private Sub DBCloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DBCloseButton.Click
        ' Handled by the parent, which presumably closes this control; it is raised only from this
        ' button, which is disabled during jobs.
        RaiseEvent Finished()
    End Sub


    Private Sub DBCancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DBCancelButton.Click
        ' This message is written while cancelRequested is still False, so it is shown; the flag
        ' set on the next line then blocks later progress events from overwriting it.
        UpdateProgress(100, ChrW(21462) & ChrW(28040) & ChrW(25805) & ChrW(20316))
        cancelRequested = True
        ' The worker then signals through its own events, and DBWorker_SyncCancelled resets the
        ' flag and calls EndWork.
        DBWorker.CancelSync()
    End Sub

#End Region

    ''' <summary>
    ''' Signature of the Finished event: no arguments, so the handler learns only that the close
    ''' button was pressed.
    ''' </summary>
    Friend Delegate Sub CloseCallback()
End Class
