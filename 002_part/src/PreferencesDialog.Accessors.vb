''' <summary>
''' The accessors, settings type and button handlers the programming run of
''' PreferencesDialog.SignalRun.vb uses. GetLabel1/2 and GetNumericUpDown1/2 are the status and
''' address controls the run reports to (the two address labels and boxes stand side by side in
''' the designer).
''' </summary>
Partial Friend NotInheritable Class PreferencesDialog

    ''' <summary>
    ''' One signal's settings; _channelSettings holds one per signal index.
    ''' </summary>
    Friend Structure ChannelSetting
        Public _title As String
        Public _description As String
        Public _verifyOnWrite As Boolean
        Public _enabled As Boolean
        Public _eraseFirst As Boolean
        Public _resetAfter As Boolean
        Public _bankIndex As Integer
        Public _pageSize As Integer
    End Structure

    Private Function GetButton1() As ComponentFactory.Krypton.Toolkit.KryptonButton
        Return Button1
    End Function
    Private Function GetButton2() As ComponentFactory.Krypton.Toolkit.KryptonButton
        Return Button2
    End Function
    Private Function GetButton3() As ComponentFactory.Krypton.Toolkit.KryptonButton
        Return Button3
    End Function
    Private Function GetButton4() As ComponentFactory.Krypton.Toolkit.KryptonButton
        Return Button4
    End Function
    Private Function GetButton5() As ComponentFactory.Krypton.Toolkit.KryptonButton
        Return Button5
    End Function
    Private Function GetButton6() As ComponentFactory.Krypton.Toolkit.KryptonButton
        Return Button6
    End Function
    Private Function GetButton10() As ComponentFactory.Krypton.Toolkit.KryptonButton
        Return Button10
    End Function
    Private Function GetButton11() As ComponentFactory.Krypton.Toolkit.KryptonButton
        Return Button11
    End Function
    Private Function GetLabel1() As ComponentFactory.Krypton.Toolkit.KryptonLabel
        Return lblVerbindungSta
    End Function
    Private Function GetLabel2() As ComponentFactory.Krypton.Toolkit.KryptonLabel
        Return lblLTeilnehmer
    End Function
    Private Function GetListBox1() As ComponentFactory.Krypton.Toolkit.KryptonListBox
        Return ListBox1
    End Function
    Private Function GetPictureBox1() As PictureBox
        Return PictureBox1
    End Function
    Private Function GetPanel3() As ComponentFactory.Krypton.Toolkit.KryptonPanel
        Return Panel3
    End Function
    Private Function GetNumericUpDown1() As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Return nbpautzen
    End Function
    Private Function GetNumericUpDown2() As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Return titlesped
    End Function
    Private Function GetProgressBar1() As AC.ExtendedRenderer.Toolkit.KryptonProgressBar
        Return esport
    End Function
    Private Function GetWorker1() As System.ComponentModel.BackgroundWorker
        Return Worker1
    End Function
    Private Function GetSignalData() As RMXPCZ.SignalDataSet
        Return SignalData
    End Function
    Private Function GetDeviceLink() As DeviceModule.BitStore
        Return SX
    End Function

    ''' <summary>
    ''' Fills _channelSettings from the signal table, one entry per signal index (column 2001810230,
    ''' the index the mapping rows give RunSequence): the signal's name is the title, the name of
    ''' its group (relation 2001811222) the description. Entry 0, read for unknown codes, always
    ''' exists.
    ''' </summary>
    Private Sub RefreshSettings()
        Dim index As String = StringDecoder.DecodeString(2001810230)
        Dim name As String = StringDecoder.DecodeString(2001817961)
        Dim last As Integer = 0
        For Each row As DataRow In GetSignalData().GetSignalTable().Rows
            last = Math.Max(last, CInt(row(index)))
        Next
        ReDim _channelSettings(last)
        For Each row As DataRow In GetSignalData().GetSignalTable().Rows
            _channelSettings(CInt(row(index)))._title = CStr(row(name))
            _channelSettings(CInt(row(index)))._description = CStr(row.GetParentRow(StringDecoder.DecodeString(2001811222))(name))
        Next
    End Sub

    ''' <summary>
    ''' The form has no control box; Button1 closes it (the run disables it until it ends).
    ''' </summary>
    Private Sub HandleCloseClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Close()
    End Sub

    ''' <summary>
    ''' Button6 shows while RunSequence waits at progress 1; it gives the go signal that wait reads.
    ''' </summary>
    Private Sub HandleContinueClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button6.Click
        _continueRequested = True
    End Sub

End Class
