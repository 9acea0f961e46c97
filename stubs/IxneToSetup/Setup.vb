' Stands in for the setup of the released program, which IxneTo > Aggiorna downloads from the
' vendor's server and runs: the version it carries is the build's, the one already installed, so
' it has no file to replace and says so.
Module Setup
    Sub Main()
        MsgBox("IxneTo " & GetType(Setup).Assembly.GetName().Version.ToString() & " è già installato: nessun file da aggiornare.", MsgBoxStyle.Information, "Installazione di IxneTo")
    End Sub
End Module
