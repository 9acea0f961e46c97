Imports System.Data.SqlServerCe

Module GestioneMagazzino
    ''' <summary>
    ''' The stock of a centre: the products not deleted with supplier, quantity, minimum and cost
    ''' (the purchase price).
    ''' </summary>
    Function CaricaMagazzino(idCentro As Integer) As DataSet
        Dim cmd As New SqlCeCommand("SELECT Prodotto.ID, Prodotto.Codice, Prodotto.Descrizione, Prodotto.ID_Fornitore, Fornitore.Nome AS Fornitore, Prodotto.Quantità, Prodotto.UM, Prodotto.Minimo, Prodotto.Prezzo AS Costo " &
                                    "FROM Prodotto LEFT OUTER JOIN Fornitore ON Fornitore.ID = Prodotto.ID_Fornitore WHERE Prodotto.Centro=@Centro AND Prodotto.DEL='False' ORDER BY Prodotto.Descrizione", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@Centro", idCentro)
        Dim ds As New DataSet
        Try
            ds = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
        Return ds
    End Function
End Module
