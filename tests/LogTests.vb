Public Class LogTests

    ' A session starts a new file with its header. Lines go straight to the file until the
    ' connected flag starts the writer thread; from then on they are queued, and clearing the
    ' flag flushes the queue in order.
    <Fact>
    Public Sub SessionFileTakesDirectAndQueuedLinesInOrder()
        Dim logPath As String = AppState._documentsFolder + StringDecoder.DecodeString(2001850319)
        Dim logger As New LogModule.PacketDecoder
        ' A writer stopped by an earlier test leaves its loop within 500 ms.
        Threading.Thread.Sleep(600)
        IO.File.WriteAllText(logPath, "old")
        LogModule.LogWriter.StartSession()
        LogModule.LogWriter.WriteLine("direct")
        AppState.GetRmxStore().SetConnectedFlag(True)
        ' The writer that the connected flag starts keeps no process alive at exit.
        Assert.True(CType(GetType(LogModule.LogWriter).GetField("_worker", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), Threading.Thread).IsBackground)
        For i As Integer = 1 To 20
            logger.LogText("queued " & i)
        Next
        AppState.GetRmxStore().SetConnectedFlag(False)
        Dim lines As String() = Split(IO.File.ReadAllText(logPath), StringDecoder.DecodeString(2001818331))
        Assert.DoesNotContain("old", lines(0))
        Assert.EndsWith(StringDecoder.DecodeString(2001850124) + "direct", lines(5))
        Dim queued = lines.Where(Function(l) l.Contains("queued ")).ToList()
        Assert.Equal(20, queued.Count)
        For i As Integer = 1 To 20
            Assert.EndsWith("queued " & i, queued(i - 1))
        Next
    End Sub

End Class
