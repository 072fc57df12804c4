#Region "Module, Class & Enumerations"

Partial Module DeviceModule

#Region " SPI Drivers "

    Partial Private NotInheritable Class BasicDriver
        Inherits SxDriverBase

#Region " Control Variables "

#End Region ' Control Variables

#Region " Control Functions Specific to Serial Interface "

        ''' <summary>
        ''' Reads one register. It sends the address with a zero pad byte, then waits up to 1000 ms
        ''' for a single reply byte. On a timeout or any exception, data_byte is set to 0 and the
        ''' result is False.
        ''' </summary>
        Private Function TryQueryCell(ByVal address As Byte, ByRef data_byte As Byte) As Boolean
            Dim cmd As [Byte]() = New [Byte](1) {}
            Dim rsp As Byte() = New Byte(0) {}
            Dim timeout As DateTime
            Dim TO_Val As Integer = 1000

            ' Send Control port Address byte
            cmd(0) = address
            cmd(1) = 0
            Try
                _codec.LogBytes(cmd)
                ComPort.Write(cmd, 0, 2)

                ' Wait for response until timeout.
                ' assume that Com Port is setup correctly
                timeout = Now.AddMilliseconds(TO_Val)
                ' Checks BytesToRead in a tight loop without sleeping until the deadline passes.
                While ComPort.BytesToRead < 1
                    ' Test for op timeout
                    If Date.Compare(Now, timeout) > 0 Then
                        ' Timeout with no command received from interface. This means a total failure
                        ' of then interface, no recovery is possible with this type of error
                        ' and this condition should be checked and reported immediately
                        data_byte = 0
                        Return False
                    End If
                End While

                ' Read Response byte here
                ComPort.Read(rsp, 0, 1)
                _codec.LogRawBytes(rsp)

                ' return response byte
                data_byte = rsp(0)

            Catch ex As Exception
                data_byte = 0
                Return False
            End Try

            Return True

        End Function

        ''' <summary>
        ''' Only instance 0 is handled; other instances are ignored. Exchange returns the previous
        ''' value, so writing the value already held queues nothing.
        ''' </summary>
        Public Overrides Sub SetLevel(ByVal address As Byte, ByVal data_byte As Byte, Optional ByVal Instance As Byte = 0)
            ' Queue new command only if the register value changed
            If Instance = 0 Then
                If System.Threading.Interlocked.Exchange(Levels(address, 0), data_byte) <> data_byte Then

                    _pendingFrames.Enqueue(New Byte() {address, data_byte})
                End If
            End If
        End Sub

        ''' <summary>
        ''' The top bit marks a write, e.g. address 5 goes out as 133. Addresses above 127 overflow
        ''' the Byte conversion and throw before the Try is reached.
        ''' </summary>
        Private Sub SendFrame(ByVal address As Byte, ByVal data_byte As Byte)
            Dim SB_Comm_byte(1) As Byte

            ' form command message from address & data byte pair
            SB_Comm_byte(0) = address + 128
            SB_Comm_byte(1) = data_byte


            ' Write failures are logged, and the frame is not retried.
            Try
                _codec.LogBytes(SB_Comm_byte)
                ComPort.Write(SB_Comm_byte, 0, 2)

            Catch ex As Exception
                _codec.LogText(ex.ToString())
            End Try

        End Sub

#End Region ' Control Functions Specific to Serial Interface

    End Class

    ''' <summary>
    ''' Serial driver that probes for the device, then polls registers on a background thread and
    ''' sends queued writes between reads.
    ''' </summary>
    Private NotInheritable Class SerialLink
        Inherits SxDriverBase

        ' Methods and Variables for serial interface control here

#Region " Control Variables "

        Private WithEvents ComPort As System.IO.Ports.SerialPort = New System.IO.Ports.SerialPort
        Private _pollThread As System.Threading.Thread
        Private _stopRequested As Boolean = False
        Private _portLock As Object = New Object
        Private _pendingWrites As System.Collections.Concurrent.ConcurrentQueue(Of Byte()) = New System.Collections.Concurrent.ConcurrentQueue(Of Byte())
        Private _codec As LogModule.PlainDumpLogger = New LogModule.PlainDumpLogger

#End Region ' Control Variables

#Region " Control and Utility Functions "

        Public Overrides Function SupportedBaudRates() As Object()
            Return New Object() {9600, 4800, 2400}
        End Function

#End Region ' Control and Utility Functions

#Region " Control Functions "

        ''' <summary>
        ''' Returns False when the port name is empty, the baud rate is zero, or the probe fails.
        ''' When already running, it does not touch the port and also returns False.
        ''' </summary>
        Public Overrides Function OpenPort(ByVal PortName As String, ByVal BaudRate As Integer) As Boolean
            If System.Threading.Interlocked.Read(IsRunning) = 0 Then

                ' Open control port here
                ComPort.Parity = IO.Ports.Parity.None
                ' Framing is fixed at 8 data bits, no parity, one stop bit and no flow control.
                ' Only the port name and baud rate come from the caller.
                ComPort.DataBits = 8
                ComPort.StopBits = IO.Ports.StopBits.One
                ComPort.Handshake = IO.Ports.Handshake.None
                ComPort.RtsEnable = False
                ComPort.DtrEnable = False

                If (Not PortName = String.Empty) And Not BaudRate = 0 Then
                    If ProbeDevice(PortName, BaudRate) Then
                        ' ProbeDevice leaves the port closed, so it is opened again here and keeps
                        ' the 1000 ms timeouts the probe set.
                        ComPort.Open()

                        ' Reset interface here
                        _codec.LogBytes(New Byte() {255, 0})
                        ' Address byte 255 is sent as a reset before polling starts.
                        ComPort.Write(New Byte() {255, 0}, 0, 2)

                        ' True is stored as -1, which is why the stop routine compares IsRunning
                        ' against -1.
                        System.Threading.Interlocked.Exchange(IsRunning, True)

                        ' Create Output Data process thread
                        RaiseStateChanged(True)
                        _pollThread = New System.Threading.Thread(AddressOf PollLoop)
                        _pollThread.IsBackground = True
                        ' Cleared before Start so that a stop flag left from an earlier run does
                        ' not end the new loop at once.
                        System.Threading.Interlocked.Exchange(_stopRequested, False)

                        _pollThread.Start()
                        System.Threading.Interlocked.Exchange(IsRunning, True)
                        Return True

                    Else
                        ' Port is not ready.
                        System.Threading.Interlocked.Exchange(IsRunning, False)
                        Return False
                    End If
                End If
                System.Threading.Interlocked.Exchange(IsRunning, False)
                Return False
            End If
        End Function

        ''' <summary>
        ''' Acts only while running. Join blocks until PollLoop exits, which can take up to one read
        ''' timeout of about 1000 ms if the device stops answering.
        ''' </summary>
        Public Overrides Sub ClosePort()

            If System.Threading.Interlocked.Read(IsRunning) = -1 Then

                System.Threading.Interlocked.Exchange(IsRunning, False)
                RaiseStateChanged(False)

                System.Threading.Interlocked.Exchange(_stopRequested, True)
                ' wait for output thread to terminate
                ' and join the thread
                _pollThread.Join()

                Try
                    ' Closed only after the poll thread has ended, so no read runs against a
                    ' closed port.
                    ComPort.Close()
                Catch exq As Exception

                End Try
                System.Threading.Interlocked.Exchange(IsRunning, False)
            End If
        End Sub

        ''' <summary>
        ''' Opens the port, sends 127 followed by 0, and expects one byte within the 1000 ms
        ''' ReadTimeout. A missing reply throws and returns False. The port is left closed on every
        ''' return path.
        ''' </summary>
        Function ProbeDevice(ByVal PortName As String, ByVal BaudRate As Integer) As Boolean

            ' Initialize and scan control port here
            Dim comtx As Byte() = New Byte(1) {}
            Dim comrx As Byte() = New Byte(0) {}

            ' send special initialize commend
            comtx(0) = 127
            comtx(1) = 0

            ComPort.PortName = PortName
            ComPort.BaudRate = BaudRate
            ComPort.ReadTimeout = 1000
            ComPort.WriteTimeout = 1000

            Dim response As Byte

            ' Open port
            Try
                ComPort.Open()


            Catch ex As Exception
                Return False

            End Try


            Try
                ' Check for send buffer
                ComPort.DiscardInBuffer()
                ComPort.DiscardOutBuffer()

                ' init Port Driver.
                _codec.LogBytes(comtx)
                ComPort.Write(comtx, 0, 2)
                Threading.Thread.Sleep(1)

                ' read response
                ComPort.Read(comrx, 0, 1)
                ' The mask leaves only 0 or 128, so any reply byte passes the final check.
                _codec.LogRawBytes(comrx)
                ' check 127 response
                response = comrx(0) And &H80

            Catch ex As Exception
                ' return non-existing
                ComPort.Close()
                Return False
            End Try

            ' close port to avoid race condition between threads
            ComPort.Close()

            ' check response byte
            If (response = 0) Or (response = 128) Then
                ' return existing of the interface
                Return True
            Else
                ' return non-existing
                Return False
            End If
        End Function

        ''' <summary>
        ''' One cycle reads registers 0 to 111 and then register 127. The stop flag is checked
        ''' before each register, so a stop can end the scan partway through.
        ''' </summary>
        Private Sub PollLoop()
            Dim value As Byte
            Dim ok As Boolean


            Do

                For reg_addr As Byte = 0 To 111

                    ' Check for stop request
                    If System.Threading.Interlocked.Read(_stopRequested) <> 0 Then GoTo Terminate

                    ' Send out queued register writes
                    Dim msg As Byte()
                    While _pendingWrites.TryDequeue(msg)
                        ' Queued writes are sent before every read, so a SetLevel goes out after
                        ' at most one register read.
                        SendFrameSafely(msg(0), msg(1))
                    End While

                    ' ** Send Control Register read only status register check **
                    SyncLock _portLock
                        ' A failed read leaves the stored value and reports nothing.
                        ok = QueryCell(reg_addr, value)
                    End SyncLock
                    ' SetLevel writes into the same Levels cell, so when the device reads back the
                    ' written value no change event is raised.
                    If ok AndAlso System.Threading.Interlocked.Exchange(Levels(reg_addr, 0), value) <> value Then
                        RaiseValueChanged(reg_addr, value, 0)
                    End If
                    ' With a 1 ms pause after each of the 113 reads, one cycle takes at least
                    ' about 113 ms plus response time.
                    Threading.Thread.Sleep(1)

                Next

                SyncLock _portLock
                    ok = QueryCell(127, value)
                End SyncLock
                If ok AndAlso System.Threading.Interlocked.Exchange(Levels(127, 0), value) <> value Then
                    RaiseValueChanged(127, value, 0)
                End If
                Threading.Thread.Sleep(1)

            Loop Until System.Threading.Interlocked.Read(_stopRequested) = -1

' Reached by GoTo when a stop arrives in the middle of a scan.
Terminate:

        End Sub


#End Region ' Control Functions

#Region " Control Functions Specific to Serial Interface "

        ''' <summary>
        ''' Register read: the address byte has the top bit clear and is followed by a zero pad
        ''' byte, then the code waits up to 1000 ms for one reply byte. A timeout or exception gives
        ''' 0 and False.
        ''' </summary>
        Private Function QueryCell(ByVal address As Byte, ByRef data_byte As Byte) As Boolean
            Dim cmd As [Byte]() = New [Byte](1) {}
            Dim rsp As Byte() = New Byte(0) {}
            Dim timeout As DateTime
            Dim TO_Val As Integer = 1000

            ' Send Control port Address byte
            cmd(0) = address
            cmd(1) = 0
            Try
                _codec.LogBytes(cmd)
                ComPort.Write(cmd, 0, 2)

                ' Wait for response until timeout.
                ' assume that Com Port is setup correctly
                timeout = Now.AddMilliseconds(TO_Val)
                While ComPort.BytesToRead < 1
                    ' Test for op timeout
                    If Date.Compare(Now, timeout) > 0 Then
                        ' Timeout with no command received from interface. This means a total failure
                        ' of then interface, no recovery is possible with this type of error
                        ' and this condition should be checked and reported immediately
                        data_byte = 0
                        Return False
                    End If
                End While

                ' Read Response byte here
                ComPort.Read(rsp, 0, 1)
                _codec.LogRawBytes(rsp)

                ' return response byte
                data_byte = rsp(0)

            Catch ex As Exception
                data_byte = 0
                Return False
            End Try

            Return True

        End Function

        ''' <summary>
        ''' Only instance 0 is queued. Exchange returns the previous value, so repeating the current
        ''' value sends nothing.
        ''' </summary>
        Public Overrides Sub SetLevel(ByVal address As Byte, ByVal data_byte As Byte, Optional ByVal Instance As Byte = 0)
            ' Queue new command only if the register value changed
            If Instance = 0 Then
                If System.Threading.Interlocked.Exchange(Levels(address, 0), data_byte) <> data_byte Then

                    _pendingWrites.Enqueue(New Byte() {address, data_byte})
                End If
            End If
        End Sub

        ''' <summary>
        ''' Write frame with the top bit set on the address, e.g. 5 becomes 133. Addresses above 127
        ''' overflow the Byte conversion before the Try. Write errors are logged.
        ''' </summary>
        Private Sub SendFrameSafely(ByVal address As Byte, ByVal data_byte As Byte)
            Dim SB_Comm_byte(1) As Byte

            ' form command message from address & data byte pair
            SB_Comm_byte(0) = address + 128
            SB_Comm_byte(1) = data_byte


            Try
                _codec.LogBytes(SB_Comm_byte)
                ComPort.Write(SB_Comm_byte, 0, 2)

            Catch ex As Exception
                _codec.LogText(ex.ToString())
            End Try

        End Sub


#End Region ' Control Functions Specific to Serial Interface

    End Class

#End Region ' Drivers

End Module

#End Region ' Module, Class & Enumerations
