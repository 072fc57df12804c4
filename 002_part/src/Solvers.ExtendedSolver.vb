Imports System.Threading

Partial Module Solvers

    ''' <summary>
    ''' Maps device codes onto store tones in slots 1 to 8, using a link table. A linked code's
    ''' priority, count and offset span consecutive tone bytes. For a code at tone t, priority bits
    ''' 0-1 sit in bits 6-7 of t and priority bits 2-7 in bits 0-5 of t+1. Count bits 0-1 sit in
    ''' bits 6-7 of t+1 and count bits 2-7 in bits 0-5 of t+2. Offset bits 0-1 sit in bits 6-7 of
    ''' t+2.
    ''' </summary>
    Friend NotInheritable Class ExtendedSolver

#Region " Private Variables "

        Private WithEvents RMX As DeviceModule.Commands = AppState.GetRmxStore()
        Private WithEvents SX As New DeviceModule.BitStore
        ''' <summary>
        ''' CurTone(tone, slot) gives the code that owns a tone. LinkedA and LinkedB give the code
        ''' whose tone is one or two below. TonEQ(code, slot) gives the code's tone. Zero means no
        ''' entry.
        ''' </summary>
        Private CurTone(103, 16) As Integer
        Private LinkedA(103, 16) As Integer
        Private LinkedB(103, 16) As Integer
        Private TonEQ(9999, 16) As Byte
        Private InitialTONEEx(127, 255) As Byte
        Private _weightCache(9999) As Byte
        Private _counterCache(9999) As Byte
        Private _priorityCache(9999) As Byte
        Private _countCache(9999) As Byte
        Private _offsetCache(9999) As Byte
        Private ds As RMXPCZ.RMXDataDataSet = New RMXPCZ.RMXDataDataSet
        Private ta As DataStore = New DataStore
        ''' <summary>
        ''' One lock guards all caches. Each merge reads a byte and writes it back in separate
        ''' calls, so the lock stops two handlers from losing each other's bits.
        ''' </summary>
        Private _cacheLock As New Object
        Private _sendingEnabled As Boolean
#End Region

        Public Sub RunPass() Handles RMX.Initialized
            DisableSending()
            ta.Connection.ConnectionString = AppState._connectionString
            ' Every pass reshapes the arrays to slots 0 to 8, which drops the previous link table.
            ReDim CurTone(103, 8)
            ReDim LinkedA(103, 8)
            ReDim LinkedB(103, 8)
            ReDim TonEQ(9999, 8)
            ReDim InitialTONEEx(127, 8)
            ReDim _weightCache(9999)
            ReDim _counterCache(9999)
            ReDim _priorityCache(9999)
            ReDim _countCache(9999)
            ReDim _offsetCache(9999)
            Dim _RData As Boolean
            Dim n, k As Byte
            Dim RCode As Integer
            Dim RTone As Byte
            Dim value As Byte
            ' Seeds the caches from store slots 0 to 8, so current store bytes are not treated as
            ' changes.
            For n = 0 To 103
                For k = 0 To 8
                    Interlocked.Exchange(InitialTONEEx(n, k), SX.ReadStateSnapshot(n, k))
                Next
            Next
            ta.Fill(ds.OpenTonWX2)
            For Each _TonRow As DataRow In ta.GetData
                ' Row layout: column 0 is the code and 1 its tone. Columns 2 and 3 are the link
                ' flags for the next and second-next tone, and columns 4 to 11 enable slots 1 to
                ' 8.
                RCode = _TonRow(0)
                _RData = False
                For n = 1 To 8
                    If _TonRow(n + 3) = True Then
                        RTone = _TonRow(1)
                        ' A later row for the same tone and slot overwrites an earlier one.
                        CurTone(RTone, n) = RCode
                        TonEQ(RCode, n) = RTone
                        ' These bounds keep tone+1 and tone+2 within 103.
                        If _TonRow(2) = True AndAlso RTone < 103 Then
                            LinkedA(RTone + 1, n) = RCode
                        End If
                        If _TonRow(3) = True AndAlso RTone < 102 Then
                            LinkedB(RTone + 2, n) = RCode
                        End If
                        _RData = True
                    End If
                Next
                ' Only codes enabled in at least one slot are replayed. Sending is disabled during
                ' the pass, so this only fills the caches and slot bytes.
                If _RData Then
                    value = CByte(RMX.GetWeight(RCode))
                    Call OnWeightChanged(RCode, value)
                    RMX.SetWeight(RCode, value)
                    value = CByte(RMX.ReadCounter(RCode))
                    Call OnCounterChanged(RCode, value)
                    RMX.WriteCounter(RCode, value)
                    value = CByte(RMX.GetPriority(RCode))
                    Call OnPriorityChanged(RCode, value)
                    RMX.SetPriority(RCode, value)
                    value = CByte(RMX.GetCount(RCode))
                    Call OnCountChanged(RCode, value)
                    RMX.SetCount(RCode, value)
                End If
            Next

            ' Sending resumes only when the device reports a connection.
            If RMX.GetConnectedFlag() Then
                Call EnableSending()
            End If
        End Sub

        Public Sub EnableSending()
            Interlocked.Exchange(_sendingEnabled, True)
        End Sub

        Public Sub DisableSending()
            Interlocked.Exchange(_sendingEnabled, False)
        End Sub

        Private Sub OnSlotChanged(ByVal TON As Byte, ByVal SV As Byte, ByVal slot As Byte) Handles SX.StateNotified
            Dim _XData, _AData, _BData As Boolean
            Dim AP, AC, BO, BC, XP, XC, XW, xT As Byte
            Dim _S, _A, _B As Integer
            ' Slots above 8 have no link table entries.
            If slot <= 8 Then
                Dim xl As Byte
                SyncLock _cacheLock
                    ' The exchange runs first, so a repeated byte stops here, including an echo of
                    ' a SetState below.
                    If Interlocked.Exchange(InitialTONEEx(TON, slot), SV) <> SV AndAlso TON > 0 AndAlso TON < 104 Then
                        _S = CurTone(TON, slot)
                        _A = LinkedA(TON, slot)
                        _B = LinkedB(TON, slot)
                        ' A tone with no owning code still feeds its linked neighbours below.
                        If _S > 0 AndAlso RMX.GetTag(_S) > 0 AndAlso RMX.GetTag(_S) <> &H1F Then
                            _XData = True
                            xl = SV And &H1F
                            Select Case RMX.GetCode(_S)
                                Case &HE
                                    ' Mode 14 halves and rounds up, so 5 gives 3. Mode 28 caps at
                                    ' 28, &H1F passes through, and &H7E and &H7F multiply by 4.
                                    If xl <= 28 Then xT = Math.Ceiling(xl / 2) Else xT = 14
                                Case &H1C
                                    If xl <= 28 Then xT = xl Else xT = 28
                                Case &H1F
                                    xT = xl
                                Case &H7E, &H7F
                                    xT = xl * 4
                            End Select
                            Interlocked.Exchange(_counterCache(_S), CByte((SV And &H20) \ &H20))
                            Interlocked.Exchange(_weightCache(_S), xT)
                            Interlocked.Exchange(_priorityCache(_S), CByte(Interlocked.Read(_priorityCache(_S) And &HFC) Or SV \ &H40))
                            XC = Interlocked.Read(_counterCache(_S))
                            XW = Interlocked.Read(_weightCache(_S))
                            XP = Interlocked.Read(_priorityCache(_S))
                        End If
                        If _A > 0 AndAlso RMX.GetTag(_A) > 0 AndAlso RMX.GetTag(_A) <> &H1F Then
                            _AData = True
                            ' For the code one tone below, slot bits 0-5 become priority bits 2-7
                            ' and slot bits 6-7 become count bits 0-1. With a slot byte of &HC5,
                            ' priority becomes (old And 3) Or &H14 and count bits 0-1 become 3.
                            Interlocked.Exchange(_priorityCache(_A), CByte(Interlocked.Read(_priorityCache(_A) And 3) Or SV * 4 Mod 256))
                            Interlocked.Exchange(_countCache(_A), CByte(Interlocked.Read(_countCache(_A) And &HFC) Or SV \ &H40))
                            AP = Interlocked.Read(_priorityCache(_A))
                            AC = Interlocked.Read(_countCache(_A))
                        End If
                        If _B > 0 AndAlso RMX.GetTag(_B) > 0 AndAlso RMX.GetTag(_B) <> &H1F Then
                            _BData = True
                            ' For the code two tones below, the same split feeds count bits 2-7
                            ' and offset bits 0-1.
                            Interlocked.Exchange(_countCache(_B), CByte(Interlocked.Read(_countCache(_B) And 3) Or SV * 4 Mod 256))
                            Interlocked.Exchange(_offsetCache(_B), CByte(Interlocked.Read(_offsetCache(_B) And &HFC) Or SV \ &H40))
                            BC = Interlocked.Read(_countCache(_B))
                            BO = Interlocked.Read(_offsetCache(_B))
                        End If
                    End If
                End SyncLock
                ' The flags are set only inside the changed branch, so a repeated byte sends
                ' nothing.
                If Interlocked.Read(_sendingEnabled) Then
                    If _XData Then
                        RMX.WriteCounter(_S, XC)
                        RMX.SetWeight(_S, XW)
                        RMX.SetPriority(_S, XP)
                    End If
                    If _AData Then
                        RMX.SetPriority(_A, AP)
                        RMX.SetCount(_A, AC)
                    End If
                    If _BData Then
                        RMX.SetCount(_B, BC)
                        RMX.SetOffset(_B, BO)
                    End If
                End If
            End If
        End Sub

        Private Sub OnWeightChanged(ByRef TON As Integer, ByRef SV As Byte) Handles RMX.StatusChanged
            Dim _XData(8) As Boolean
            Dim SlotValue(8) As Byte
            Dim SlotTone(8) As Byte
            Dim k As Byte
            Dim xT As Byte
            SyncLock _cacheLock
                ' Each slot's tone from TonEQ must fall within 1 to 103 before a write. Zero means
                ' the code is not assigned in that slot.
                If Interlocked.Exchange(_weightCache(TON), SV) <> SV AndAlso RMX.GetTag(TON) > 0 AndAlso RMX.GetTag(TON) <> &H1F Then
                    For k = 1 To 8
                        SlotTone(k) = TonEQ(TON, k)
                        If SlotTone(k) > 0 AndAlso SlotTone(k) < 104 Then
                            _XData(k) = True
                            Select Case RMX.GetCode(TON)
                                Case 14
                                    ' Mode 14 doubles and caps at 28, so 10 gives 20. &H7E and
                                    ' &H7F divide by 4.
                                    If SV <= 14 Then xT = SV * 2 Else xT = 28
                                Case 28
                                    If SV <= 28 Then xT = SV Else xT = 28
                                Case &H1F
                                    xT = SV
                                Case &H7E, &H7F
                                    xT = SV \ 4
                            End Select
                            ' The step is written into every slot where this code is assigned,
                            ' keeping bits 5-7 of each byte.
                            Interlocked.Exchange(InitialTONEEx(SlotTone(k), k), CByte(Interlocked.Read(InitialTONEEx(SlotTone(k), k) And &HE0) Or xT))
                            SlotValue(k) = Interlocked.Read(InitialTONEEx(SlotTone(k), k))
                        End If
                    Next
                End If
            End SyncLock
            If Interlocked.Read(_sendingEnabled) Then
                For k = 1 To 8
                    If _XData(k) Then
                        SX.SetState(SlotTone(k), k, SlotValue(k))
                    End If
                Next
            End If
        End Sub

        Private Sub OnCounterChanged(ByRef TON As Integer, ByRef SV As Byte) Handles RMX.SessionChanged
            Dim _XData(8) As Boolean
            Dim SlotValue(8) As Byte
            Dim SlotTone(8) As Byte
            Dim k As Byte
            SyncLock _cacheLock
                If Interlocked.Exchange(_counterCache(TON), SV) <> SV AndAlso RMX.GetTag(TON) > 0 AndAlso RMX.GetTag(TON) <> &H1F Then
                    For k = 1 To 8
                        SlotTone(k) = TonEQ(TON, k)
                        If SlotTone(k) > 0 AndAlso SlotTone(k) < 104 Then
                            _XData(k) = True
                            ' The counter occupies bit 5 alone, so a value of 0 or 1 leaves the
                            ' other fields intact.
                            Interlocked.Exchange(InitialTONEEx(SlotTone(k), k), CByte(Interlocked.Read(InitialTONEEx(SlotTone(k), k) And &HDF) Or SV * 32))
                            SlotValue(k) = Interlocked.Read(InitialTONEEx(SlotTone(k), k))
                        End If
                    Next
                End If
            End SyncLock
            If Interlocked.Read(_sendingEnabled) Then
                For k = 1 To 8
                    If _XData(k) Then
                        SX.SetState(SlotTone(k), k, SlotValue(k))
                    End If
                Next
            End If
        End Sub

        Private Sub OnPriorityChanged(ByRef TON As Integer, ByRef SV As Byte) Handles RMX.IndexChanged
            Dim _XData(8) As Boolean
            Dim _NData(8) As Boolean
            Dim NextValue(8), SlotValue(8) As Byte
            Dim SlotTone(8) As Byte
            Dim NextTone(8) As Byte
            Dim k As Byte
            SyncLock _cacheLock
                If Interlocked.Exchange(_priorityCache(TON), SV) <> SV AndAlso RMX.GetTag(TON) > 0 AndAlso RMX.GetTag(TON) <> &H1F Then
                    For k = 1 To 8
                        SlotTone(k) = TonEQ(TON, k)
                        NextTone(k) = SlotTone(k) + 1
                        If SlotTone(k) > 0 AndAlso SlotTone(k) < 104 Then
                            _XData(k) = True
                            Interlocked.Exchange(InitialTONEEx(SlotTone(k), k), CByte(Interlocked.Read(InitialTONEEx(SlotTone(k), k) And &H3F) Or (SV And 3) * 64))
                            SlotValue(k) = Interlocked.Read(InitialTONEEx(SlotTone(k), k))
                            ' Priority bits 2-7 go to the next tone only when the link table
                            ' records this code there. With &H57, the own tone takes &HC0 in bits
                            ' 6-7 and the next tone takes &H15 in bits 0-5.
                            If NextTone(k) < 104 AndAlso LinkedA(NextTone(k), k) = TON Then
                                _NData(k) = True
                                Interlocked.Exchange(InitialTONEEx(NextTone(k), k), CByte(Interlocked.Read(InitialTONEEx(NextTone(k), k) And &HC0) Or (SV And &HFC) \ 4))
                                NextValue(k) = Interlocked.Read(InitialTONEEx(NextTone(k), k))
                            End If
                        End If
                    Next
                End If
            End SyncLock
            If Interlocked.Read(_sendingEnabled) Then
                For k = 1 To 8
                    If _XData(k) Then
                        SX.SetState(SlotTone(k), k, SlotValue(k))
                        If _NData(k) Then
                            SX.SetState(NextTone(k), k, NextValue(k))
                        End If
                    End If
                Next
            End If
        End Sub

        Private Sub OnCountChanged(ByRef TON As Integer, ByRef SV As Byte) Handles RMX.CountChanged
            Dim _XData(8) As Boolean
            Dim _NData(8) As Boolean
            Dim NextValue(8), SlotValue(8) As Byte
            Dim SlotTone(8) As Byte
            Dim NextTone(8) As Byte
            Dim k As Byte
            SyncLock _cacheLock
                If Interlocked.Exchange(_countCache(TON), SV) <> SV AndAlso RMX.GetTag(TON) > 0 AndAlso RMX.GetTag(TON) <> &H1F Then
                    For k = 1 To 8
                        ' Count starts one tone above the code, so LinkedA or LinkedB must name
                        ' this code before that neighbour is written.
                        SlotTone(k) = TonEQ(TON, k) + 1
                        NextTone(k) = SlotTone(k) + 1
                        If SlotTone(k) > 0 AndAlso SlotTone(k) < 104 Then
                            If LinkedA(SlotTone(k), k) = TON Then
                                _XData(k) = True
                                Interlocked.Exchange(InitialTONEEx(SlotTone(k), k), CByte(Interlocked.Read(InitialTONEEx(SlotTone(k), k) And &H3F) Or (SV And 3) * 64))
                                SlotValue(k) = Interlocked.Read(InitialTONEEx(SlotTone(k), k))
                            End If
                            ' Count bits 2-7 fill bits 0-5 of the tone two above, keeping its bits
                            ' 6-7.
                            If NextTone(k) < 104 AndAlso LinkedB(NextTone(k), k) = TON Then
                                _NData(k) = True
                                Interlocked.Exchange(InitialTONEEx(NextTone(k), k), CByte(InitialTONEEx(NextTone(k), k) And &HC0 Or (SV And &HFC) \ 4))
                                NextValue(k) = Interlocked.Read(InitialTONEEx(NextTone(k), k))
                            End If
                        End If
                    Next
                End If
            End SyncLock
            If Interlocked.Read(_sendingEnabled) Then
                For k = 1 To 8
                    If _XData(k) Then
                        SX.SetState(SlotTone(k), k, SlotValue(k))
                    End If
                    If _NData(k) Then
                        SX.SetState(NextTone(k), k, NextValue(k))
                    End If
                Next
            End If
        End Sub

        Private Sub OnOffsetChanged(ByRef TON As Integer, ByRef SV As Byte) Handles RMX.LevelChanged
            Dim _XData(8) As Boolean
            Dim SlotValue(8) As Byte
            Dim SlotTone(8) As Byte
            Dim k As Byte
            SyncLock _cacheLock
                If Interlocked.Exchange(_offsetCache(TON), SV) <> SV AndAlso RMX.GetTag(TON) > 0 AndAlso RMX.GetTag(TON) <> &H1F Then
                    For k = 1 To 8
                        ' Offset bits 0-1 fill bits 6-7 of the tone two above, and only when it is
                        ' linked. Offset bits 2-7 are not carried.
                        SlotTone(k) = TonEQ(TON, k) + 2
                        If SlotTone(k) > 0 AndAlso SlotTone(k) < 104 AndAlso LinkedB(SlotTone(k), k) = TON Then
                            _XData(k) = True
                            Interlocked.Exchange(InitialTONEEx(SlotTone(k), k), CByte(Interlocked.Read(InitialTONEEx(SlotTone(k), k) And &H3F) Or (SV And 3) * 64))
                            SlotValue(k) = Interlocked.Read(InitialTONEEx(SlotTone(k), k))
                        End If
                    Next
                End If
            End SyncLock
            If Interlocked.Read(_sendingEnabled) Then
                For k = 1 To 8
                    If _XData(k) Then
                        SX.SetState(SlotTone(k), k, SlotValue(k))
                    End If
                Next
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

    End Class

End Module
