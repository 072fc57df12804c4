''' <summary>
''' The virtual central interface's tile (DeviceChannel); its flag is the VRMX flag.
''' </summary>
Friend NotInheritable Class VrmxControl
    Inherits InterfaceTile

    Public Sub New()
        MyBase.New("Virtual central")
    End Sub

    Protected Overrides Function IsConnected() As Boolean
        Return RMX.GetVrmxFlag()
    End Function

    Protected Overrides Sub SetConnected(ByVal value As Boolean)
        If value Then
            DeviceModule.VirtualCentral.Connect()
        Else
            DeviceModule.VirtualCentral.Disconnect()
        End If
    End Sub

End Class
