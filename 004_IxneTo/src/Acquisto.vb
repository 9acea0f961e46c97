' Maps one row of the Acquisti table, a bought product or promo tied through ID_Acq to a record in
' Acq, and offers instance methods that insert, update, delete or load such a row plus helper
' queries that return DataTables joined with Acq or Cliente. Writes build a SqlCeCommand, hand it
' to dbInterface and pass any exception to CatchError instead of rethrowing. Delete, Update and
' UpdateBlogAcq always clear dtPublic._DtAcquistiPublic, and AddToDb clears it by default, so the
' shared cached table is reloaded on its next use. Option Compare Text makes string comparisons in
' this class case-insensitive.
Option Compare Text
Imports System.Data.SqlServerCe

Public Class Acquisto
    ''' <summary>
    ''' Key of the Acquisti row; Update and Delete take the key as a parameter instead of reading
    ''' this property.
    ''' </summary>
    Public Property ID As Integer

    Public Property BLOG As String

    Public Property Data() As Date

    ''' <summary>
    ''' Only Promo.ID is written to the database, so AddToDb and Update need a non-null Promo or
    ''' they fail on the dereference before the command runs.
    ''' </summary>
    Public Property Promo() As Promo

    'Se ID_Prodotto è maggiore di 0 significa che è un prodotto e non una promo
    Public Property Prodotto() As Boolean

    'Permette di individuare se si è acquistato una promo o un prodotto
    Public Property id_Acq As Integer

    ''' <summary>
    ''' Read back as 0 by LoadFromID when the column is null.
    ''' </summary>
    Public Property Prezzo() As Decimal

    ''' <summary>
    ''' VAT percentage stored in the PercIva column; each constructor seeds it from
    ''' ModuloImpostazioni.PercIVA.
    ''' </summary>
    Public Property iva As Decimal

    ''' <summary>
    ''' sconto, idOp and idAcquisto start at 0 and are written only by AddToDb; Update leaves the
    ''' stored values unchanged.
    ''' </summary>
    Public Property sconto As Integer = 0
    Public Property idOp As Integer = 0
    Public Property idAcquisto As Integer = 0

    ''' <summary>
    ''' Parameterless form used by LoadFromID callers; every property except iva and the three
    ''' zero-initialised fields keeps its type default until set.
    ''' </summary>
    Public Sub New()
        iva = ModuloImpostazioni.PercIVA
    End Sub

    ''' <summary>
    ''' Acq becomes id_Acq, the link to the parent Acq record; id defaults to 0 because the key is
    ''' not part of the INSERT.
    ''' </summary>
    Public Sub New(ByVal blog As String, ByVal data As Date, ByVal Promo As Promo, ByVal prodotto As Boolean, ByVal Acq As Integer, ByVal _prezzo As Decimal, Optional ByVal id As Integer = 0)
        Me.ID = id
        Me.BLOG = blog
        Me.Data = data
        Me.Promo = Promo
        Me.Prodotto = prodotto
        Me.Prezzo = _prezzo
        Me.id_Acq = Acq
        iva = ModuloImpostazioni.PercIVA
    End Sub

    ''' <summary>
    ''' Inserts all ten data columns of this instance; ID is not written, so it is left to the
    ''' database.
    ''' </summary>
    Public Sub AddToDb(Optional ByVal _svuotaDtPublic As Boolean = True)
        'Aggiunge un'acquisto al database
        Dim com As New SqlCeCommand("INSERT INTO Acquisti(BLOG,Data,ID_Promo,Prodotto, ID_Acq,Prezzo,PercIva,sconto,idOp, idAcquisto) 
VALUES(@BLOG,@Data,@Promo,@Prodotto,@ID_Acq,@prezzo,@iva,@sconto,@idop,@idAcquisto)", New SqlCeConnection(Conn.ConnectionString))
        com.Parameters.AddWithValue("@BLOG", Me.BLOG)
        com.Parameters.AddWithValue("@Data", Me.Data)
        ' Throws a NullReferenceException here, outside the Try, when Promo is Nothing.
        com.Parameters.AddWithValue("@Promo", Me.Promo.ID)
        com.Parameters.AddWithValue("@Prodotto", Me.Prodotto)
        com.Parameters.AddWithValue("@ID_Acq", id_Acq)
        com.Parameters.AddWithValue("@prezzo", Prezzo)
        com.Parameters.AddWithValue("@iva", iva)
        com.Parameters.AddWithValue("@sconto", sconto)
        com.Parameters.AddWithValue("@idop", idOp)
        com.Parameters.AddWithValue("@idAcquisto", idAcquisto)
        ' Failures are reported through CatchError and not rethrown, so the caller cannot tell
        ' whether the row was saved.
        Try
            Dim dbi As New dbInterface.dbInterface
            dbi.ConvertSqlCeToInterface(com)
        Catch ex As Exception
            CatchError(ex, com, "")
        Finally
            'Forza la ricarica del datatable public locale quando viene aggiunta una promo
            If _svuotaDtPublic = True Then dtPublic._DtAcquistiPublic = Nothing

            ' The connection is only closed here if dbInterface left it open.
            If com.Connection.State = ConnectionState.Open Then com.Connection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Removes the row with the given key; the cache is cleared in Finally even when the delete
    ''' fails.
    ''' </summary>
    Public Sub Delete(ByVal id As Integer)
        Dim com As New SqlCeCommand("DELETE FROM Acquisti WHERE ID = @ID", New SqlCeConnection(Conn.ConnectionString))
        com.Parameters.AddWithValue("@ID", id)
        Try
            Dim dbi As New dbInterface.dbInterface
            dbi.ConvertSqlCeToInterface(com)
        Catch ex As Exception
            CatchError(ex, com, "")
        Finally
            'Forza la ricarica del datatable public locale quando viene aggiunta una promo
            dtPublic._DtAcquistiPublic = Nothing

            If com.Connection.State = ConnectionState.Open Then com.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes only BLOG, Data, ID_Promo, Prodotto and ID_Acq for the row whose key is the id
    ''' argument; Prezzo, PercIva, sconto, idOp and idAcquisto keep their stored values.
    ''' </summary>
    Public Sub Update(ByVal id As Integer)
        Dim com As New SqlCeCommand("UPDATE Acquisti SET BLOG=@BLOG,Data=@Data,ID_Promo=@Promo, Prodotto=@Prodotto, ID_Acq=@ID_Acq WHERE ID=@ID", New SqlCeConnection(Conn.ConnectionString))
        com.Parameters.AddWithValue("@ID", id)
        com.Parameters.AddWithValue("@BLOG", Me.BLOG)
        com.Parameters.AddWithValue("@Data", Me.Data)
        com.Parameters.AddWithValue("@Promo", Me.Promo.ID)
        com.Parameters.AddWithValue("@Prodotto", Me.Prodotto)
        com.Parameters.AddWithValue("@ID_Acq", id_Acq)
        Try
            Dim dbi As New dbInterface.dbInterface
            dbi.ConvertSqlCeToInterface(com)
        Catch ex As Exception
            CatchError(ex, com, "")
        Finally
            'Forza la ricarica del datatable public locale quando viene aggiunta una promo
            dtPublic._DtAcquistiPublic = Nothing

            If com.Connection.State = ConnectionState.Open Then com.Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Fills this instance from the row with the given key; if no row matches, every property keeps
    ''' its current value.
    ''' </summary>
    Public Sub LoadFromID(ByVal id As Integer)
        Dim sql As String = "SELECT Acquisti.* FROM Acquisti WHERE ID=@ID"
        Dim com As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        com.Parameters.AddWithValue("@ID", id)
        Try
            Dim dbi As New dbInterface.dbInterface
            Dim dt As DataTable = dbi.ConvertSqlCeToInterfaceDataTable(com)


            ' The key is unique, so at most one row is expected and only the first is read.
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow = dt.Rows(0)

                Me.ID = dr.Item("ID")
                Me.Data = CDate(dr.Item("Data"))
                Me.BLOG = CStr(dr.Item("BLOG"))
                ' Only the promo key is restored; other Promo properties stay at their defaults
                ' until loaded separately.
                Me.Promo = New Promo() With {.ID = CInt(dr.Item("ID_Promo"))}
                Me.Prodotto = CBool(dr.Item("Prodotto"))
                Me.id_Acq = CInt(dr.Item("ID_Acq"))
                ' Prezzo is the only numeric column checked for DBNull; a null in ID_Promo,
                ' Prodotto, ID_Acq, sconto, idAcquisto or idOp makes the conversion throw, and the
                ' properties assigned before that point keep their new values.
                If IsDBNull(dr.Item("Prezzo")) Then
                    Me.Prezzo = 0
                Else : Me.Prezzo = CDec(dr.Item("Prezzo"))
                End If
                Me.sconto = CInt(dr.Item("sconto"))
                Me.idAcquisto = CInt(dr.Item("idAcquisto"))
                ' iva is read from PercIva; if that is null it keeps the settings percentage
                ' assigned by the constructor.
                Me.idOp = CInt(dr.Item("idOp"))
                If Not IsDBNull(dr.Item("PercIva")) Then Me.iva = CDec(dr.Item("PercIva"))

            End If

        Catch ex As Exception
            ' Errors are swallowed after reporting, so the caller sees a partially or not at all
            ' filled object.
            CatchError(ex, Nothing, "")
        End Try

    End Sub

    ''' <summary>
    ''' Returns the non-deleted, non-provisional purchase lines of the logged user's centre with
    ''' their Acq totals, ordered by date, reading from SQL Server when serverMode is set and from
    ''' the local SqlCe file otherwise.
    ''' </summary>
    Public Function ReturnDT() As DataTable
        'Ritorna il DT che è collegato al Dgv del BLOG di Promo
        Dim dt As DataTable
        Dim dbConn As IDbConnection
        Dim dbCmd As IDbCommand
        Dim dbAd As IDbDataAdapter

        Try
            'Se server è attivo usa sql
            If serverMode Then
                dbConn = CType(dbConn, SqlClient.SqlConnection)
                dbCmd = CType(dbCmd, SqlClient.SqlCommand)
                dbAd = CType(dbAd, SqlClient.SqlDataAdapter)


                ' The server connection string is assembled from the global server settings, with
                ' the instance name appended to the address after a backslash.
                dbConn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                dbCmd = New SqlClient.SqlCommand
                dbAd = New SqlClient.SqlDataAdapter

            Else : dbConn = CType(dbConn, SqlCeConnection)
                dbCmd = CType(dbCmd, SqlCeCommand)
                dbAd = CType(dbAd, SqlCeDataAdapter)

                dbConn = New SqlCeConnection(Conn.ConnectionString)
                dbCmd = New SqlCeCommand
                dbAd = New SqlCeDataAdapter
            End If

        Catch ex As Exception
            CatchError(ex, Nothing, "")

        End Try

        Dim SQL As String
        ' Saldo is the outstanding balance Totale minus Versato, for example 120 − 50 = 70; DEL
        ' and Provvisorio are compared with the text 'False'.
        SQL = "SELECT Acquisti.*, Acq.Totale, Acq.Sconto, Acq.Versato, Acq.Pagato, Acq.ID_Cliente, Totale-Versato AS Saldo, Acq.Provvisorio, Acq.Pagamento FROM Acquisti " &
        "INNER JOIN Acq ON Acquisti.ID_Acq = Acq.ID WHERE Acq.centro=@centro AND Acq.DEL='False' AND Acq.Provvisorio='False' " &
        "ORDER BY Data"

        ' The command is created from the chosen connection, so it matches the provider selected
        ' above.
        dbCmd = dbConn.CreateCommand
        dbCmd.CommandText = SQL
        dbCmd.CommandType = CommandType.Text
        Dim parCentro As IDbDataParameter = dbCmd.CreateParameter()
        parCentro.ParameterName = "@centro"
        ' Concatenating with an empty string forces a String value for the centre code parameter.
        parCentro.Value = UtenteLoggato.CodiceCentro & ""
        dbCmd.Parameters.Add(parCentro)
        Try
            ' dt has no initial value, so if this call throws the function returns Nothing.
            dt = New dbInterface.dbInterface().RestituisciDataTable(dbCmd, dbAd)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Same query as ReturnDT without the centre filter, using a RIGHT OUTER JOIN so every
    ''' qualifying Acq record appears even when it has no purchase lines; for those rows the
    ''' Acquisti columns are DBNull.
    ''' </summary>
    Public Function ReturnDTOuter() As DataTable
        'Ritorna il DT che è collegato al Dgv del BLOG di Promo
        Dim dt As DataTable
        Dim dbConn As IDbConnection
        Dim dbCmd As IDbCommand
        Dim dbAd As IDbDataAdapter

        Try
            'Se server è attivo usa sql
            If serverMode Then
                dbConn = CType(dbConn, SqlClient.SqlConnection)
                dbCmd = CType(dbCmd, SqlClient.SqlCommand)
                dbAd = CType(dbAd, SqlClient.SqlDataAdapter)


                dbConn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                dbCmd = New SqlClient.SqlCommand


                dbAd = New SqlClient.SqlDataAdapter

            Else : dbConn = CType(dbConn, SqlCeConnection)
                dbCmd = CType(dbCmd, SqlCeCommand)
                dbAd = CType(dbAd, SqlCeDataAdapter)


                dbConn = New SqlCeConnection(Conn.ConnectionString)
                dbCmd = New SqlCeCommand
                dbAd = New SqlCeDataAdapter
            End If

        Catch ex As Exception
            CatchError(ex, Nothing, "")

        End Try

        Dim SQL As String
        SQL = "SELECT Acquisti.*, Acq.Totale, Acq.Sconto, Acq.Versato, Acq.Pagato, Acq.ID_Cliente, Totale-Versato AS Saldo, Acq.Provvisorio, Acq.Pagamento FROM Acquisti " &
        "RIGHT OUTER JOIN Acq ON Acquisti.ID_Acq = Acq.ID WHERE Acq.DEL='False' AND Acq.Provvisorio='False' " &
        "ORDER BY Data"

        dbCmd = dbConn.CreateCommand
        dbCmd.CommandText = SQL
        dbCmd.CommandType = CommandType.Text
        ' As in ReturnDT, a failure here makes the function return Nothing.
        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(dbCmd, dbAd)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try

        Return dt

    End Function


    ''' <summary>
    ''' Counts the purchase lines that belong to the Acq record with the given key, returning 0 when
    ''' the query fails.
    ''' </summary>
    Public Function QuantiElementiInAcquisto(ByVal _id As Integer) As Integer
        Dim db As New dbInterface.dbInterface
        Dim _count As Integer = 0

        Dim sql As String = "SELECT COUNT(*) AS C FROM Acquisti WHERE ID_Acq = @id"
        Dim cmd As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@id", _id)

        Try
            Dim dt As DataTable = db.ConvertSqlCeToInterfaceDataTable(cmd)

            ' COUNT(*) yields a single row, so the loop assigns once; the value is converted
            ' implicitly to Integer.
            For Each r As DataRow In dt.Rows
                _count = r.Item(0) 'CInt cause errore su alcuni pc non capisco perchè
            Next
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try

        QuantiElementiInAcquisto = _count
    End Function

    ''' <summary>
    ''' Returns the lines of one Acq record with its totals, the client name joined as first name, a
    ''' space and surname, and the receipt number; the inner join to Cliente drops lines whose Acq
    ''' has no matching client.
    ''' </summary>
    Public Function ElementiInAcquisto(ByVal _id As Integer) As DataTable
        Dim dt As New DataTable

        Dim cmd As New SqlCeCommand("SELECT Acquisti.*, Acq.Totale, Acq.Sconto, Acq.Versato, Acq.Pagato, Acq.ID_Cliente, Totale-Versato AS Saldo, Acq.Provvisorio, Acq.Pagamento, " &
        "Cliente.Nome + ' ' + Cliente.Cognome AS Cliente, Acq.nRicevuta FROM Acquisti INNER JOIN Acq ON Acq.ID = Acquisti.ID_Acq INNER JOIN Cliente ON Cliente.ID = Acq.ID_Cliente WHERE ID_Acq = @id", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@id", _id)
        Try
            Dim dbi As New dbInterface.dbInterface
            dt = dbi.ConvertSqlCeToInterfaceDataTable(cmd)

        Catch ex As Exception
            CatchError(ex, cmd, "")

        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Returns the promo lines (Prodotto false) of a client's non-deleted Acq records, oldest
    ''' first.
    ''' </summary>
    Public Function ReturnDTCliente(ByVal IDCliente As Integer, Optional ByVal OnlyAcqPN As Boolean = False) As DataTable
        'Ritorna il DT degli Acquisti del Cliente
        Dim dt As New DataTable

        Dim SQL As String = "SELECT Acquisti.*, Acq.Totale, Acq.Sconto, Acq.Versato, Acq.Pagato, Acq.ID_Cliente, Totale-Versato AS Saldo, Acq.Provvisorio FROM Acquisti " &
        "INNER JOIN Acq ON Acquisti.ID_Acq = Acq.ID WHERE Acq.DEL='False' AND ID_Cliente=@ID_Cliente AND Prodotto='False' "

        ' When OnlyAcqPN is True, records flagged SoloPN are excluded.
        If OnlyAcqPN Then SQL &= " AND SoloPN = 'False' "
        SQL &= "ORDER BY Data ASC "

        Dim da As SqlCeDataAdapter = Nothing
        Dim com As New SqlCeCommand(SQL, New SqlCeConnection(Conn.ConnectionString))

        com.Parameters.AddWithValue("@ID_Cliente", IDCliente)
        da = New SqlCeDataAdapter(com)

        Try
            Dim dbi As New dbInterface.dbInterface
            dt = dbi.ConvertSqlCeToInterfaceDataTable(com)

        Catch ex As Exception
            CatchError(ex, com, "")
        Finally
            If com.Connection.State = ConnectionState.Open Then com.Connection.Close()
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Returns a client's non-deleted lines that are products or carry a promo key above 0, newest
    ''' first, with the same optional SoloPN filter.
    ''' </summary>
    Public Function ReturnDTClienteProdotti(ByVal IDCliente As Integer, Optional ByVal OnlyAcqPN As Boolean = False) As DataTable
        'Ritorna il DT degli Acquisti del Cliente
        Dim dt As New DataTable

        Dim SQL As String = "SELECT Acquisti.*, Acq.Totale, Acq.Sconto, Acq.Versato, Acq.Pagato, Acq.ID_Cliente, Totale-Versato AS Saldo, Acq.Provvisorio FROM Acquisti " &
        "INNER JOIN Acq ON Acquisti.ID_Acq = Acq.ID WHERE Acq.DEL='False' AND ID_Cliente=@ID_Cliente AND (Prodotto='True' OR ID_Promo > 0) "

        If OnlyAcqPN Then SQL &= " AND SoloPN = 'False' "
        SQL &= "ORDER BY Data DESC "

        Dim da As SqlCeDataAdapter = Nothing
        Dim com As New SqlCeCommand(SQL, New SqlCeConnection(Conn.ConnectionString))

        com.Parameters.AddWithValue("@ID_Cliente", IDCliente)
        da = New SqlCeDataAdapter(com)

        Try
            Dim dbi As New dbInterface.dbInterface
            dt = dbi.ConvertSqlCeToInterfaceDataTable(com)

        Catch ex As Exception
            CatchError(ex, com, "")
        Finally
            If com.Connection.State = ConnectionState.Open Then com.Connection.Close()
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Filters on the Acq record date, not the line date, keeping lines that are products or carry
    ''' a promo key.
    ''' </summary>
    Public Function ReturnDTBetweenDate(data1 As Date, data2 As Date, Optional ByVal OnlyAcqPN As Boolean = False) As DataTable
        'Ritorna i prodotti che sonv stati acquistati tra due date
        Dim dt As New DataTable

        Dim SQL As String = "SELECT Acquisti.*, Acq.Totale, Acq.Sconto, Acq.Versato, Acq.Pagato, Acq.ID_Cliente, Totale-Versato AS Saldo, Acq.Provvisorio FROM Acquisti 
                                    INNER JOIN Acq ON Acquisti.ID_Acq = Acq.ID WHERE Acq.DEL='False' AND (Prodotto='True' OR ID_Promo > 0) AND Acq.Data BETWEEN @data1 AND @data2 "

        If OnlyAcqPN Then SQL &= " AND SoloPN = 'False' "
        SQL &= "ORDER BY Data DESC "

        Dim da As SqlCeDataAdapter = Nothing
        Dim com As New SqlCeCommand(SQL, New SqlCeConnection(Conn.ConnectionString))

        ' data1 is cut to midnight but data2 keeps its time, so for a data2 at 00:00 only records
        ' stamped exactly at midnight of that day are included; pass the end of the day to cover
        ' it fully.
        com.Parameters.AddWithValue("@data1", data1.Date)
        com.Parameters.AddWithValue("@data2", data2)
        da = New SqlCeDataAdapter(com)

        Try
            Dim dbi As New dbInterface.dbInterface
            dt = dbi.ConvertSqlCeToInterfaceDataTable(com)

        Catch ex As Exception
            CatchError(ex, com, "")
        Finally
            If com.Connection.State = ConnectionState.Open Then com.Connection.Close()
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Returns every line of a client with the Saldo of its Acq record, including Acq records
    ''' marked deleted or provisional, since no DEL or Provvisorio filter is applied.
    ''' </summary>
    Public Function ReturnDTClienteAcquisti(ByVal IDCliente As Integer) As DataTable
        'Ritorna il DT degli Acquisti del Cliente
        Dim dt As New DataTable


        Dim da As SqlCeDataAdapter = Nothing
        Dim com As New SqlCeCommand("SELECT Acquisti.*, Acq.Totale-Acq.Versato AS Saldo FROM Acquisti INNER JOIN Acq ON Acquisti.ID_Acq = Acq.ID WHERE Acq.ID_Cliente=@ID_Cliente ORDER BY Acquisti.Data", New SqlCeConnection(Conn.ConnectionString))

        com.Parameters.AddWithValue("@ID_Cliente", IDCliente)
        da = New SqlCeDataAdapter(com)
        Try
            Dim dbi As New dbInterface.dbInterface
            dt = dbi.ConvertSqlCeToInterfaceDataTable(com)

        Catch ex As Exception
            CatchError(ex, com, "")
        Finally
            If com.Connection.State = ConnectionState.Open Then com.Connection.Close()
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Returns the lines of one Acq record, adding the record's own IVA as acqiva beside each
    ''' line's PercIva.
    ''' </summary>
    Public Function ReturnDTAcquistiDatoAcq(ByVal idAcq As Integer) As DataTable
        'Ritorna il DT degli Acquisti del Cliente
        Dim dt As New DataTable


        Dim da As SqlCeDataAdapter = Nothing
        Dim com As New SqlCeCommand("SELECT Acquisti.*, Acq.IVA AS acqiva FROM Acquisti INNER JOIN Acq ON Acq.ID = Acquisti.ID_Acq WHERE ID_Acq=@ID_Acq ORDER BY Data", New SqlCeConnection(Conn.ConnectionString))

        com.Parameters.AddWithValue("@ID_Acq", idAcq)
        da = New SqlCeDataAdapter(com)
        Try
            Dim dbi As New dbInterface.dbInterface
            dt = dbi.ConvertSqlCeToInterfaceDataTable(com)

        Catch ex As Exception
            CatchError(ex, com, "")
        Finally
            If com.Connection.State = ConnectionState.Open Then com.Connection.Close()
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Returns all lines with their parent IVA; the inner join drops lines whose ID_Acq matches no
    ''' Acq record.
    ''' </summary>
    Public Function ReturnDTAcquistiDatoAcqTot() As DataTable
        'SERVE AD INSERIRE IN DTPUBLIC _DTAcquisti
        Dim dt As New DataTable


        Dim da As SqlCeDataAdapter = Nothing
        Dim com As New SqlCeCommand("SELECT Acquisti.*, Acq.IVA AS acqiva FROM Acquisti INNER JOIN Acq ON Acq.ID = Acquisti.ID_Acq ORDER BY Data", New SqlCeConnection(Conn.ConnectionString))

        da = New SqlCeDataAdapter(com)
        Try
            Dim dbi As New dbInterface.dbInterface
            dt = dbi.ConvertSqlCeToInterfaceDataTable(com)

        Catch ex As Exception
            CatchError(ex, com, "")
        Finally
            If com.Connection.State = ConnectionState.Open Then com.Connection.Close()
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Returns every Acquisti row with no join, as the source for the shared cached table; _origin
    ''' only controls the debug trace.
    ''' </summary>
    Public Function ReturnDTTot(Optional _origin = "main") As DataTable
        'SERVE AD INSERIRE IN DTPUBLIC _DTAcquisti
        Debug.WriteLineIf(_origin = "main", "⚠ ReturnDTTot() -> Ricaricamento datatable Acquisti da thread principale")
        Dim dt As New DataTable


        Dim da As SqlCeDataAdapter = Nothing
        Dim com As New SqlCeCommand("SELECT Acquisti.* FROM Acquisti ORDER BY Data", New SqlCeConnection(Conn.ConnectionString))

        da = New SqlCeDataAdapter(com)
        Try
            Dim dbi As New dbInterface.dbInterface
            dt = dbi.ConvertSqlCeToInterfaceDataTable(com)

        Catch ex As Exception
            CatchError(ex, com, "")
        Finally
            If com.Connection.State = ConnectionState.Open Then com.Connection.Close()
        End Try

        Return dt
    End Function
    ''' <summary>
    ''' The LEFT OUTER JOIN keeps every Acquisti row even without a matching Acq record, and only
    ''' Acquisti columns are returned.
    ''' </summary>
    Public Function returnDTTotConCampoDEL() As DataTable
        'Jusato come dataadapter per il dgv
        'SERVE AD INSERIRE IN DTPUBLIC _DTAcquisti
        Dim dt As New DataTable


        Dim da As SqlCeDataAdapter = Nothing
        Dim com As New SqlCeCommand("SELECT Acquisti.* FROM Acquisti LEFT OUTER JOIN Acq ON Acq.ID = Acquisti.ID_Acq ORDER BY Data", New SqlCeConnection(Conn.ConnectionString))

        da = New SqlCeDataAdapter(com)
        Try
            Dim dbi As New dbInterface.dbInterface
            dt = dbi.ConvertSqlCeToInterfaceDataTable(com)

        Catch ex As Exception
            CatchError(ex, com, "")
        Finally
            If com.Connection.State = ConnectionState.Open Then com.Connection.Close()
        End Try

        Return dt
    End Function
    ''' <summary>
    ''' Copies this instance's BLOG to every line of the given Acq record; no other property of the
    ''' instance is used.
    ''' </summary>
    Public Sub UpdateBlogAcq(ByVal idacq As Integer)
        'Questa procedura è in grado di modificare tutti gli acquisti di un dato acquisto
        Dim com As New SqlCeCommand("UPDATE Acquisti SET BLOG=@BLOG WHERE ID_Acq=@ID", New SqlCeConnection(Conn.ConnectionString))
        com.Parameters.AddWithValue("@ID", idacq)
        com.Parameters.AddWithValue("@BLOG", Me.BLOG)
        Try
            Dim dbi As New dbInterface.dbInterface
            dbi.ConvertSqlCeToInterface(com)
        Catch ex As Exception
            CatchError(ex, com, "")
        Finally
            'Forza la ricarica del datatable public locale quando viene aggiunta una promo
            dtPublic._DtAcquistiPublic = Nothing

            If com.Connection.State = ConnectionState.Open Then com.Connection.Close()
        End Try
    End Sub
End Class
