''' <summary>
''' For device tests: a pty pair made by socat with the device stand-in (stubs/DeviceStandIn, built
''' with RMX.slnx) in one mode on one end. The test opens PortName, the other end, with the
''' program's classes (the test run needs the modem-line shim in LD_PRELOAD). Type sends a line to
''' the stand-in's input; WaitFor waits for a line it printed ("< ..." received, "> ..." sent).
''' Dispose ends both processes.
''' </summary>
Friend NotInheritable Class StandInPair
    Implements IDisposable

    Private Shared _pairs As Integer
    Private ReadOnly _socat As Process
    Private ReadOnly _standIn As Process
    Private ReadOnly _lines As New List(Of String)
    Public ReadOnly PortName As String

    Public Sub New(ByVal mode As String)
        Dim number As Integer = 1000 + 40 * (Process.GetCurrentProcess().Id Mod 200) + 2 * Threading.Interlocked.Increment(_pairs)
        Dim standInEnd As String = "/dev/ttyUSB" & (number + 1)
        PortName = "/dev/ttyUSB" & number
        _socat = Start("socat", "pty,raw,echo=0,link=" & PortName & " pty,raw,echo=0,link=" & standInEnd)
        Dim deadline As Date = Now.AddSeconds(5)
        Do Until (IO.File.Exists(PortName) AndAlso IO.File.Exists(standInEnd)) OrElse Now > deadline
            Threading.Thread.Sleep(20)
        Loop
        _standIn = Start("mono", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "stubs", "DeviceStandIn", "bin", "Debug", "DeviceStandIn.exe") & " " & mode & " " & standInEnd)
        AddHandler _standIn.OutputDataReceived, Sub(sender, e)
                                                    If e.Data IsNot Nothing Then SyncLock _lines : _lines.Add(e.Data) : End SyncLock
                                                End Sub
        _standIn.BeginOutputReadLine()
        WaitFor("# " & mode & " on ", 10000)
    End Sub

    Private Shared Function Start(ByVal file As String, ByVal arguments As String) As Process
        Dim info As New ProcessStartInfo(file, arguments)
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        info.RedirectStandardOutput = True
        Return Process.Start(info)
    End Function

    Public Sub Type(ByVal line As String)
        _standIn.StandardInput.WriteLine(line)
        _standIn.StandardInput.Flush()
    End Sub

    Public Function WaitFor(ByVal text As String, Optional ByVal timeoutMs As Integer = 3000) As Boolean
        Dim deadline As Date = Now.AddMilliseconds(timeoutMs)
        Do
            SyncLock _lines
                If _lines.Any(Function(line) line.Contains(text)) Then Return True
            End SyncLock
            Threading.Thread.Sleep(20)
        Loop Until Now > deadline
        Return False
    End Function

    ''' <summary>
    ''' Stops (True) or continues (False) the stand-in process by its id: a stopped device keeps its
    ''' port open and answers nothing.
    ''' </summary>
    Public Sub Freeze(ByVal frozen As Boolean)
        Process.Start("kill", If(frozen, "-STOP ", "-CONT ") & _standIn.Id).WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _standIn.HasExited Then _standIn.Kill()
        ' socat removes its links when it ends on a plain kill, not on Process.Kill.
        If Not _socat.HasExited Then Process.Start("kill", CStr(_socat.Id)).WaitForExit()
        _standIn.WaitForExit()
        _socat.WaitForExit()
    End Sub
End Class
