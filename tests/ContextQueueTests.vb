Public Class ContextQueueTests

    <Fact>
    Public Sub RunsQueuedWorkInOrder()
        Dim worker As New ContextQueueHelpers.ContextQueueWorker
        Dim seen As New List(Of Integer)
        Dim done As New Threading.ManualResetEvent(False)
        worker.Start()
        For i As Integer = 1 To 50
            worker.Enqueue(Sub(state) seen.Add(CInt(state)), i)
        Next
        worker.Enqueue(Sub(state) done.Set(), Nothing)
        Assert.True(done.WaitOne(5000))
        worker.Stop()
        Assert.Equal(Enumerable.Range(1, 50), seen)
    End Sub

    <Fact>
    Public Sub StopDropsWaitingWorkAndLaterSubmissions()
        Dim worker As New ContextQueueHelpers.ContextQueueWorker
        Dim running As New Threading.ManualResetEvent(False)
        Dim release As New Threading.ManualResetEvent(False)
        Dim ran As Integer = 0
        worker.Start()
        worker.Enqueue(Sub(state)
                           running.Set()
                           release.WaitOne()
                       End Sub, Nothing)
        worker.Enqueue(Sub(state) Threading.Interlocked.Increment(ran), Nothing)
        Assert.True(running.WaitOne(5000))
        worker.Stop()
        worker.Enqueue(Sub(state) Threading.Interlocked.Increment(ran), Nothing)
        release.Set()
        Threading.Thread.Sleep(200)
        Assert.Equal(0, ran)
    End Sub

    ' A restart while a callback runs ends the old thread after that callback: the work queued
    ' after the restart runs one callback at a time, in order.
    <Fact>
    Public Sub RestartLeavesOneDispatchThread()
        Dim worker As New ContextQueueHelpers.ContextQueueWorker
        Dim running As New Threading.ManualResetEvent(False)
        Dim release As New Threading.ManualResetEvent(False)
        Dim done As New Threading.ManualResetEvent(False)
        Dim seen As New List(Of Integer)
        Dim active, most As Integer
        worker.Start()
        worker.Enqueue(Sub(state)
                           running.Set()
                           release.WaitOne()
                       End Sub, Nothing)
        Assert.True(running.WaitOne(5000))
        worker.Start()
        release.Set()
        For i As Integer = 1 To 50
            worker.Enqueue(Sub(state)
                               most = Math.Max(most, Threading.Interlocked.Increment(active))
                               Threading.Thread.Sleep(2)
                               seen.Add(CInt(state))
                               Threading.Interlocked.Decrement(active)
                           End Sub, i)
        Next
        worker.Enqueue(Sub(state) done.Set(), Nothing)
        Assert.True(done.WaitOne(5000))
        worker.Stop()
        Assert.Equal(1, most)
        Assert.Equal(Enumerable.Range(1, 50), seen)
    End Sub

End Class
