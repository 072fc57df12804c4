''' <summary>
''' The dialog MainForm's ShowSimpleDialog opens and closes again; its caller uses only Form
''' members.
''' </summary>
Friend NotInheritable Class SimpleDialog
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm
End Class
