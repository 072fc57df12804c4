Imports ComponentFactory.Krypton.Toolkit

Public Class ModeSwitchView

    Private WithEvents RMX As DeviceModule.Commands = AppState.GetRmxStore()

    Private WithEvents KFA As DisplayController = New DisplayController()

    Public Sub New()
        InitializeComponent()

        ' Items follow tab page order, so a combo index equals the tab index.
        For Each rhPage As TabPage In RHEmptyTabControl.TabPages
            RHComboBox.Items.Add(rhPage.Name)
        Next
        RHComboBox.SelectedIndex = 0

        For Each umPage As TabPage In UMEmptyTabControl.TabPages
            UMComboBox.Items.Add(umPage.Name)
        Next
        UMComboBox.SelectedIndex = 0
    End Sub

#Region "RH / UM"
    Private Sub RHComboBox_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles RHComboBox.SelectedIndexChanged
        Try
            Me.RHEmptyTabControl.SelectedIndex = RHComboBox.SelectedIndex
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UMComboBox_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles UMComboBox.SelectedIndexChanged
        Try
            Me.UMEmptyTabControl.SelectedIndex = UMComboBox.SelectedIndex
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UpdateEnabled() Handles RMX.ConnectedChanged
        ' ConnectedChanged may be raised off the UI thread, so it is marshalled with Invoke before
        ' controls are touched.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf UpdateEnabledOnUiThread))
        Else
            UpdateEnabledOnUiThread()
        End If
    End Sub

    Private Sub UpdateEnabledOnUiThread()
        ' The panels are usable only while the device reports connected.
        RHEmptyTabControl.Enabled = RMX.GetConnectedFlag()
        UMEmptyTabControl.Enabled = RMX.GetConnectedFlag()
    End Sub

    Private Sub Updateswitchbig1(ByVal x As Byte)
        ' Big1 and Big3 share one offset, so whichever pair is visible is current.
        KSwitcherBig1.ArrowOffset = x
        KSwitcherBig3.ArrowOffset = x
    End Sub

    Private Sub Updateswitchbig2(ByVal x As Byte)
        KSwitcherBig2.ArrowOffset = x
        KSwitcherBig4.ArrowOffset = x
    End Sub

    Private Sub Resize_Delta() Handles Me.ClientSizeChanged
        ' Compares this view's right edge with KSwitcherBig1's. At design size 0 + 949 >= 617 +
        ' 324 = 941, so the side pair 1/2 shows; narrower, the bottom pair 3/4 shows.
        Dim b As Integer = Me.Location.X + Me.ClientSize.Width
        If b >= KSwitcherBig1.Location.X + KSwitcherBig1.ClientSize.Width Then
            KSwitcherBig1.Visible = True
            KSwitcherBig2.Visible = True

            KSwitcherBig3.Visible = False
            KSwitcherBig4.Visible = False
        Else
            KSwitcherBig1.Visible = False
            KSwitcherBig2.Visible = False

            KSwitcherBig3.Visible = True
            KSwitcherBig4.Visible = True
        End If
    End Sub

#End Region

    Private Sub ModeSwitchView_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        AddHandler DisplayController.SwitchBig1, AddressOf Updateswitchbig1
        AddHandler DisplayController.SwitchBig2, AddressOf Updateswitchbig2
    End Sub

#Region "CheckButtons RH UM"
    Private Sub ValdarixCheckButton_Click(sender As Object, e As System.EventArgs) Handles ValdarixCheckButton.Click
        ' Both tab controls sit at one spot; only one family shows at a time.
        Me.RHComboBox.Visible = True
        Me.RHEmptyTabControl.Visible = True
        Me.UMComboBox.Visible = False
        Me.UMEmptyTabControl.Visible = False
    End Sub

    Private Sub UMCheckButton_Click(sender As Object, e As System.EventArgs) Handles UMCheckButton.Click
        Me.RHComboBox.Visible = False
        Me.RHEmptyTabControl.Visible = False
        Me.UMComboBox.Visible = True
        Me.UMEmptyTabControl.Visible = True
    End Sub

#End Region

End Class
