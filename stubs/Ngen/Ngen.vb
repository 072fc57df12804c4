' Stand-in for the framework's ngen.exe (native image generator), which the installer custom action
' starts as: ngen install "<file>" / ngen uninstall "<file>". Mono makes no native images this way:
' it takes the same arguments, names what it was asked and ends.
Module Ngen

    Function Main(ByVal args() As String) As Integer
        If args.Length <> 2 OrElse (args(0) <> "install" AndAlso args(0) <> "uninstall") Then
            Console.Error.WriteLine("usage: ngen install|uninstall <assembly>")
            Return 1
        End If
        Console.WriteLine("ngen " & args(0) & " " & args(1))
        Return 0
    End Function

End Module
