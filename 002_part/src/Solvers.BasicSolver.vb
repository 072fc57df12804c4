Imports System.Threading

Partial Module Solvers

    ''' <summary>
    ''' Mirrors store slot 9 of channels 1 to 103 against the device's weight, counter and priority.
    ''' The slot byte packs a 5-bit step in bits 0-4, the counter in bit 5, and the low two priority
    ''' bits in bits 6-7.
    ''' </summary>
    Friend NotInheritable Class BasicSolver

#Region " Private Variables "

        Private WithEvents RMX As DeviceModule.Commands = AppState.GetRmxStore()
        Private WithEvents SX As New DeviceModule.BitStore
        Private DelayAC(127) As Byte
        Private _weightCache(9999) As Byte
        Private _counterCache(9999) As Byte
        Private _priorityCache(9999) As Byte
        Private DelayCut(9999) As Byte
        Private _cacheLock As New Object
        Private _sendingEnabled As Boolean

#End Region

#Region "Delay Update"

        ''' <summary>
        ''' Clears every cache and replays the device values through the handlers with sending
        ''' disabled. This rebuilds the caches without writing to the store. Zero values match the
        ''' cleared cache and are not flagged as changes.
        ''' </summary>
        Public Sub RunPass() Handles RMX.Initialized
            DisableSending()
            ReDim DelayAC(127)
            ReDim _weightCache(9999)
            ReDim _counterCache(9999)
            ReDim _priorityCache(9999)
            ReDim DelayCut(9999)
            Dim n As Byte
            Dim value As Byte

            For n = 1 To 103
                value = CByte(RMX.GetWeight(n))
                Call OnWeightChanged(n, value)
                RMX.SetWeight(n, value)
                value = CByte(RMX.ReadCounter(n))
                Call OnCounterChanged(n, value)
                RMX.WriteCounter(n, value)
                value = CByte(RMX.GetPriority(n))
                Call OnPriorityChanged(n, value)
                RMX.SetPriority(n, value)
            Next

            ' Sending resumes only when the device reports a connection.
            If RMX.GetConnectedFlag() Then Call EnableSending()
        End Sub

        Public Sub EnableSending()
            Interlocked.Exchange(_sendingEnabled, True)
        End Sub

        Public Sub DisableSending()
            Interlocked.Exchange(_sendingEnabled, False)
        End Sub

        Private Sub OnSlotChanged(ByVal PCZ As Byte, ByVal int As Byte, ByVal pre As Byte) Handles SX.StateNotified
            Dim _DataChanged As Boolean = False
            Dim cx, cy, cz, xS, TX As Byte
            If pre = 9 Then
                SyncLock _cacheLock
                    ' The exchange runs first, so the cache takes the new byte even for channels
                    ' the rest of the test rejects. A repeated byte, such as an echo of this
                    ' solver's own write, stops here.
                    If Interlocked.Exchange(DelayAC(PCZ), int) <> int AndAlso PCZ > 0 AndAlso PCZ < 104 AndAlso RMX.GetTag(PCZ) > 0 AndAlso RMX.GetTag(PCZ) <> &H1F Then
                        _DataChanged = True
                        TX = int And &H1F
                        Select Case RMX.GetCode(PCZ)
                            Case 14
                                ' Mode 14 halves and rounds up, so 5 gives 3 and 27 gives 14. Mode
                                ' 28 caps at 28, &H1F passes through, and &H7E and &H7F multiply
                                ' by 4, so 31 gives 124.
                                If TX <= 28 Then xS = Math.Ceiling(TX / 2) Else xS = 14
                            Case 28
                                If TX <= 28 Then xS = TX Else xS = 28
                            Case &H1F
                                xS = TX
                            Case &H7E, &H7F
                                xS = TX * 4
                        End Select
                        Interlocked.Exchange(_counterCache(PCZ), CByte((int And &H20) \ &H20))
                        Interlocked.Exchange(_weightCache(PCZ), xS)
                        ' Keeps priority bits 2-7 and replaces bits 0-1 with slot bits 6-7.
                        Interlocked.Exchange(_priorityCache(PCZ), CByte(Interlocked.Read(_priorityCache(PCZ) And &HFC) Or int \ &H40))
                        cx = Interlocked.Read(_counterCache(PCZ))
                        cy = Interlocked.Read(_weightCache(PCZ))
                        cz = Interlocked.Read(_priorityCache(PCZ))
                    End If
                End SyncLock

                ' Device writes happen after the lock is released, and only while sending is
                ' enabled.
                If _DataChanged And Interlocked.Read(_sendingEnabled) Then
                    RMX.WriteCounter(PCZ, cx)
                    RMX.SetWeight(PCZ, cy)
                    RMX.SetPriority(PCZ, cz)
                End If
            End If
        End Sub

        Private Sub OnWeightChanged(ByRef PCZ As Integer, ByRef int As Byte) Handles RMX.StatusChanged
            Dim _DataChanged As Boolean = False
            Dim cx, xS As Byte
            SyncLock _cacheLock
                If Interlocked.Exchange(_weightCache(PCZ), int) <> int AndAlso RMX.GetTag(PCZ) > 0 AndAlso RMX.GetTag(PCZ) <> &H1F AndAlso PCZ > 0 AndAlso PCZ < 104 Then
                    _DataChanged = True
                    Select Case RMX.GetCode(PCZ)
                        Case 14
                            ' This is the inverse of the slot-side conversion: in mode 14, a
                            ' device value of 10 becomes step 20.
                            If int <= 14 Then xS = int * 2 Else xS = 28
                        Case 28
                            If int <= 28 Then xS = int Else xS = 28
                        Case &H1F
                            xS = int
                        Case &H7E, &H7F
                            xS = int \ 4
                    End Select
                    ' Keeps bits 5-7 and replaces the step bits. With a byte of &HA0 and step 20,
                    ' the result is &HB4.
                    Interlocked.Exchange(DelayAC(PCZ), CByte(Interlocked.Read(DelayAC(PCZ) And &HE0) Or xS))
                    cx = Interlocked.Read(DelayAC(PCZ))
                End If
            End SyncLock

            If _DataChanged And Interlocked.Read(_sendingEnabled) Then
                SX.SetState(PCZ, 9, cx)
            End If
        End Sub

        Private Sub OnCounterChanged(ByRef PCZ As Integer, ByRef int As Byte) Handles RMX.SessionChanged
            Dim _DataChanged As Boolean = False
            Dim cx As Byte
            SyncLock _cacheLock
                If Interlocked.Exchange(_counterCache(PCZ), int) <> int AndAlso RMX.GetTag(PCZ) > 0 AndAlso RMX.GetTag(PCZ) <> &H1F AndAlso PCZ > 0 AndAlso PCZ < 104 Then
                    _DataChanged = True
                    ' The counter occupies bit 5 alone, so a value of 0 or 1 leaves the other
                    ' fields intact.
                    Interlocked.Exchange(DelayAC(PCZ), CByte(Interlocked.Read(DelayAC(PCZ) And &HDF) Or int * 32))
                    cx = Interlocked.Read(DelayAC(PCZ))
                End If
            End SyncLock

            If _DataChanged And Interlocked.Read(_sendingEnabled) Then
                SX.SetState(PCZ, 9, cx)
            End If
        End Sub

        Private Sub OnPriorityChanged(ByRef PCZ As Integer, ByRef int As Byte) Handles RMX.IndexChanged
            Dim _DataChanged As Boolean = False
            Dim cx As Byte
            SyncLock _cacheLock
                If Interlocked.Exchange(_priorityCache(PCZ), int) <> int AndAlso RMX.GetTag(PCZ) > 0 AndAlso RMX.GetTag(PCZ) <> &H1F AndAlso PCZ > 0 AndAlso PCZ < 104 Then
                    _DataChanged = True
                    ' Only priority bits 0-1 are carried. The remaining bits exist on the device
                    ' alone.
                    Interlocked.Exchange(DelayAC(PCZ), CByte(Interlocked.Read(DelayAC(PCZ) And &H3F) Or (int And 3) * 64))
                    cx = Interlocked.Read(DelayAC(PCZ))
                End If
            End SyncLock

            If _DataChanged And Interlocked.Read(_sendingEnabled) Then
                SX.SetState(PCZ, 9, cx)
            End If
        End Sub

        ''' <summary>
        ''' True enables sending to the device and store. False stops it until it is set again.
        ''' </summary>
        Private Sub RMX_ConnectedChanged(ByRef e As Boolean) Handles RMX.ConnectedChanged
            If e Then
                EnableSending()
            Else
                DisableSending()
            End If
        End Sub
#End Region

    End Class

End Module
