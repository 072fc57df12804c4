''' <summary>
''' The virtual SX interface's tile (RelayChannel); its flag is the VSX flag.
''' </summary>
Friend NotInheritable Class VsxControl
    Inherits InterfaceTile

    Public Sub New()
        MyBase.New("Virtual SX")
    End Sub

    Protected Overrides Function IsConnected() As Boolean
        Return RMX.GetVsxFlag()
    End Function

    Protected Overrides Sub SetConnected(ByVal value As Boolean)
        If value Then
            DeviceModule.VirtualSxInterface.OpenPort()
        Else
            DeviceModule.VirtualSxInterface.ClosePort()
        End If
    End Sub

End Class
