' Builds timestamped text lines that describe byte arrays or strings, queues them, and has a
' background thread in LogWriter append them to one log file. Each dump class starts its lines
' with its own decoded tag and lists bytes as decimal numbers. Most byte dumps are skipped when
' AppState._loggingEnabled is off, but text and "Unconditional" dumps are always queued. LogWriter
' owns the file: StartSession recreates it, ActiveHub events start and stop the worker, and
' StopSession drains what is left. The queue and the file are shared across threads, so each is
' used only under its own lock.
Imports System.Threading

Module LogModule

    ''' <summary>
    ''' Shared by every producer thread and the worker. Enqueue, FlushQueue and WorkerLoop all lock
    ''' on this object itself before touching it.
    ''' </summary>
    Private _logQueue As Queue(Of String) = New Queue(Of String)

    ''' <summary>
    ''' Every line written by this module begins with the result, which is the time formatted by VB
    ''' Format using a decoded pattern.
    ''' </summary>
    Private Function FormatTimestamp(ByVal ts As DateTime) As String

        Return Format(ts, StringDecoder.DecodeString(2001847014))

    End Function
    ''' <summary>
    ''' Every method builds one line and queues it, so no file I/O happens on the caller's thread.
    ''' </summary>
    Public NotInheritable Class RawDumpLogger

        ''' <summary>
        ''' Starts from the timestamp and tag, then appends a decoded separator and the decimal
        ''' value for each index 0..UBound. For {5, 200} that gives the tag, a separator, "5", a
        ''' separator, "200". An empty array has UBound -1, so only the header is queued. Nothing is
        ''' queued for Nothing or when logging is off.
        ''' </summary>
        Public Sub LogBytes(ByVal t As Byte())
            If AppState._loggingEnabled AndAlso t IsNot Nothing Then
                Dim ls As String = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846703)
                For num As Integer = 0 To UBound(t)
                    ls = ls + StringDecoder.DecodeString(2001846475) + CStr(t(num))
                Next
                LogWriter.Enqueue(ls)
            End If
        End Sub

        Public Sub LogRawBytes(ByVal t As Byte())
            If AppState._loggingEnabled AndAlso t IsNot Nothing Then
                Dim ls As String = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846597)
                For num As Integer = 0 To UBound(t)
                    ls = ls + StringDecoder.DecodeString(2001846475) + CStr(t(num))
                Next
                LogWriter.Enqueue(ls)
            End If
        End Sub

        ''' <summary>
        ''' Ignores _loggingEnabled, so the text is queued every time it is called.
        ''' </summary>
        Public Sub LogText(ByVal t As String)
            Dim ls As String = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846651) + t
            LogWriter.Enqueue(ls)
        End Sub

        ''' <summary>
        ''' Same dump as LogBytes, but only a Nothing array stops it, whatever the logging flag is.
        ''' </summary>
        Public Sub LogBytesUnconditional(ByVal t As Byte())
            If t IsNot Nothing Then
                Dim ls As String = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846630)
                For num As Integer = 0 To UBound(t)
                    ls = ls + StringDecoder.DecodeString(2001846475) + CStr(t(num))
                Next
                LogWriter.Enqueue(ls)
            End If
        End Sub


    End Class
    ''' <summary>
    ''' Same shape as RawDumpLogger, except that LogSizedBytes reads its length from the data.
    ''' </summary>
    Public NotInheritable Class SizedDumpLogger

        ''' <summary>
        ''' Takes t(1) as a count and dumps t(0) through t(t(1)-1). For {9, 3, 7, 8} it dumps 9, 3
        ''' and 7. The array must hold at least two bytes and at least t(1) bytes, or indexing
        ''' throws.
        ''' </summary>
        Public Sub LogSizedBytes(ByVal t As Byte())
            If AppState._loggingEnabled AndAlso t IsNot Nothing Then
                Dim ls As String = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846539)
                For num As Integer = 0 To t(1) - 1
                    ls = ls + StringDecoder.DecodeString(2001846475) + CStr(t(num))
                Next
                LogWriter.Enqueue(ls)
            End If
        End Sub

        Public Sub LogBytes(ByVal t As Byte())
            If AppState._loggingEnabled AndAlso t IsNot Nothing Then
                Dim ls As String = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846561)
                For num As Integer = 0 To UBound(t)
                    ls = ls + StringDecoder.DecodeString(2001846475) + CStr(t(num))
                Next
                LogWriter.Enqueue(ls)
            End If
        End Sub

        Public Sub LogText(ByVal t As String)
            Dim ls = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846999) + t
            LogWriter.Enqueue(ls)
        End Sub

        Public Sub LogBytesUnconditional(ByVal t As Byte())
            If t IsNot Nothing Then
                Dim ls As String = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846978)
                For num As Integer = 0 To UBound(t)
                    ls = ls + StringDecoder.DecodeString(2001846475) + CStr(t(num))
                Next
                LogWriter.Enqueue(ls)
            End If
        End Sub


    End Class
    ''' <summary>
    ''' Same four shapes as RawDumpLogger, each with its own decoded tag.
    ''' </summary>
    Public NotInheritable Class PlainDumpLogger

        Public Sub LogBytes(ByVal t As Byte())
            If AppState._loggingEnabled AndAlso t IsNot Nothing Then
                Dim ls As String = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846771)
                For num As Integer = 0 To UBound(t)
                    ls = ls + StringDecoder.DecodeString(2001846475) + CStr(t(num))
                Next
                LogWriter.Enqueue(ls)
            End If
        End Sub

        Public Sub LogRawBytes(ByVal t As Byte())
            If AppState._loggingEnabled AndAlso t IsNot Nothing Then
                Dim ls As String = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846761)
                For num As Integer = 0 To UBound(t)
                    ls = ls + StringDecoder.DecodeString(2001846475) + CStr(t(num))
                Next
                LogWriter.Enqueue(ls)
            End If
        End Sub

        Public Sub LogText(ByVal t As String)
            Dim ls As String = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846687) + t
            LogWriter.Enqueue(ls)
        End Sub

        Public Sub LogBytesUnconditional(ByVal t As Byte())
            If t IsNot Nothing Then
                Dim ls As String = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846666)
                For num As Integer = 0 To UBound(t)
                    ls = ls + StringDecoder.DecodeString(2001846475) + CStr(t(num))
                Next
                LogWriter.Enqueue(ls)
            End If
        End Sub


    End Class
    ''' <summary>
    ''' Moves queued lines to disk, either on a polling background thread or directly when no worker
    ''' is alive.
    ''' </summary>
    Public NotInheritable Class LogWriter

        Private Shared _writer As IO.StreamWriter
        ''' <summary>
        ''' Built once when the class is first used, from the documents folder plus a decoded file
        ''' name.
        ''' </summary>
        Shared _logPath As String = AppState._documentsFolder + StringDecoder.DecodeString(2001850319)
        Private Shared _worker As Threading.Thread
        ' An Integer, so Interlocked exchanges it atomically (a Boolean would bind to the Object
        ' overload, which copies the value in and back).
        Shared _stopped As Integer
        ''' <summary>
        ''' Its Refresh event runs StartWorker and its ConnectedChanged event runs
        ''' UpdateWorkerState.
        ''' </summary>
        Private Shared WithEvents ActiveHub As DeviceModule.Commands = New DeviceModule.Commands
        ''' <summary>
        ''' Serializes every open, append and close of the log file across threads.
        ''' </summary>
        Private Shared _fileLock As Object = New Object
        Public Shared Sub StartSession()

            ' Raising the flag first makes any running worker leave its loop; it is joined before
            ' the file is replaced.
            Interlocked.Exchange(_stopped, CInt(True))
            If _worker IsNot Nothing Then _worker.Join()

            ' The old file is deleted and an empty one is created, then closed at once, because
            ' WriteToFile reopens the file in append mode for every write.
            SyncLock _fileLock
                If IO.File.Exists(_logPath) Then
                    IO.File.Delete(_logPath)
                End If
                _writer = IO.File.CreateText(_logPath)
                _writer.Close()
            End SyncLock

            ' The worker was joined above, so these lines go straight to the file through
            ' WriteLine rather than through the queue.
            WriteLine(StringDecoder.DecodeString(2001850337) + My.Application.Info.Version.ToString)
            ' Converts bytes to MiB by integer division, e.g. 8589934592 \ 1048576 = 8192.
            WriteLine(StringDecoder.DecodeString(2001850245) + CStr(CLng(My.Computer.Info.TotalPhysicalMemory) \ 1048576L) + StringDecoder.DecodeString(2001850289))
            WriteLine(StringDecoder.DecodeString(2001850296) + Environment.OSVersion.VersionString)
            WriteLine(StringDecoder.DecodeString(2001850277) + My.Computer.Info.OSVersion)
            WriteLine(StringDecoder.DecodeString(2001850198) + My.Computer.Info.OSPlatform)
        End Sub
        Public Shared Sub StopSession()

            ' The returned old value is 0 only if a worker was started and not yet stopped. In
            ' that case the worker is joined, the queue is drained and an end marker is written.
            Dim isTerminate As Object = Interlocked.Exchange(_stopped, CInt(True))

            If isTerminate = False Then

                ' Waiting for the worker to leave its loop makes the drain below the last one.
                _worker.Join()

                FlushQueue()

                WriteToFile(LogModule.FormatTimestamp(Now) + StringDecoder.DecodeString(2001850185))
            End If

            ' Written on every call, even when the worker was already stopped.
            WriteToFile(LogModule.FormatTimestamp(Now) + StringDecoder.DecodeString(2001850219))

        End Sub
        ''' <summary>
        ''' Every shown producer adds lines through here. The lock lets any thread call it.
        ''' </summary>
        Friend Shared Sub Enqueue(ByVal str As String)

            SyncLock LogModule._logQueue
                LogModule._logQueue.Enqueue(str)
            End SyncLock

        End Sub

        ''' <summary>
        ''' Joins all queued entries, each followed by a decoded terminator, into one string and
        ''' writes it in a single append. It keeps the queue lock during the write, so producers
        ''' wait and no entry can slip in mid-write. The lock order is queue first, then file.
        ''' </summary>
        Private Shared Sub FlushQueue()
            Dim s As String = String.Empty
            SyncLock LogModule._logQueue
                If LogModule._logQueue.Count > 0 Then
                    Do Until LogModule._logQueue.Count = 0
                        s = s & LogModule._logQueue.Dequeue & StringDecoder.DecodeString(2001818331)
                    Loop
                    WriteToFile(s)
                End If
            End SyncLock
        End Sub
        ''' <summary>
        ''' While the worker is alive, the line is queued so it stays in order with other queued
        ''' lines. Otherwise it is written at once with the terminator that FlushQueue would add.
        ''' </summary>
        Public Shared Sub WriteLine(ByVal str As String)
            str = LogModule.FormatTimestamp(Now) + StringDecoder.DecodeString(2001850124) + str
            If (_worker IsNot Nothing) AndAlso (_worker.IsAlive) Then
                Enqueue(str)
            Else
                WriteToFile(str + StringDecoder.DecodeString(2001818331))
            End If
        End Sub
        ''' <summary>
        ''' Opening, flushing and closing on each call leaves the file complete on disk after every
        ''' write. _writer does not stay open between calls.
        ''' </summary>
        Private Shared Sub WriteToFile(ByVal text As String)

            SyncLock _fileLock

                _writer = IO.File.AppendText(_logPath)
                _writer.Write(text)
                _writer.Flush()
                _writer.Close()

            End SyncLock

        End Sub
        ''' <summary>
        ''' Clears the flag atomically, so only the caller that sees the old nonzero value starts a
        ''' thread. If the old value was 0, a worker is already running and nothing happens. As a
        ''' background thread, the worker does not keep the process alive.
        ''' </summary>
        Private Shared Sub StartWorker() Handles ActiveHub.Refresh

            Dim isTerminate As Object = Interlocked.Exchange(_stopped, CInt(False))

            If isTerminate = True Then

                _worker = New Threading.Thread(AddressOf WorkerLoop)
                _worker.IsBackground = True

                _worker.Start()

                WriteLine(StringDecoder.DecodeString(2001850170))
            End If

        End Sub
        ''' <summary>
        ''' On disconnect it raises the flag and, if a worker was running, drains the queue and
        ''' writes the end marker without joining. The worker exits after its current pass. On
        ''' connect it behaves like StartWorker.
        ''' </summary>
        Private Shared Sub UpdateWorkerState() Handles ActiveHub.ConnectedChanged
            Dim isConnected As Boolean = ActiveHub.GetConnectedFlag()
            If isConnected = False Then
                Dim isTerminate As Object = Interlocked.Exchange(_stopped, CInt(True))
                If isTerminate = False Then
                    FlushQueue()
                    WriteToFile(LogModule.FormatTimestamp(Now) + StringDecoder.DecodeString(2001850185))
                End If
            Else

                If isConnected Then
                    Dim isTerminate As Object = Interlocked.Exchange(_stopped, CInt(False))
                    If isTerminate = True Then

                        _worker = New Threading.Thread(AddressOf WorkerLoop)
                        _worker.IsBackground = True
                        _worker.Start()
                        WriteLine(StringDecoder.DecodeString(2001850170))
                    End If
                End If
            End If
        End Sub
        ''' <summary>
        ''' Polls the queue until _stopped is nonzero, because Do Until treats -1 as True. It runs
        ''' at below-normal priority.
        ''' </summary>
        Private Shared Sub WorkerLoop()
            Dim C As Integer = 0
            Threading.Thread.CurrentThread.Priority = Threading.ThreadPriority.BelowNormal
            Do Until _stopped
                ' When the count is zero, the queue's spare capacity is released while the lock is
                ' held.
                SyncLock LogModule._logQueue
                    C = LogModule._logQueue.Count
                    If C = 0 Then
                        LogModule._logQueue.Clear()
                        LogModule._logQueue.TrimExcess()
                    End If
                End SyncLock
                ' FlushQueue takes the queue lock again on its own. An idle worker sleeps 500 ms,
                ' so a new line can wait about half a second.
                If C > 0 Then
                    FlushQueue()
                Else
                    Threading.Thread.Sleep(500)
                End If
            Loop

        End Sub

    End Class
    Public NotInheritable Class PacketDecoder

        ''' <summary>
        ''' Same count-driven dump as SizedDumpLogger.LogSizedBytes. t is passed ByRef but is never
        ''' reassigned.
        ''' </summary>
        Public Sub LogSizedBytes(ByRef t As Byte())
            If AppState._loggingEnabled AndAlso t IsNot Nothing Then
                Dim ls As String = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846485)
                For num As Integer = 0 To t(1) - 1
                    ls = ls + StringDecoder.DecodeString(2001846475) + CStr(t(num))
                Next
                LogWriter.Enqueue(ls)
            End If
        End Sub

        ''' <summary>
        ''' Dumps the whole array, then branches on t(2). Only 0, 1 and 4 queue an extra line; the
        ''' other listed values add nothing. The extra cases read t(3), so they need at least four
        ''' bytes.
        ''' </summary>
        Public Sub DecodePacket(ByRef t As Byte())
            If AppState._loggingEnabled AndAlso t IsNot Nothing Then
                Dim ls As String = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846515)
                For n As Integer = 0 To UBound(t)
                    ls = ls + StringDecoder.DecodeString(2001846475) + CStr(t(n))
                Next
                LogWriter.Enqueue(ls)

                Select Case t(2)
                    Case &H21

                    Case &H22

                    Case &H23

                    Case &H24

                    Case &H25

                    Case &H26

                    Case &H27

                    Case &H28

                    Case &H0

                        If AppState._loggingEnabled Then
                            ls = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846505) + CStr(t(3))
                            LogWriter.Enqueue(ls)
                        End If

                    ' Unlike case 0, this line is queued without rechecking the logging flag. The
                    ' enclosing If has already checked it.
                    Case &H1
                        ls = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846413) + CStr(t(3))
                        LogWriter.Enqueue(ls)
                    ' Reports bits &H80, &H20, &H40 and &H10 of t(3), in that order, as True or
                    ' False. For t(3) = &HA0 it reports True, True, False, False.
                    Case &H4
                        ls = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846353) + CStr((t(3) And &H80) <> 0) + StringDecoder.DecodeString(2001846396) + CStr((t(3) And &H20) <> 0) + StringDecoder.DecodeString(2001846295) + CStr((t(3) And &H40) <> 0) + StringDecoder.DecodeString(2001846286) + CStr((t(3) And &H10) <> 0) + StringDecoder.DecodeString(2001848766)
                        LogWriter.Enqueue(ls)

                    Case &H6

                    Case &H8

                    Case &H20

                End Select
            End If
        End Sub

        ''' <summary>
        ''' Queued whatever the logging flag is.
        ''' </summary>
        Public Sub LogText(ByRef t As String)
            Dim ls As String = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846304) + t

            LogWriter.Enqueue(ls)
        End Sub

        ''' <summary>
        ''' Dumps every byte, like the other LogBytes methods, under this class's own tag.
        ''' </summary>
        Public Sub LogBytes(ByRef t As Byte())
            If AppState._loggingEnabled AndAlso t IsNot Nothing Then
                Dim ls As String = FormatTimestamp(Now) + StringDecoder.DecodeString(2001846319)
                For n As Integer = 0 To UBound(t)
                    ls = ls + StringDecoder.DecodeString(2001846475) + CStr(t(n))
                Next
                LogWriter.Enqueue(ls)

            End If
        End Sub
    End Class
End Module
