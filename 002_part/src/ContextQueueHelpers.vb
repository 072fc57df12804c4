' Runs queued callbacks one at a time on a background thread, each under the ExecutionContext
' captured when it was queued. Enqueue adds items under a lock on the queue, and Dispatch polls
' that queue, taking one item per pass and sleeping a millisecond when it is empty. Start must be
' called before anything is dispatched, and both Start and Stop discard pending items. The
' constructor hooks the Windows Forms ThreadExit event, whose handler unhooks it and stops the
' worker.
Imports System.Threading

Friend Module ContextQueueHelpers
    ''' <summary>
    ''' Pairs a callback and its state with the context captured when it was queued.
    ''' </summary>
    Private Class ContextCallbackItem
        Dim _callback As System.Threading.ContextCallback
        Dim _state As Object
        Dim _context As System.Threading.ExecutionContext

        Sub New(ByVal cb As System.Threading.ContextCallback, ByVal state As Object, ByVal ec As System.Threading.ExecutionContext)
            _callback = cb
            _state = state
            _context = ec
        End Sub

        Public Sub RunInContext()
            ' With no captured context, the callback runs directly under whatever context the
            ' dispatch thread has.
            If (_context IsNot Nothing) Then
                System.Threading.ExecutionContext.Run(_context, _callback, _state)
            Else
                _callback.Invoke(_state)
            End If
        End Sub
    End Class

    Friend NotInheritable Class ContextQueueWorker
        Dim _workQueue As System.Collections.Generic.Queue(Of ContextCallbackItem) = New System.Collections.Generic.Queue(Of ContextCallbackItem)()
        Dim _dispatchThread As System.Threading.Thread
        Dim _endThread As [Boolean] = False
        ' Held while a callback runs, so a thread that a later Start replaced finishes its last
        ' callback before the new thread runs one.
        Dim _running As New Object

        Public Sub New()
            AddHandler System.Windows.Forms.Application.ThreadExit, New System.EventHandler(AddressOf Application_ThreadExit)
        End Sub

        Private Sub CleanUp()
            RemoveHandler System.Windows.Forms.Application.ThreadExit, New System.EventHandler(AddressOf Application_ThreadExit)
            Me.Stop()
        End Sub

        Public Sub Start()
            ' Stopping first clears pending work and detaches any running thread, which then exits
            ' at its next check.
            Call Me.Stop()
            Call System.Threading.Interlocked.Exchange(Me._endThread, False)
            Me._dispatchThread = New Thread(New System.Threading.ThreadStart(AddressOf Dispatch))
            Call Me._dispatchThread.Start()
        End Sub

        Public Sub [Stop]()
            Call System.Threading.Interlocked.Exchange(Me._endThread, True)
            ' Clearing this reference makes a running Dispatch loop exit at its thread check, even
            ' if Start resets the end flag right after.
            Me._dispatchThread = Nothing
            System.Threading.Monitor.Enter(Me._workQueue)

            Try
                Call Me._workQueue.Clear()
                Call Me._workQueue.TrimExcess()
            Finally
                System.Threading.Monitor.[Exit](Me._workQueue)
            End Try
        End Sub

        Public Sub Enqueue(ByVal cb As System.Threading.ContextCallback, ByVal state As Object)
            ' Callbacks enqueued after Stop and before the next Start are dropped.
            If (Not System.Threading.Interlocked.Read(Me._endThread)) Then
                System.Threading.Monitor.Enter(Me._workQueue)

                Try
                    ' Captured on the caller's thread, so the callback later runs with the
                    ' caller's context.
                    Call Me._workQueue.Enqueue(New ContextCallbackItem(cb, state, System.Threading.ExecutionContext.Capture()))
                Finally
                    System.Threading.Monitor.[Exit](Me._workQueue)
                End Try
            End If
        End Sub

        Private Sub Dispatch()
            Dim currentWork As ContextCallbackItem = Nothing
            ' workLeft decides, after the lock is released, whether to run an item or sleep; sleep
            ' counts idle passes downward.
            Dim workLeft = 0
            Dim sleep = 0

            While (Not System.Threading.Interlocked.Read(Me._endThread))
                System.Threading.Monitor.Enter(Me._workQueue)

                Try
                    ' A thread that a later Start replaced takes no more work and ends.
                    If Me._dispatchThread IsNot System.Threading.Thread.CurrentThread Then Exit While
                    workLeft = Me._workQueue.Count

                    If (workLeft > 0) Then
                        currentWork = Me._workQueue.Dequeue()
                    Else
                        sleep -= 1

                        ' if we spend too much time with no workload, trim the queue to avoid the accumulation of unused array elements
                        If (sleep <= -1000) Then
                            currentWork = Nothing
                            Me._workQueue.Clear()
                            Me._workQueue.TrimExcess()
                            sleep = 0
                        End If
                    End If
                Finally
                    System.Threading.Monitor.[Exit](Me._workQueue)
                End Try

                ' The callback runs outside the queue lock so Enqueue is not blocked while it
                ' executes.
                If (workLeft > 0) Then
                    SyncLock Me._running
                        currentWork.RunInContext()
                    End SyncLock
                Else
                    System.Threading.Thread.Sleep(1)
                End If
            End While
        End Sub

        ''' <summary>
        ''' Raised when a Windows Forms thread is about to exit.
        ''' </summary>
        Private Sub Application_ThreadExit(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.CleanUp()
        End Sub
    End Class
End Module
