Imports System.Threading

Partial Module Solvers

    ''' <summary>
    ''' Same packed layout as BasicSolver, but on store slot 0. Some channels are not sent to the
    ''' device: those outside 1 to 103 and those whose tag is 0 or &amp;H1F. For these, slots 0 and
    ''' 1 are mirrored, so a change on either slot is copied to the other.
    ''' </summary>
    Friend NotInheritable Class RowSolver

#Region " Private Variables "

        Private WithEvents RMX As DeviceModule.Commands = AppState.GetRmxStore()
        Private WithEvents SX As New DeviceModule.BitStore

        ''' <summary>
        ''' A mirrored channel uses one cache entry for both slots. While the slots are in step, a
        ''' write to one echoes back with the same byte and is ignored.
        ''' </summary>
        Private InitialTONEEx(127) As Byte
        Private _weightCache(9999) As Byte
        Private _counterCache(9999) As Byte
        Private _priorityCache(9999) As Byte
        Private InitialTOneCut(9999) As Byte

        Private _cacheLock As New Object
        Private _sendingEnabled As Boolean

#End Region

#Region "File +++ TONE"

        Public Sub RunPass() Handles RMX.Initialized
            DisableSending()
            ReDim InitialTONEEx(127)
            ReDim _weightCache(9999)
            ReDim _counterCache(9999)
            ReDim _priorityCache(9999)
            ReDim InitialTOneCut(9999)

            ' Channel 0 and the mirrored channels are seeded from slot 1, so the first
            ' notification carrying the same byte is not taken as a change.
            Interlocked.Exchange(InitialTONEEx(0), SX.ReadStateSnapshot(0, 1))

            Dim n As Byte
            Dim value As Byte
            For n = 1 To 103

                ' Only device-backed channels are replayed through the handlers. The rest take the
                ' store value directly.
                If RMX.GetTag(n) > 0 AndAlso RMX.GetTag(n) <> &H1F Then

                    value = CByte(RMX.GetWeight(n))
                    Call OnWeightChanged(n, value)
                    RMX.SetWeight(n, value)
                    value = CByte(RMX.ReadCounter(n))
                    Call OnCounterChanged(n, value)
                    RMX.WriteCounter(n, value)
                    value = CByte(RMX.GetPriority(n))
                    Call OnPriorityChanged(n, value)
                    RMX.SetPriority(n, value)

                Else
                    Interlocked.Exchange(InitialTONEEx(n), SX.ReadStateSnapshot(n, 1))
                End If

            Next
            ' Channels 104 to 111 exist only in the store and are always mirrored.
            For n = 104 To 111

                Interlocked.Exchange(InitialTONEEx(n), SX.ReadStateSnapshot(n, 1))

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
            Dim ISMonitor As Boolean
            Dim AB, CD, EF, xl, xS, XT As Byte

            Select Case pre
                Case 0
                    SyncLock _cacheLock
                        ' The cache is updated before the channel test, so both branches below
                        ' compare against the same stored byte.
                        If Interlocked.Exchange(InitialTONEEx(PCZ), int) <> int Then
                            _DataChanged = True

                            If PCZ > 0 AndAlso PCZ < 104 AndAlso RMX.GetTag(PCZ) > 0 AndAlso RMX.GetTag(PCZ) <> &H1F Then
                                ISMonitor = True
                                xl = int And &H1F
                                ' &HE and &H1C are the 14 and 28 modes that OnWeightChanged writes
                                ' in decimal. Mode 14 halves and rounds up, so 5 gives 3. Mode 28
                                ' caps at 28, &H1F passes through, and &H7E and &H7F multiply by 4.
                                Select Case RMX.GetCode(PCZ)
                                    Case &HE
                                        If xl <= 28 Then xS = Math.Ceiling(xl / 2) Else xS = 14
                                    Case &H1C
                                        If xl <= 28 Then xS = xl Else xS = 28
                                    Case &H1F
                                        xS = xl
                                    Case &H7E, &H7F
                                        xS = xl * 4
                                End Select
                                Interlocked.Exchange(_counterCache(PCZ), CByte((int And &H20) \ &H20))
                                Interlocked.Exchange(_weightCache(PCZ), xS)
                                ' Keeps bits 2-7 of the cached priority and takes bits 0-1 from
                                ' slot bits 6-7.
                                Interlocked.Exchange(_priorityCache(PCZ), CByte(Interlocked.Read(_priorityCache(PCZ) And &HFC) Or int \ &H40))
                                AB = Interlocked.Read(_counterCache(PCZ)) : CD = Interlocked.Read(_weightCache(PCZ))
                                EF = Interlocked.Read(_priorityCache(PCZ))
                            Else
                                ISMonitor = False : XT = int
                            End If
                        End If
                    End SyncLock

                    ' Sends happen outside the lock and only while sending is enabled.
                    If _DataChanged And Interlocked.Read(_sendingEnabled) Then

                        If ISMonitor Then
                            RMX.WriteCounter(PCZ, AB)
                            RMX.SetWeight(PCZ, CD)
                            RMX.SetPriority(PCZ, EF)
                        Else
                            SX.SetState(PCZ, 1, XT)
                        End If

                    End If


                Case 1

                    SyncLock _cacheLock

                        ' Slot 1 is acted on only for mirrored channels. For device-backed
                        ' channels, slot 0 is the source.
                        If PCZ <= 0 OrElse PCZ >= 104 OrElse RMX.GetTag(PCZ) <= 0 OrElse RMX.GetTag(PCZ) = &H1F Then
                            If Interlocked.Exchange(InitialTONEEx(PCZ), int) <> int Then
                                _DataChanged = True
                                XT = int
                            End If
                        End If

                    End SyncLock

                    If _DataChanged And Interlocked.Read(_sendingEnabled) Then
                        SX.SetState(PCZ, 0, XT)
                    End If

            End Select
        End Sub

        Private Sub OnWeightChanged(ByRef PCZ As Integer, ByRef int As Byte) Handles RMX.StatusChanged
            Dim _DataChanged As Boolean = False
            Dim XT, xS As Byte

            SyncLock _cacheLock
                If Interlocked.Exchange(_weightCache(PCZ), int) <> int AndAlso RMX.GetTag(PCZ) > 0 AndAlso RMX.GetTag(PCZ) <> &H1F AndAlso PCZ > 0 AndAlso PCZ < 104 Then
                    _DataChanged = True
                    Select Case RMX.GetCode(PCZ)
                        Case 14
                            ' Mode 14 doubles and caps at 28, so 10 gives 20 and 15 gives 28. &H7E
                            ' and &H7F divide by 4.
                            If int <= 14 Then xS = int * 2 Else xS = 28
                        Case 28
                            If int <= 28 Then xS = int Else xS = 28
                        Case &H1F
                            xS = int
                        Case &H7E, &H7F
                            xS = int \ 4
                    End Select
                    ' Keeps bits 5-7 of the slot byte and replaces the 5-bit step.
                    Interlocked.Exchange(InitialTONEEx(PCZ), CByte(Interlocked.Read(InitialTONEEx(PCZ) And &HE0) Or xS))
                    XT = Interlocked.Read(InitialTONEEx(PCZ))
                End If
            End SyncLock

            If _DataChanged And Interlocked.Read(_sendingEnabled) Then
                SX.SetState(PCZ, 0, XT)
            End If
        End Sub

        Private Sub OnCounterChanged(ByRef PCZ As Integer, ByRef int As Byte) Handles RMX.SessionChanged
            Dim _DataChanged As Boolean = False
            Dim XT As Byte

            SyncLock _cacheLock
                If Interlocked.Exchange(_counterCache(PCZ), int) <> int AndAlso RMX.GetTag(PCZ) > 0 AndAlso RMX.GetTag(PCZ) <> &H1F AndAlso PCZ > 0 AndAlso PCZ < 104 Then
                    _DataChanged = True
                    ' The counter occupies bit 5 alone, so a value of 0 or 1 leaves the other
                    ' fields intact.
                    Interlocked.Exchange(InitialTONEEx(PCZ), CByte(Interlocked.Read(InitialTONEEx(PCZ) And &HDF) Or int * 32))
                    XT = Interlocked.Read(InitialTONEEx(PCZ))
                End If
            End SyncLock

            If _DataChanged And Interlocked.Read(_sendingEnabled) Then
                SX.SetState(PCZ, 0, XT)
            End If
        End Sub

        Private Sub OnPriorityChanged(ByRef PCZ As Integer, ByRef int As Byte) Handles RMX.IndexChanged
            Dim _DataChanged As Boolean = False
            Dim XT As Byte

            SyncLock _cacheLock
                If Interlocked.Exchange(_priorityCache(PCZ), int) <> int AndAlso RMX.GetTag(PCZ) > 0 AndAlso RMX.GetTag(PCZ) <> &H1F AndAlso PCZ > 0 AndAlso PCZ < 104 Then
                    _DataChanged = True
                    ' Only the low two priority bits fit in slot bits 6-7.
                    Interlocked.Exchange(InitialTONEEx(PCZ), CByte(Interlocked.Read(InitialTONEEx(PCZ) And &H3F) Or (int And 3) * 64))
                    XT = Interlocked.Read(InitialTONEEx(PCZ))
                End If
            End SyncLock

            If _DataChanged And Interlocked.Read(_sendingEnabled) Then
                SX.SetState(PCZ, 0, XT)
            End If
        End Sub

        ''' <summary>
        ''' True enables sending and False stops it until it is set again.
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
