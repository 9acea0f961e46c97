Option Compare Text

Imports System.Data.SqlServerCe

''' <summary>
''' Each instance holds one row of the Acq table, and the methods read and write Acq, Acquisti and
''' progrFattura rows, most of them limited to the current centre. A row whose idAcq holds another
''' row's ID is a child of that parent row, and the balance methods add the children's Versato to
''' the parent. Methods that write set the shared _DtAcqPublic cache to Nothing, so the next reader
''' rebuilds it through ReturnDTTot. Under Option Compare Text, every String = or &lt;&gt;
''' comparison in this class ignores case.
''' </summary>
Public Class Acq
    Public Property ID As Integer
    Public Property Data As Date
    Public Property Totale As Decimal
    Public Property Sconto As Integer
    Public Property Versato As Decimal
    Public Property Pagato As Boolean
    Public Property Cliente As Cliente
    Public Property Pagamento As String
    Public Property Note As String
    Public Property IVA As Decimal
    Public Property Provvisorio As Boolean
    Public Property nRicevuta As String
    Public Property MagAggiornato As Boolean
    Public Property BLOGtxt As String
    ''' <summary>
    ''' Holds the parent row's ID as text, and an empty string marks a top-level row. Queries test
    ''' both NULL and '' when they look for top-level rows. DeleteLogico converts this value with
    ''' CInt, so on a child row it must hold a numeric ID.
    ''' </summary>
    Public Property idAcq As String = ""
    Public Property SoloPN As Boolean = False
    ''' <summary>
    ''' Stored in the valueAmicizia column. StringSaldoToday adds it to the Friend total for cash
    ''' payments and for any payment other than Prenotazioni or Borsellino virtuale.
    ''' </summary>
    Public Property AmiciziaValue As Decimal = 0
    Public Property idRegalato As Integer = 0
    Public Property fintoTotale As Decimal = 0
    Public Property totalbors As Boolean = False
    ''' <summary>
    ''' Defaults to 1 and LoadFromID fills it from the row. AddToDb writes CentroUtente.ID instead
    ''' of this value, and Update leaves the stored column as it is.
    ''' </summary>
    Public Property centro As Integer = 1
    Public Property idOp As Integer = 0
    Public Property idBorsellino As Integer = 0
    Public Property idBollo As String = ""

    ''' <summary>
    ''' Instance helper used by the methods that build SqlCeCommand objects directly (editDaBors,
    ''' SetAcquistoPadreNonPagato and the progrFattura methods). LoadFromID and ReturnTotaleCliente
    ''' declare a local conv that hides it.
    ''' </summary>
    Dim conv As New dbInterface.dbInterface

    Sub New()
    End Sub

    ''' <summary>
    ''' Sets only the values passed in. SoloPN, fintoTotale, totalbors, centro, idOp, idBorsellino
    ''' and idBollo keep their declared defaults. ID defaults to 0, and AddToDb does not write ID in
    ''' any case.
    ''' </summary>
    Sub New(ByVal data As Date, ByVal totale As Decimal, ByVal sconto As Integer, ByVal versato As Decimal, ByVal pagato As Boolean,
            ByVal cliente As Cliente, ByVal pagamento As String, ByVal note As String, ByVal iva As Decimal, ByVal nRic As String, Optional ByVal id As Integer = 0,
            Optional ByVal Provvisorio As Boolean = False, Optional ByVal _magAgg As Boolean = False, Optional ByVal _blogTxt As String = "", Optional ByVal _idAcq As String = "",
            Optional amiciziaValue As Decimal = 0, Optional idRegalato As Integer = 0)
        Me.ID = id
        Me.Data = data
        Me.Totale = totale
        Me.Sconto = sconto
        Me.Versato = versato
        Me.Pagato = pagato
        Me.Cliente = cliente
        Me.Pagamento = pagamento
        Me.Note = note
        Me.IVA = iva
        Me.Provvisorio = Provvisorio
        Me.nRicevuta = nRic
        Me.MagAggiornato = _magAgg
        Me.BLOGtxt = _blogTxt
        Me.idAcq = _idAcq
        Me.AmiciziaValue = amiciziaValue
        Me.idRegalato = idRegalato
    End Sub

    ''' <summary>
    ''' Inserts the instance as a new Acq row. Cliente must be assigned because its ID is read for
    ''' ID_Cliente, and the ID property is not written. The shared cache is cleared only when
    ''' svuotaDtPublic is True, so a caller that inserts several rows can clear it once with the
    ''' last insert.
    ''' </summary>
    Sub AddToDb(Optional svuotaDtPublic As Boolean = False)
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        ' serverMode picks a SqlClient connection built from the ModuloImpostazioni settings, or a
        ' SqlCe connection on ModuloAccesso.Conn. Most methods below open with this same block. If
        ' building the connection throws, CatchError reports it and cn stays unset, so the
        ' CreateCommand call further down raises to the caller.
        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try
        strSQL = "INSERT INTO Acq(Data,Totale,Sconto,Versato,Pagato,ID_Cliente,Pagamento,Note,IVA,Provvisorio,nRicevuta,MagAgg,BLOGtxt,idAcq,SoloPN,valueAmicizia,idRegalato,fintoTot,totalBors,centro,idOp,idBors, idBollo) " &
        "VALUES(@Data, @Totale, @Sconto, @Versato, @Pagato,@ID_Cliente,@Pagamento,@Note,@IVA,@Provvisorio,@nRic,@magAgg,@BLOGtxt,@idacq,@soloPN,@valueAmicizia,@idR,@fTot,@totBors,@centro,@idOp,@idBors, @idBollo)"
        ' The command is taken from cn so it belongs to the chosen provider and connection. The
        ' command object built in the setup block is replaced here and not used.
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Data", Data, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Totale", Totale, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Sconto", Sconto, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Versato", Versato, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Pagato", Pagato, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID_Cliente", Me.Cliente.ID, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Note", Note, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Pagamento", Pagamento, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@IVA", IVA, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Provvisorio", Provvisorio, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@nRic", nRicevuta, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@magAgg", MagAggiornato, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@BLOGtxt", BLOGtxt, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idAcq", idAcq, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@soloPN", SoloPN, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@valueAmicizia", AmiciziaValue, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idR", idRegalato, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@fTot", fintoTotale, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@totBors", totalbors, cmd))
        ' The centre written is the logged-in user's CentroUtente.ID, not the centro property of
        ' this instance.
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", CentroUtente.ID, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idOp", idOp, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idBors", idBorsellino, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idBollo", idBollo, cmd))
        Try
            convertitore.EseguiNonQuery(cmd)
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally
            ' This runs in Finally, so the cache is cleared even when the insert failed, provided
            ' the caller asked for it.
            If svuotaDtPublic Then _DtAcqPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Physically removes row id after dealing with its dependants, in this order: Acquisti lines
    ''' with ID_Acq = id are deleted (which clears both caches), child rows are soft-deleted through
    ''' Delete_idAcq, and then the row itself is deleted. Each step uses its own command with no
    ''' shared transaction. All three sit in one Try, so if a step throws, the later steps are
    ''' skipped and the earlier ones stay applied.
    ''' </summary>
    Sub Delete(ByVal id As Integer)
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        strSQL = "DELETE FROM Acq WHERE ID = @ID"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", id, cmd))
        Try
            Call DeleteAcquistiCollegati(id)
            Call Delete_idAcq(id)
            convertitore.EseguiNonQuery(cmd)
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally
            _DtAcqPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Sets DEL on every child row whose idAcq equals id and leaves row id untouched. The cache is
    ''' always cleared, even when DeleteLogico was called with _svuotaDtPublic set to False.
    ''' </summary>
    Sub Delete_idAcq(ByVal id As Integer)
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        ' idAcq is a text column compared with the integer parameter. For example, id 57 matches
        ' the children stored with idAcq '57'.
        strSQL = "UPDATE Acq SET DEL='True' WHERE idAcq = @ID"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", id, cmd))
        Try

            convertitore.EseguiNonQuery(cmd)
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally
            _DtAcqPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the Acquisti lines linked to purchase idacqa. Unless _svuotaDtPublic is False, it
    ''' clears both _DtAcqPublic and _DtAcquistiPublic, because the rows cached in both can change.
    ''' </summary>
    Friend Sub DeleteAcquistiCollegati(ByVal idacqa As Integer, Optional ByVal _svuotaDtPublic As Boolean = True)
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        strSQL = "DELETE FROM Acquisti WHERE ID_Acq = @ID"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", idacqa, cmd))
        Try
            convertitore.EseguiNonQuery(cmd)
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally
            If _svuotaDtPublic Then
                _DtAcqPublic = Nothing
                _DtAcquistiPublic = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites Totale with _nuovoTotale and sets Pagato and storno to True, leaving Versato as
    ''' it is. Saldo columns are computed elsewhere as gross minus Versato, so this changes them
    ''' too. For example, a new total of 0 with Versato 0 on a row with IVA 22 yields Saldo 0.
    ''' </summary>
    Sub storna(ByVal _nuovoTotale As Decimal, ByVal _id As Integer)
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        strSQL = "UPDATE Acq SET Totale=@tot, Pagato='True', storno='True' WHERE ID=@ID"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", _id, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@tot", _nuovoTotale, cmd))
        Try
            convertitore.EseguiNonQuery(cmd)
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally
            _DtAcqPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Writes the instance properties into row id. MagAgg, idAcq, SoloPN, centro, idOp and idBors
    ''' are not in the SET list, so they keep their stored values. Cliente must be assigned. The
    ''' usual sequence is LoadFromID, then change properties, then Update with the same id.
    ''' </summary>
    Sub Update(ByVal id As Integer, Optional ByVal _svuotaDtPublic As Boolean = True)
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        strSQL = "UPDATE Acq SET ID_Cliente=@ID_Cliente,Data=@Data,Totale=@Totale,Sconto=@Sconto, Versato=@Versato," &
        "Pagato=@Pagato, Pagamento=@Pagamento, Note=@Note, IVA=@IVA, Provvisorio=@Provvisorio," &
        " nRicevuta=@nRic, BLOGtxt=@BLOGtxt, valueAmicizia=@valueAmicizia, idRegalato=@idR, fintoTot=@fTot, totalBors=@totBors, idBollo=@idBollo WHERE ID=@ID"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", id, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Data", Data, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Totale", Totale, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Sconto", Sconto, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Versato", Versato, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Pagato", Pagato, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Note", Note, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Pagamento", Pagamento, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@IVA", IVA, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Provvisorio", Provvisorio, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID_Cliente", Me.Cliente.ID, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@nRic", nRicevuta, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@BLOGtxt", BLOGtxt, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@valueAmicizia", AmiciziaValue, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idR", idRegalato, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@fTot", fintoTotale, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@totBors", totalbors, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idBollo", idBollo, cmd))
        Try
            convertitore.EseguiNonQuery(cmd)
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally
            If _svuotaDtPublic Then _DtAcqPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The nRicevuta parameter hides the property of the same name, so the argument is written, not
    ''' the instance value. Only the receipt number of row id changes.
    ''' </summary>
    Sub UpdatenRicevuta(ByVal id As Integer, ByVal nRicevuta As String)
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        strSQL = "UPDATE Acq SET nRicevuta=@nRic WHERE ID=@ID"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", id, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@nRic", nRicevuta, cmd))

        Try
            convertitore.EseguiNonQuery(cmd)
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally
            _DtAcqPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Changes only the totalBors flag of row id and clears the cache.
    ''' </summary>
    Sub UpdateTotalBors(ByVal id As Integer, ByVal value As Boolean)
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        strSQL = "UPDATE Acq SET totalBors=@val WHERE ID=@ID"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", id, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@val", value, cmd))

        Try
            convertitore.EseguiNonQuery(cmd)
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally
            _DtAcqPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Changes only fintoTot of row id and clears the cache. Update also writes this column, from
    ''' the fintoTotale property.
    ''' </summary>
    Sub UpdateFintoTotale(ByVal id As Integer, ByVal fTot As Decimal)
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        strSQL = "UPDATE Acq SET fintoTot=@ftot WHERE ID=@ID"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", id, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ftot", fTot, cmd))

        Try
            convertitore.EseguiNonQuery(cmd)
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally
            _DtAcqPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Copies nRicevuta, Pagamento and idBollo from this instance into row _id. It builds a
    ''' SqlCeCommand directly and hands it to conv.ConvertSqlCeToInterface, so it skips the
    ''' serverMode setup block used elsewhere.
    ''' </summary>
    Sub editDaBors(_id As Integer)
        Dim cmd As New SqlCeCommand("update Acq set nRicevuta=@n, Pagamento=@p, idBollo=@b where id=@id", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@n", nRicevuta)
        cmd.Parameters.AddWithValue("@p", Pagamento)
        cmd.Parameters.AddWithValue("@b", idBollo)
        cmd.Parameters.AddWithValue("@id", _id)

        Try
            conv.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Call CatchError(ex)
        Finally
            _DtAcqPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Sets Pagato to False on row _id, whether or not that row is a parent. DeleteLogico calls it
    ''' to reopen the parent of a removed row.
    ''' </summary>
    Sub SetAcquistoPadreNonPagato(_id As Integer)
        Dim cmd As New SqlCeCommand("update Acq set Pagato='False' where id=@id", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@id", _id)

        Try
            conv.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Call CatchError(ex)
        Finally
            _DtAcqPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Soft-deletes row id. Its children are marked DEL first, then the row itself is marked, then
    ''' a parent is reset to unpaid. Delete_idAcq clears the cache on its own, so _svuotaDtPublic
    ''' controls only the final clear here.
    ''' </summary>
    Sub DeleteLogico(ByVal id As Integer, Optional ByVal _svuotaDtPublic As Boolean = True)
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        strSQL = "UPDATE Acq SET DEL='True' WHERE ID=@ID"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", id, cmd))


        Try
            Call Delete_idAcq(id)
            convertitore.EseguiNonQuery(cmd)

            ' The parent is taken from this instance's idAcq, not read from row id, so the
            ' instance must already describe that row (for example, loaded through LoadFromID).
            ' Example: with idAcq "42" and id 57, the children of 57 and row 57 get DEL, and row
            ' 42 gets Pagato False. With an empty idAcq, row 57 itself gets Pagato False. A
            ' non-numeric idAcq makes CInt throw after both updates have already run.
            If Me.idAcq <> String.Empty Then
                SetAcquistoPadreNonPagato(CInt(Me.idAcq))
            Else
                SetAcquistoPadreNonPagato(id)
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally
            If _svuotaDtPublic Then _DtAcqPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Loads row id from any centre, including rows marked DEL. If no row matches, the instance
    ''' keeps its current values.
    ''' </summary>
    Sub LoadFromID(ByVal id As Integer)
        Dim conv As New IxneTo.dbInterface.dbInterface
        Dim strsql As String = "SELECT [ID]
      ,[Data]
      ,[Totale]
      ,[Sconto]
      ,[Versato]
      ,[Pagato]
      ,[ID_Cliente]
      ,[Pagamento]
      ,[IVA]
      ,[Provvisorio]
      ,[nRicevuta]
      ,[DEL]
      ,[MagAgg]
      ,[idAcq]
      ,[SoloPN]
      ,[valueAmicizia]
      ,[idRegalato]
      ,[fintoTot]
      ,[totalBors]
      ,[centro]
      ,[idOp]
      ,[idBors]
      ,[idBollo]
      ,[storno]
      ,[Note]
      ,[BLOGTxt]
FROM Acq WHERE ID=@ID"
        Dim cmd As New SqlCeCommand(strsql, New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@ID", id)
        Try
            Dim dt As DataTable = conv.ConvertSqlCeToInterfaceDataTable(cmd)
            If dt.Rows.Count > 0 Then
                LoadFromID(dt.Rows(0))
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the properties from a row that has the Acq column names. ID, Data, Totale, Versato,
    ''' Pagato, Sconto, Pagamento, IVA and Provvisorio are assigned directly, so a DBNull in one of
    ''' them throws into CatchError and leaves the properties set before it. A null Note keeps the
    ''' previous Note, while the other nullable columns fall back to defaults. SoloPN and idOp are
    ''' not read.
    ''' </summary>
    Sub LoadFromID(ByVal reader As DataRow)
        Try
            ID = reader("ID")
            Data = reader("Data")
            Totale = reader("Totale")
            Versato = reader("Versato")
            Pagato = reader("Pagato")
            Sconto = reader("Sconto")
            Pagamento = reader("Pagamento")
            If Not IsDBNull(reader("Note")) Then Note = reader("Note")
            IVA = reader("IVA")
            Provvisorio = reader("Provvisorio")
            If Not IsDBNull(reader("nRicevuta")) Then
                nRicevuta = reader("nRicevuta")
            Else
                nRicevuta = ""
            End If
            ' Only the client ID is known here. The new Cliente has no other fields filled, so
            ' callers needing the client's details must load them separately.
            Me.Cliente = New Cliente With {.ID = reader("ID_Cliente")}
            If Not IsDBNull(reader("MagAgg")) Then MagAggiornato = reader("MagAgg") Else MagAggiornato = False
            If Not IsDBNull(reader("BLOGtxt")) Then BLOGtxt = reader("BLOGtxt") Else BLOGtxt = ""
            If Not IsDBNull(reader("valueAmicizia")) Then AmiciziaValue = reader("valueAmicizia") Else AmiciziaValue = 0
            If Not IsDBNull(reader("idRegalato")) Then idRegalato = reader("idRegalato") Else idRegalato = 0
            If Not IsDBNull(reader("fintoTot")) Then fintoTotale = reader("fintoTot") Else fintoTotale = 0
            If Not IsDBNull(reader("idAcq")) Then idAcq = reader("idAcq") Else idAcq = ""
            If Not IsDBNull(reader("totalBors")) Then totalbors = reader("totalBors") Else totalbors = False
            ' A row with no centre is treated as belonging to the current user's centre.
            If Not IsDBNull(reader("centro")) Then centro = reader("centro") Else centro = CentroUtente.ID
            If Not IsDBNull(reader("idBollo")) Then idBollo = reader("idBollo") Else idBollo = ""
            If Not IsDBNull(reader("idBors")) Then idBorsellino = reader("idBors") Else idBorsellino = 0
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the current centre's non-deleted purchases for display. Cliente is an inner join, so
    ''' rows whose client is missing are dropped. The self-join Acq_2 fetches the parent of each
    ''' child row, so a child shows its parent's total, description and receipt where its own are
    ''' missing. On error the empty table created below is returned.
    ''' </summary>
    Function ReturnDT(Optional ByVal filtro As String = "") As DataTable
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        Dim dt As New DataTable

        ' Totale is gross, using the parent's values for a child. For example, Totale 100 with IVA
        ' 22 gives 100 + 100*22/100 = 122. Acquisto falls back to the parent's BLOGtxt when the
        ' row's own text has zero length. nRicevuta1 prefers the parent's receipt whenever that
        ' receipt is not empty.
        strSQL = "SELECT        Acq.ID, Acq.Data, Cliente.Nome + ' ' + Cliente.Cognome AS Cliente, CASE WHEN Acq_2.Totale IS NULL " &
        "THEN Acq.Totale + Acq.Totale * Acq.IVA / 100 ELSE Acq_2.Totale + Acq_2.Totale * Acq_2.IVA / 100 END AS Totale, Acq.Sconto, Acq.Versato, Acq.ID_Cliente, " &
        "Acq.Provvisorio, CASE WHEN DATALENGTH(Acq.BLOGtxt) = 0 THEN CONVERT(NVARCHAR(4000), Acq_2.BLOGtxt) ELSE CONVERT(NVARCHAR(4000), Acq.BLOGtxt) END AS Acquisto, " &
        " Acq.idAcq, Acq.nRicevuta, CASE WHEN Acq_2.nRicevuta <> '' THEN Acq_2.nRicevuta ELSE Acq.nRicevuta END AS nRicevuta1 " &
        "FROM            Acq INNER JOIN " &
        "Cliente ON Cliente.ID = Acq.ID_Cliente LEFT OUTER JOIN " &
        "Acq AS Acq_2 ON Acq.idAcq = Acq_2.ID " &
        " WHERE     Acq.centro='" & ModuloAccesso.CentroUtente.ID & "' and (Acq.DEL = 'False') " & filtro & "ORDER BY DATEADD(dd, 0, DATEDIFF(dd, 0, Acq.Data)) DESC, Acq.nRicevuta DESC "
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text
        Try
            Dim dtto As DataTable = New IxneTo.dbInterface.dbInterface().RestituisciDataTable(cmd, da)
            ' The view sort uses the full Data value including time, so rows of one day are
            ' ordered by time before receipt number in the DefaultView. The SQL order sorted them
            ' by receipt within the day.
            dtto.DefaultView.Sort = "Data DESC, nRicevuta DESC"
            Return dtto
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally

        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Same query as ReturnDT, plus nomeCliente and cognCliente as separate columns. If the query
    ''' throws, the function reaches its end without a Return and gives back Nothing.
    ''' </summary>
    Function ReturnDTConNomeECognome(Optional ByVal filtro As String = "") As DataTable
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        Dim dt As DataTable

        strSQL = "SELECT        Acq.ID, Acq.Data, Cliente.Nome + ' ' + Cliente.Cognome AS Cliente, CASE WHEN Acq_2.Totale IS NULL " &
        "THEN Acq.Totale + Acq.Totale * Acq.IVA / 100 ELSE Acq_2.Totale + Acq_2.Totale * Acq_2.IVA / 100 END AS Totale, Acq.Sconto, Acq.Versato, Acq.ID_Cliente, " &
        "Acq.Provvisorio, CASE WHEN DATALENGTH(Acq.BLOGtxt) = 0 THEN CONVERT(NVARCHAR(4000), Acq_2.BLOGtxt) ELSE CONVERT(NVARCHAR(4000), Acq.BLOGtxt) END AS Acquisto, " &
        " Acq.idAcq, Acq.nRicevuta, CASE WHEN Acq_2.nRicevuta <> '' THEN Acq_2.nRicevuta ELSE Acq.nRicevuta END AS nRicevuta1, Cliente.Nome AS nomeCliente, Cliente.Cognome AS cognCliente " &
        "FROM            Acq INNER JOIN " &
        "Cliente ON Cliente.ID = Acq.ID_Cliente LEFT OUTER JOIN " &
        "Acq AS Acq_2 ON Acq.idAcq = Acq_2.ID " &
        " WHERE    Acq.centro='" & ModuloAccesso.CentroUtente.ID & "' and (Acq.DEL = 'False') " & filtro & "ORDER BY DATEADD(dd, 0, DATEDIFF(dd, 0, Acq.Data)) DESC, Acq.nRicevuta DESC "
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text
        Try
            dt = New IxneTo.dbInterface.dbInterface().RestituisciDataTable(cmd, da)
            dt.DefaultView.Sort = "Data DESC, nRicevuta DESC"
            Return dt
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally

        End Try
    End Function


    ''' <summary>
    ''' Returns the current centre's non-deleted top-level rows that are not SoloPN, oldest first.
    ''' Only idAcq exactly '' counts as top-level here. A NULL idAcq fails the equality test, so
    ''' those rows are left out. On error the result is Nothing.
    ''' </summary>
    Function ReturnEntireDT() As DataTable
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        Dim dt As DataTable

        strSQL = "SELECT Acq.* FROM Acq WHERE Acq.centro='" & ModuloAccesso.CentroUtente.ID & "' and Acq.DEL='False' AND Acq.idAcq = '' AND SoloPN='False' ORDER BY Data"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text
        Try
            dt = New IxneTo.dbInterface.dbInterface().RestituisciDataTable(cmd, da)
            Return dt
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Same columns and joins as ReturnDT, limited to Acq.Data between data1 and the adjusted
    ''' data2. filtro goes before a leading space and " ORDER BY", so it needs a leading AND but no
    ''' trailing space. If the query throws, dt is never assigned and Nothing is returned.
    ''' </summary>
    Function ReturnDTWithDateFilter(ByVal data1 As Date, ByVal data2 As Date, Optional filtro As String = "") As DataTable
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        Dim dt As DataTable

        strSQL = "SELECT        Acq.ID, Acq.Data, Cliente.Nome + ' ' + Cliente.Cognome AS Cliente, CASE WHEN Acq_2.Totale IS NULL " &
        "THEN Acq.Totale + Acq.Totale * Acq.IVA / 100 ELSE Acq_2.Totale + Acq_2.Totale * Acq_2.IVA / 100 END AS Totale, Acq.Sconto, Acq.Versato, Acq.ID_Cliente, " &
        "Acq.Provvisorio, CASE WHEN DATALENGTH(Acq.BLOGtxt) = 0 THEN CONVERT(NVARCHAR(4000), Acq_2.BLOGtxt) ELSE CONVERT(NVARCHAR(4000), Acq.BLOGtxt) END AS Acquisto, " &
        " Acq.idAcq, Acq.nRicevuta, CASE WHEN Acq_2.nRicevuta <> '' THEN Acq_2.nRicevuta ELSE Acq.nRicevuta END AS nRicevuta1 " &
        "FROM            Acq INNER JOIN " &
        "Cliente ON Cliente.ID = Acq.ID_Cliente LEFT OUTER JOIN " &
        "Acq AS Acq_2 ON Acq.idAcq = Acq_2.ID " &
        " WHERE Acq.centro='" & ModuloAccesso.CentroUtente.ID & "' and Acq.DEL='False' AND Acq.Data BETWEEN @data1 AND @data2 " & filtro & " ORDER BY DATEADD(dd, 0, DATEDIFF(dd, 0, Acq.Data)) DESC, Acq.nRicevuta DESC "
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@data1", data1, cmd))
        ' Example: data1 = 1 March 00:00 and data2 = 5 March give the range 1 March 00:00 through
        ' 6 March 00:00. BETWEEN includes both ends.
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@data2", DateAdd(DateInterval.Day, 1, data2), cmd)) 'data2 al giorno seguente in modo da prendere anche le 23.59.59

        Try
            dt = New IxneTo.dbInterface.dbInterface().RestituisciDataTable(cmd, da)
            dt.DefaultView.Sort = "Data DESC, nRicevuta DESC"
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally

        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns a client's purchases with Saldo = ROUND(gross - Versato, 2). For example, Totale
    ''' 100, IVA 22 and Versato 50 give 72. Cliente is a left join here and the name is built as
    ''' surname then first name, so rows with a missing client still appear with a NULL Cliente. On
    ''' error the result is Nothing.
    ''' </summary>
    Function ReturnDTClienteAcquisti(ByVal IDCliente As Integer, Optional viewAcconti As Boolean = True, Optional filterAmicizia As String = "",
                                     Optional _8Mesi As Boolean = True) As DataTable
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        Dim dt As DataTable
        Dim IDCLaput As String = "AND ID_Cliente=@ID_Cliente "
        ' The client clause is dropped only for 0, but the parameter is added only for a positive
        ' ID, so callers pass either 0 or a positive client ID.
        If IDCliente = 0 Then IDCLaput = "" 'se viene passato 0, non ci sara nessun filtro sul cliente

        strSQL = "SELECT Cliente.Cognome + ' ' + Cliente.Nome as Cliente, Acq.ID, Acq.Data, (Acq.Totale+(Acq.Totale*Acq.IVA)/100) AS Totale, " &
        " Acq.Sconto, Acq.Versato, Acq.Pagato, Acq.ID_Cliente, Acq.Pagamento, Acq.Note, Acq.IVA, Acq.Provvisorio, " &
        " ROUND((Acq.Totale+(Acq.Totale*Acq.IVA)/100)-Acq.Versato,2) AS Saldo, idAcq, Acq.storno, Acq.idBors " &
        "FROM Acq " &
        "left outer join Cliente ON Acq.ID_Cliente=Cliente.ID " &
        "WHERE Acq.centro='" & ModuloAccesso.CentroUtente.ID & "' and Acq.DEL='False' " & IDCLaput
        ' With viewAcconti False, child rows are removed and only rows with a NULL or empty idAcq
        ' remain.
        If viewAcconti = False Then strSQL &= " AND (Acq.idAcq IS NULL OR Acq.idAcq = '') "

        ' Any non-empty filterAmicizia turns this on, and its text is ignored. Rows paid as
        ' Prenotazioni stay only when they are top-level and their gross total still differs from
        ' Versato. For example, a top-level Prenotazioni row with gross 122 and Versato 122 is
        ' hidden.
        If filterAmicizia <> "" Then strSQL &= " AND (Acq.Pagamento <> 'Prenotazioni' OR (Acq.Pagamento='Prenotazioni' AND Acq.idAcq = '' AND (Acq.Totale+(Acq.Totale*Acq.IVA)/100) <> Acq.Versato))"

        ' Uses the database server's clock. Run on 15 October, it keeps rows dated after 15
        ' February of the same year.
        If _8Mesi Then strSQL &= " AND Acq.Data  > DATEADD(MONTH, -8, GETDATE()) "

        strSQL &= " ORDER BY Acq.Data"

        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text
        If IDCliente > 0 Then cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID_Cliente", IDCliente, cmd))
        Try
            dt = New IxneTo.dbInterface.dbInterface().RestituisciDataTable(cmd, da)
            Return dt
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns non-deleted purchases of every client in the current centre, with the same Totale
    ''' and Saldo columns as ReturnDTClienteAcquisti. If the query fails, CatchError runs, dt stays
    ''' unassigned and Nothing is returned.
    ''' </summary>
    Function ReturnDTClienteAcquistiAll(Optional viewAcconti As Boolean = True, Optional filtroProvvisorio As Boolean = False, Optional fltroProvvisorioFalse As Boolean = False,
                                         Optional plusWhere As String = "") As DataTable
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        Dim dt As DataTable

        strSQL = "SELECT Acq.ID, Acq.Data, (Acq.Totale+(Acq.Totale*Acq.IVA)/100) AS Totale, Acq.Sconto, Acq.Versato, Acq.Pagato, Acq.ID_Cliente, Acq.Pagamento, Acq.Note, Acq.IVA, Acq.Provvisorio, ROUND((Acq.Totale+(Acq.Totale*Acq.IVA)/100)-Acq.Versato,2) AS Saldo, idAcq " &
        "FROM Acq " &
        "WHERE Acq.centro='" & ModuloAccesso.CentroUtente.ID & "' and DEL='False' "
        If viewAcconti = False Then strSQL &= " AND (idAcq IS NULL OR idAcq = '') "
        ' filtroProvvisorio keeps only provisional rows and fltroProvvisorioFalse only final ones.
        ' Setting both adds both conditions and returns no rows.
        If filtroProvvisorio Then
            strSQL &= " AND (Provvisorio='True') "
        End If
        If fltroProvvisorioFalse Then
            strSQL &= " AND (Provvisorio='False') "
        End If
        ' plusWhere is appended raw before ORDER BY, so it must begin with AND. Values go into the
        ' SQL text as given.
        If plusWhere <> "" Then
            strSQL &= plusWhere
        End If

        strSQL &= " ORDER BY Data"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text
        Try
            dt = New IxneTo.dbInterface.dbInterface().RestituisciDataTable(cmd, da)
        Catch ex As Exception
            Call CatchError(ex, , "")
            Exit Try
        Finally

        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns a client's purchases left-joined to Appuntamento through ID_Acq. DISTINCT collapses
    ''' repeated appointment rows, but a purchase linked to appointments with different idPromo
    ''' values still appears once per idPromo. Purchases with no appointment have a NULL idPromo.
    ''' </summary>
    Function ReturnDTClienteAcquistiOuterJoinApp(ByVal IDCliente As Integer, Optional viewAcconti As Boolean = True) As DataTable
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        Dim dt As DataTable

        ' Note is converted to nvarchar without a length. In SQL Server that keeps only the first
        ' 30 characters of the note in this result.
        strSQL = "sELECT distinct Acq.ID, Acq.Data, (Acq.Totale+(Acq.Totale*Acq.IVA)/100) As Totale, Acq.Sconto, Acq.Versato, Acq.Pagato, Acq.ID_Cliente, Acq.Pagamento, convert(nvarchar,Acq.Note) As Note, Acq.IVA, Acq.Provvisorio, ROUND((Acq.Totale+(Acq.Totale*Acq.IVA)/100)-Acq.Versato,2) As Saldo, idAcq, Appuntamento.idPromo " &
        "FROM Acq left Outer Join Appuntamento On  Acq.ID=  Appuntamento.ID_Acq " &
        "WHERE Acq.centro='" & ModuloAccesso.CentroUtente.ID & "' and DEL='False' AND ID_Cliente=@ID_Cliente "
        If viewAcconti = False Then strSQL &= " AND (idAcq IS NULL OR idAcq = '') "
        strSQL &= " ORDER BY Data"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID_Cliente", IDCliente, cmd))
        Try
            dt = New IxneTo.dbInterface.dbInterface().RestituisciDataTable(cmd, da)
            Return dt
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Returns a client's non-deleted rows in the current centre. Totale here is the net amount,
    ''' while Saldo is ROUND(gross - Versato, 2). ReturnSaldoCliente, ReturnVersatoCliente and
    ''' ReturnSaldoClienteDatoAcq start from this table and check for Nothing, which is what comes
    ''' back when the query throws.
    ''' </summary>
    Function ReturnDTCliente(ByVal IDCliente As Integer, Optional filter As String = "") As DataTable
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        Dim dt As DataTable

        ' filter is placed directly before ORDER BY. A value ending in a closing parenthesis, such
        ' as " AND (idAcq=5 OR ID=5)", still forms valid SQL. A value ending in a word needs a
        ' trailing space.
        strSQL = "SELECT ID, Data, Totale, Sconto, Versato, Pagato, ID_Cliente, Pagamento, Note, IVA, Provvisorio, ROUND((Acq.Totale+(Acq.Totale*Acq.IVA)/100)-Acq.Versato,2) AS Saldo, Acq.idAcq " &
        "FROM Acq WHERE Acq.centro='" & ModuloAccesso.CentroUtente.ID & "' and DEL='False' AND ID_Cliente=@ID_Cliente " & filter & "ORDER BY Data"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID_Cliente", IDCliente, cmd))

        Try
            dt = New IxneTo.dbInterface.dbInterface().RestituisciDataTable(cmd, da)
            Return dt
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Returns a client's purchases with their appointments. It keeps purchases that have no
    ''' appointment or an appointment dated before _date. A purchase with several earlier
    ''' appointments yields one row per appointment, because Expr1 (the appointment ID) differs
    ''' between them. A purchase whose appointments are all on or after _date is left out.
    ''' </summary>
    Function ReturnDTClienteWithIDeDataApp(ByVal IDCliente As Integer, ByVal _date As Date) As DataTable
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        Dim dt As DataTable

        strSQL = "SELECT DISTINCT Acq.ID, Acq.Data, Acq.Totale, Acq.Sconto, Acq.Versato, Acq.Pagato, Acq.ID_Cliente, Acq.Pagamento, CONVERT(NVARCHAR,Acq.Note) AS Note, Acq.IVA, Acq.Provvisorio, ROUND(Acq.Totale + Acq.Totale * Acq.IVA / 100 - Acq.Versato, 2) AS Saldo, " &
        "Acq.idAcq, Appuntamento.ID AS Expr1, Appuntamento.Data AS Expr2 " &
        "FROM            Acq LEFT OUTER JOIN " &
        "Appuntamento ON Appuntamento.ID_Acq = Acq.ID " &
        "WHERE Acq.centro='" & ModuloAccesso.CentroUtente.ID & "' and (Acq.DEL = 'False') AND (Acq.ID_Cliente = @ID_Cliente) AND (Appuntamento.Data < @data OR " &
        "Appuntamento.Data IS NULL ) ORDER BY Acq.Data"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID_Cliente", IDCliente, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@data", _date, cmd))
        Try
            dt = New IxneTo.dbInterface.dbInterface().RestituisciDataTable(cmd, da)
            Return dt
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally

        End Try
    End Function


    ''' <summary>
    ''' Same columns as ReturnDTCliente, limited to Provvisorio 'False'. If the query throws, the
    ''' result is Nothing.
    ''' </summary>
    Function ReturnDTClienteNonProvvisorio(ByVal IDCliente As Integer) As DataTable
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        Dim dt As DataTable

        strSQL = "SELECT ID, Data, Totale, Sconto, Versato, Pagato, ID_Cliente, Pagamento, Note, IVA, Provvisorio, ROUND((Acq.Totale+(Acq.Totale*Acq.IVA)/100)-Acq.Versato,2) AS Saldo, Acq.idAcq " &
        "FROM Acq WHERE Acq.centro='" & ModuloAccesso.CentroUtente.ID & "' and DEL='False' AND ID_Cliente=@ID_Cliente AND Provvisorio ='False' ORDER BY Data"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID_Cliente", IDCliente, cmd))
        Try
            dt = New IxneTo.dbInterface.dbInterface().RestituisciDataTable(cmd, da)
        Catch ex As Exception
            Call CatchError(ex, , "")
            Exit Try
        Finally

        End Try
        Return dt
    End Function

    ''' <summary>
    ''' The provisional counterpart of ReturnDTClienteNonProvvisorio. Its result has no idAcq
    ''' column, so it cannot be passed to the balance methods that select on idAcq.
    ''' </summary>
    Function ReturnDTClienteProvvisorio(ByVal IDCliente As Integer) As DataTable
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        Dim dt As DataTable

        strSQL = "SELECT ID, Data, Totale, Sconto, Versato, Pagato, ID_Cliente, Pagamento, Note, IVA, Provvisorio, ROUND((Acq.Totale+(Acq.Totale*Acq.IVA)/100)-Acq.Versato,2) AS Saldo " &
        "FROM Acq WHERE Acq.centro='" & ModuloAccesso.CentroUtente.ID & "' and DEL='False' AND ID_Cliente=@ID_Cliente AND Provvisorio ='True' ORDER BY Data"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID_Cliente", IDCliente, cmd))
        Try
            dt = New IxneTo.dbInterface.dbInterface().RestituisciDataTable(cmd, da)
        Catch ex As Exception
            Call CatchError(ex, , "")
            Exit Try
        Finally

        End Try
        Return dt
    End Function


    ''' <summary>
    ''' Loads every row of the logged-in user's CodiceCentro, including rows marked DEL, with a
    ''' computed Saldo column. This table fills the _DtAcqPublic cache, which is why the cache
    ''' readers skip DEL rows themselves. filter must start with AND and end with a space. On error
    ''' the empty table is returned.
    ''' </summary>
    Function ReturnDTTot(Optional filter As String = "") As DataTable
        Dim dt As New DataTable
        Dim strSQL = "SELECT [ID]
      ,[Data]
      ,[Totale]
      ,[Sconto]
      ,[Versato]
      ,[Pagato]
      ,[ID_Cliente]
      ,[Pagamento]
      ,[IVA]
      ,[Provvisorio]
      ,[nRicevuta]
      ,[DEL]
      ,[MagAgg]
      ,[idAcq]
      ,[SoloPN]
      ,[valueAmicizia]
      ,[idRegalato]
      ,[fintoTot]
      ,[totalBors]
      ,[centro]
      ,[idOp]
      ,[idBors]
      ,[idBollo]
      ,[storno]
      ,[Note]
      ,[BLOGTxt], 
        ROUND((Acq.Totale+(Acq.Totale*Acq.IVA)/100)-Acq.Versato,2) AS Saldo  " &
"FROM Acq Where Acq.centro='" & UtenteLoggato.CodiceCentro & "' " & filter &
"ORDER BY Data"

        Dim cmd As New SqlCeCommand(strSQL, New SqlCeConnection(Conn.ConnectionString))
        Try
            dt = New IxneTo.dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            Call CatchError(ex, cmd)
        Finally
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns all rows of the user's CodiceCentro dated on or after d, deleted ones included, with
    ''' the computed Saldo. d is compared with its time part, so a d of 10:00 leaves out rows from
    ''' earlier that same day.
    ''' </summary>
    Function ReturnDTImpPNDate(ByVal d As Date) As DataTable
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String
        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        Dim dt As DataTable

        strSQL = "SELECT Acq.*, ROUND((Acq.Totale+(Acq.Totale*Acq.IVA)/100)-Acq.Versato,2) AS Saldo " &
        "FROM Acq WHERE Acq.centro='" & UtenteLoggato.CodiceCentro & "' and Data >= @d " &
        "ORDER BY Data"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@d", d, cmd))
        Try
            dt = New IxneTo.dbInterface.dbInterface().RestituisciDataTable(cmd, da)
        Catch ex As Exception
            Call CatchError(ex, , "")
            Exit Try
        Finally

        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Computes the client's open balance. Top-level rows are copied into dtAcconti, each child's
    ''' Versato is added to its parent, and then ROUND(gross - Versato, 2) is summed over the
    ''' parents. Example: parent 10 with Totale 100, IVA 22 and Versato 20, plus a child with idAcq
    ''' '10' and Versato 30, gives 122 - 50 = 72. The children's own totals are never counted. If
    ''' the query failed, the result is 0.
    ''' </summary>
    Function ReturnSaldoCliente(ByVal IDCliente As Integer) As Decimal
        Dim saldo As Decimal = 0
        Dim dt As DataTable = ReturnDTCliente(IDCliente)
        If dt Is Nothing Then Return saldo
        Dim rows() As DataRow = dt.Select("idAcq IS NULL or idAcq=''")
        Dim dtAcconti As New DataTable
        ' The copy table gets the same column names and types, so ImportRow brings values over.
        ' Changes to Versato and Saldo then affect only these copies and never the rows in dt used
        ' as the children source.
        For Each dColumn As DataColumn In dt.Columns
            dtAcconti.Columns.Add(dColumn.ColumnName, dColumn.DataType)
        Next
        For Each riga In rows
            dtAcconti.ImportRow(riga)
        Next
        For Each rigaacq As DataRow In dtAcconti.Rows
            For Each rigaacconto As DataRow In dt.Rows
                ' A parent's ID is compared as text with each row's idAcq. A top-level row never
                ' matches itself, because its idAcq is '' or NULL, not its own ID.
                If rigaacq("ID").ToString = rigaacconto("idAcq") Then
                    rigaacq("Versato") += rigaacconto("Versato")
                    rigaacq("Saldo") -= rigaacconto("Versato")
                End If
            Next
        Next
        Dim totaleRow As Decimal
        For Each riga As DataRow In dtAcconti.Rows
            totaleRow = riga("Totale") + (riga("Totale") * riga("IVA") / 100)
            saldo += Math.Round(totaleRow - riga("Versato"), 2)
        Next
        Return saldo
    End Function

    ''' <summary>
    ''' Same balance as ReturnSaldoCliente, but built from ReturnDTClienteWithIDeDataApp. Only
    ''' purchases without an appointment, or with one before _data, take part. FiltroProvv also
    ''' drops provisional parents. Unlike the other balance methods, there is no Nothing check, so a
    ''' failed query raises on dt.Select.
    ''' </summary>
    Function ReturnSaldoClienteFinoAGiorno(ByVal IDCliente As Integer, _data As Date, Optional ByVal FiltroProvv As Boolean = False) As Decimal
        Dim saldo As Decimal = 0
        Dim dt As DataTable = ReturnDTClienteWithIDeDataApp(IDCliente, _data)
        Dim rowsStr As String = "(idAcq IS NULL or idAcq='')"
        If FiltroProvv Then rowsStr &= " AND Provvisorio = 'False'"

        Dim rows() As DataRow = dt.Select(rowsStr)
        Dim dtAcconti As New DataTable
        For Each dColumn As DataColumn In dt.Columns
            dtAcconti.Columns.Add(dColumn.ColumnName, dColumn.DataType)
        Next
        For Each riga In rows
            dtAcconti.ImportRow(riga)
        Next

        ' The source can hold the same parent several times, once per appointment. importedids
        ' records each parent that has received child payments, so later copies of it are skipped.
        ' Example: parent 10 appears twice and has a child paying 30; only the first copy gets the
        ' 30.
        Dim importedids As New Collection
        For Each rigaacq As DataRow In dtAcconti.Rows
            If IsInColl(rigaacq("ID"), importedids) Then Continue For
            For Each rigaacconto As DataRow In dt.Rows
                If rigaacq("ID").ToString = rigaacconto("idAcq") Then
                    rigaacq("Versato") += rigaacconto("Versato")
                    rigaacq("Saldo") -= rigaacconto("Versato")
                    importedids.Add(rigaacq("ID"))
                End If
            Next
        Next
        ' A fresh collection lets the sum count each parent ID once, from its first copy. That is
        ' the copy that received the child payments, so a parent listed twice with gross 122 and
        ' total paid 50 adds 72, not 144.
        importedids = New Collection
        For Each riga As DataRow In dtAcconti.Rows
            If IsInColl(riga("ID"), importedids) Then Continue For
            Dim totaleRow As Decimal = riga("Totale") + (riga("Totale") * riga("IVA") / 100)
            saldo += Math.Round(totaleRow - riga("Versato"), 2)
            importedids.Add(riga("ID"))
        Next
        Return saldo
    End Function

    ''' <summary>
    ''' Linear search of a 1-based VB Collection using a late-bound = comparison. The result is
    ''' returned as Object holding True or False.
    ''' </summary>
    Private Function IsInColl(val As Object, coll As Collection)
        Dim num As Integer = coll.Count
        For i = 1 To num
            If val = coll(i) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns the parent rows before _data, with child payments already added to Versato and
    ''' subtracted from Saldo, instead of a single total. There is no de-duplication here, so a
    ''' parent listed once per appointment appears several times, each copy with the children's
    ''' payments added.
    ''' </summary>
    Function ReturnIDIncSaldoClienteFinoAGiorno(ByVal IDCliente As Integer, _data As Date, Optional ByVal FiltroProvv As Boolean = False) As DataTable
        Dim dtAcconti As New DataTable
        Dim dt As DataTable = ReturnDTClienteWithIDeDataApp(IDCliente, _data)
        Dim rowsStr As String = "(idAcq IS NULL or idAcq='')"
        If FiltroProvv Then rowsStr &= " AND Provvisorio = 'False'"

        Dim rows() As DataRow = dt.Select(rowsStr)

        For Each dColumn As DataColumn In dt.Columns
            dtAcconti.Columns.Add(dColumn.ColumnName, dColumn.DataType)
        Next
        For Each riga In rows
            dtAcconti.ImportRow(riga)
        Next

        For Each rigaacq As DataRow In dtAcconti.Rows
            For Each rigaacconto As DataRow In dt.Rows
                If rigaacq("ID").ToString = rigaacconto("idAcq") Then
                    rigaacq("Versato") += rigaacconto("Versato")
                    rigaacq("Saldo") -= rigaacconto("Versato")
                End If
            Next
        Next
        Return dtAcconti
    End Function

    ''' <summary>
    ''' Total paid by the client: each parent's Versato plus its children's Versato, rounded to 2
    ''' decimals per parent and summed. Returns 0 when the query failed.
    ''' </summary>
    Function ReturnVersatoCliente(ByVal IDCliente As Integer) As Decimal
        Dim saldo As Decimal = 0
        Dim dt As DataTable = ReturnDTCliente(IDCliente)
        If dt Is Nothing Then Return saldo
        Dim rows As DataRow() = dt.Select("idAcq IS NULL or idAcq=''")
        Dim dtAcconti As New DataTable
        For Each dColumn As DataColumn In dt.Columns
            dtAcconti.Columns.Add(dColumn.ColumnName, dColumn.DataType)
        Next
        For Each riga In rows
            dtAcconti.ImportRow(riga)
        Next
        For Each rigaacq As DataRow In dtAcconti.Rows
            For Each rigaacconto As DataRow In dt.Rows
                If rigaacq("ID").ToString = rigaacconto("idAcq") Then
                    rigaacq("Versato") += rigaacconto("Versato")
                    rigaacq("Saldo") -= rigaacconto("Versato")
                End If
            Next
        Next
        For Each riga As DataRow In dtAcconti.Rows
            saldo += Math.Round(riga("Versato"), 2)
        Next
        Return saldo
    End Function

    ''' <summary>
    ''' Only payments on or after daData count. Children dated earlier are skipped when merging, and
    ''' a parent dated earlier is left out of the sum entirely, together with any later payments
    ''' merged into it. Example: a parent on 1 January with a child paying 30 on 10 February, and
    ''' daData 1 February, adds nothing.
    ''' </summary>
    Function ReturnVersatoCliente(ByVal IDCliente As Integer, ByVal daData As Date) As Decimal
        Dim saldo As Decimal = 0
        Dim dt As DataTable = ReturnDTCliente(IDCliente)
        If dt Is Nothing Then Return saldo
        Dim rows As DataRow() = dt.Select("idAcq IS NULL or idAcq=''")
        Dim dtAcconti As New DataTable
        For Each dColumn As DataColumn In dt.Columns
            dtAcconti.Columns.Add(dColumn.ColumnName, dColumn.DataType)
        Next
        For Each riga In rows
            dtAcconti.ImportRow(riga)
        Next
        For Each rigaacq As DataRow In dtAcconti.Rows
            For Each rigaacconto As DataRow In dt.Rows
                If CType(rigaacconto("Data"), Date).Date < daData.Date Then Continue For
                If rigaacq("ID").ToString = rigaacconto("idAcq") Then
                    rigaacq("Versato") += rigaacconto("Versato")
                    rigaacq("Saldo") -= rigaacconto("Versato")
                End If
            Next
        Next
        For Each riga As DataRow In dtAcconti.Rows
            If CType(riga("Data"), Date).Date < daData.Date Then Continue For
            saldo += Math.Round(riga("Versato"), 2)
        Next
        Return saldo
    End Function

    ''' <summary>
    ''' Balance of one purchase. The filter limits the client's rows to the purchase and its
    ''' children, and the merge lowers the parent's Saldo by each child's Versato. Example: Saldo
    ''' 122 - 20 = 102 and a child paying 30 give 72. Passing a child's ID finds no parent row and
    ''' returns 0.
    ''' </summary>
    Function ReturnSaldoClienteDatoAcq(ByVal IDCliente As Integer, idAcq As Integer) As Decimal
        Dim saldo As Decimal = 0
        Dim dt As DataTable = ReturnDTCliente(IDCliente, " AND (idAcq=" & idAcq & " OR ID=" & idAcq & ")")
        If dt Is Nothing Then Return saldo
        Dim rows() As DataRow = dt.Select("idAcq IS NULL or idAcq=''")
        Dim dtAcconti As New DataTable
        For Each dColumn As DataColumn In dt.Columns
            dtAcconti.Columns.Add(dColumn.ColumnName, dColumn.DataType)
        Next
        For Each riga In rows
            dtAcconti.ImportRow(riga)
        Next
        For Each rigaacq As DataRow In dtAcconti.Rows
            For Each rigaacconto As DataRow In dt.Rows
                If rigaacq("ID").ToString = rigaacconto("idAcq") Then
                    rigaacq("Versato") += rigaacconto("Versato")
                    rigaacq("Saldo") -= rigaacconto("Versato")
                End If
            Next
        Next
        For Each riga As DataRow In dtAcconti.Rows
            saldo += Math.Round(riga("Saldo"), 2)
        Next
        Return saldo
    End Function

    ''' <summary>
    ''' Sum of the rounded gross totals of all the client's non-deleted rows, children and
    ''' provisional rows included. There is no centre filter here. A client with no rows gets NULL
    ''' from SUM, so 0 is returned.
    ''' </summary>
    Function ReturnTotaleCliente(ByVal IDCliente As Integer) As Decimal
        Dim conv As New IxneTo.dbInterface.dbInterface
        Dim totale As Decimal = 0
        Dim strsql As String = "SELECT SUM(ROUND((Acq.Totale+(Acq.Totale*Acq.IVA)/100),2)) AS Saldo " &
        "FROM Acq WHERE DEL='False' AND ID_Cliente=@ID_Cliente "
        Try

            Dim cmd As New SqlCeCommand(strsql, New SqlCeConnection(Conn.ConnectionString))
            cmd.Parameters.AddWithValue("@ID_Cliente", IDCliente)
            Dim dt As DataTable = conv.ConvertSqlCeToInterfaceDataTable(cmd)
            If dt.Rows.Count > 0 Then
                If Not IsDBNull(dt.Rows(0).Item(0)) Then
                    totale = CType(dt.Rows(0).Item(0), Decimal)
                End If
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        Return totale
    End Function

    ''' <summary>
    ''' Returns the centre's non-deleted rows whose calendar day equals Data. The row dates are cut
    ''' to midnight before comparing, so Data must carry no time part. For example, 5 March 14:00
    ''' matches nothing, while 5 March 00:00 matches every row of that day.
    ''' </summary>
    Function ReturnDTAcquistiGiorno(ByVal Data As Date) As DataTable
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        Dim dt As DataTable

        strSQL = "SELECT ID, Data, Totale, Sconto, Versato, Pagato, ID_Cliente, Pagamento, Note, IVA, Provvisorio, ROUND((Acq.Totale+(Acq.Totale*Acq.IVA)/100)-Acq.Versato,2) AS Saldo, valueAmicizia  " &
        "FROM Acq WHERE Acq.centro='" & ModuloAccesso.CentroUtente.ID & "' and DEL='False' AND DATEADD(dd, 0, DATEDIFF(dd, 0, Data)) = @data"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@data", Data, cmd))
        Try
            dt = New IxneTo.dbInterface.dbInterface().RestituisciDataTable(cmd, da)
        Catch ex As Exception
            Call CatchError(ex, , "")
            Exit Try
        Finally

        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Sets Pagato on the children of id (rows whose idAcq equals id), not on row id itself.
    ''' </summary>
    Sub SetPagatoidAcq(ByVal id As Integer, _pag As Boolean)
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try
        strSQL = "UPDATE Acq SET Pagato=@Pagato WHERE idAcq=@ID"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", id, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Pagato", _pag, cmd))
        Try
            convertitore.EseguiNonQuery(cmd)
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally
            _DtAcqPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Returns a purchase and its children, with gross Totale and the raw BLOGtxt as Acquisto,
    ''' newest first and then by ascending receipt. Passing a child's ID returns that child and any
    ''' rows pointing to it, not its parent.
    ''' </summary>
    Function ReturnDTAcconti(ByVal idAcq As Integer) As DataTable
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        Dim dt As DataTable

        strSQL = "SELECT Acq.ID, Acq.Data, (Acq.Totale+(Acq.Totale*Acq.IVA)/100) AS Totale, Acq.Sconto, Acq.Versato, Acq.ID_Cliente, Acq.Provvisorio, Acq.BLOGtxt AS Acquisto, idAcq, Acq.nRicevuta " &
        "FROM Acq WHERE Acq.centro='" & ModuloAccesso.CentroUtente.ID & "' and Acq.DEL='False' AND (ID=@id OR idAcq=@id) ORDER BY Data DESC, nRicevuta ASC"
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", idAcq, cmd))
        Try
            dt = New IxneTo.dbInterface.dbInterface().RestituisciDataTable(cmd, da)
            Return dt
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Reports whether a receipt number is already used in year anno for the current centre among
    ''' non-deleted rows. Both sides are trimmed, and Option Compare Text makes the match ignore
    ''' case, so " r12 " matches "R12". All receipts of the year are loaded and scanned until the
    ''' first match.
    ''' </summary>
    Function VerificaEsistenzaRicevuta(ByVal nDaConfrontare As String, ByVal anno As String) As Boolean
        Dim esiste As Boolean = False
        Dim st As New IxneTo.dbInterface.dbInterface
        Dim strSql As String = "SELECT RTRIM(LTRIM(Acq.nRicevuta)) AS nRic 
                                 FROM Acq 
                                 WHERE DATEPART(YEAR,Acq.Data)=@y AND Acq.centro='" & ModuloAccesso.CentroUtente.ID & "' and DEL = 'False'"
        Dim cmd As New SqlCeCommand(strSql, New SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@y", anno)
        Dim dt As DataTable
        Try
            dt = st.ConvertSqlCeToInterfaceDataTable(cmd)
            For Each riga_Temp As DataRow In dt.Rows
                If riga_Temp(0) = Trim(nDaConfrontare) Then
                    esiste = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try
        Return esiste
    End Function

    ''' <summary>
    ''' Builds the main list of final (non-provisional), non-deleted purchases of the current
    ''' centre. The list has the same joins as ReturnDT plus client name columns, ordering keys and
    ''' an optional invoice number. After the query it can subtract Prenotazioni payments for
    ''' restricted users, and when grouping it can drop fully paid parents. On error CatchError runs
    ''' and whatever dt holds, possibly Nothing, is returned.
    ''' </summary>
    Function ReturnDTGestioneINC(Optional ByVal filtro As String = "", Optional top200 As Boolean = True, Optional nricDesc As Boolean = True,
                                 Optional raggruppaPerAcconto As Boolean = False, Optional acqDafiltrare As Boolean = False, Optional idAcqFilter As Integer = 0,
                                 Optional nascondiPren As Boolean = False) As DataTable
        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        Dim dt As DataTable
        Dim top200txt As String = ""

        ' The 200-row cap applies only to the unfiltered list. Any filtro returns every matching
        ' row.
        If top200 And filtro = "" Then top200txt = "TOP(200)"

        Dim descrip As String = "DESC"
        If nricDesc = False Then descrip = "ASC"

        Dim raggrTxt As String = ""

        If raggruppaPerAcconto Then
            ' When grouping, rows sort by idAcqOrd (the row's own ID for a parent, the parent's ID
            ' for a child) and then by padre ('A' for a parent, 'B' for a child). Each parent is
            ' then followed by its children before the date order applies.
            raggrTxt = " idAcqOrd ASC, padre ASC, "
        End If

        Dim fatturaTXT As String = ""
        ' The ProgrFattura join is always present, but its number is selected as Fattura only when
        ' the invoice module is active.
        If ModuloAccesso.LockPremium.moduloFattureAttive Then
            fatturaTXT = ", progrFattura.num AS Fattura "
        End If

        Dim friendTxt As String = ""

        If ModuloAccesso.LockPremium.moduloFrienPay And
            ModuloAccesso.UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore And
            Not ModuloAccesso.UtenteLoggato.visFriendPay Then
            ' And binds tighter than Or, so this reads (filtro empty And not grouping) Or
            ' nascondiPren. It applies only to non-administrators who have the FrienPay module but
            ' not visFriendPay, and it hides rows paid as Prenotazioni.
            If filtro = "" And Not raggruppaPerAcconto Or nascondiPren Then
                friendTxt = " AND Acq.Pagamento <> 'Prenotazioni' "
            End If
        End If

        ' Acq.Totale * (1 + IVA/100) gives the same gross as elsewhere, for example 100 * 1.22 =
        ' 122. Rows dated in year 1900 or earlier are excluded.
        strSQL = " Select " & top200txt & " Acq.ID, Acq.Data, Cliente.Cognome + ' ' + Cliente.Nome AS Cliente, CASE WHEN Acq_2.Totale IS NULL " &
        "THEN Acq.Totale * (1 + (Acq.IVA / 100)) ELSE Acq_2.Totale * (1 + (Acq_2.IVA / 100)) END AS Totale, Acq.Sconto, Acq.Versato, Acq.ID_Cliente, " &
        "Acq.Provvisorio, CASE WHEN DATALENGTH(Acq.BLOGtxt) = 0 Then CONVERT(NVARCHAR(4000), Acq_2.BLOGtxt) " &
        "Else CONVERT(NVARCHAR(4000), Acq.BLOGtxt) End As Acquisto,  Acq.idAcq, Acq.nRicevuta, Case When Acq_2.nRicevuta <> '' THEN Acq_2.nRicevuta ELSE Acq.nRicevuta END AS nRicevuta1, " &
        "Cliente.Nome AS nomeCliente, Cliente.Cognome AS cognCliente, Acq.idRegalato, " &
        " CASE WHEN Acq.idAcq = '' " &
        "THEN Acq.ID " &
        "Else Acq.idAcq " &
        "END AS idAcqOrd, Case When Acq.idAcq = '' THEN 'A' " &
        "Else 'B' END AS padre, Acq.Pagamento " & fatturaTXT & "FROM            Acq INNER JOIN " &
        "Cliente ON Cliente.ID = Acq.ID_Cliente LEFT OUTER JOIN " &
        "Acq AS Acq_2 ON Acq.idAcq = Acq_2.ID LEFT OUTER JOIN " &
        "ProgrFattura ON  Acq.ID=ProgrFattura.idAcq " &
        " WHERE       Acq.centro='" & ModuloAccesso.CentroUtente.ID & "' and Acq.Provvisorio = 'False' AND (Acq.DEL = 'False') AND (DATEPART(YEAR,Acq.Data) > 1900) " & filtro & friendTxt & "ORDER BY " & raggrTxt & "DATEADD(dd, 0, DATEDIFF(dd, 0, Acq.Data)) DESC, Acq.nRicevuta " & descrip
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text

        Try
            dt = New IxneTo.dbInterface.dbInterface().RestituisciDataTable(cmd, da)
            ' The same condition as the SQL filter decides whether the shown Totale is lowered by
            ' booking payments. The cache is loaded on first use.
            If filtro = "" And Not raggruppaPerAcconto Or nascondiPren Then
                If ModuloAccesso.LockPremium.moduloFrienPay And ModuloAccesso.UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore And Not ModuloAccesso.UtenteLoggato.visFriendPay Then
                    For Each rigaDelDiary As DataRow In dt.Rows
                        Dim AmountfromPren As Decimal = rigaDelDiary("Totale")
                        If IsNothing(_DtAcqPublic) Then _DtAcqPublic = New Acq().ReturnDTTot()
                        For Each rigaDelAcq As DataRow In _DtAcqPublic.Rows
                            If rigaDelAcq("DEL") = True Then Continue For
                            ' A child row is checked against its parent's ID, so parent and child
                            ' both subtract the Prenotazioni payments of the whole family.
                            Dim idtoVerify As String = rigaDelDiary("ID")
                            If rigaDelDiary("idAcq") <> "" Then idtoVerify = rigaDelDiary("idAcq")
                            ' Matches the parent row itself and every child pointing to it. Cached
                            ' rows marked DEL were skipped above.
                            If rigaDelAcq("ID") = idtoVerify Or rigaDelAcq("idAcq").ToString = idtoVerify Then

                                If rigaDelAcq("Pagamento") = "Prenotazioni" Then
                                    AmountfromPren -= rigaDelAcq("Versato")
                                End If
                            End If
                        Next
                        ' Example: gross 122 with Prenotazioni payments of 50 shows 72. With 122
                        ' paid that way it shows 0, and the next loop drops it.
                        rigaDelDiary("Totale") = AmountfromPren
                    Next
                    ' Only rows with a positive remaining Totale are kept. Clone copies the schema
                    ' so ImportRow can fill the new table.
                    Dim dtf As DataTable = dt.Clone
                    For Each rigaFilter As DataRow In dt.Rows
                        If rigaFilter("Totale") > 0 Then dtf.ImportRow(rigaFilter)
                    Next
                    dt = dtf
                End If
            End If

            ' When grouping, a row stays if its rounded Totale differs from its rounded Versato,
            ' or if it is a child. A fully paid parent stays only when its ID equals idAcqFilter.
            ' Example: a parent with gross 122 and Versato 122 is dropped unless idAcqFilter names
            ' it.
            If raggruppaPerAcconto Then
                Dim dtconAcc As DataTable = dt.Clone
                For Each rigaFilter As DataRow In dt.Rows
                    If Math.Round(rigaFilter("Totale"), 2) <> Math.Round(rigaFilter("Versato"), 2) Then
                        dtconAcc.ImportRow(rigaFilter)
                    Else
                        If rigaFilter("idAcq") <> "" Then
                            dtconAcc.ImportRow(rigaFilter)
                        Else
                            If idAcqFilter > 0 Then
                                If rigaFilter("ID") = idAcqFilter Then
                                    dtconAcc.ImportRow(rigaFilter)
                                End If
                            End If
                        End If
                    End If

                Next
                dt = dtconAcc
            End If

            ' When grouping, the SQL order is kept so children stay under their parent. Otherwise
            ' the view sorts by full date and then receipt in the chosen direction.
            If Not raggruppaPerAcconto Then dt.DefaultView.Sort = "Data DESC, nRicevuta " & descrip

        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Builds a text summary of today's takings for the current centre, covering non-deleted,
    ''' non-SoloPN, final rows. It returns an empty string when there is nothing to show or when the
    ''' query fails.
    ''' </summary>
    Function StringSaldoToday(Optional ByVal filtroAmicizia As String = "") As String
        Dim saldo As String = ""
        Dim _contanti As String = "Contanti"
        Dim _carta As String = "Carta di credito"
        Dim _banca As String = "Bancomat"
        ' CultureInfo.Name includes the region for specific cultures, so only the neutral names
        ' en, es, fr and de switch the cash label. A culture such as en-US keeps the Italian
        ' labels.
        If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
            _contanti = "Cash"
            _carta = "Credit Card"
            _banca = "ATM"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
            _contanti = "efectivo"
            _carta = "tarjeta de crédito"
            _banca = "tarjeta de debito"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            _contanti = "Cash"
            _carta = "Carte de crédit"
            _banca = "ATM"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
            _contanti = "Cash"
            _carta = "Kreditkarte"
            _banca = "ATM"
        End If

        Dim cn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim convertitore As New IxneTo.dbInterface.dbInterface
        Dim strSQL As String

        Try
            If ModuloImpostazioni.serverMode Then
                cn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & ModuloImpostazioni.serverDbName & ";Data Source=" & ModuloImpostazioni.serverIP & "\" & ModuloImpostazioni.serverIstance & ";User Id=" & ModuloImpostazioni.serverUser & ";Password=" & ModuloImpostazioni.serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter
            Else
                cn = New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlCeCommand
                da = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        End Try
        saldo = ""

        ' Both sides of the date test are cut to midnight, so every row dated today by the server
        ' clock matches. filtroAmicizia is appended raw and must start with AND.
        strSQL = "SELECT Acq.* FROM Acq WHERE DATEADD(dd, 0, DATEDIFF(dd, 0, Acq.Data)) = DATEADD(dd, 0, DATEDIFF(dd, 0, GETDATE())) AND DEL='False' and Acq.centro='" & ModuloAccesso.CentroUtente.ID & "' AND SoloPN='False' AND Provvisorio='False' " & filtroAmicizia
        cmd = cn.CreateCommand
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text

        Dim dt As New DataTable

        Try
            dt = New IxneTo.dbInterface.dbInterface().RestituisciDataTable(cmd, da)

            Dim Cassa As Decimal = 0
            Dim Banca As Decimal = 0
            Dim [Friend] As Decimal = 0

            ' Borsellino virtuale payments are left out of every total. Cash adds Versato to
            ' Cassa, Prenotazioni adds Versato to Friend, and any other label adds Versato to
            ' Banca. Cash and other payments also add valueAmicizia to Friend. Example: cash 50
            ' with valueAmicizia 5, Prenotazioni 20 and card 30 give Cassa 50, Banca 30 and Friend
            ' 25.
            For Each riga As DataRow In dt.Rows
                If riga("Pagamento") = "Borsellino virtuale" Then
                ElseIf riga("Pagamento") = _contanti Then
                    Cassa += riga("Versato")
                    [Friend] += riga("valueAmicizia")
                ElseIf riga("Pagamento") = "Prenotazioni" Then
                    [Friend] += riga("Versato")
                Else
                    Banca += riga("Versato")
                    [Friend] += riga("valueAmicizia")
                End If
            Next
            ' With only a positive Friend total, a summary is produced only for an administrator
            ' with the FrienPay module. Otherwise the cash and bank lines are always shown, and
            ' the friend line is appended only for that administrator.
            If Banca = 0 And Cassa = 0 And [Friend] = 0 Then
                saldo = ""
            ElseIf Banca = 0 And Cassa = 0 And [Friend] > 0 Then
                If ModuloAccesso.LockPremium.moduloFrienPay And ModuloAccesso.UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
                    saldo = "In data " & Today.ToShortDateString & " alle ore " & Now.ToShortTimeString & " abbiamo i seguenti saldi:" & ControlChars.NewLine &
                    "- Cassa: " & FormatNumber(Cassa, 2) & SimboloValuta & ControlChars.NewLine &
                    "- Banca+Carte di credito: " & FormatNumber(Banca, 2) & SimboloValuta
                    saldo &= ControlChars.NewLine & "- All'amicizia: " & FormatNumber([Friend], 2) & SimboloValuta
                Else
                    saldo = ""
                End If
            Else
                saldo = "In data " & Today.ToShortDateString & " alle ore " & Now.ToShortTimeString & " abbiamo i seguenti saldi:" & ControlChars.NewLine &
                "- Cassa: " & FormatNumber(Cassa, 2) & SimboloValuta & ControlChars.NewLine &
                "- Banca+Carte di credito: " & FormatNumber(Banca, 2) & SimboloValuta
                If ModuloAccesso.LockPremium.moduloFrienPay And ModuloAccesso.UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
                    saldo &= ControlChars.NewLine & "- All'amicizia: " & FormatNumber([Friend], 2) & SimboloValuta
                End If
            End If
        Catch ex As Exception
            Call CatchError(ex, , "")
        Finally

        End Try
        Return saldo
    End Function

    ''' <summary>
    ''' Returns the gross total of purchase idAcq from the cache, less the Versato of every
    ''' non-deleted Prenotazioni row whose ID or idAcq equals it, rounded to 2 decimals. Example:
    ''' Totale 100 with IVA 22 gives 122, and a Prenotazioni payment of 50 leaves 72. If the
    ''' purchase is not in the cache, the start value is 0 and the result can be negative.
    ''' </summary>
    Function returnSaldoFake(idAcq As Integer) As Decimal
        Dim saldo As Decimal = 0
        If IsNothing(_DtAcqPublic) Then _DtAcqPublic = New Acq().ReturnDTTot()
        ' The cache holds only the user's CodiceCentro rows, including deleted ones. This lookup
        ' does not check DEL, so a deleted purchase's own total is still used as the starting
        ' value.
        Dim dr As DataRow() = _DtAcqPublic.Select("ID='" & idAcq & "'")
        If dr.Length > 0 Then
            saldo = dr(0)("Totale") * (1 + (dr(0)("IVA") / 100))
        End If

        For Each riga As DataRow In _DtAcqPublic.Rows
            If riga("DEL") = True Then Continue For
            Dim idtoVerify As String = idAcq
            If riga("ID") = idtoVerify OrElse riga("idAcq").ToString = idtoVerify Then

                If riga("Pagamento") = "Prenotazioni" Then
                    saldo -= riga("Versato")
                End If
            End If
        Next
        Return Math.Round(saldo, 2)
    End Function

    ''' <summary>
    ''' Sums Versato over the same family of non-deleted cached rows as returnSaldoFake, counting
    ''' only payments other than Prenotazioni. Example: cash 30 plus Prenotazioni 50 gives 30.
    ''' </summary>
    Function returnVersatoFake(idAcq As Integer) As Decimal
        Dim versato As Decimal = 0
        If IsNothing(_DtAcqPublic) Then _DtAcqPublic = New Acq().ReturnDTTot()
        For Each riga As DataRow In _DtAcqPublic.Rows
            If riga("DEL") = True Then Continue For
            Dim idtoVerify As String = idAcq
            If riga("ID") = idtoVerify Or riga("idAcq").ToString = idtoVerify Then

                If riga("Pagamento") <> "Prenotazioni" Then
                    versato += riga("Versato")
                End If
            End If

        Next
        Return Math.Round(versato, 2)
    End Function

    ''' <summary>
    ''' Records invoice number n for year anno against purchase _idAcq in the current centre.
    ''' Duplicates are not checked here; progrFattExist and returnProg exist for that.
    ''' </summary>
    Sub inserisciProgFattura(n As Integer, anno As Integer, _idAcq As Integer)
        Dim cmd As New SqlCeCommand("insert into progrFattura(num,anno,idAcq,centro) values (@num,@anno,@acq,@centro)", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@num", n)
        cmd.Parameters.AddWithValue("@anno", anno)
        cmd.Parameters.AddWithValue("@acq", _idAcq)
        cmd.Parameters.AddWithValue("@centro", CentroUtente.ID)

        Try
            conv.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Call CatchError(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Deletes a progrFattura row by its own id, not by purchase ID.
    ''' </summary>
    Sub deleteProgrFattura(_id As Integer)
        Dim cmd As New SqlCeCommand("delete from progrFattura where id=@id", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@id", _id)

        Try
            conv.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Call CatchError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Renumbers the progrFattura row with this id and sets its year.
    ''' </summary>
    Sub editProgFattura(n As Integer, _anno As Integer, _id As Integer)
        Dim cmd As New SqlCeCommand("update progrFattura set num=@num, anno=@anno where id=@id", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@num", n)
        cmd.Parameters.AddWithValue("@id", _id)
        cmd.Parameters.AddWithValue("@anno", _anno)

        Try
            conv.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Call CatchError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the number on every progrFattura row linked to purchase _idAcq.
    ''' </summary>
    Sub editProgFatturaIDAcq(n As Integer, _idAcq As Integer)
        Dim cmd As New SqlCeCommand("update progrFattura set num=@num where idAcq=@idAcq", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@num", n)
        cmd.Parameters.AddWithValue("@idAcq", _idAcq)

        Try
            conv.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Call CatchError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the next invoice number for the year: the highest num among this centre's invoices
    ''' whose non-deleted purchase is dated in that year, plus 1. The year comes from the purchase
    ''' date, not the anno column. Example: a maximum of 17 gives 18, and no invoices give 1. If the
    ''' query throws, the function falls through to the Integer default 0.
    ''' </summary>
    Function returnProg(anno As Integer) As Integer
        Dim cmd As New SqlCeCommand("select MAX(num) from progrFattura 
left outer join Acq On Acq.ID = progrFattura.idAcq 
where DATEPART(YEAR,Acq.Data)=@anno and progrFattura.centro=@centro and Acq.DEL='False'", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@anno", anno)
        cmd.Parameters.AddWithValue("@centro", CentroUtente.ID)
        Try
            Dim dt As DataTable = conv.ConvertSqlCeToInterfaceDataTable(cmd)
            If dt.Rows.Count > 0 Then
                If IsNumeric(dt.Rows(0)(0)) Then
                    Return dt.Rows(0)(0) + 1
                Else
                    Return 1
                End If
            Else : Return 1
            End If
        Catch ex As Exception
            Call CatchError(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Lists this centre's invoice rows whose non-deleted purchase falls in the given year. The
    ''' conditions on Acq drop invoices without a matching purchase, despite the outer join. On
    ''' error the result is Nothing.
    ''' </summary>
    Function returndtProg(year As Integer) As DataTable
        Dim cmd As New SqlCeCommand("select progrFattura.*  
from progrFattura 
left outer join Acq On Acq.ID = progrFattura.idAcq 
where DATEPART(YEAR,Acq.Data)=@anno and progrFattura.centro=@centro and Acq.DEL='False'", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@anno", year)
        cmd.Parameters.AddWithValue("@centro", CentroUtente.ID)
        Try
            Return conv.ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            Call CatchError(ex)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Lists all of this centre's invoice rows with non-deleted purchases, of any year. The DEL
    ''' column is included, and by the filter it is always 'False'.
    ''' </summary>
    Function returndtProg() As DataTable
        Dim cmd As New SqlCeCommand("select progrFattura.*, Acq.DEL 
from progrFattura left outer join Acq On Acq.ID = progrFattura.idAcq 
where progrFattura.centro=@centro and Acq.DEL='False'", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@centro", CentroUtente.ID)
        Try
            Return conv.ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            Call CatchError(ex)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Reports whether invoice number p already exists for year anno, judged by the anno column and
    ''' across all centres. A number counts as taken only when at least one of its rows points to a
    ''' non-deleted purchase. For example, number 5 whose only purchase was soft-deleted returns
    ''' False, so it can be reused.
    ''' </summary>
    Shared Function progrFattExist(p As Integer, anno As Integer)

        'restituisce False se NON esiste, True se Esiste
        Dim conv As New SQLQuery
        Dim dt As DataTable = conv.RestituisciDataTable("select id, idAcq from progrFattura where num='" & p & "' and anno='" & anno & "'")
        If dt.Rows.Count > 0 Then
            For Each r As DataRow In dt.Rows
                Dim check As DataTable = conv.RestituisciDataTable("select id from Acq where DEL = 'False' AND id='" & r("idAcq") & "'")
                If check.Rows.Count > 0 Then
                    Return True
                End If
            Next
            Return False
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Shared, so it can be called without an instance. It loads every Acq row of every centre,
    ''' deleted ones included, with the computed Saldo, oldest first. On error the empty table is
    ''' returned.
    ''' </summary>
    Shared Function getAcqDt() As DataTable
        Dim dt As New DataTable
        Dim strSQL = "SELECT [ID]
      ,[Data]
      ,[Totale]
      ,[Sconto]
      ,[Versato]
      ,[Pagato]
      ,[ID_Cliente]
      ,[Pagamento]
      ,[IVA]
      ,[Provvisorio]
      ,[nRicevuta]
      ,[DEL]
      ,[MagAgg]
      ,[idAcq]
      ,[SoloPN]
      ,[valueAmicizia]
      ,[idRegalato]
      ,[fintoTot]
      ,[totalBors]
      ,[centro]
      ,[idOp]
      ,[idBors]
      ,[idBollo]
      ,[storno]
      ,[Note]
      ,[BLOGTxt], 
        ROUND((Acq.Totale+(Acq.Totale*Acq.IVA)/100)-Acq.Versato,2) AS Saldo 
        FROM Acq ORDER BY Data"

        Dim cmd As New SqlCeCommand(strSQL, New SqlCeConnection(Conn.ConnectionString))
        Try
            dt = New IxneTo.dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            Call CatchError(ex, cmd)
        Finally
            ' Closes the connection if the helper left it open, so repeated calls do not keep
            ' SqlCe connections open.
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
        Return dt
    End Function


End Class
