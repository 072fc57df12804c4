Imports ComponentFactory.Krypton.Toolkit

Partial Friend NotInheritable Class MainForm
    Inherits KryptonForm

#Region "Methods"

    '=============================================================
    ' ToggleCompactLayout
    '=============================================================
    ' Toggles the layout of the top header between its expanded
    ' and its compact form
    '-------------------------------------------------------------
    Private Function ToggleCompactLayout(ByVal compact As Boolean) As Boolean

        If compact Then
            ' Panel1 is fixed in both layouts, so resizing the window changes only the other panel
            ' and the splitter distance set here stays put.
            GetSystemSplitContainer().FixedPanel = Windows.Forms.FixedPanel.Panel1
            ' The expanded form puts back the splitter distance and header height kept in
            ' _expandedSplitterDistance and _expandedHeaderHeight; the compact form below uses a
            ' fixed distance of 44 instead.
            GetSystemSplitContainer().SplitterDistance = _expandedSplitterDistance
            GetTopHeader().ButtonSpecs(0).Edge = PaletteRelativeEdgeAlign.Inherit
            GetTopHeader().Orientation = VisualOrientation.Top
            GetTopHeader().AutoSize = True
            GetTopHeader().Height = _expandedHeaderHeight
            GetTopHeader().StateNormal.Border.DrawBorders = PaletteDrawBorders.Top Or PaletteDrawBorders.Left Or PaletteDrawBorders.Right

        Else
            GetSystemSplitContainer().FixedPanel = Windows.Forms.FixedPanel.Panel1
            GetSystemSplitContainer().SplitterDistance = 44
            GetTopHeader().ButtonSpecs(0).Edge = PaletteRelativeEdgeAlign.Near
            GetTopHeader().Orientation = VisualOrientation.Right
            GetTopHeader().AutoSize = False
            ' In the compact form the header fills the space left above the outlook bar, e.g. a
            ' panel 600 high with a bar 200 high gives a header 400 high.
            GetTopHeader().Height = GetSystemSplitContainer().Panel1.Height - GetOutlookBar().Height
            GetTopHeader().StateNormal.Border.DrawBorders = PaletteDrawBorders.All

        End If
        ' Returns the opposite of its argument, so the caller can pass the result back in on the
        ' next click and alternate between the two layouts.
        Return (Not compact)
    End Function
#End Region

#Region "Button Clicks"
    Private Sub OnExitClick(sender As Object, e As EventArgs) Handles OpenMenuItem.Click
        Me.Close()
    End Sub

    Private Sub OnCloseLinkClick(sender As Object, e As EventArgs)
        Me.Close()
    End Sub


    '=============================================================
    ' Apply...Palette
    '=============================================================

    '*************************************************************
    '  Sets the global palette mode and stores it in the settings
    '*************************************************************
    Private Sub Apply2010BluePalette(sender As Object, e As EventArgs) Handles ImportFirstMenuItem.Click
        AppState.GetManager().GlobalPaletteMode = PaletteModeManager.Office2010Blue
        ' The setting is read back from the manager, so it stores the mode the manager actually
        ' holds. Every palette handler follows this same pattern.
        My.Settings.KGlobalPalette = AppState.GetManager().GlobalPaletteMode
    End Sub

    Private Sub Apply2010SilverPalette(sender As Object, e As EventArgs) Handles ImportSecondMenuItem.Click
        AppState.GetManager().GlobalPaletteMode = PaletteModeManager.Office2010Silver
        My.Settings.KGlobalPalette = AppState.GetManager().GlobalPaletteMode
    End Sub
    Private Sub Apply2010BlackPalette(sender As Object, e As EventArgs) Handles ImportThirdMenuItem.Click
        AppState.GetManager().GlobalPaletteMode = PaletteModeManager.Office2010Black
        My.Settings.KGlobalPalette = AppState.GetManager().GlobalPaletteMode
    End Sub

    Private Sub Apply2007BluePalette(sender As Object, e As EventArgs) Handles SearchMenuItem.Click
        AppState.GetManager().GlobalPaletteMode = PaletteModeManager.Office2007Blue
        My.Settings.KGlobalPalette = AppState.GetManager().GlobalPaletteMode
    End Sub

    Private Sub Apply2007SilverPalette(sender As Object, e As EventArgs) Handles FindMenuItem.Click
        AppState.GetManager().GlobalPaletteMode = PaletteModeManager.Office2007Silver
        My.Settings.KGlobalPalette = AppState.GetManager().GlobalPaletteMode
    End Sub
    Private Sub Apply2007BlackPalette(sender As Object, e As EventArgs) Handles ReplaceMenuItem.Click
        AppState.GetManager().GlobalPaletteMode = PaletteModeManager.Office2007Black
        My.Settings.KGlobalPalette = AppState.GetManager().GlobalPaletteMode
    End Sub

    Private Sub ApplyProfessional2003Palette(sender As Object, e As EventArgs) Handles UndoMenuItem.Click
        AppState.GetManager().GlobalPaletteMode = PaletteModeManager.ProfessionalOffice2003
        My.Settings.KGlobalPalette = AppState.GetManager().GlobalPaletteMode
    End Sub

    Private Sub ApplySystemPalette(sender As Object, e As EventArgs) Handles RedoMenuItem.Click
        AppState.GetManager().GlobalPaletteMode = PaletteModeManager.ProfessionalSystem
        My.Settings.KGlobalPalette = AppState.GetManager().GlobalPaletteMode
    End Sub
    Private Sub ApplySparkleBluePalette(sender As Object, e As EventArgs) Handles CutMenuItem.Click
        AppState.GetManager().GlobalPaletteMode = PaletteModeManager.SparkleBlue
        My.Settings.KGlobalPalette = AppState.GetManager().GlobalPaletteMode
    End Sub

    Private Sub ApplySparkleOrangePalette(sender As Object, e As EventArgs) Handles CopyMenuItem.Click
        AppState.GetManager().GlobalPaletteMode = PaletteModeManager.SparkleOrange
        My.Settings.KGlobalPalette = AppState.GetManager().GlobalPaletteMode
    End Sub

    Private Sub ApplySparklePurplePalette(sender As Object, e As EventArgs) Handles PasteMenuItem.Click
        AppState.GetManager().GlobalPaletteMode = PaletteModeManager.SparklePurple
        My.Settings.KGlobalPalette = AppState.GetManager().GlobalPaletteMode
    End Sub

    '=============================================================
    ' ToggleCentralHeaderVisibility
    '=============================================================

    '*************************************************************
    '  Shows or hides the settings items and selects the tab
    '*************************************************************
    Private Sub ToggleCentralHeaderVisibility(sender As Object, e As EventArgs) Handles GridLinesMenuItem.Click
        Dim showing As Boolean = GetCentralInfoMenuItem().Checked
        My.Settings.CentralHeaderVisible = showing
        GetCentralInfo().Visible = showing
        ' The selected tab follows the menu item: tab 1 while the settings items are shown, tab 0
        ' when they are hidden.
        If showing Then
            GetNavigatorTabs().SelectedIndex = 1
        Else
            GetNavigatorTabs().SelectedIndex = 0
        End If
    End Sub


    '=============================================================
    ' ToggleMonitorVisibility
    '=============================================================

    '*************************************************************
    '  Shows or hides the list panel
    '*************************************************************
    Private Sub ToggleMonitorVisibility(sender As Object, e As EventArgs) Handles ShowStatusMenuItem.Click
        ' Each panel toggle copies the Checked state of its menu item, so the panel shows exactly
        ' while the item is checked. The setting is written first: the panel's binding to it only
        ' starts once the panel is created, and then takes the setting's value.
        My.Settings.MonitorVisible = GetMonitorMenuItem().Checked
        GetMonitorHeaderGroup().Visible = GetMonitorMenuItem().Checked
    End Sub

    '=============================================================
    ' ToggleSwitchboardVisibility
    '=============================================================

    '*************************************************************
    '  Shows or hides the bottom panel
    '*************************************************************
    Private Sub ToggleSwitchboardVisibility(sender As Object, e As EventArgs) Handles ShowToolbarMenuItem.Click
        My.Settings.SwitchboardVisible = GetSwitchboardMenuItem().Checked
        GetSwitchboardHeaderGroup().Visible = GetSwitchboardMenuItem().Checked
    End Sub

    '=============================================================
    ' ToggleLocoboardVisibility
    '=============================================================

    '*************************************************************
    '  Shows or hides the third panel
    '*************************************************************
    Private Sub ToggleLocoboardVisibility(sender As Object, e As EventArgs) Handles LastMenuItem.Click
        My.Settings.LocoboardVisible = GetLocoboardMenuItem().Checked
        GetLocoboardHeaderGroup().Visible = GetLocoboardMenuItem().Checked
    End Sub

    '=============================================================
    ' ToggleLocoboard2Visibility
    '=============================================================

    '*************************************************************
    '  Shows or hides the fourth panel
    '*************************************************************
    Private Sub ToggleLocoboard2Visibility(sender As Object, e As EventArgs) Handles Locoboard2MenuItem.Click
        My.Settings.Locoboard2Visible = GetLocoboard2MenuItem().Checked
        GetLocoboard2HeaderGroup().Visible = GetLocoboard2MenuItem().Checked
    End Sub

    '=============================================================
    ' SaveLocoAlphaSorting
    '=============================================================

    '*************************************************************
    '  sort the loco list alphabetically
    '*************************************************************
    Private Sub SaveLocoAlphaSorting(sender As Object, e As EventArgs) Handles mmiLocoAlpha.Click
        ' Sorts only when the setting actually changes, so unchecking and rechecking to the same
        ' value does not re-sort the list.
        If My.Settings.LocoAlphaSorting <> GetAlphaSortMenuItem().Checked Then
            My.Settings.LocoAlphaSorting = GetAlphaSortMenuItem().Checked
            GetLocoManager().QueueRefreshNotify()
        End If
    End Sub

    '=============================================================
    ' ShowVirtualCentralSettings
    '=============================================================

    '*************************************************************
    '  Shows a settings dialog at the mouse position
    '*************************************************************
    Private Sub ShowVirtualCentralSettings(sender As Object, e As EventArgs) Handles ZoomOutMenuItem.Click
        Dim AlertForm As New VrmxSettingsForm
        ' Manual start position is needed for DesktopLocation to take effect; the mouse position
        ' is in screen coordinates, so the dialog opens at the pointer.
        AlertForm.StartPosition = FormStartPosition.Manual
        AlertForm.DesktopLocation = Windows.Forms.Control.MousePosition
        AlertForm.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here once
        ' the call returns.
        AlertForm.Dispose()
    End Sub

    '=============================================================
    ' ShowCentralSettings
    '=============================================================

    '*************************************************************
    '  Shows a settings dialog at the mouse position
    '*************************************************************
    Private Sub ShowCentralSettings(sender As Object, e As EventArgs) Handles ZoomMenuItem.Click
        Dim AlertForm As New PositionedSettingsDialog
        AlertForm.StartPosition = FormStartPosition.Manual
        AlertForm.DesktopLocation = Windows.Forms.Control.MousePosition
        AlertForm.ShowDialog()
        AlertForm.Dispose()
    End Sub

    '=============================================================
    ' ShowVirtualSxSettings
    '=============================================================

    '*************************************************************
    '  Shows a settings dialog at the mouse position
    '*************************************************************
    Private Sub ShowVirtualSxSettings(sender As Object, e As EventArgs) Handles ZoomResetMenuItem.Click
        Dim AlertForm As New VsxSettingsForm
        AlertForm.StartPosition = FormStartPosition.Manual
        AlertForm.DesktopLocation = Windows.Forms.Control.MousePosition
        AlertForm.ShowDialog()
        AlertForm.Dispose()
    End Sub
#End Region

    '----------------------------------------------------------------------------
    '   Status updates. They invoke the update code in the UI thread
    '   when they are called from another thread.
    '----------------------------------------------------------------------------
    Private Sub RefreshConnectButtonSafe()
        ' Any exception here or in the update is swallowed, so the buttons keep whatever state
        ' they had.
        Try
            ' Marshals to the UI thread only while the form is visible; otherwise it runs in
            ' place. Invoke waits until the UI thread has run the update.
            If Me.Visible AndAlso Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(AddressOf RefreshConnectButton))
                Return
            End If
            RefreshConnectButton()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UpdateVirtualCentralSettingsItemSafe()
        If Me.Visible AndAlso Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf UpdateVirtualCentralSettingsItem))
        Else
            UpdateVirtualCentralSettingsItem()
        End If
    End Sub

    Private Sub UpdateVirtualSxSettingsItemSafe()
        If Me.Visible AndAlso Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf UpdateVirtualSxSettingsItem))
        Else
            UpdateVirtualSxSettingsItem()
        End If
    End Sub

    Private Sub UpdateSxSettingsItemSafe()
        If Me.Visible AndAlso Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf UpdateSxSettingsItem))
        Else
            UpdateSxSettingsItem()
        End If
    End Sub

    Private Sub RefreshConnectButton()
        Try
            ' When the system is on, the power button text and image are refreshed too. An
            ' exception at any step skips the enable updates after it.
            If GetLocoManager().GetConnectedFlag() Then
                GetConnectButton().Text = StringDecoder.DecodeString(2001826586)
                GetConnectButton().Image = ImageResources.GetBitmap04()
                RefreshPowerButton()
            Else
                GetConnectButton().Text = StringDecoder.DecodeString(2001820133)
                GetConnectButton().Image = ImageResources.GetStopImage()
            End If

            ' The power button works only while the system is on. The zoom, import, options and
            ' preferences items work only while it is off.
            GetPowerButton().Enabled = GetLocoManager().GetConnectedFlag()
            GetZoomMenuItem().Enabled = Not GetLocoManager().GetConnectedFlag()
            GetImportMenuItem().Enabled = Not GetLocoManager().GetConnectedFlag()
            GetOptionsMenuItem().Enabled = Not GetLocoManager().GetConnectedFlag()
            GetPreferencesMenuItem().Enabled = Not GetLocoManager().GetConnectedFlag()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub UpdateVirtualCentralSettingsItem()
        GetZoomOutMenuItem().Enabled = Not GetLocoManager().GetVrmxFlag()
    End Sub

    Private Sub UpdateVirtualSxSettingsItem()
        GetZoomResetMenuItem().Enabled = Not GetLocoManager().GetVsxFlag()
    End Sub

    Private Sub UpdateSxSettingsItem()
        GetZoomInMenuItem().Enabled = Not GetLocoManager().GetHsxFlag()
    End Sub

    Private Sub RefreshPowerButtonSafe()
        Try
            ' Unlike the other wrappers, this one marshals whenever it is called from another
            ' thread, whether the form is visible or not.
            If Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(AddressOf RefreshPowerButton))
                Return
            End If
            RefreshPowerButton()
        Catch ex As Exception

        End Try
    End Sub

    '=============================================================
    ' RefreshPowerButton
    '=============================================================

    '*************************************************************
    '  Updates the state of the power button
    '*************************************************************
    Private Sub RefreshPowerButton()
        Try
            If GetController().IsActive() Then
                GetPowerButton().Image = ImageResources.GetBitmap04()
                GetPowerButton().Text = StringDecoder.DecodeString(2001820367)
            Else
                GetPowerButton().Image = ImageResources.GetBitmap08()
                GetPowerButton().Text = StringDecoder.DecodeString(2001819690)
            End If
        Catch ex As Exception

        End Try
    End Sub

    '=============================================================
    ' OnPowerButtonClick
    '=============================================================

    '*************************************************************
    '  Toggles the active state of the controller
    '*************************************************************
    Private Sub OnPowerButtonClick(sender As Object, e As EventArgs) Handles tsmiStop.Click
        Try
            ' Flips the controller between active and inactive; any error is swallowed and leaves
            ' the state as it was.
            GetController().SetActive(Not GetController().IsActive())
        Catch ex As Exception

        End Try


    End Sub

    Private Sub UpdateImageSafe()
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf ResetStatusImage))
        Else
            ResetStatusImage()
        End If
    End Sub

    Private Sub OnConnectButtonClick(sender As Object, e As EventArgs) Handles MachineStop.Click
        ' Connects when the system is off and disconnects when it is on. The button text and image
        ' change only when RefreshConnectButton runs.
        If Not GetLocoManager().GetConnectedFlag() Then
            GetController().Connect(0)
        Else
            GetController().Disconnect()
        End If
    End Sub

    '=============================================================
    ' ResetStatusImage
    '=============================================================

    '*************************************************************
    '   updates the image of the status button
    '*************************************************************
    Private Sub ResetStatusImage()
        Try
            GetConnectButton().Image = ImageResources.GetBitmap10()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ShowDatabaseManager(sender As Object, e As EventArgs) Handles PrintPreviewMenuItem.Click
        Dim AboutForm As New MainDialog
        AboutForm.ShowDialog()
        AboutForm.Dispose()
    End Sub

    '=============================================================
    ' HideControlsOutsideBounds
    '=============================================================
    ' Makes sure Buttons, Links and Labels do not appear
    ' outside the Visible Line
    '-------------------------------------------------------------
    Private Sub OnPanelResize(ByVal sender As Object, ByVal e As EventArgs) Handles LowerPanel.Resize
        ' Skipped in the designer so that controls are not hidden while the form is being laid
        ' out.
        If Not Me.DesignMode Then HideControlsOutsideBounds(DirectCast(sender, Control))
    End Sub
    Private Sub OnPanelLayout(ByVal sender As Object, ByVal e As EventArgs) Handles FooterPanel.Layout
        If Not Me.DesignMode Then HideControlsOutsideBounds(DirectCast(sender, Control))
    End Sub

    Private Sub OnPanelSizeChanged(sender As Object, e As EventArgs) Handles kryptonPanelLoco.SizeChanged
        If Not Me.DesignMode Then HideControlsOutsideBounds(DirectCast(sender, Control))
    End Sub

    Private Sub HideControlsOutsideBounds(ByVal e As Control)
        ' Calculate the min and MaxPosX of the Visible Line
        Dim min = e.Location.X
        Dim max = min + e.ClientSize.Width
        Dim ctrl As Control
        For Each ctrl In e.Controls
            ' If a Ctrl is within the Range of the Visible Line show it else hide it.
            If ctrl.Location.X + ctrl.ClientSize.Width > max Then
                ctrl.Visible = False
            Else
                ctrl.Visible = True
            End If
        Next


    End Sub

    Private Sub OnDebugModeCheckedChanged(sender As Object, e As EventArgs) Handles mmiLogTimespanOnOff.CheckedChanged
        ' Mirrors the check box into the shared flag on every change.
        AppState._loggingEnabled = GetDebugModeMenuItem().Checked
    End Sub

    Private Sub ShowTopMostNotice(sender As Object, e As EventArgs) Handles ChangeTimeSpanToolStripMenuItem.Click
        Dim Alert = New ToolWindowForm
        ' Shown modeless and kept above other windows. A form opened with Show is disposed when it
        ' closes, so there is no Dispose here.
        Alert.TopMost = True
        Alert.Show()
    End Sub

    Private Sub ShowSimpleDialog(sender As Object, e As EventArgs) Handles ChangeMobilePCtoDisplayToolbar.Click
        Dim Alert = New SimpleDialog
        Alert.ShowDialog()
        Alert.Dispose()
    End Sub

    Private Sub ShowSxSettings(sender As Object, e As EventArgs) Handles ZoomInMenuItem.Click
        Dim AboutForm As New HsxSettingsForm
        AboutForm.StartPosition = FormStartPosition.Manual
        AboutForm.DesktopLocation = Windows.Forms.Control.MousePosition
        AboutForm.ShowDialog()
        AboutForm.Dispose()
    End Sub

#Region "App Window Controls"

    '=============================================================
    ' OnWindowStateChanged
    '=============================================================
    Private Sub OnWindowStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resize fires on every size change, but the settings are saved only when the window is
        ' minimized.
        If Me.WindowState = FormWindowState.Minimized Then
            SaveSettingsOnClose()
        End If
    End Sub

#End Region

#Region "Keyboard Inputs"
    '=============================================================
    ' OnFunctionKeyDown
    '=============================================================
    Private Sub OnFunctionKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown


        Select Case e.KeyCode

            Case Keys.Escape
                ' Escape cancels through the central proxy whatever tab or panel is active.
                DeviceModule.CentralProxy.SetOutputEnabled(False)

            Case Keys.F1

                ' Each function key selects the outlook button and the function tab at the same
                ' index. The two sets must keep the same order, and each needs at least four
                ' entries for F1 to F4.
                GetOutlookBar().Buttons(0).Selected = True
                GetContentTabControl().SelectedIndex = 0
                ' The heading is taken from the button just selected, so it always matches the
                ' chosen tab.
                GetContentHeaderGroup().ValuesPrimary.Heading = GetOutlookBar().Buttons(0).ToString


            Case Keys.F2

                GetOutlookBar().Buttons(1).Selected = True
                GetContentTabControl().SelectedIndex = 1
                GetContentHeaderGroup().ValuesPrimary.Heading = GetOutlookBar().Buttons(1).ToString


            Case Keys.F3

                GetOutlookBar().Buttons(2).Selected = True
                GetContentTabControl().SelectedIndex = 2
                GetContentHeaderGroup().ValuesPrimary.Heading = GetOutlookBar().Buttons(2).ToString


            Case Keys.F4
                GetOutlookBar().Buttons(3).Selected = True
                GetContentTabControl().SelectedIndex = 3
                GetContentHeaderGroup().ValuesPrimary.Heading = GetOutlookBar().Buttons(3).ToString


        End Select

    End Sub
#End Region

    Private Sub OnPlaceholderClick(sender As Object, e As EventArgs)

    End Sub

    '=============================================================
    ' ToggleSystemPanelCollapsed
    '=============================================================

    '*************************************************************
    '  Expands or collapses the System panel
    '*************************************************************
    Private Sub ToggleSystemPanelCollapsed()
        ' The arrow shows the panel state: left means expanded and right means collapsed. Any
        ' other button type leaves both the arrow and the setting unchanged.
        Select Case GetActionButtonSpec().Type
            Case PaletteButtonSpecStyle.ArrowRight
                GetActionButtonSpec().Type = PaletteButtonSpecStyle.ArrowLeft
                My.Settings.SystemPanelCollapsed = False
            Case PaletteButtonSpecStyle.ArrowLeft
                GetActionButtonSpec().Type = PaletteButtonSpecStyle.ArrowRight
                My.Settings.SystemPanelCollapsed = True
        End Select
    End Sub

    '=============================================================
    ' OnRemoteMaintenanceClick
    '=============================================================

    '*************************************************************
    '  Starts the remote-maintenance program
    '*************************************************************
    Private Sub OnRemoteMaintenanceClick(sender As Object, e As EventArgs) Handles RMXPCZTooltipsAktivToolStripMenuItem.Click
        Try
            ' A failure to start the process is written to the log and not shown to the user.
            Shell(My.Application.Info.DirectoryPath & StringDecoder.DecodeString(2001855712), AppWinStyle.NormalFocus)
        Catch ex As Exception
            LogModule.LogWriter.WriteLine(ex.ToString)
        End Try
    End Sub

    '=============================================================
    ' OnConfirmDialogClick
    '=============================================================

    '*************************************************************
    '  Closes the window when the dialog is confirmed
    '*************************************************************
    Private Sub OnConfirmDialogClick(sender As Object, e As EventArgs) Handles RMXPCZToolbarSpeicherortToolStripMenuItem.Click
        Dim iform As New RegistryValueDialog

        Dim dlgr As DialogResult = iform.ShowDialog()

        ' The loaded flag is set only when the dialog returns OK, and before Close, so the closing
        ' code can already see it.
        If dlgr = Windows.Forms.DialogResult.OK Then
            AppState._isLoaded = True
            Me.Close()
        End If
    End Sub

    '=============================================================
    ' OnPreferencesClick
    '=============================================================

    '*************************************************************
    '  Opens the preferences form
    '*************************************************************
    Private Sub OnPreferencesClick(sender As Object, e As EventArgs) Handles tstStopAll.Click
        Dim iform As New PreferencesDialog

        iform.ShowDialog()

        iform.Dispose()
    End Sub

End Class
