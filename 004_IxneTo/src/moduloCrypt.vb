''' <summary>
''' Encrypts the name, surname and phone of every client in the cached client table, deleted clients
''' included. One Cliente object is reused for every row, and each row is written back by its ID.
''' </summary>
Module moduloCrypt
    Public Sub cryptAllDAta()
        If IsNothing(_dtClientiPublic) Then _dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
        Dim clienteCrypt As New Cliente
        Dim cripto As New Criptazione
        For Each rowc As DataRow In _dtClientiPublic.Rows
            clienteCrypt.Nome = cripto.encryptString(rowc.Item("Nome"))
            clienteCrypt.Cognome = cripto.encryptString(rowc.Item("Cognome"))
            clienteCrypt.Telefono = cripto.encryptString(rowc.Item("Telefono"))
            clienteCrypt.modclienteForCrypt(rowc.Item("ID"))
        Next
    End Sub
End Module
