#Region "Imports"

Imports System.ComponentModel
Imports System.Configuration.Install
Imports System.IO
Imports Microsoft.Win32
Imports System.Security.Permissions
Imports System.Text
Imports System.Runtime.ConstrainedExecution
Imports System.Runtime.InteropServices
Imports System.Security.Principal
Imports System.Security.AccessControl

#End Region


''' <summary>
''' RunInstaller(True) lets installer tooling such as InstallUtil or a setup custom action find this
''' class. Install and Uninstall take all their inputs from Context.Parameters, which are passed as
''' /Name=value arguments.
''' </summary>
<RunInstaller(True)> _
Public Class Installer1

    Inherits System.Configuration.Install.Installer
    ''' <summary>
    ''' This container is created in InitializeComponent and released in Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#Region "Dispose"

    <DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base installer is disposed even if disposing the
        ' container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

#Region "ComponentDesigner-generierter Code"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

#End Region


#Region "interface to ngen (installiert Application speziifsche dll's)"


    ''' <summary>
    ''' This calls the CLR shim for the running runtime's install directory. The returned path ends
    ''' with a backslash, which is why "ngen.exe" is appended directly below.
    ''' </summary>
    <DllImport("mscoree.dll", EntryPoint:="GetCORSystemDirectory", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Private Shared Function GetCORSystemDirectory(<MarshalAs(UnmanagedType.LPWStr)> _
          ByVal Buffer As StringBuilder, _
          ByVal BufferLength As Integer, _
          ByRef Length As Integer) As Integer
    End Function

#End Region

#Region "öffentliche Properties"

    Public Sub New()
        MyBase.New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region

    ' private Members
    Private SerialNo As String
    ''' <summary>
    ''' TargetDir is filled from the TargetDir parameter in Install. It is written to the registry
    ''' as Path and is also the folder searched for the extra DLLs given to ngen.
    ''' </summary>
    Private TargetDir As String

#Region "Install"

    <SecurityPermissionAttribute(SecurityAction.Demand)> _
   Public Overrides Sub Install(ByVal savedState As IDictionary)
        ' The base Install runs first, so nested installers and the base events come before this
        ' class's own registry and ngen work.
        MyBase.Install(savedState)

        ' Variablen für die Temp und die InstallationsVerzeichnisse
        Dim sTempPath As String
        Dim sSourcePath As String

        ' Variable für die Anwendung
        Dim sApplication As String

        ' lies (str)Source, (str)Target, (str)Application aus Context ein
        sTempPath = CStr(Context.Parameters("TempPath"))
        sSourcePath = CStr(Context.Parameters("SourcePath"))
        sApplication = CStr(Context.Parameters("AppFile"))

        SerialNo = CStr(Context.Parameters("SerialNo"))
        TargetDir = CStr(Context.Parameters("TargetDir"))

        ' In VB a missing parameter (Nothing) also compares equal to "", so both cases abort here.
        ' The InstallException makes the installer roll back.
        If sApplication = "" Then
            Throw New InstallException("No application specified")
        End If

        ' SerialNo is set to an empty string so that SetValue("Serial", ...) below gets a string
        ' and not Nothing.
        If SerialNo Is Nothing Then
            SerialNo = ""
        End If

        ' The well-known Builtin Users SID is translated to its localized account name, for
        ' example BUILTIN\Users on English Windows, so the access rule below works on any language
        ' of the OS.
        Dim sid As New System.Security.Principal.SecurityIdentifier(System.Security.Principal.WellKnownSidType.BuiltinUsersSid, Nothing)
        Dim ntAccount As System.Security.Principal.NTAccount = TryCast(sid.Translate(GetType(System.Security.Principal.NTAccount)), System.Security.Principal.NTAccount)
        Dim userName As String = ntAccount.ToString

        ' Rechte der Benutzergruppe auf Registry bescheren, um eventuelle Softwareupdates einfacher zu machen
        Try
            ' CreateSubKey opens the key under HKLM if it exists and creates it otherwise. Both
            ' need administrative rights.
            Dim rgkApp As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\valdarix digital\RMX-PC-Zentrale")
            Dim rs As System.Security.AccessControl.RegistrySecurity = rgkApp.GetAccessControl(System.Security.AccessControl.AccessControlSections.Access)
            ' This grants the Users group full control. ContainerInherit extends the rule to
            ' subkeys, so processes without admin rights can later rewrite these values.
            rs.AddAccessRule(New System.Security.AccessControl.RegistryAccessRule(userName, RegistryRights.FullControl, System.Security.AccessControl.InheritanceFlags.ContainerInherit, PropagationFlags.None, AccessControlType.Allow))

            ' The added rule has no effect until the modified security object is written back to
            ' the key.
            rgkApp.SetAccessControl(rs)

            ' The version stored here is compared in Uninstall. Path and Serial are only removed
            ' by an uninstall running the same assembly version.
            rgkApp.SetValue("Version", My.Application.Info.Version.ToString)
            rgkApp.SetValue("Path", TargetDir)
            rgkApp.SetValue("Serial", SerialNo)

            rgkApp.Close()
        Catch Exc As Exception
            ' Any failure in this block is only shown to the user and not rethrown, so
            ' installation goes on to the ngen steps.
            MsgBox("Registry Programminformationen konnten nicht geschrieben werden." & vbCrLf & "Stellen Sie sicher, dass Sie über administrative Rechte verfügen.")
        End Try

        Dim str As New StringBuilder(1024)
        Dim retval As Integer
        Dim CORDirectory As String
        Dim TempLength As Integer
        ' The full StringBuilder capacity of 1024 characters is passed as the buffer length.
        retval = GetCORSystemDirectory(str, str.Capacity, TempLength)
        CORDirectory = str.ToString()

        ' Native image für unterschiedliche Dll's generieren
        ' für die Anwendung
        Dim p As Process
        ' The assembly path is quoted so paths with spaces reach ngen as a single argument. "ngen
        ' install" compiles the assembly into the native image cache.
        Dim pStartInfo As New ProcessStartInfo(CORDirectory + "ngen.exe", "install """ + sApplication + """")
        pStartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Try
            p = Process.Start(pStartInfo)
            ' WaitForExit runs the ngen calls one after another and blocks Install until each one
            ' finishes.
            p.WaitForExit()
        Catch Exc As Exception
            MsgBox("Fehler beim generieren des nativen Images:" & ControlChars.CrLf & pStartInfo.ToString & ControlChars.CrLf & Exc.Message)
        End Try


        ' für Krypton Toolkit
        pStartInfo = New ProcessStartInfo(CORDirectory + "ngen.exe", "install """ + TargetDir + "\ComponentFactory.Krypton.Toolkit.dll" + """")
        ' This and the next two blocks repeat the same step for DLLs expected directly in
        ' TargetDir. Each path is built as TargetDir & "\" & file name.
        pStartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Try
            p = Process.Start(pStartInfo)
            p.WaitForExit()
        Catch Exc As Exception
            MsgBox("Fehler beim generieren des nativen Images:" & ControlChars.CrLf & pStartInfo.ToString & ControlChars.CrLf & Exc.Message)
        End Try


        ' für AC Toolkit
        pStartInfo = New ProcessStartInfo(CORDirectory + "ngen.exe", "install """ + TargetDir + "\AC.ExtendedRenderer.Toolkit.dll" + """")
        pStartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Try
            p = Process.Start(pStartInfo)
            p.WaitForExit()
        Catch Exc As Exception
            MsgBox("Fehler beim generieren des nativen Images:" & ControlChars.CrLf & pStartInfo.ToString & ControlChars.CrLf & Exc.Message)
        End Try

        ' für LBIndustrialControls
        pStartInfo = New ProcessStartInfo(CORDirectory + "ngen.exe", "install """ + TargetDir + "\LBIndustrialCtrls.dll" + """")
        pStartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Try
            p = Process.Start(pStartInfo)
            p.WaitForExit()
        Catch Exc As Exception
            MsgBox("Fehler beim generieren des nativen Images:" & ControlChars.CrLf & pStartInfo.ToString & ControlChars.CrLf & Exc.Message)
        End Try
    End Sub

#End Region

#Region "Uninstall"

    <SecurityPermissionAttribute(SecurityAction.Demand)> _
    Public Overrides Sub Uninstall(ByVal savedState As IDictionary)
        Dim sApplication As String = CStr(Context.Parameters("AppFile"))
        Dim sDataFile As String = CStr(Context.Parameters("DataFile"))

        ' Creating a FileInfo does not touch the disk. FileInfo.Delete later does nothing if the
        ' file is absent.
        Dim file As New FileInfo(sDataFile)

        ' aus Registry entfernen
        Dim rgkApp As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\valdarix digital\RMX-PC-Zentrale")
        ' GetValue returns "" when Version is missing. The exact string match means a registry
        ' entry written by a different version is left unchanged.
        If rgkApp.GetValue("Version", "") = My.Application.Info.Version.ToString Then
            Try
                ' The empty Catch ignores the case where the value is already gone.
                rgkApp.DeleteValue("Path")
            Catch ex As Exception
            End Try
            Me.SerialNo = CStr(rgkApp.GetValue("Serial"))
            ' MsgBoxSetForeground raises the prompt above the setup window. Only the answer Yes
            ' keeps the stored Serial value.
            Dim bb As MsgBoxResult = MsgBox("Möchten Sie Ihre gespeicherte Lizenznummer behalten?", MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxSetForeground, "RMX-PC-Zentrale Installer")
            If bb <> MsgBoxResult.Yes Then
                Try
                    rgkApp.DeleteValue("Serial")
                Catch ex As Exception
                End Try
            End If
        End If
        ' Only the values are removed here. The key itself and its Version value stay in place.
        rgkApp.Close()

        file.Delete()

        ' Uninstall nur, wenn Application angegeben ist
        If sApplication = "" Then
            ' This check runs after the registry and data-file cleanup, so that cleanup happens
            ' even when AppFile is missing.
            Throw New InstallException("No application specified")
        End If

        Dim str As New StringBuilder(1024)
        Dim retval As Integer
        Dim CORDirectory As String
        Dim iTempLength As Integer
        retval = GetCORSystemDirectory(str, str.Capacity, iTempLength)
        CORDirectory = str.ToString()

        Dim p As Process
        ' "ngen uninstall" removes the native image of the application. The DLL images created in
        ' Install are not named here.
        Dim pStartInfo As New ProcessStartInfo(CORDirectory & "ngen.exe", "uninstall """ & sApplication & """")
        pStartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Try
            p = Process.Start(pStartInfo)
            p.WaitForExit()
        Catch Exc As Exception
            MsgBox(Exc.Message)
        End Try

        ' The base Uninstall runs last, after this class's own cleanup and ngen call.
        MyBase.Uninstall(savedState)

    End Sub

#End Region

End Class
