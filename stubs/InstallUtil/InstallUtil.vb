' Stand-in for the framework's InstallUtil.exe, the host that runs an assembly's installers with
' its /Name=value arguments as context parameters (Mono's installutil passes none, sets no
' Context and never calls Uninstall). Usage: installutil [/u] [/Name=value ...] <assembly>
Module InstallUtil

    Function Main(ByVal args() As String) As Integer
        ' Mono's InstallContext(logFile, args) keeps the leading "/" in names and lowercases values
        Dim context As New InstallContext
        For Each a As String In args
            Dim pair() As String = a.TrimStart("/"c, "-"c).Split(New Char() {"="c}, 2)
            context.Parameters(pair(0)) = If(pair.Length = 2, pair(1), "true")
        Next
        Try
            For Each t As Type In Assembly.LoadFrom(args(args.Length - 1)).GetTypes()
                Dim run As RunInstallerAttribute = Attribute.GetCustomAttribute(t, GetType(RunInstallerAttribute))
                If t.IsSubclassOf(GetType(Installer)) AndAlso run IsNot Nothing AndAlso run.RunInstaller Then
                    Dim inst As Installer = Activator.CreateInstance(t)
                    inst.Context = context
                    If context.IsParameterTrue("u") Then inst.Uninstall(New Hashtable) Else inst.Install(New Hashtable)
                End If
            Next
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
            Return 1
        End Try
        Return 0
    End Function

End Module
