' Closes the dialog as soon as KdbTools1 raises its Finished event.
Option Strict off
Imports Microsoft.VisualBasic
Imports ComponentFactory.Krypton
Imports ComponentFactory.Krypton.Toolkit

Friend Class MainDialog

    Private Sub KdbTools1_Finished() Handles KdbTools1.Finished
        Me.Close()
    End Sub

End Class
