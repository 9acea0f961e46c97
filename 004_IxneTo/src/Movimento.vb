' Keeps the records of a cash ledger ("prima nota") and its chart of accounts in the SQL Server
' Compact tables Movimento and PianoDeiConti. Each method builds its own SqlCeCommand on a new
' SqlCeConnection from Conn.ConnectionString. Writes go through
' dbInterface.ConvertSqlCeToInterface and reads through ConvertSqlCeToInterfaceDataTable.
' Exceptions go to Stack.CatchError and are not rethrown, so a failed call returns its default (an
' empty table or 0). Most queries are scoped to UtenteLoggato.CodiceCentro, and most deletes only
' set DEL='True', which the ledger reads and balances skip. Option Compare Text makes VB string
' comparisons here case-insensitive, such as the "Banca" test.
Option Compare Text

Imports System.Data.SqlServerCe

Public Class Movimento
    Property ID As Integer
    ''' <summary>
    ''' Stored as an integer in the Tipo column; the DescOp CASE in the ledger queries compares Tipo
    ''' with 0 and '1'.
    ''' </summary>
    Enum TipoMovimento
        Entrata = 0
        Uscita = 1
    End Enum
    ''' <summary>
    ''' Stored as an integer in PianoDeiConti.Tipo by InsertPianoConti and matched by
    ''' ReturnDTPianoConti: Ricavo 0, Costo 1, Conto_Finanziario 2.
    ''' </summary>
    Enum PianoConti
        Ricavo = 0
        Costo = 1
        Conto_Finanziario = 2
    End Enum
    Property Tipo As TipoMovimento
    Property Data As Date
    ''' <summary>
    ''' Written to and read from the Movimento column, which the ledger queries join to
    ''' PianoDeiConti.ID, so it holds an account ID in string form.
    ''' </summary>
    Property pw As String
    Property Operazione As String
    Property Entrata As Decimal
    Property Uscita As Decimal
    Property Prenotazione As Decimal
    Property Saldo As Decimal
    ''' <summary>
    ''' Only its ID is persisted (as idIncasso); CaricaDati replaces it with a new Acquisto that has
    ''' nothing but ID set.
    ''' </summary>
    Property Incasso As New Acquisto
    ''' <summary>
    ''' Cash/bank marker: the queries show 1 as 'C' and 2 as 'B', and ReturnIDCassaBanca uses the
    ''' same two codes.
    ''' </summary>
    Property CoB As Integer
    Property sBanca As Decimal
    Property sCassa As Decimal
    Property sTotale As Decimal
    ''' <summary>
    ''' Financial account ID used by ReturnSaldoDatoPianoDeiContiFinanziari; 0 there means a
    ''' movement with no account, counted only through CoB.
    ''' </summary>
    Public Property cf As Integer
    Property nRicevuta As String = ""
    Property Cliente As String = ""
    ''' <summary>
    ''' Links the row to a Borsellino record; DeletePerEliminazioneBorsellino uses it to hide every
    ''' movement of that record.
    ''' </summary>
    Property idBors As Integer = 0
    ''' <summary>
    ''' When True, the ledger queries label the row 'GIROCONTO', whatever else it links to.
    ''' </summary>
    Property movFin As Boolean = False
    ''' <summary>
    ''' Filled by CaricaDati, but AddToDB writes the current UtenteLoggato.CodiceCentro instead of
    ''' this value.
    ''' </summary>
    Property centro As Integer = 1
    Sub New()
    End Sub

    ''' <summary>
    ''' Sets every persisted field except nRicevuta, Cliente, idBors, movFin and centro, which keep
    ''' their initial values until set on the object. _operazione must not be Nothing, because its
    ''' Length is read.
    ''' </summary>
    Sub New(_tipo As TipoMovimento, _data As Date, _movimento As String, _operazione As String, _entrata As Decimal, _uscita As Decimal, _pren As Decimal, _saldo As Decimal, Incasso As Acquisto, _cob As Integer, sCassa As Decimal, sBanca As Decimal, cf As Integer, Optional ByVal id As Integer = 0)
        Me.ID = id
        Me.Tipo = _tipo
        Me.Data = _data
        Me.pw = _movimento
        Me.Operazione = _operazione
        ' Keeps Operazione to at most 4000 characters. A 4500-character text keeps only its first
        ' 4000.
        If _operazione.Length > 4000 Then
            Me.Operazione = _operazione.Substring(0, 4000)
        End If
        Me.Entrata = _entrata
        Me.Uscita = _uscita
        Me.Saldo = _saldo
        Me.Incasso = Incasso
        Me.CoB = _cob
        Me.sCassa = sCassa
        Me.sBanca = sBanca
        ' Derived total of the two running balances. For example, sCassa 100 and sBanca 250 give
        ' 350.
        Me.sTotale = sCassa + sBanca
        Me.Prenotazione = _pren
        Me.cf = cf
    End Sub

    ''' <summary>
    ''' Inserts the current property values as a new row. Fill the object first through the
    ''' constructor or CaricaDati; the new row ID is not read back into ID.
    ''' </summary>
    Sub AddToDB()
        Dim cmd As New Data.SqlServerCe.SqlCeCommand("INSERT INTO Movimento(Tipo,Data,Movimento,Operazione,Entrata,Uscita,Saldo,idIncasso,CoB,sCassa,sBanca,sTotale,cf,Prenotazioni,nRic,Cliente,idBors,movFin,centro) VALUES(@tipo,@data,@mov,@oper,@entrata,@uscita,@saldo,@idIncasso,@CoB,@sCassa,@sBanca,@sTotale,@cf,@pren,@nRic,@cl,@idBors,@movFin,@centro) ", New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        Try
            With cmd.Parameters
                .AddWithValue("@tipo", Tipo)
                .AddWithValue("@data", Data)
                .AddWithValue("@mov", pw)
                .AddWithValue("@oper", Operazione)
                .AddWithValue("@entrata", Entrata)
                .AddWithValue("@uscita", Uscita)
                .AddWithValue("@saldo", Saldo)
                ' Incasso must not be Nothing. The property's default instance covers the
                ' parameterless constructor, but the other constructor stores whatever it is
                ' given.
                .AddWithValue("@idIncasso", Incasso.ID)
                .AddWithValue("@CoB", CoB)
                .AddWithValue("@sCassa", sCassa)
                .AddWithValue("@sBanca", sBanca)
                .AddWithValue("@sTotale", sTotale)
                .AddWithValue("@cf", cf)
                .AddWithValue("@pren", Prenotazione)
                .AddWithValue("@nric", nRicevuta)
                .AddWithValue("@cl", Cliente)
                .AddWithValue("@idBors", idBors)
                .AddWithValue("@movFin", movFin)
                ' The centro column is always the logged-in user's centro, not the centro
                ' property.
                .AddWithValue("@centro", UtenteLoggato.CodiceCentro)
            End With
            ' Execution and any exception happen inside dbInterface; an exception lands in the
            ' Catch below, and nothing is reported to the caller.
            Dim interf As New dbInterface.dbInterface
            interf.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub
    ''' <summary>
    ''' By default only marks the row DEL='True', so ledger reads and balances skip it but
    ''' ReturnDTConEliminati still lists it. Passing logicDelete False removes the row for good.
    ''' </summary>
    Sub Delete(id As Integer, Optional logicDelete As Boolean = True)
        Dim cmd As New Data.SqlServerCe.SqlCeCommand("Update Movimento SET DEL='True' WHERE ID=@id", New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        If logicDelete = False Then
            cmd.CommandText = "delete from Movimento where ID=@id"
        End If
        Try
            With cmd.Parameters
                .AddWithValue("@id", id)
            End With
            Dim interf As New dbInterface.dbInterface
            interf.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub
    ''' <summary>
    ''' Hides every movement tied to the given incasso at once; several rows may match.
    ''' </summary>
    Sub DeletePerEliminazioneIncasso(idIncasso As Integer)
        Dim cmd As New Data.SqlServerCe.SqlCeCommand("Update Movimento SET DEL='True' WHERE idIncasso=@id", New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        Try
            With cmd.Parameters
                .AddWithValue("@id", idIncasso)
            End With
            Dim interf As New dbInterface.dbInterface
            interf.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub
    ''' <summary>
    ''' Hides every movement whose idBors matches, in the same logical way as Delete.
    ''' </summary>
    Sub DeletePerEliminazioneBorsellino(idBorsellino As Integer)
        Dim cmd As New Data.SqlServerCe.SqlCeCommand("Update Movimento SET DEL='True' WHERE idBors=@id", New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        Try
            With cmd.Parameters
                .AddWithValue("@id", idBorsellino)
            End With
            Dim interf As New dbInterface.dbInterface
            interf.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub
    ''' <summary>
    ''' Physical counterpart of DeletePerEliminazioneIncasso: the matching rows are removed, not
    ''' just marked.
    ''' </summary>
    Sub DeletePerEliminazioneIncassoReal(idIncasso As Integer)
        Dim cmd As New Data.SqlServerCe.SqlCeCommand("Delete FROM Movimento WHERE idIncasso=@id", New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        Try
            With cmd.Parameters
                .AddWithValue("@id", idIncasso)
            End With
            Dim interf As New dbInterface.dbInterface
            interf.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites the row with the given id from the current properties, not from ID. sCassa, sBanca,
    ''' sTotale, cf, nRic, Cliente, idBors, movFin and centro are left as stored.
    ''' </summary>
    Sub Edit(id As Integer)
        Dim cmd As New Data.SqlServerCe.SqlCeCommand("UPDATE Movimento SET Tipo=@tipo, Data=@data,Movimento=@mov,Operazione=@oper,Entrata=@entrata,Uscita=@uscita,Saldo=@saldo,idIncasso=@idIncasso, CoB=@cob, Prenotazioni=@pre WHERE ID=@id", New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        Try
            With cmd.Parameters
                .AddWithValue("@tipo", Tipo)
                .AddWithValue("@data", Data)
                .AddWithValue("@mov", pw)
                .AddWithValue("@oper", Operazione)
                .AddWithValue("@entrata", Entrata)
                .AddWithValue("@uscita", Uscita)
                .AddWithValue("@saldo", Saldo)
                .AddWithValue("@idIncasso", Incasso.ID)
                .AddWithValue("@cob", CoB)
                .AddWithValue("@pre", Prenotazione)
                .AddWithValue("@id", id)
            End With
            Dim interf As New dbInterface.dbInterface
            interf.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub
    ''' <summary>
    ''' Updates date and amounts only, plus the account and booking amount when requested. mov 0 or
    ''' less leaves Movimento unchanged, and pren 0 leaves Prenotazioni unchanged, so this method
    ''' cannot set Prenotazioni back to zero.
    ''' </summary>
    Sub SimpleEdit(id As Integer, data As Date, entrata As Decimal, uscita As Decimal, Optional mov As Integer = 0, Optional pren As Decimal = 0)
        ' Builds the optional SET fragments. For example, mov 5 with pren 0 gives ",
        ' Movimento=@m"; mov 0 with pren 20 gives ", Prenotazioni=@pren".
        Dim c = ""
        If mov > 0 Then c = ", Movimento=@m"

        If pren <> 0 Then c = c + ", Prenotazioni=@pren"

        Dim cmd As New Data.SqlServerCe.SqlCeCommand("UPDATE Movimento SET Data=@data, Entrata=@entrata,Uscita=@uscita " & c & " WHERE ID=@id", New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        Try
            With cmd.Parameters
                .AddWithValue("@data", data)
                .AddWithValue("@entrata", entrata)
                .AddWithValue("@uscita", uscita)

                ' Parameters are added under the same tests that built the fragment, so every
                ' placeholder in the SQL has a value.
                If pren <> 0 Then .AddWithValue("@pren", pren)

                If mov > 0 Then .AddWithValue("@m", mov)

                .AddWithValue("@id", id)
            End With
            Dim interf As New dbInterface.dbInterface
            interf.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub
    ''' <summary>
    ''' Loads the movement linked to an incasso into this object. With no match the object stays as
    ''' it was, and with several matches the last row read wins. Cliente and idBors are not loaded.
    ''' </summary>
    Sub CaricaDati(idAcq As Integer)
        Dim dbItf As New dbInterface.dbInterface()
        Dim querystring As String = "SELECT Movimento.* FROM Movimento WHERE idIncasso=@id"
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@id", idAcq)
        Try
            Dim dt As DataTable = dbItf.ConvertSqlCeToInterfaceDataTable(cmd)
            ' Values are converted implicitly from the row. A DBNull in any column throws part way
            ' through, and the Catch leaves the object half filled.
            For Each row As DataRow In dt.Rows
                Me.ID = row.Item("ID")
                Me.Tipo = row.Item("Tipo")
                Me.Data = row.Item("Data")
                Me.pw = row.Item("Movimento")
                Me.Operazione = row.Item("Operazione")
                Me.Entrata = row.Item("Entrata")
                Me.Uscita = row.Item("Uscita")
                Me.Saldo = row.Item("Saldo")
                ' Only the incasso ID is known here; the rest of the Acquisto stays at its
                ' defaults.
                Me.Incasso = New Acquisto With {.ID = row.Item("idIncasso")}
                Me.CoB = row.Item("CoB")
                Me.sCassa = row.Item("sCassa")
                Me.sBanca = row.Item("sBanca")
                Me.sTotale = row.Item("sTotale")
                Me.Prenotazione = row.Item("Prenotazioni")
                Me.nRicevuta = row.Item("nRic")
                Me.movFin = row.Item("movFin")
                Me.cf = row.Item("cf")
                Me.centro = row.Item("centro")
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
    ''' <summary>
    ''' Same loading as CaricaDati but keyed on the primary key, so at most one row is expected.
    ''' </summary>
    Sub CaricaDatiID(id As Integer)
        Dim dbItf As New dbInterface.dbInterface()
        Dim querystring As String = "SELECT Movimento.* FROM Movimento WHERE ID=@id"
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@id", id)
        Try
            Dim dt As DataTable = dbItf.ConvertSqlCeToInterfaceDataTable(cmd)
            For Each row As DataRow In dt.Rows
                Me.ID = row.Item("ID")
                Me.Tipo = row.Item("Tipo")
                Me.Data = row.Item("Data")
                Me.pw = row.Item("Movimento")
                Me.Operazione = row.Item("Operazione")
                Me.Entrata = row.Item("Entrata")
                Me.Uscita = row.Item("Uscita")
                Me.Saldo = row.Item("Saldo")
                Me.Incasso = New Acquisto With {.ID = row.Item("idIncasso")}
                Me.CoB = row.Item("CoB")
                Me.sCassa = row.Item("sCassa")
                Me.sBanca = row.Item("sBanca")
                Me.sTotale = row.Item("sTotale")
                Me.Prenotazione = row.Item("Prenotazioni")
                Me.nRicevuta = row.Item("nRic")
                Me.movFin = row.Item("movFin")
                Me.cf = row.Item("cf")
                Me.centro = row.Item("centro")
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the visible ledger rows of the current centro with display columns computed in SQL.
    ''' filtro is appended to the WHERE clause as it stands, so it must be empty or start with a
    ''' space and a condition such as " AND ...".
    ''' </summary>
    Function ReturnDT(Optional Data1? As Date = Nothing, Optional Data2? As Date = Nothing, Optional filtro As String = "")
        ' Direction comes from the shared ordinamentoPrimaNotaDesc setting and applies to both
        ' Data and ID, so rows on the same day keep insertion order.
        Dim ordinamento = "DESC"
        If ordinamentoPrimaNotaDesc = False Then
            ordinamento = "ASC"
        End If
        Dim filtrodata As String = String.Empty
        ' Picks the date filter from which bounds are present. Both bounds give BETWEEN
        ' (inclusive), only Data1 gives >=, only Data2 gives <=, and neither gives no date filter.
        ' The parameter blocks below repeat the same tests so each placeholder gets a value.
        If IsNothing(Data1) = False And IsNothing(Data2) = False Then
            filtrodata = " AND Movimento.Data BETWEEN @data1 AND @data2 "
        End If
        If (IsNothing(Data1) = False And IsNothing(Data2) = True) Then
            filtrodata = " AND Movimento.Data >= @data1 "
        End If
        If (IsNothing(Data1) = True And IsNothing(Data2) = False) Then
            filtrodata = " AND Movimento.Data <= @data2 "
        End If
        Dim dt = New DataTable
        ' DescOp takes the first CASE branch that matches. A row with movFin True and idIncasso 7
        ' reads 'GIROCONTO', not 'RICAVO DA GEST. INCASSI'. CB is 'C' or 'B' from the movement's
        ' or the account's CoB when an amount is non-zero, and 'P' for booking-only rows. The
        ' INNER JOIN drops movements whose account ID matches no PianoDeiConti row. The 0.01
        ' columns are the same constant on every row.
        Dim querystring As String = "SELECT Movimento.Tipo, Movimento.Data, CASE WHEN Movimento.Cliente = '' THEN Cliente.Nome + ' ' + Cliente.Cognome ELSE Movimento.Cliente END AS Cliente, CASE WHEN Movimento.movFin = 'True' THEN 'GIROCONTO' WHEN idIncasso > 0 THEN 'RICAVO DA GEST. INCASSI' WHEN Movimento.Tipo = 0 AND Movimento.idIncasso = 0 AND PianoDeiConti.AttPass='0' THEN 'RICAVO PRIMA NOTA' WHEN (Movimento.Tipo = '1' AND Movimento.movFin = 'False' AND PianoDeiConti.AttPass='0') THEN 'COSTO' WHEN PianoDeiConti.AttPass = '1' THEN 'MOV. FIN. ATTIVO' WHEN PianoDeiConti.AttPass = '2' THEN 'MOV. FIN. PASSIVO' END AS DescOp,  CASE WHEN Entrata=0 AND Uscita=0 AND Prenotazioni <> 0 THEN 'Prenotazioni' ELSE PianoDeiConti.Testo END AS Movimento2, Movimento.Movimento, Movimento.Operazione, Acq.Pagamento, Movimento.Entrata, Movimento.Uscita, Movimento.Prenotazioni, Movimento.Saldo, Movimento.idIncasso, Movimento.ID, Movimento.CoB, PianoDeiConti.CoB AS CoB2, 0.01 AS sBanca, 0.01 AS sCassa, 0.01 AS sPrenotazioni, 0.01 AS sTotale, CASE WHEN Movimento.nRic <> '' THEN Movimento.nRic ELSE Acq.nRicevuta END AS nRicevuta, progrFattura.num as NFatt, CASE WHEN (Movimento.CoB = '1' or PianoDeiConti.CoB='1') AND (Entrata > 0 OR Uscita > 0) THEN 'C' WHEN (Movimento.CoB = '2' or PianoDeiConti.CoB='2') AND (Entrata > 0 OR Uscita > 0) THEN 'B' WHEN Entrata=0 AND Uscita=0 AND Prenotazioni<>0 THEN 'P' ELSE '' END AS CB, Movimento.movFin, PianoDeiConti.Tipo AS tipopiano, Movimento.cf, Borsellino.pagamento AS pagBors FROM Movimento INNER JOIN PianoDeiConti ON PianoDeiConti.ID = Movimento.Movimento  LEFT OUTER JOIN Acq ON Movimento.idIncasso  = Acq.ID LEFT OUTER JOIN progrFattura ON progrFattura.idAcq = Acq.ID LEFT OUTER JOIN Cliente ON Acq.ID_Cliente=Cliente.ID LEFT OUTER JOIN Borsellino ON Movimento.idBors=Borsellino.ID WHERE Movimento.centro=@centro AND Movimento.DEL='False' " & filtrodata & filtro & " ORDER BY Movimento.Data " & ordinamento & ", Movimento.ID " & ordinamento
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)

        If IsNothing(Data1) = False And IsNothing(Data2) = False Then
            cmd.Parameters.AddWithValue("@data1", Data1)
            cmd.Parameters.AddWithValue("@data2", Data2)
        End If
        If (IsNothing(Data1) = False And IsNothing(Data2) = True) Then
            cmd.Parameters.AddWithValue("@data1", Data1)
        End If
        If (IsNothing(Data1) = True And IsNothing(Data2) = False) Then
            cmd.Parameters.AddWithValue("@data2", Data2)
        End If
        Try
            dt = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
        Return dt
    End Function
    Function ReturnDTDatoAcq(idacq As Integer, Optional filtro As String = "")
        Dim dt = New DataTable
        ' Here idIncasso is joined to Acquisti.ID, and Acq is reached through Acquisti.ID_Acq.
        ' Rows missing from either table are dropped by the inner joins.
        Dim querystring As String = "SELECT Movimento.Tipo, Movimento.Data, PianoDeiConti.Testo AS Movimento2, Movimento.Movimento, Movimento.Operazione, Movimento.Entrata, Movimento.Uscita, Movimento.Saldo, Movimento.idIncasso, Movimento.ID, Movimento.CoB, 0.01 AS sBanca, 0.01 AS sCassa, 0.01 AS sTotale, Acq.ID AS  ID_Acq FROM Movimento INNER JOIN PianoDeiConti ON PianoDeiConti.ID = Movimento.Movimento INNER JOIN Acquisti ON Acquisti.ID = Movimento.idIncasso INNER JOIN Acq ON Acquisti.ID_Acq = Acq.ID WHERE Movimento.centro=@centro AND Movimento.DEL='False' AND Movimento.idIncasso = @id" & filtro & " ORDER BY Movimento.Data ASC, Movimento.ID ASC"
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        cmd.Parameters.AddWithValue("@id", idacq)
        Try
            dt = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Lists all movements of the centro, including those marked DEL='True'. Here filtro is a Tipo
    ''' value passed as a parameter, not SQL: "1" keeps only Uscita rows, and "" keeps all.
    ''' </summary>
    Function ReturnDTConEliminati(Optional filtro As String = "")
        Dim dt = New DataTable
        Dim querystring As String = "SELECT Movimento.Tipo, Movimento.Data, PianoDeiConti.Testo AS Movimento2, Movimento.Movimento, Movimento.Operazione, Movimento.Entrata, Movimento.Uscita, Movimento.Saldo, Movimento.idIncasso, Movimento.ID, Movimento.CoB, 0 AS sBanca, 0 AS sCassa, 0 AS sTotale FROM Movimento INNER JOIN PianoDeiConti ON PianoDeiConti.ID = Movimento.Movimento WHERE Movimento.centro=@centro "
        ' The clause and its parameter are added under the same test, so @tipo exists exactly when
        ' it is referenced.
        If filtro <> "" Then querystring = querystring & " AND Tipo=@tipo"
        querystring = querystring & " ORDER BY Movimento.Data ASC, Movimento.ID ASC"
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        If filtro <> "" Then cmd.Parameters.AddWithValue("@tipo", filtro)
        Try
            dt = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Same columns and ordering as ReturnDT, but both dates are required and the range is
    ''' inclusive.
    ''' </summary>
    Function ReturnDTIntervallo(Data1 As Date, Data2 As Date, Optional filtro As String = "")
        Dim ordinamento = "DESC"
        If ordinamentoPrimaNotaDesc = False Then
            ordinamento = "ASC"
        End If
        Dim dt = New DataTable
        ' ORDER BY follows filtro directly. A non-empty filtro must therefore end with a space as
        ' well as start with one, while an empty one relies on the space after @data2.
        Dim querystring As String = "SELECT Movimento.Tipo, Movimento.Data, CASE WHEN Movimento.Cliente = '' THEN Cliente.Nome + ' ' + Cliente.Cognome ELSE Movimento.Cliente END AS Cliente, CASE WHEN Movimento.movFin = 'True' THEN 'GIROCONTO' WHEN idIncasso > 0 THEN 'RICAVO DA GEST. INCASSI' WHEN Movimento.Tipo = 0 AND Movimento.idIncasso = 0 AND PianoDeiConti.AttPass='0' THEN 'RICAVO PRIMA NOTA' WHEN (Movimento.Tipo = '1' AND Movimento.movFin = 'False' AND PianoDeiConti.AttPass='0') THEN 'COSTO' WHEN PianoDeiConti.AttPass = '1' THEN 'MOV. FIN. ATTIVO' WHEN PianoDeiConti.AttPass = '2' THEN 'MOV. FIN. PASSIVO' END AS DescOp, CASE WHEN Entrata=0 AND Uscita=0 AND Prenotazioni <> 0 THEN 'Prenotazioni' ELSE PianoDeiConti.Testo END AS Movimento2, Movimento.Movimento, Movimento.Operazione, Acq.Pagamento, Movimento.Entrata, Movimento.Uscita, Movimento.Prenotazioni, Movimento.Saldo, Movimento.idIncasso, Movimento.ID, Movimento.CoB, PianoDeiConti.CoB AS CoB2, 0.01 AS sBanca, 0.01 AS sCassa, 0.01 AS sPrenotazioni, 0.01 AS sTotale,  CASE WHEN Movimento.nRic <> '' THEN Movimento.nRic ELSE Acq.nRicevuta END AS nRicevuta, progrFattura.num as NFatt, CASE WHEN (Movimento.CoB = '1' or PianoDeiConti.CoB='1') AND (Entrata > 0 OR Uscita > 0) THEN 'C' WHEN (Movimento.CoB = '2' or PianoDeiConti.CoB='2') AND (Entrata > 0 OR Uscita > 0) THEN 'B' WHEN Entrata=0 AND Uscita=0 AND Prenotazioni<>0 THEN 'P' ELSE '' END AS CB, Movimento.movFin,  PianoDeiConti.Tipo AS tipopiano, movimento.cf, Borsellino.pagamento AS pagBors " &
            " FROM Movimento INNER JOIN PianoDeiConti ON PianoDeiConti.ID = Movimento.Movimento LEFT OUTER JOIN Acq ON Movimento.idIncasso = Acq.ID LEFT OUTER JOIN progrFattura ON progrFattura.idAcq = Acq.ID LEFT OUTER JOIN Cliente ON Acq.ID_Cliente=Cliente.ID LEFT OUTER JOIN Borsellino ON Movimento.idBors=Borsellino.ID WHERE Movimento.centro = @centro and Movimento.DEL='False' AND Movimento.Data BETWEEN @data1 AND @data2 " & filtro & "ORDER BY Movimento.Data " & ordinamento & ", Movimento.ID " & ordinamento
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        cmd.Parameters.AddWithValue("@data1", Data1)
        cmd.Parameters.AddWithValue("@data2", Data2)
        Try
            dt = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Returns sCassa and sBanca of every visible movement of the centro, newest first. Row 0 is
    ''' the latest by Data and then by ID, and the table is empty when there are none.
    ''' </summary>
    Function returnSaldoUltimoMovimento() As DataTable
        Dim dt As New DataTable
        Dim querystring As String = "SELECT sCassa,sBanca FROM Movimento WHERE DEL='False' AND Movimento.centro=@centro ORDER BY Movimento.Data DESC, Movimento.ID DESC"
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        Try
            dt = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Net amount (Entrata minus Uscita) posted to one account within one calendar year. For
    ''' example, Entrata 100 with two Uscita rows of 30 and 50 gives 20. With no rows, SUM yields
    ''' NULL and the result stays 0.
    ''' </summary>
    Function ReturnSaldoDatoPianoDeiConti(pianodeiconti As Integer, Optional annoRif As Integer = 0) As Decimal
        ReturnSaldoDatoPianoDeiConti = 0
        Dim dbItf As New dbInterface.dbInterface()
        Dim anno = annoRif
        ' annoRif 0 means the current year.
        If annoRif = 0 Then
            anno = Today.Year
        End If
        ' anno is an integer, so the quoted year in the SQL holds only its digits.
        Dim querystring As String = "SELECT SUM(Entrata - Uscita) AS SALDO FROM Movimento WHERE Movimento.centro=@centro and Movimento=@m AND DEL='False' AND DATEPART(YEAR, Data) = '" & anno & "'"
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        cmd.Parameters.AddWithValue("@m", pianodeiconti)
        Try
            Dim ds As DataTable = dbItf.ConvertSqlCeToInterfaceDataTable(cmd)
            For Each row As DataRow In ds.Rows
                ' The single SUM row is NULL when nothing matched, which is why the default is
                ' kept in that case.
                If IsDBNull(row.Item(0)) = False Then
                    ReturnSaldoDatoPianoDeiConti = row.Item(0)
                End If
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function
    ''' <summary>
    ''' Net balance of a financial account over all dates. If the ID is the shared cash or bank
    ''' account, movements with cf 0 but the matching CoB are counted too, so unassigned cash or
    ''' bank movements land on those accounts.
    ''' </summary>
    Function ReturnSaldoDatoPianoDeiContiFinanziari(pianodeiconti As Integer) As Decimal
        Dim dbItf As New dbInterface.dbInterface()
        Dim cb = ""
        ' Bank is tested second, so if both shared IDs were equal the bank code would win.
        If pianodeiconti = dtPublic._idCassaPublic Then
            cb = "1"
        End If
        If pianodeiconti = dtPublic._idBancaPublic Then
            cb = "2"
        End If
        Dim querystring As String = "SELECT SUM(Entrata - Uscita) AS SALDO FROM Movimento WHERE Movimento.centro=@centro AND cf=@m AND DEL='False'"
        ' cb is only ever "1" or "2" here, which is why it is written into the SQL text.
        If cb <> "" Then
            querystring = "SELECT SUM(Entrata - Uscita) AS SALDO FROM Movimento WHERE Movimento.centro=@centro AND (cf=@m or (CoB='" & cb & "' and cf=0))  AND DEL='False' "
        End If
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        cmd.Parameters.AddWithValue("@m", pianodeiconti)
        Try
            Dim ds As DataTable = dbItf.ConvertSqlCeToInterfaceDataTable(cmd)
            For Each row As DataRow In ds.Rows
                If IsDBNull(row.Item(0)) = False Then
                    ReturnSaldoDatoPianoDeiContiFinanziari = row.Item(0)
                End If
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function
    ''' <summary>
    ''' Net balance of every visible movement with the given CoB (1 cash, 2 bank). The result is 0
    ''' when there are none, because a Decimal function result starts at 0.
    ''' </summary>
    Function ReturnSaldoCassaBanca(cob As Integer) As Decimal
        Dim dbItf As New dbInterface.dbInterface()
        Dim querystring As String = "SELECT SUM(Entrata - Uscita) AS SALDO FROM Movimento WHERE Movimento.centro=@centro AND CoB=@m AND DEL='False'"
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        cmd.Parameters.AddWithValue("@m", cob)
        Try
            Dim ds As DataTable = dbItf.ConvertSqlCeToInterfaceDataTable(cmd)
            For Each row As DataRow In ds.Rows
                If IsDBNull(row.Item(0)) = False Then
                    ReturnSaldoCassaBanca = row.Item(0)
                End If
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function
    ''' <summary>
    ''' Same as the single-argument overload, counting only movements on days before datafiltro.
    ''' DATEADD(dd, 0, DATEDIFF(dd, 0, Data)) cuts Data to midnight. With a midnight datafiltro, a
    ''' movement at 18:00 on that day truncates to a value that is not less than datafiltro and is
    ''' left out. If datafiltro carries a time, that day's movements are counted.
    ''' </summary>
    Function ReturnSaldoDatoPianoDeiContiFinanziari(pianodeiconti As Integer, datafiltro As Date) As Decimal
        Dim dbItf As New dbInterface.dbInterface()
        Dim cb = ""
        If pianodeiconti = dtPublic._idCassaPublic Then
            cb = "1"
        End If
        If pianodeiconti = dtPublic._idBancaPublic Then
            cb = "2"
        End If
        ' Without a cash or bank code only cf decides which rows count.
        Dim querystring As String = "SELECT SUM(Entrata - Uscita) AS SALDO FROM Movimento WHERE Movimento.centro=@centro AND cf=@m AND DEL='False' AND DATEADD(dd, 0, DATEDIFF(dd, 0, Data)) < @data"
        If cb <> "" Then
            querystring = "SELECT SUM(Entrata - Uscita) AS SALDO FROM Movimento WHERE Movimento.centro=@centro AND (cf=@m or (CoB='" & cb & "' and cf=0))  AND DEL='False' AND DATEADD(dd, 0, DATEDIFF(dd, 0, Data)) < @data"
        End If
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        cmd.Parameters.AddWithValue("@m", pianodeiconti)
        cmd.Parameters.AddWithValue("@data", datafiltro)
        Try
            Dim ds As DataTable = dbItf.ConvertSqlCeToInterfaceDataTable(cmd)
            For Each row As DataRow In ds.Rows
                If IsDBNull(row.Item(0)) = False Then
                    ReturnSaldoDatoPianoDeiContiFinanziari = row.Item(0)
                End If
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function
    ''' <summary>
    ''' Opening cash or bank balance before datafiltro, with the same day-truncation rule as the
    ''' dated financial overload.
    ''' </summary>
    Function ReturnSaldoCassaBanca(cob As Integer, datafiltro As Date) As Decimal
        Dim dbItf As New dbInterface.dbInterface()
        Dim querystring As String = "SELECT SUM(Entrata - Uscita) AS SALDO FROM Movimento WHERE Movimento.centro=@centro AND CoB=@m AND DEL='False' AND DATEADD(dd, 0, DATEDIFF(dd, 0, Data)) < @data"
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        cmd.Parameters.AddWithValue("@data", datafiltro)
        cmd.Parameters.AddWithValue("@m", cob)
        Try
            Dim ds As DataTable = dbItf.ConvertSqlCeToInterfaceDataTable(cmd)
            For Each row As DataRow In ds.Rows
                If IsDBNull(row.Item(0)) = False Then
                    ReturnSaldoCassaBanca = row.Item(0)
                End If
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function
    ''' <summary>
    ''' Removes every row of Movimento for every centro, including rows already marked deleted, with
    ''' no WHERE clause.
    ''' </summary>
    Sub ResetPrimaNota()
        Dim cmd As New Data.SqlServerCe.SqlCeCommand("Delete FROM Movimento", New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        Try
            Dim interf As New dbInterface.dbInterface
            interf.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub
    ''' <summary>
    ''' Sum of booking amounts on days before datafiltro for the current centro; 0 when none match.
    ''' </summary>
    Function ReturnSaldoPrenotati(datafiltro As Date) As Decimal
        Dim dbItf As New dbInterface.dbInterface()
        Dim querystring As String = "SELECT SUM(Prenotazioni) AS SALDO FROM Movimento WHERE Movimento.centro=@centro AND DEL='False' AND DATEADD(dd, 0, DATEDIFF(dd, 0, Data)) < @data"
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        cmd.Parameters.AddWithValue("@data", datafiltro)
        Try
            Dim ds As DataTable = dbItf.ConvertSqlCeToInterfaceDataTable(cmd)
            For Each row As DataRow In ds.Rows
                If IsDBNull(row.Item(0)) = False Then
                    ReturnSaldoPrenotati = row.Item(0)
                End If
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function
    ''' <summary>
    ''' Sum of all visible booking amounts for the current centro.
    ''' </summary>
    Function ReturnSaldoPrenotati() As Decimal
        ReturnSaldoPrenotati = 0
        Dim dbItf As New dbInterface.dbInterface()
        Dim querystring As String = "SELECT SUM(Prenotazioni) AS SALDO FROM Movimento WHERE Movimento.centro=@centro AND DEL='False'"
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        Try
            Dim ds As DataTable = dbItf.ConvertSqlCeToInterfaceDataTable(cmd)
            For Each row As DataRow In ds.Rows
                If IsDBNull(row.Item(0)) = False Then
                    ReturnSaldoPrenotati = row.Item(0)
                End If
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function

    ''' <summary>
    ''' New accounts get DEL False, LANG '0', Saldo 0 and Modificabile True, so ReturnDTPianoConti
    ''' lists them and ReturnIDCassaBanca, which needs Modificabile False, never returns them.
    ''' attpass and cob default to 0.
    ''' </summary>
    Sub InsertPianoConti(value As String, tipo As PianoConti, Optional attpass As Integer = 0, Optional cob As Integer = 0)
        Dim cmd As New Data.SqlServerCe.SqlCeCommand("INSERT INTO PianoDeiConti(Testo,Tipo,DEL,LANG,Saldo,Modificabile,AttPass,CoB,centro) VALUES (@testo,@tipo,'False','0','0','True',@attpass,@cob,@centro)", New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@testo", value)
        cmd.Parameters.AddWithValue("@attpass", attpass)
        cmd.Parameters.AddWithValue("@tipo", CInt(tipo))
        cmd.Parameters.AddWithValue("@cob", cob)
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        Try
            Dim interf As New dbInterface.dbInterface
            interf.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub
    ''' <summary>
    ''' Logical delete only; existing movements keep their account ID and still join to the row in
    ''' the ledger queries.
    ''' </summary>
    Sub DeletePianoConti(id As Integer)
        Dim cmd As New Data.SqlServerCe.SqlCeCommand("UPDATE PianoDeiConti SET DEL='True' WHERE ID=@id", New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@id", id)
        Try
            Dim interf As New dbInterface.dbInterface
            interf.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub
    ''' <summary>
    ''' CoB is always rewritten, so omitting cob resets it to 0.
    ''' </summary>
    Sub UpdatePianoConti(id As Integer, value As String, Optional cob As Integer = 0)
        Dim cmd As New Data.SqlServerCe.SqlCeCommand("UPDATE PianoDeiConti SET Testo=@value, CoB =@cob WHERE ID=@id", New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@value", value)
        cmd.Parameters.AddWithValue("@cob", cob)
        cmd.Parameters.AddWithValue("@id", id)
        Try
            Dim interf As New dbInterface.dbInterface
            interf.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub
    ''' <summary>
    ''' Active accounts of one type for the current centro, limited to LANG '0'.
    ''' </summary>
    Function ReturnDTPianoConti(Tipo As PianoConti)
        Dim dt As New DataTable
        Dim querystring As String = "SELECT PianoDeiConti.* FROM PianoDeiConti WHERE centro=@centro AND (Tipo=@tipo) AND DEL = 'False' AND LANG='0'"
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        cmd.Parameters.AddWithValue("@tipo", CInt(Tipo))
        Try
            dt = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Reads the Saldo column stored on the account, which only AggiornaSaldo changes, and not a
    ''' sum over Movimento. The result is 0 when the ID does not exist.
    ''' </summary>
    Function ReturnSaldo(id As Integer) As Decimal
        ReturnSaldo = 0
        Dim dbItf As New dbInterface.dbInterface()
        Dim querystring As String = "SELECT PianoDeiConti.* FROM PianoDeiConti WHERE ID=@id"
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@id", id)
        Try
            Dim dt As DataTable = dbItf.ConvertSqlCeToInterfaceDataTable(cmd)
            For Each row As DataRow In dt.Rows
                ReturnSaldo = row.Item("Saldo")
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function
    ''' <summary>
    ''' Overwrites the stored account balance; nothing here recomputes it from the movements.
    ''' </summary>
    Sub AggiornaSaldo(saldo As Decimal, id As Integer)
        Dim cmd As New Data.SqlServerCe.SqlCeCommand("UPDATE PianoDeiConti SET Saldo=@saldo WHERE ID=@id", New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        Try
            With cmd.Parameters
                .AddWithValue("@saldo", saldo)
                .AddWithValue("@id", id)
            End With
            Dim interf As New dbInterface.dbInterface
            interf.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub
    ''' <summary>
    ''' CoB of the account, or 0 when the ID is not found. The same pattern serves
    ''' ReturnAttPassPianoConti for AttPass.
    ''' </summary>
    Function ReturnCobPianoConti(idPiano As Integer) As Integer
        Dim _return = 0
        Dim dbItf As New dbInterface.dbInterface()
        Dim querystring As String = "SELECT PianoDeiConti.* FROM PianoDeiConti WHERE (ID=@ID)"
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@ID", idPiano)
        Try
            Dim dt As DataTable = dbItf.ConvertSqlCeToInterfaceDataTable(cmd)
            For Each row As DataRow In dt.Rows
                _return = row.Item("CoB")
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        Return _return
    End Function
    Function ReturnAttPassPianoConti(idPiano As Integer) As Integer
        Dim _return = 0
        Dim dbItf As New dbInterface.dbInterface()
        Dim querystring As String = "SELECT PianoDeiConti.* FROM PianoDeiConti WHERE (ID=@ID)"
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@ID", idPiano)
        Try
            Dim dt As DataTable = dbItf.ConvertSqlCeToInterfaceDataTable(cmd)
            For Each row As DataRow In dt.Rows
                _return = row.Item("AttPass")
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        Return _return
    End Function
    ''' <summary>
    ''' Looks up an account ID by its text within the current centro, with no DEL filter, so deleted
    ''' accounts can match. The comparison is done by the database, not by Option Compare Text. With
    ''' duplicate texts the last row read wins, and 0 means not found.
    ''' </summary>
    Function ReturnIDPianoConti(Piano As String) As Integer
        Dim _return As Integer = 0
        Dim dbItf As New dbInterface.dbInterface()
        Dim querystring As String = "SELECT PianoDeiConti.* FROM PianoDeiConti WHERE centro=@centro AND (Testo=@ID)"
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        cmd.Parameters.AddWithValue("@ID", Piano)
        Try
            Dim dt As DataTable = dbItf.ConvertSqlCeToInterfaceDataTable(cmd)
            For Each row As DataRow In dt.Rows
                _return = row.Item("ID")
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        Return _return
    End Function
    ''' <summary>
    ''' Finds the built-in cash or bank account: it needs Modificabile 'False' and the CoB that
    ''' matches the name.
    ''' </summary>
    Function ReturnIDCassaBanca(Piano As String) As Integer
        Dim _return As Integer = 0
        Dim custom As Integer = 1
        ' Option Compare Text makes this test case-insensitive, so "banca" also picks code 2. Any
        ' other text picks 1.
        If Piano = "Banca" Then custom = 2
        Dim dbItf As New dbInterface.dbInterface()
        ' custom is 1 or 2, so it is written straight into the SQL text; Testo must also equal the
        ' given name.
        Dim querystring As String = "SELECT PianoDeiConti.* FROM PianoDeiConti WHERE centro=@centro AND (Testo=@name) AND (CoB='" & custom & "') and (Modificabile='False')"
        Dim cmd As New SqlCeCommand(querystring, New Data.SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        cmd.Parameters.AddWithValue("@name", Piano)
        Try
            Dim dt As DataTable = dbItf.ConvertSqlCeToInterfaceDataTable(cmd)
            For Each row As DataRow In dt.Rows
                _return = row.Item("ID")
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        Return _return
    End Function

End Class
