''' <summary>
''' The screens: the switcher page's add and delete path, the database manager's close path, the
''' Signalbox page rules, and a decoder line read and written through ReadAdapter against the
''' central stand-in (the test sets the licence state itself, as tests begin behind the check).
''' </summary>
Public Class ScreenTests

    ' Raises a control's protected On... method, as the user's click would.
    Private Shared Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        control.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(control, New Object() {e})
    End Sub

    Private Shared Function Shown(ByVal view As Control) As Form
        Dim form As New Form With {.Width = 1200, .Height = 700}
        form.Controls.Add(view)
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    <Fact>
    Public Sub PickedNumberAddsOneSwitcherAndRowThatItsDeleteRemoves()
        AppState._connectionString = "Data Source=" & IO.Path.Combine(IO.Path.GetTempPath(), "screens-" & Guid.NewGuid().ToString("N") & ".dbm")
        Dim view As New CentralHeaderView
        Dim grid As DataGridView = CType(view.BusMonitor1.Controls(0), DataGridView)
        Using Shown(view)
            Call New DeviceModule.BitStore().SetState(5, 0, 42)
            Application.DoEvents()
            Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(0, 5))
            Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(0, 5))
            Dim switcher As BigSwitcher = view.FlowLayoutPanel1.Controls.OfType(Of BigSwitcher)().Single()
            Assert.Equal(5, switcher.LocoID)
            Assert.Equal(42, switcher.LocoTheme)
        End Using
        ' A new view, as after a restart, loads the row; its switcher's delete removes both.
        Dim again As New CentralHeaderView
        Using Shown(again)
            Raise(again.FlowLayoutPanel1.Controls.OfType(Of BigSwitcher)().Single(), "OnClick", EventArgs.Empty)
            Assert.Empty(again.FlowLayoutPanel1.Controls.OfType(Of BigSwitcher)())
        End Using
        Assert.Equal(0, New SwitchBoardTableAdapter().GetData().Rows.Count)
    End Sub

    <Fact>
    Public Sub CloseButtonClosesTheDatabaseManager()
        Dim dialog As New MainDialog
        dialog.Show()
        dialog.KdbTools1.DBCloseButton.PerformClick()
        Assert.True(dialog.IsDisposed)
    End Sub

    <Fact>
    Public Sub SignalboxButtonsCombosAndWidthPickPagesAndSwitchers()
        Dim view As New ModeSwitchView
        Using Shown(view)
            view.RHComboBox.SelectedIndex = 3
            Assert.Equal(3, view.RHEmptyTabControl.SelectedIndex)
            Raise(view.UMCheckButton, "OnClick", EventArgs.Empty)
            Assert.True(view.UMEmptyTabControl.Visible)
            Assert.False(view.RHEmptyTabControl.Visible)
            view.UMComboBox.SelectedIndex = 1
            Assert.Equal(1, view.UMEmptyTabControl.SelectedIndex)
            Assert.True(view.KSwitcherBig1.Visible)
            view.Width = 600
            Assert.False(view.KSwitcherBig1.Visible)
            Assert.True(view.KSwitcherBig4.Visible)
            Call New DisplayController().SetValue(7)
            Assert.Equal(7, view.KSwitcherBig4.ArrowOffset)
        End Using
        ' In the program the view lives as long as the main window; here its handler of the store's
        ' connection event, which the link raises on its own thread, is taken off again.
        GetType(ModeSwitchView).GetProperty("RMX", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(view, Nothing)
    End Sub

    <Fact>
    Public Sub DecoderLineIsReadFromAndWrittenToTheCentral()
        Using pair As New StandInPair("central")
            LicenseModule.ActiveLicenseKind = LicenseModule.LicenseKind.Unlimited
            My.Settings.RMXPort = pair.PortName
            Dim link As New DeviceModule.PortSettings
            link.Connect(0)
            Try
                ' The "Weichen" page writes the byte set for a line and reads it back.
                Dim editor As New DecoderProgrammer
                editor.IndexNumeric.Value = 7
                editor.ByteNumeric.Value = 42
                Raise(editor.WriteButton, "OnClick", EventArgs.Empty)
                Assert.True(pair.WaitFor("< 7D 09 C0 00 00 07 04 2A"))
                editor.ByteNumeric.Value = 0
                Raise(editor.ReadButton, "OnClick", EventArgs.Empty)
                Assert.Equal(42D, editor.ByteNumeric.Value)
                ' A preset whose high byte is no base-100 digit reads as 0, as after a write.
                editor.IndexNumeric.Value = 2
                editor.ByteNumeric.Value = 103
                Raise(editor.WriteButton, "OnClick", EventArgs.Empty)
                editor.PresetRadio.Checked = True
                Raise(editor.ReadButton, "OnClick", EventArgs.Empty)
                Assert.Equal(0D, editor.SlotNumeric.Value)
            Finally
                link.Disconnect()
            End Try
        End Using
    End Sub

End Class
