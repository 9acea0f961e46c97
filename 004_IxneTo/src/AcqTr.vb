' Maps rows of the AcqTr table to objects and back; each row links a Trattamento, a Promo, an
' Appuntamento and an Acquisto by their IDs. AddToDB, delete and edit build SqlCe commands and
' pass them to dbInterface, then clear the shared _dtAcqTrPublic table so the next reader rebuilds
' it. CaricaDati fills the four linked objects from one row, taking treatment and promo details
' from the shared _DtTrattPublic and _DtPromoPublic tables, which it fills when they are first
' needed. The ReturnDt functions choose SqlClient or SqlCe from ModuloImpostazioni.serverMode and
' return DataTables joined through Acquisti and Acq. Text compare mode makes string comparisons in
' this file case-insensitive.
Option Compare Text

Public Class AcqTr
    ''' <summary>
    ''' Primary key of the AcqTr row, 0 until CaricaDati or the constructor sets it; AddToDB never
    ''' writes it and never reads it back after the insert.
    ''' </summary>
    Property ID As Integer
    Property Trattamento As Trattamento
    Property Promo As Promo
    Property AppuntamentoCollegato As Appuntamento
    Property ElementoAcquisto As Acquisto

    'crea qui anche il trattamento e la promo
    Public Sub New()
        ' The four linked objects exist from construction, so CaricaDati can assign their ID
        ' properties and AddToDB can read them without Nothing checks.
        Trattamento = New Trattamento
        Promo = New Promo
        AppuntamentoCollegato = New Appuntamento
        ElementoAcquisto = New Acquisto
    End Sub

    ''' <summary>
    ''' The arguments replace the placeholder objects, so callers must pass non-Nothing objects,
    ''' because AddToDB, edit and CaricaDati all read .ID from each one.
    ''' </summary>
    Public Sub New(Tr As Trattamento, Promo As Promo, AppCollegato As Appuntamento, ElementoAcquisto As Acquisto, Optional id As Integer = 0)
        Me.Trattamento = New Trattamento
        Me.Promo = New Promo
        Me.AppuntamentoCollegato = New Appuntamento
        Me.ElementoAcquisto = New Acquisto
        Me.ID = id
        Trattamento = Tr
        Me.Promo = Promo
        Me.AppuntamentoCollegato = AppCollegato
        Me.ElementoAcquisto = ElementoAcquisto
    End Sub

    ''' <summary>
    ''' Inserts only the four link IDs, so each linked object must already carry its database ID; an
    ''' ID of 0 is stored as is, meaning no link.
    ''' </summary>
    Public Sub AddToDB()
        Dim comm As SqlServerCe.SqlCeCommand
        ' A new connection is made for every call and is closed in Finally if it is still open, so
        ' no connection outlives the method.
        comm = New SqlServerCe.SqlCeCommand("INSERT INTO AcqTr (idTr,idPr,idApp,idAcquisto) VALUES (@tr,@pr,@app,@acq)", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        Try
            With comm.Parameters
                .AddWithValue("@tr", Trattamento.ID)
                .AddWithValue("@pr", Promo.ID)
                .AddWithValue("@app", AppuntamentoCollegato.ID)
                .AddWithValue("@acq", ElementoAcquisto.ID)
            End With
            Dim dbI As New dbInterface.dbInterface
            dbI.ConvertSqlCeToInterface(comm)
        Catch ex As Exception
            ' The exception goes to Stack.CatchError together with the command and is not
            ' rethrown, so the caller returns normally whether or not the insert ran.
            Stack.CatchError(ex, comm, "")
        Finally
            'chiudo il datatable pubblico
            _dtAcqTrPublic = Nothing
            ' This runs after the shared table has been set to Nothing, which happens even when
            ' the command failed, so readers always reload from the database afterwards.
            If comm.Connection.State = ConnectionState.Open Then comm.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes by the id argument, not by Me.ID, and leaves this object's properties unchanged.
    ''' </summary>
    Public Sub delete(ByVal id As Integer)
        Dim comm As SqlServerCe.SqlCeCommand
        comm = New SqlServerCe.SqlCeCommand("delete from AcqTr where ID=@id", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        Try
            With comm.Parameters
                .AddWithValue("@id", id)
            End With
            Dim dbI As New dbInterface.dbInterface
            dbI.ConvertSqlCeToInterface(comm)
        Catch ex As Exception
            Stack.CatchError(ex, comm, "")
        Finally
            'chiudo il datatable pubblico
            _dtAcqTrPublic = Nothing
            If comm.Connection.State = ConnectionState.Open Then comm.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites row iddamod with the IDs currently held by the linked objects; passing False for
    ''' _svuotaDtPublic keeps _dtAcqTrPublic, so a cached copy may still show the old IDs.
    ''' </summary>
    Public Sub edit(ByVal iddamod As Integer, Optional _svuotaDtPublic As Boolean = True)
        Dim comm As New SqlServerCe.SqlCeCommand("UPDATE AcqTr SET idTr=@tr,idPr=@pr,idApp=@app,idAcquisto=@acq WHERE ID=@id", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        Try
            With comm.Parameters
                .AddWithValue("@tr", Trattamento.ID)
                .AddWithValue("@pr", Promo.ID)
                .AddWithValue("@app", AppuntamentoCollegato.ID)
                .AddWithValue("@acq", ElementoAcquisto.ID)
                .AddWithValue("@id", iddamod)
            End With
            Dim dbI As New dbInterface.dbInterface
            dbI.ConvertSqlCeToInterface(comm)
        Catch ex As Exception
            Stack.CatchError(ex, comm, "")
        Finally
            'chiudo il datatable pubblico
            If _svuotaDtPublic Then _dtAcqTrPublic = Nothing
            If comm.Connection.State = ConnectionState.Open Then comm.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads one row by primary key and hands it to the DataRow overload; if no row matches, the
    ''' object keeps whatever it held before the call.
    ''' </summary>
    Public Sub CaricaDati(ByVal id As Integer, Optional caricaappuntamento As Boolean = True)
        'carico il data table condiviso con id
        Dim dbi As New dbInterface.dbInterface
        Dim sql As String = "SELECT AcqTr.* FROM AcqTr WHERE ID=@id"
        Dim comm As New SqlServerCe.SqlCeCommand(sql, New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        comm.Parameters.AddWithValue("@id", id)
        Try
            Dim dt As DataTable = dbi.ConvertSqlCeToInterfaceDataTable(comm)
            If dt.Rows.Count > 0 Then
                CaricaDati(dt.Rows(0), caricaappuntamento)
            End If
        Catch ex As Exception
            ' Query and loading errors are reported without the command, and the object may be
            ' left partly filled if the failure came while loading the linked objects.
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub

    ''' <summary>
    ''' Needs a row with the columns ID, idTr, idPr, idApp and idAcquisto; a DBNull in any of them
    ''' fails the conversion to Integer. After the treatment, promo and appointment, the purchase
    ''' item is also loaded by its own ID when that ID is above 0.
    ''' </summary>
    Public Sub CaricaDati(ByVal reader As DataRow, Optional caricaappuntamento As Boolean = True)
        ID = reader.Item("ID")
        Trattamento.ID = reader.Item("idTr")
        Promo.ID = reader.Item("idPr")
        AppuntamentoCollegato.ID = reader.Item("idApp")
        ElementoAcquisto.ID = reader.Item("idAcquisto")
        ' An ID of 0 means there is no treatment, so nothing more is loaded and the Trattamento
        ' object stays empty apart from its ID.
        If Trattamento.ID > 0 Then
            ' The table of all treatments for CentroUtente is built only once and then reused by
            ' every AcqTr, until some other code sets _DtTrattPublic to Nothing.
            If IsNothing(_DtTrattPublic) Then
                Dim xtratt As New Trattamento
                xtratt.Centro = CentroUtente
                _DtTrattPublic = xtratt.ReturnDTAll("main")
            End If
            'carico i dati del trattamento
            Dim rows() As DataRow = _DtTrattPublic.Select("ID=" & Trattamento.ID)
            ' For example, with Trattamento.ID = 7 the filter is "ID=7"; if that treatment is not
            ' in the cached table, the details stay empty and only the ID is kept.
            If rows.Length > 0 Then
                Trattamento.CaricaDati(rows(0), True)
            End If
        End If
        ' Same pattern as the treatment: the promo table is the first table of the returned
        ' DataSet, cached in _DtPromoPublic and searched by ID.
        If Promo.ID > 0 Then
            If IsNothing(_DtPromoPublic) Then
                Dim xpromo As New Promo
                xpromo.Centro = CentroUtente
                _DtPromoPublic = xpromo.VisualizzaPromoInDS("main").Tables(0)
            End If
            'carico i dati della promo
            Dim rows() As DataRow = _DtPromoPublic.Select("ID=" & Me.Promo.ID)
            If rows.Length > 0 Then
                Promo.CaricaDati(rows(0))
            End If
        End If
        'carico i dati dell'eventuale appuntamento collegato
        If caricaappuntamento Then
            ' The appointment, unlike the treatment and promo, is loaded by its own query on every
            ' call; passing False for caricaappuntamento skips that query and leaves only its ID.
            If AppuntamentoCollegato.ID > 0 Then AppuntamentoCollegato.CaricaDati(AppuntamentoCollegato.ID)
        End If
        'carico i dati dell'eventuale acquisto collegato
        If ElementoAcquisto.ID > 0 Then ElementoAcquisto.LoadFromID(ElementoAcquisto.ID)
    End Sub

    ''' <summary>
    ''' Returns the AcqTr rows whose purchase item belongs to the Acq with ID idAcq, plus
    ''' Acquisti.ID_Acq. FiltroPagAmic is appended verbatim after the WHERE clause, so it must be a
    ''' valid fragment that starts with AND or OR, for example " AND AcqTr.idApp = 0".
    ''' </summary>
    Public Function ReturnDtDatoAcq(idAcq As Integer, Optional FiltroPagAmic As String = "") As DataTable
        Dim dbi As New dbInterface.dbInterface
        Dim connawn As IDbConnection
        Dim comm As IDbCommand
        Dim da As IDbDataAdapter
        Dim sql As String
        Try
            ' serverMode picks the provider: a SQL Server connection built from the
            ' ModuloImpostazioni settings, or the local SqlCe connection string.
            If ModuloImpostazioni.serverMode Then
                connawn = CType(connawn, SqlClient.SqlConnection)
                comm = CType(comm, SqlClient.SqlCommand)
                da = CType(da, SqlClient.SqlDataAdapter)
                connawn = New SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                da = New SqlClient.SqlDataAdapter
            Else
                connawn = CType(connawn, SqlServerCe.SqlCeConnection)
                comm = CType(comm, SqlServerCe.SqlCeCommand)
                da = CType(da, SqlServerCe.SqlCeDataAdapter)
                connawn = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                da = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        sql = "SELECT AcqTr.*,Acquisti.ID_Acq FROM AcqTr INNER JOIN Acquisti ON AcqTr.idAcquisto = Acquisti.ID INNER JOIN Acq ON Acquisti.ID_Acq = Acq.ID WHERE (Acq.ID = @id) " & FiltroPagAmic
        ' The command is created from the chosen connection so that it matches the provider; the
        ' command object made in the branch above is replaced here.
        comm = connawn.CreateCommand()
        comm.CommandText = sql
        comm.CommandType = CommandType.Text
        ' The parameter is built against comm, so its type follows whichever provider serverMode
        ' selected.
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", idAcq, comm))
        Try
            ' If RestituisciDataTable throws, the error is reported and the function returns
            ' Nothing rather than an empty table.
            ReturnDtDatoAcq = New dbInterface.dbInterface().RestituisciDataTable(comm, da)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns every AcqTr row with no filter, joined with the purchase item's ID_Acq, idOp and
    ''' Data and the Acq's ID_Cliente; inner joins drop rows whose purchase item or Acq is missing.
    ''' </summary>
    Public Function ReturnDt(Optional _origin As String = "main") As DataTable
        Dim dbi As New dbInterface.dbInterface
        Dim connawn As IDbConnection
        Dim comm As IDbCommand
        Dim da As IDbDataAdapter
        Dim sql As String
        Try
            If ModuloImpostazioni.serverMode Then
                connawn = CType(connawn, SqlClient.SqlConnection)
                comm = CType(comm, SqlClient.SqlCommand)
                da = CType(da, SqlClient.SqlDataAdapter)
                connawn = New SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                da = New SqlClient.SqlDataAdapter
            Else
                connawn = CType(connawn, SqlServerCe.SqlCeConnection)
                comm = CType(comm, SqlServerCe.SqlCeCommand)
                da = CType(da, SqlServerCe.SqlCeDataAdapter)
                connawn = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                da = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        ' No parameters are added, so the command runs as built.
        sql = "SELECT AcqTr.*, Acquisti.ID_Acq, Acquisti.idOp, Acquisti.Data, Acq.ID_Cliente FROM AcqTr INNER JOIN Acquisti ON AcqTr.idAcquisto = Acquisti.ID INNER JOIN Acq ON Acquisti.ID_Acq = Acq.ID"
        comm = connawn.CreateCommand()
        comm.CommandText = sql
        comm.CommandType = CommandType.Text
        Try
            ReturnDt = New dbInterface.dbInterface().RestituisciDataTable(comm, da)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Filters on Acquisti.ID, the purchase item, whereas ReturnDtDatoAcq filters on Acq.ID; the
    ''' join to Acq still excludes rows whose item has no matching Acq.
    ''' </summary>
    Public Function ReturnDtDatoAcquisto(idAcq As Integer) As DataTable
        Dim dbi As New dbInterface.dbInterface
        Dim connawn As IDbConnection
        Dim comm As IDbCommand
        Dim da As IDbDataAdapter
        Dim sql As String
        Try
            If ModuloImpostazioni.serverMode Then
                connawn = CType(connawn, SqlClient.SqlConnection)
                comm = CType(comm, SqlClient.SqlCommand)
                da = CType(da, SqlClient.SqlDataAdapter)
                connawn = New SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                da = New SqlClient.SqlDataAdapter
            Else
                connawn = CType(connawn, SqlServerCe.SqlCeConnection)
                comm = CType(comm, SqlServerCe.SqlCeCommand)
                da = CType(da, SqlServerCe.SqlCeDataAdapter)
                connawn = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                da = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        sql = "SELECT AcqTr.* FROM AcqTr INNER JOIN Acquisti ON AcqTr.idAcquisto = Acquisti.ID INNER JOIN Acq ON Acquisti.ID_Acq = Acq.ID WHERE  (Acquisti.ID = @id)"
        comm = connawn.CreateCommand()
        comm.CommandText = sql
        comm.CommandType = CommandType.Text
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", idAcq, comm))
        Try
            ReturnDtDatoAcquisto = New dbInterface.dbInterface().RestituisciDataTable(comm, da)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns a customer's AcqTr rows from Acq rows with DEL set to 'False' and idRegalato equal
    ''' to 0. Results are sorted by idPr descending, so rows with the highest promo ID come first
    ''' and rows with no promo (0) come last, then by Acq.Data and then by AcqTr.ID.
    ''' </summary>
    Public Function ReturnDtDatoClienteOrdinato(idCl As Integer, Optional SoloLiberi As Boolean = False, Optional filtroData As Boolean = False, Optional ByVal filtroPrenotati As String = "") As DataTable
        Dim dbi As New dbInterface.dbInterface
        Dim connawn As IDbConnection
        Dim comm As IDbCommand
        Dim da As IDbDataAdapter
        Dim sql As String

        Try
            If ModuloImpostazioni.serverMode Then
                connawn = CType(connawn, SqlClient.SqlConnection)
                comm = CType(comm, SqlClient.SqlCommand)
                da = CType(da, SqlClient.SqlDataAdapter)
                connawn = New SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                da = New SqlClient.SqlDataAdapter
            Else
                connawn = CType(connawn, SqlServerCe.SqlCeConnection)
                comm = CType(comm, SqlServerCe.SqlCeCommand)
                da = CType(da, SqlServerCe.SqlCeDataAdapter)
                connawn = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                da = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        sql = "SELECT AcqTr.*, Acq.ID AS ID_Acq " & vbCrLf &
            "FROM AcqTr " & vbCrLf &
            "INNER JOIN Acquisti ON AcqTr.idAcquisto = Acquisti.ID " & vbCrLf &
            "INNER JOIN Acq ON Acquisti.ID_Acq = Acq.ID " & vbCrLf &
            "WHERE (Acq.ID_Cliente = @id) AND (Acq.DEL='False') AND (Acq.idRegalato = 0) "
        ' SoloLiberi keeps only rows with no linked appointment, that is idApp = 0.
        If SoloLiberi Then sql &= "AND (AcqTr.idApp = '0') "
        ' The @d1 and @d2 placeholders are added to the SQL here, and their parameters are added
        ' below only under the same flag, so the two steps must stay in step.
        If filtroData Then sql &= "AND (Acq.Data BETWEEN @d1 AND @d2) "
        ' filtroPrenotati is appended verbatim before ORDER BY, so it must begin with AND and end
        ' with a space or rely on the leading space of the ORDER BY text.
        If filtroPrenotati <> "" Then sql &= filtroPrenotati

        sql &= " ORDER BY AcqTr.idPr DESC, Acq.Data ASC, AcqTr.ID ASC "

        comm = connawn.CreateCommand()
        comm.CommandText = sql
        comm.CommandType = CommandType.Text
        Try
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", idCl, comm))
            If filtroData Then
                ' The window runs from eight months before today to midnight of tomorrow; BETWEEN
                ' is inclusive, so the whole of today is covered. DateAdd clamps the day, so from
                ' the 31st of a month it lands on the last day of a shorter target month.
                comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@d1", DateAdd(DateInterval.Month, -8, Today.Date), comm))
                comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@d2", DateAdd(DateInterval.Day, 1, Today.Date), comm))
            End If
            ReturnDtDatoClienteOrdinato = New dbInterface.dbInterface().RestituisciDataTable(comm, da)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
        End Try
    End Function


    ''' <summary>
    ''' Same filters and parameters as ReturnDtDatoClienteOrdinato, but sorted only by Acq.Data, so
    ''' rows with the same date come back in no fixed order.
    ''' </summary>
    Public Function ReturnDtDatoCliente(idCl As Integer, Optional SoloLiberi As Boolean = False, Optional filtroData As Boolean = False, Optional ByVal filtroPrenotati As String = "") As DataTable
        Dim dbi As New dbInterface.dbInterface
        Dim connawn As IDbConnection
        Dim comm As IDbCommand
        Dim da As IDbDataAdapter
        Dim sql As String

        Try
            If ModuloImpostazioni.serverMode Then
                connawn = CType(connawn, SqlClient.SqlConnection)
                comm = CType(comm, SqlClient.SqlCommand)
                da = CType(da, SqlClient.SqlDataAdapter)
                connawn = New SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                da = New SqlClient.SqlDataAdapter
            Else
                connawn = CType(connawn, SqlServerCe.SqlCeConnection)
                comm = CType(comm, SqlServerCe.SqlCeCommand)
                da = CType(da, SqlServerCe.SqlCeDataAdapter)
                connawn = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                da = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        sql = "SELECT AcqTr.*, Acq.ID AS ID_Acq FROM AcqTr INNER JOIN Acquisti ON AcqTr.idAcquisto = Acquisti.ID INNER JOIN Acq ON Acquisti.ID_Acq = Acq.ID WHERE (Acq.ID_Cliente = @id) AND (Acq.DEL='False') AND (Acq.idRegalato = 0) "
        If SoloLiberi Then sql &= "AND (AcqTr.idApp = '0') "
        If filtroData Then sql &= "AND (Acq.Data BETWEEN @d1 AND @d2) "
        If filtroPrenotati <> "" Then sql &= filtroPrenotati

        sql &= " ORDER BY Acq.Data ASC"

        comm = connawn.CreateCommand()
        comm.CommandText = sql
        comm.CommandType = CommandType.Text
        Try
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", idCl, comm))
            If filtroData Then
                comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@d1", DateAdd(DateInterval.Month, -8, Today.Date), comm))
                comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@d2", DateAdd(DateInterval.Day, 1, Today.Date), comm))
            End If
            ReturnDtDatoCliente = New dbInterface.dbInterface().RestituisciDataTable(comm, da)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns the AcqTr rows linked to appointment idApp, oldest Acq first; passing 0 returns
    ''' every row that has no appointment.
    ''' </summary>
    Public Function ReturnDtDatoApp(idApp As Integer) As DataTable
        Dim dbi As New dbInterface.dbInterface
        Dim connawn As IDbConnection
        Dim comm As IDbCommand
        Dim da As IDbDataAdapter
        Dim sql As String
        Try
            If ModuloImpostazioni.serverMode Then
                connawn = CType(connawn, SqlClient.SqlConnection)
                comm = CType(comm, SqlClient.SqlCommand)
                da = CType(da, SqlClient.SqlDataAdapter)
                connawn = New SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                da = New SqlClient.SqlDataAdapter
            Else
                connawn = CType(connawn, SqlServerCe.SqlCeConnection)
                comm = CType(comm, SqlServerCe.SqlCeCommand)
                da = CType(da, SqlServerCe.SqlCeDataAdapter)
                connawn = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                da = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        sql = "SELECT AcqTr.*, Acq.ID AS ID_Acq FROM AcqTr INNER JOIN Acquisti ON AcqTr.idAcquisto = Acquisti.ID INNER JOIN Acq ON Acquisti.ID_Acq = Acq.ID WHERE (AcqTr.idApp = @id) ORDER BY Acq.Data ASC "
        comm = connawn.CreateCommand()
        comm.CommandText = sql
        comm.CommandType = CommandType.Text
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", idApp, comm))
        Try
            ReturnDtDatoApp = New dbInterface.dbInterface().RestituisciDataTable(comm, da)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function

    ''' <summary>
    ''' The argument is matched against AcqTr.ID, not against an Acq. The result is True only if a
    ''' matching row exists and its idApp is 0; a missing row, or one dropped by the inner joins,
    ''' gives False. This uses the SqlCe connection in both modes.
    ''' </summary>
    Public Function AcqLibero(idAcq As Integer) As Boolean
        Dim dbI As New dbInterface.dbInterface
        AcqLibero = False
        Dim sql As String
        sql = "SELECT AcqTr.*, Acq.ID AS ID_Acq FROM AcqTr " &
            " INNER JOIN Acquisti ON AcqTr.idAcquisto = Acquisti.ID " &
            " INNER JOIN Acq ON Acquisti.ID_Acq = Acq.ID " &
            "WHERE (AcqTr.ID = @id)  ORDER BY Acq.Data ASC"
        Dim comm As New SqlServerCe.SqlCeCommand(sql, New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        comm.Parameters.AddWithValue("@id", idAcq)
        Try
            Dim dt As DataTable = dbI.ConvertSqlCeToInterfaceDataTable(comm)
            For Each row As DataRow In dt.Rows
                ' Any row with idApp equal to 0 sets the result to True, and later rows never
                ' reset it to False.
                If row.Item("idApp") = 0 Then AcqLibero = True
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function

    ''' <summary>
    ''' Returns the idAcquisto of the AcqTr row whose ID is idAcqtr, or 0 when no joined row exists
    ''' or the query fails; if several rows came back, the last one read would win.
    ''' </summary>
    Public Function returnIDAcquisto(idAcqtr As Integer) As Integer
        Dim dbI As New dbInterface.dbInterface
        returnIDAcquisto = 0
        Dim sql As String
        sql = "SELECT AcqTr.*, Acq.ID AS ID_Acq FROM AcqTr " &
            " INNER JOIN Acquisti ON AcqTr.idAcquisto = Acquisti.ID " &
            " INNER JOIN Acq ON Acquisti.ID_Acq = Acq.ID " &
            " WHERE (AcqTr.ID = @id) ORDER BY Acq.Data ASC "
        Dim comm As New SqlServerCe.SqlCeCommand(sql, New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        comm.Parameters.AddWithValue("@id", idAcqtr)
        Try
            Dim dt As DataTable = dbI.ConvertSqlCeToInterfaceDataTable(comm)
            For Each row As DataRow In dt.Rows
                returnIDAcquisto = row.Item("idAcquisto")
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function

End Class
