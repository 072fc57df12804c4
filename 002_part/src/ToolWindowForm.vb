Partial Friend NotInheritable Class ToolWindowForm
    Inherits Form

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
