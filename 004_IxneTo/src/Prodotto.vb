Option Compare Text
Imports System.Data.SqlServerCe

''' <summary>
''' A warehouse article of the Prodotto table. Prices are net of VAT: Prezzo is the purchase price,
''' PrezzoVendita the sale price. Rows are never removed, only flagged with DEL. Listings are those
''' of Centro (by default centre 1).
''' </summary>
Public Class Prodotto
    Public Property ID As Integer
    Public Property Codice As String
    Public Property Descrizione As String
    Public Property id_Fornitore As Integer
    Public Property Prezzo As Decimal
    Public Property Quantità As Decimal
    Public Property UnitàDiMisura As String
    Public Property PrezzoVendita As Decimal
    Public Property ScortaMinima As Decimal
    ''' <summary>True for a product for sale, False for one used by the centre itself.</summary>
    Public Property Utilizzo As Boolean
    Public Property Aliquota As Decimal
    Public Property codicebarre As String
    ''' <summary>100 means the products' limit of the settings (scontomax_prodotti) applies.</summary>
    Public Property scontoMax As Integer = 100
    ''' <summary>Advanced stock: the message to the supplier and the quantity to ask for when the
    ''' stock reaches ScortaMinima.</summary>
    Public Property messMag As String
    Public Property qtaMag As Integer
    Public Property Centro As Centro

    ''' <summary>Texts start empty, so that every one can be written as a parameter.</summary>
    Sub New()
        Codice = ""
        Descrizione = ""
        UnitàDiMisura = ""
        codicebarre = ""
        messMag = ""
        Centro = New Centro
    End Sub

    Sub New(codice As String, descrizione As String, idFornitore As Integer, prezzo As Decimal, quantità As Decimal, unitàDiMisura As String, prezzoVendita As Decimal, scortaMinima As Decimal, utilizzo As Boolean, centro As Centro, id As Integer)
        Me.New()
        Me.Codice = codice
        Me.Descrizione = descrizione
        Me.id_Fornitore = idFornitore
        Me.Prezzo = prezzo
        Me.Quantità = quantità
        Me.UnitàDiMisura = unitàDiMisura
        Me.PrezzoVendita = prezzoVendita
        Me.ScortaMinima = scortaMinima
        Me.Utilizzo = utilizzo
        Me.Centro = centro
        Me.ID = id
    End Sub

    ''' <summary>
    ''' Loads the row with this ID, deleted or not. With no such row the object is left unchanged.
    ''' </summary>
    Sub CaricaDati(ID As Integer)
        Dim cmd As New SqlCeCommand("SELECT Prodotto.* FROM Prodotto WHERE ID=@ID", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@ID", ID)
        Try
            Dim dt As DataTable = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(cmd)
            If dt.Rows.Count > 0 Then CaricaDati(dt.Rows(0))
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub

    ''' <summary>
    ''' Loads a row with the columns of the table (RestituisciDataSetAll); optional columns that are
    ''' NULL keep the current value.
    ''' </summary>
    Sub CaricaDati(row As DataRow)
        Try
            ID = row("ID")
            Descrizione = row("Descrizione")
            Prezzo = row("Prezzo")
            Quantità = row("Quantità")
            Centro.ID = row("Centro")
            If Not IsDBNull(row("Codice")) Then Codice = row("Codice")
            If Not IsDBNull(row("ID_Fornitore")) Then id_Fornitore = row("ID_Fornitore")
            If Not IsDBNull(row("UM")) Then UnitàDiMisura = row("UM")
            If Not IsDBNull(row("PrezzoVendita")) Then PrezzoVendita = row("PrezzoVendita")
            If Not IsDBNull(row("Minimo")) Then ScortaMinima = row("Minimo")
            If Not IsDBNull(row("Utilizzo")) Then Utilizzo = row("Utilizzo")
            If Not IsDBNull(row("aliquota")) Then Aliquota = row("aliquota")
            If Not IsDBNull(row("codbarre")) Then codicebarre = row("codbarre")
            If Not IsDBNull(row("scontomax")) Then scontoMax = row("scontomax")
            If Not IsDBNull(row("messMag")) Then messMag = row("messMag")
            If Not IsDBNull(row("qtaMag")) Then qtaMag = row("qtaMag")
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    ''' <summary>
    ''' Shows a message and returns False when the product has no description.
    ''' </summary>
    Function Controllo() As Boolean
        If Trim(Descrizione) = "" Then
            MsgBox("Attenzione: inserire il nome del prodotto!", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    Private Sub AggiungiParametri(cmd As SqlCeCommand)
        With cmd.Parameters
            .AddWithValue("@Codice", Codice)
            .AddWithValue("@Descrizione", Descrizione)
            .AddWithValue("@ID_Fornitore", id_Fornitore)
            .AddWithValue("@Prezzo", Prezzo)
            .AddWithValue("@Quantita", Quantità)
            .AddWithValue("@UM", UnitàDiMisura)
            .AddWithValue("@PrezzoVendita", PrezzoVendita)
            .AddWithValue("@Minimo", ScortaMinima)
            .AddWithValue("@Utilizzo", Utilizzo)
            .AddWithValue("@aliquota", Aliquota)
            .AddWithValue("@codbarre", codicebarre)
            .AddWithValue("@messMag", messMag)
            .AddWithValue("@qtaMag", qtaMag)
        End With
    End Sub

    Private Sub Esegui(cmd As SqlCeCommand, msg As Boolean, testo As String)
        Try
            Dim dbi As New dbInterface.dbInterface
            dbi.ConvertSqlCeToInterface(cmd)
            If msg Then MsgBox(testo, MsgBoxStyle.Information)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally
            dtPublic._DtProdPublic = Nothing
        End Try
    End Sub

    Sub AggiungiArticolo(msg As Boolean)
        Dim cmd As New SqlCeCommand("INSERT INTO Prodotto (Codice, Descrizione, ID_Fornitore, Prezzo, Quantità, UM, PrezzoVendita, Minimo, Utilizzo, aliquota, codbarre, messMag, qtaMag, scontomax, Centro, DEL) " &
                                    "VALUES (@Codice, @Descrizione, @ID_Fornitore, @Prezzo, @Quantita, @UM, @PrezzoVendita, @Minimo, @Utilizzo, @aliquota, @codbarre, @messMag, @qtaMag, @scontomax, @Centro, 'False')", New SqlCeConnection(Conn.ConnectionString))
        AggiungiParametri(cmd)
        cmd.Parameters.AddWithValue("@scontomax", scontoMax)
        cmd.Parameters.AddWithValue("@Centro", Centro.ID)
        Esegui(cmd, msg, "Prodotto aggiunto con successo!")
    End Sub

    ''' <summary>
    ''' Writes this object's fields on the row with the given ID. The maximum discount is written
    ''' only by UpdateScontoMax.
    ''' </summary>
    Sub ModificaArticolo(ID As Integer, msg As Boolean)
        Dim cmd As New SqlCeCommand("UPDATE Prodotto SET Codice=@Codice, Descrizione=@Descrizione, ID_Fornitore=@ID_Fornitore, Prezzo=@Prezzo, Quantità=@Quantita, UM=@UM, PrezzoVendita=@PrezzoVendita, " &
                                    "Minimo=@Minimo, Utilizzo=@Utilizzo, aliquota=@aliquota, codbarre=@codbarre, messMag=@messMag, qtaMag=@qtaMag WHERE ID=@ID", New SqlCeConnection(Conn.ConnectionString))
        AggiungiParametri(cmd)
        cmd.Parameters.AddWithValue("@ID", ID)
        Esegui(cmd, msg, "Prodotto modificato con successo!")
    End Sub

    ''' <summary>
    ''' Sets the stock of product id. carico is True when the stock goes up (a load, or a sale
    ''' cancelled) and False on a sale; the quantity is written the same way for both, and the
    ''' callers record the warehouse movement themselves.
    ''' </summary>
    Sub AggiornaQuantità(id As Integer, quantità As Decimal, msg As Boolean, carico As Boolean)
        Dim cmd As New SqlCeCommand("UPDATE Prodotto SET Quantità=@Quantita WHERE ID=@ID", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@Quantita", quantità)
        cmd.Parameters.AddWithValue("@ID", id)
        Esegui(cmd, msg, "Quantità aggiornata con successo!")
    End Sub

    Sub UpdateScontoMax(scontomax As Integer, ID As Integer)
        Dim cmd As New SqlCeCommand("UPDATE Prodotto SET scontomax=@scontomax WHERE ID=@ID", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@scontomax", scontomax)
        cmd.Parameters.AddWithValue("@ID", ID)
        Esegui(cmd, False, "")
    End Sub

    Private Function Elenco(sql As String, Optional filtro As String = "") As DataSet
        Dim cmd As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@Centro", Centro.ID)
        If filtro <> "" Then cmd.Parameters.AddWithValue("@filtro", filtro & "%")
        Dim ds As New DataSet
        Try
            ds = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
        Return ds
    End Function

    Private Const ColonneElenco As String = "SELECT Prodotto.ID, Prodotto.Codice, Prodotto.Descrizione, Prodotto.ID_Fornitore, Fornitore.Nome, Prodotto.Prezzo, Prodotto.PrezzoVendita, Prodotto.Quantità, Prodotto.UM"
    Private Const DaProdotti As String = " FROM Prodotto LEFT OUTER JOIN Fornitore ON Fornitore.ID = Prodotto.ID_Fornitore WHERE Prodotto.Centro=@Centro AND Prodotto.DEL='False'"
    ''' <summary>The sale price with its VAT, to the cent, as the sale windows and the product list read it.</summary>
    Private Const PrezzoIvato As String = "ROUND(Prodotto.PrezzoVendita + Prodotto.PrezzoVendita * Prodotto.aliquota / 100, 2) AS PrezzoVendita"

    ''' <summary>The products of the centre not deleted, with the supplier's name as Nome.</summary>
    Function RestituisciDataSet() As DataSet
        Return Elenco(ColonneElenco & DaProdotti & " ORDER BY Prodotto.Descrizione")
    End Function

    ''' <summary>Every column of every product of the centre, deleted ones included.</summary>
    Function RestituisciDataSetAll() As DataSet
        Return Elenco("SELECT Prodotto.* FROM Prodotto WHERE Centro=@Centro")
    End Function

    ''' <summary>
    ''' The products for sale, with the columns of RestituisciDataSet plus Minimo, aliquota, codbarre
    ''' and scontomax, but Nome is the product's own name and PrezzoVendita includes VAT; filtro,
    ''' when given, keeps those whose description starts with it.
    ''' </summary>
    Function RestituisciDataSetDestinatiAVendita(filtro As String) As DataSet
        Return Elenco("SELECT Prodotto.ID, Prodotto.Codice, Prodotto.Descrizione, Prodotto.ID_Fornitore, Prodotto.Descrizione AS Nome, Prodotto.Prezzo, " & PrezzoIvato &
                      ", Prodotto.Quantità, Prodotto.UM, Prodotto.Minimo, Prodotto.aliquota, Prodotto.codbarre, Prodotto.scontomax" & DaProdotti &
                      " AND Prodotto.Utilizzo='True'" & If(filtro <> "", " AND Prodotto.Descrizione LIKE @filtro", "") & " ORDER BY Prodotto.Descrizione", filtro)
    End Function

    ''' <summary>The product list of the search window, with the sale price including VAT.</summary>
    Function RestituisciDataSetPerFilter() As DataSet
        Return Elenco("SELECT Prodotto.ID, Prodotto.Codice, Prodotto.Descrizione, Fornitore.Nome AS Fornitore, " & PrezzoIvato & ", Prodotto.Quantità, Prodotto.UM, Prodotto.Minimo, Prodotto.codbarre" & DaProdotti & " ORDER BY Prodotto.Descrizione")
    End Function
End Class
