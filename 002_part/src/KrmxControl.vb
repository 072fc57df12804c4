''' <summary>
''' The central's tile: connects and disconnects the central link; its flag is the connected flag.
''' </summary>
Friend NotInheritable Class KrmxControl
    Inherits InterfaceTile

    Private _connection As New DeviceModule.PortSettings

    Public Sub New()
        MyBase.New("Central")
    End Sub

    Protected Overrides Function CanSwitch() As Boolean
        Return True
    End Function

    Protected Overrides Function IsConnected() As Boolean
        Return RMX.GetConnectedFlag()
    End Function

    Protected Overrides Sub SetConnected(ByVal value As Boolean)
        If value Then
            _connection.Connect(0)
        Else
            _connection.Disconnect()
        End If
    End Sub

End Class
