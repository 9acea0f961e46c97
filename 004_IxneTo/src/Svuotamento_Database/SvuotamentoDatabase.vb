' Exposes sqlEngine, one module-wide SQLQuery instance, and the startSvuotamento function.
Namespace Svuotamento_Database
Module SvuotamentoDatabase

    Public sqlEngine As New SQLQuery

    Friend Function startSvuotamento()


    End Function

End Module
End Namespace
