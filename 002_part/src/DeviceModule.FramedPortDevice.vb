' Reads two-byte frames from ComPort in a polling loop and mirrors them into the Levels table, and
' sends level changes back out through _contextDispatcher. Both directions swap Levels entries
' with Interlocked.Exchange and act only when the stored value changes.
Imports System.Threading

Partial Module DeviceModule

    Partial Private NotInheritable Class FramedPortDevice
        Inherits SxDriverBase

        ''' <summary>
        ''' Polls for two-byte status frames until IsRunning reads zero. A port exception is logged,
        ''' raises StateChanged(False) and ends the loop, skipping the closing log entry.
        ''' </summary>
        Private Sub ReadLoop()

            _codec.LogText(StringDecoder.DecodeString(2001846797))

            Dim b As Byte() = New Byte(0) {}
            Dim b2 As Byte() = New Byte(1) {}
            Dim result As Boolean = False

            'Run loop.
            While Interlocked.Read(IsRunning)

                SyncLock _syncRoot
                    Try
                        ' Reading only once two bytes are buffered keeps each Read a whole frame;
                        ' with one byte waiting, the loop sleeps 1 ms and tries again.
                        If ComPort.BytesToRead >= 2 Then
                            ComPort.Read(b2, 0, 2)
                            _codec.LogRawBytes(b2)
                            result = True
                        Else
                            result = False
                        End If
                    Catch ex As Exception
                        _codec.LogText(ex.ToString())
                        RaiseStateChanged(False)
                        Exit Sub
                    End Try

                End SyncLock

                If result Then
                    ' The first byte's low seven bits give the row and _addressMapper.GetBit on
                    ' bit 7 gives the column, so a first byte of 133 addresses row 5; the second
                    ' byte is the value.
                    Dim oldVal As Object = Interlocked.Exchange(Levels(b2(0) And 127, _addressMapper.GetBit(b2(0), 7)), CObj(b2(1)))

                    'Check for new value.
                    If oldVal <> b2(1) Then
                        'Set flag and set value.
                        RaiseValueChanged(CByte(b2(0) And 127), b2(1), _addressMapper.GetBit(b2(0), 7))
                    End If
                Else
                    'Add a short delay.
                    Thread.Sleep(1)
                End If

            End While

            _codec.LogText(StringDecoder.DecodeString(2001846821))

        End Sub

        ''' <summary>
        ''' Stores the value at once and queues SendFrame only on a change, so repeating a value,
        ''' even before its frame is sent, enqueues nothing.
        ''' </summary>
        Public Overrides Sub SetLevel(ByVal row As Byte, ByVal value As Byte, Optional ByVal column As Byte = 0)

            Dim update As CellUpdate
            Dim oldVal As Object

            oldVal = Interlocked.Exchange(Levels(row, column), CObj(value))

            'Check for new value.
            If oldVal <> value Then
                update._row = row
                update._value = value
                update._column = column
                _contextDispatcher.Enqueue(AddressOf SendFrame, update)

            End If

        End Sub

        ''' <summary>
        ''' Carries one call's row, column and value through the dispatcher queue to SendFrame.
        ''' </summary>
        Friend Structure CellUpdate
            Public _column As Byte
            Public _row As Byte
            Public _value As Byte
        End Structure

    End Class

End Module
