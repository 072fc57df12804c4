''' <summary>
''' Plays the compiler's My.MyProject for the code that reaches the application, the computer,
''' the user and the default main form through it.
''' </summary>
Friend NotInheritable Class AppInfoProvider

    Private Shared _application As ApplicationStartup
    Private Shared ReadOnly _computer As New Microsoft.VisualBasic.Devices.Computer
    Private Shared ReadOnly _user As New Microsoft.VisualBasic.ApplicationServices.User
    Private Shared ReadOnly _forms As New DefaultForms

    Friend Shared Function amy() As ApplicationStartup
        If _application Is Nothing Then _application = New ApplicationStartup
        Return _application
    End Function

    Friend Shared Function GetInstance() As ApplicationStartup
        Return amy()
    End Function

    Friend Shared Function amx() As Microsoft.VisualBasic.Devices.Computer
        Return _computer
    End Function

    Friend Shared Function amz() As Microsoft.VisualBasic.ApplicationServices.User
        Return _user
    End Function

    Friend Shared Function ana() As DefaultForms
        Return _forms
    End Function

    Friend NotInheritable Class DefaultForms
        Private _mainForm As MainForm

        ''' <summary>The default MainForm, made on first use and again after it was disposed.</summary>
        Friend Function aoe() As MainForm
            If _mainForm Is Nothing OrElse _mainForm.IsDisposed Then _mainForm = New MainForm
            Return _mainForm
        End Function
    End Class

End Class
