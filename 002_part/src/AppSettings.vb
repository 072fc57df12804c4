<HideModuleName()> _
<DebuggerNonUserCode()> _
Friend Module AppSettings

    ''' <summary>
    ''' Every caller gets the same shared default settings object.
    ''' </summary>
    Friend Function GetSettings() As My.MySettings
        Return My.MySettings.Default
    End Function

End Module
