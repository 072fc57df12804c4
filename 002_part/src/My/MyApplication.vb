Namespace My

    Partial Friend Class MyApplication

        <System.Diagnostics.DebuggerStepThrough()> _
        Public Sub New()
            MyBase.New(Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            ' A second launch hands its arguments to this running instance instead of opening another
            ' window.
            Me.IsSingleInstance = True
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Private Sub HandleUnhandledException(ByVal sender As Object, _
                        ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) _
        Handles Me.UnhandledException
            ' Logs the full text with stack trace before the blocking message box, which shows only
            ' the message.
            LogModule.LogWriter.WriteLine(e.Exception.ToString())
            MsgBox(StringDecoder.DecodeString(2001819861) & e.Exception.Message, MsgBoxStyle.Critical, StringDecoder.DecodeString(2001819900))
            e.ExitApplication = True
        End Sub

        Private _solvers() As Object

        ''' <summary>
        ''' Runs once before the main window is made: the log session, the code page of loco names, the
        ''' deferred store events, the licence, the solvers and the loco list.
        ''' </summary>
        Private Sub HandleStartup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            LogModule.LogWriter.StartSession()
            Text.Encoding.RegisterProvider(New CodePages.CodePageProvider())
            AppState._dataCache.Start()
            LicenseModule.LoadLicense()
            _solvers = New Object() {New Solvers.BasicSolver(), New Solvers.RowSolver(), New Solvers.ExtendedSolver()}
            AppState.GetRmxStore().QueueRefreshNotify()
        End Sub

        ''' <summary>
        ''' Runs once after the main window has closed: ends the log session.
        ''' </summary>
        Private Sub HandleShutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
            LogModule.LogWriter.StopSession()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = My.Forms.MainForm
        End Sub
    End Class

End Namespace
