''' <summary>
''' The central info bar above the main area; MainForm shows and hides it.
''' </summary>
Friend NotInheritable Class StatusPanelControl
    Inherits UserControl
End Class
