' Stores one user's set of access flags and moves it to and from the Permessi table. Each boolean
' maps to the column of the same name, except Clienti, which is kept in Vendite. Every query is a
' SqlCeCommand run through dbInterface, and any exception goes to Stack.CatchError and is not
' rethrown. Update, Exist and LoadFromID match rows by ID_Utente, while Delete matches the row's
' own ID. Exist tells whether a user already has a row, which AddToDb does not check itself.
Option Compare Text
Imports System.Data.SqlServerCe
Public Class Permessi
    ''' <summary>
    ''' Primary key of the Permessi row. AddToDb never writes it, so it is set only by the
    ''' constructor's optional argument or by LoadFromID.
    ''' </summary>
    Public Property ID As Integer
    Public Property Planner As Boolean
    Public Property Trattamenti As Boolean
    Public Property Prodotti As Boolean

    Public Property Clienti As Boolean

    Public Property risorse As Boolean

    Public Property primanota As Boolean
    Public Property crescita As Boolean

    Public Property incassi As Boolean
    Public Property gestVenduto As Boolean
    Public Property gestPagClienti As Boolean
    Public Property fornitori As Boolean
    Public Property preventivi As Boolean
    ''' <summary>
    ''' Only its ID is used. AddToDb and Update write Utente.ID to ID_Utente, so it must be set
    ''' before either is called. LoadFromID replaces it with a new Utente that holds only the ID.
    ''' </summary>
    Public Property Utente As Utente
    Public Sub New()


    End Sub
    ''' <summary>
    ''' The argument order differs from the property order: utente comes fifth, between the clients
    ''' flag and risorse. ID comes last and defaults to 0 for a row not yet saved.
    ''' </summary>
    Public Sub New(ByVal planner As Boolean, ByVal trattamenti As Boolean, ByVal prodotti As Boolean, ByVal _clienti As Boolean, ByVal utente As Utente, ByVal risorse As Boolean, ByVal primanota As Boolean, ByVal crescita As Boolean, ByVal _incassi As Boolean, ByVal _gestVenduto As Boolean, ByVal _gestPagCl As Boolean, ByVal _fornitori As Boolean, ByVal _preventivi As Boolean, Optional ByVal ID As Integer = 0)
        Me.ID = ID
        Me.Planner = planner
        Me.Trattamenti = trattamenti
        Me.Prodotti = prodotti
        Me.Utente = utente
        Me.Clienti = _clienti
        Me.crescita = crescita
        Me.primanota = primanota
        Me.risorse = risorse
        Me.incassi = _incassi
        Me.gestVenduto = _gestVenduto
        Me.gestPagClienti = _gestPagCl
        Me.fornitori = _fornitori
        Me.preventivi = _preventivi
    End Sub

    ''' <summary>
    ''' Inserts a new row without consulting Exist, so nothing here stops a second row for the same
    ''' ID_Utente. The generated ID is not read back into Me.ID.
    ''' </summary>
    Public Sub AddToDb()
        Dim cmd = New SqlCeCommand("INSERT INTO Permessi(Planner, Trattamenti, Prodotti, ID_Utente, Vendite, Risorse, Crescita, PrimaNota,incassi, gestVenduto, gestPagCl, fornitori, preventivi) VALUES (@Planner, @Trattamenti, @Prodotti, @ID_Utente, @cl, @Risorse, @Crescita, @PrimaNota,@incassi, @gestVenduto, @gestPagCl, @fornitori,@preventivi)", Conn)
        With cmd.Parameters
            .AddWithValue("@Planner", Planner)
            .AddWithValue("@Trattamenti", Trattamenti)
            .AddWithValue("@Prodotti", Prodotti)
            .AddWithValue("@ID_Utente", Me.Utente.ID)
            .AddWithValue("@cl", Clienti)
            .AddWithValue("@PrimaNota", primanota)
            .AddWithValue("@Risorse", risorse)
            .AddWithValue("@Crescita", crescita)
            .AddWithValue("@incassi", incassi)
            .AddWithValue("@gestVenduto", gestVenduto)
            .AddWithValue("@gestPagCl", gestPagClienti)
            .AddWithValue("@fornitori", fornitori)
            .AddWithValue("@preventivi", preventivi)
        End With
        ' Failures are passed with the command to Stack.CatchError and not rethrown, so the caller
        ' gets no sign that the insert failed.
        Try
            Dim dbEng As New dbInterface.dbInterface
            dbEng.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes by the row's own ID, unlike Update, Exist and LoadFromID, which all match on
    ''' ID_Utente.
    ''' </summary>
    Public Sub Delete(ByVal ID As Integer)
        Dim Command As New SqlCeCommand("DELETE FROM Permessi WHERE ID=@ID")
        With Command.Parameters
            .AddWithValue("@ID", ID)
        End With
        Try
            Dim dbEng As New dbInterface.dbInterface
            dbEng.ConvertSqlCeToInterface(Command)
        Catch ex As Exception
            Stack.CatchError(ex, Command, "")
        End Try
    End Sub

    ''' <summary>
    ''' The argument is compared with ID_Utente, so it is a user ID. Every Permessi row of that user
    ''' gets these flags, and ID_Utente is rewritten to Me.Utente.ID, which moves the rows to
    ''' another user if the two differ.
    ''' </summary>
    Public Sub Update(ByVal ID As Integer)
        Dim Command As New SqlCeCommand("UPDATE Permessi SET Planner = @Planner, Trattamenti=@Trattamenti, Prodotti=@Prodotti, 
ID_Utente=@ID_Utente, Vendite=@cl, PrimaNota=@PrimaNota, Crescita=@Crescita, Risorse=@Risorse, incassi=@incassi, 
gestVenduto=@gestVenduto, gestPagCl=@gestPagCl, fornitori=@fornitori, preventivi=@preventivi WHERE ID_Utente=@ID", Conn)
        With Command.Parameters
            .AddWithValue("@Planner", Planner)
            .AddWithValue("@Trattamenti", Trattamenti)
            .AddWithValue("@Prodotti", Prodotti)
            .AddWithValue("@cl", Clienti)
            .AddWithValue("@ID_Utente", Me.Utente.ID)
            .AddWithValue("@PrimaNota", primanota)
            .AddWithValue("@Risorse", risorse)
            .AddWithValue("@Crescita", crescita)
            .AddWithValue("@incassi", incassi)
            .AddWithValue("@gestVenduto", gestVenduto)
            .AddWithValue("@gestPagCl", gestPagClienti)
            .AddWithValue("@fornitori", fornitori)
            .AddWithValue("@preventivi", preventivi)
            .AddWithValue("@ID", ID)
        End With
        Try
            Dim dbEng As New dbInterface.dbInterface
            dbEng.ConvertSqlCeToInterface(Command)
        Catch ex As Exception
            Stack.CatchError(ex, Command, "")
        End Try

    End Sub

    ''' <summary>
    ''' Counts the rows for the user ID and returns True if there are any; the return type is
    ''' undeclared, so it is Object. If the query throws, the count is never read and False is
    ''' returned.
    ''' </summary>
    Public Function Exist(ByVal ID As Integer)
        Dim Result As Object = False
        Dim dbEng As New dbInterface.dbInterface
        Dim query = "SELECT Count(*) AS EXPR FROM Permessi WHERE ID_Utente=@ID"
        Dim cmd As New SqlCeCommand(query, New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@ID", ID)
        Try
            Dim DataT = dbEng.ConvertSqlCeToInterfaceDataTable(cmd)
            For Each row As DataRow In DataT.Rows
                If row(0) > 0 Then
                    Result = True
                End If
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Copies the matching row into this object. With no row, every property keeps its old value.
    ''' With several rows, the loop leaves the last row's values.
    ''' </summary>
    Public Sub LoadFromID(IDUtente As Integer)
        Dim dbEng As New dbInterface.dbInterface
        Dim Query = "SELECT Permessi.* FROM Permessi WHERE ID_Utente = @Param1"
        Dim cmd As New SqlCeCommand(Query, New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@Param1", IDUtente)
        Try
            Dim DataT = dbEng.ConvertSqlCeToInterfaceDataTable(cmd)
            For Each riga As DataRow In DataT.Rows
                Me.ID = riga("ID")
                Me.Planner = riga("Planner")
                Me.Trattamenti = riga("Trattamenti")
                Me.Prodotti = riga("Prodotti")
                Me.Clienti = riga("Vendite")
                Me.risorse = riga("Risorse")
                Me.crescita = riga("Crescita")
                Me.primanota = riga("PrimaNota")
                Me.incassi = riga("incassi")
                Me.gestVenduto = riga("gestVenduto")
                Me.gestPagClienti = riga("gestPagCl")
                Me.fornitori = riga("fornitori")
                Me.preventivi = riga("preventivi")
                Me.Utente = New Utente With {.ID = riga("ID_Utente")}
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

End Class
