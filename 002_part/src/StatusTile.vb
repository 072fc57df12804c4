''' <summary>
''' One tile of the switchboard: shows the byte the SX store holds at the tile's bus and address
''' (as value and bits 7 to 0) and follows it. MainForm keeps bus and address in WDActiveBus1-9
''' and WDAddr1-9.
''' </summary>
Friend NotInheritable Class StatusTile
    Inherits UserControl

    Private WithEvents SX As New DeviceModule.BitStore
    Private WithEvents _busBox As New NumericUpDown With {.Maximum = 16, .Dock = DockStyle.Top}
    Private WithEvents _addressBox As New NumericUpDown With {.Maximum = 127, .Dock = DockStyle.Top}
    Private ReadOnly _valueLabel As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .ForeColor = SystemColors.ControlText}
    ''' <summary>
    ''' Copies of the two boxes, so store events from other threads never read the controls.
    ''' </summary>
    Private _bus, _address As Integer
    ''' <summary>
    ''' The tile shows _columns bytes, from its address plus _offset on.
    ''' </summary>
    Private _columns As Integer = 1
    Private _offset As Integer

    Public Sub New()
        Controls.Add(_valueLabel)
        Controls.Add(_addressBox)
        Controls.Add(_busBox)
        ShowValue()
    End Sub

    Public Sub SetTileColumns(ByVal columns As Integer)
        _columns = columns
        ShowValue()
    End Sub

    Public Sub SetTileOffset(ByVal offset As Integer)
        _offset = offset
        ShowValue()
    End Sub

    Public Sub SetActiveBus(ByVal bus As Byte)
        _busBox.Value = bus
    End Sub

    Public Function GetActiveBus() As Byte
        Return CByte(_bus)
    End Function

    Public Sub SetAddress(ByVal address As Integer)
        _addressBox.Value = address
    End Sub

    Public Function GetAddress() As Integer
        Return _address
    End Function

    Private Sub OnSelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _busBox.ValueChanged, _addressBox.ValueChanged
        _bus = CInt(_busBox.Value)
        _address = CInt(_addressBox.Value)
        ShowValue()
    End Sub

    Private Sub OnStateNotified(ByVal channel As Byte, ByVal value As Byte, ByVal index As Byte) Handles SX.StateNotified
        If index = _bus AndAlso channel >= _address + _offset AndAlso channel < _address + _offset + _columns Then
            ShowValue()
        End If
    End Sub

    Private Sub ShowValue()
        ' Store events come from the link's threads; the label is only changed on the UI thread.
        If InvokeRequired Then
            BeginInvoke(New MethodInvoker(AddressOf ShowValue))
            Return
        End If
        Dim text As String = String.Empty
        For channel As Integer = _address + _offset To Math.Min(_address + _offset + _columns - 1, 127)
            Dim value As Byte = SX.ReadState(CByte(channel), CByte(_bus))
            text &= CStr(value) & " = " & Convert.ToString(value, 2).PadLeft(8, "0"c) & vbCrLf
        Next
        _valueLabel.Text = text.TrimEnd()
    End Sub

End Class
