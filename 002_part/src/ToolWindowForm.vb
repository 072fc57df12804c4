Partial Friend NotInheritable Class ToolWindowForm
    Inherits Form

    Public Sub New()
        InitializeComponent()
    End Sub

End Class

''' <summary>
''' The panel ToolWindowForm hosts.
''' </summary>
Friend NotInheritable Class ControlHost
    Inherits UserControl
End Class
