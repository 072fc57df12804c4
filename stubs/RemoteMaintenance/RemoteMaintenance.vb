' Stand-in for the external remote-maintenance program that the main window's Info item starts
' (MainForm.Handlers.vb OnRemoteMaintenanceClick: the application folder's path followed by a hidden string).
' The build places it at the path that call forms; it only says it was started and ends.
Module RemoteMaintenance

    Sub Main()
        Console.WriteLine("remote maintenance stand-in started")
    End Sub

End Module
