Public Class InstallerTests

    ' as the installer host calls it; needs LD_LIBRARY_PATH on stubs/bin (libmscoree.so, ngen.exe)
    <Fact>
    Public Sub UninstallDeletesTheDataFile()
        Dim dataFile As String = IO.Path.GetTempFileName()
        Dim inst As New RMXInstallerLibrary.Installer1
        inst.Context = New System.Configuration.Install.InstallContext
        inst.Context.Parameters("DataFile") = dataFile
        inst.Context.Parameters("AppFile") = IO.Path.Combine(IO.Path.GetTempPath(), "App.exe")
        inst.Uninstall(New Hashtable)
        Assert.False(IO.File.Exists(dataFile))
    End Sub

    <Fact>
    Public Sub InstallWithoutApplicationIsRefused()
        Dim inst As New RMXInstallerLibrary.Installer1
        inst.Context = New System.Configuration.Install.InstallContext
        inst.Context.Parameters("TargetDir") = IO.Path.GetTempPath()
        Dim ex = Assert.Throws(Of System.Configuration.Install.InstallException)(Sub() inst.Install(New Hashtable))
        Assert.Equal("No application specified", ex.Message)
    End Sub

End Class
