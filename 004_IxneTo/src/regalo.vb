' Reads and writes rows of the regali table, where each row links a giver (idRegala), a receiver
' (idRiceve), a treatment, a date, an idAcq and a flag saying whether the row has been tied to an
' idApp. Every method except updateIdAppRegali builds its own connection and command. It picks the
' SqlClient provider when the global serverMode is True, or SqlCe with Conn.ConnectionString
' otherwise, then hands the command to dbInterface to run. Inserts and most reads are scoped to
' the logged-in user's centre code. validaRegalo and liberaToken work as a pair: the first ties
' one row to an idApp and marks it associated, the second releases every row tied to a given
' idApp. Exceptions at each stage are passed to Stack.CatchError rather than rethrown from these
' methods.
Imports System.Data.SqlServerCe

Public Class regalo

    ''' <summary>
    ''' Neither constructor fills id, and update and delete take the row id as an argument instead
    ''' of reading this property.
    ''' </summary>
    Public Property id As Integer
    Public Property idRegala As Integer
    Public Property idRiceve As Integer
    ''' <summary>
    ''' Stored in the tratt column. returnDtLiberoClienteTratt matches on it.
    ''' </summary>
    Public Property trattamento As Integer
    Public Property data As Date
    ''' <summary>
    ''' Stored in the ass column. Rows where it is false are the ones returned by
    ''' returnDtLiberoCliente and returnDtLiberoClienteTratt.
    ''' </summary>
    Public Property associata As Boolean
    ''' <summary>
    ''' Both links default to 0, so a row created without them is stored with idAcq 0 and idApp 0.
    ''' </summary>
    Public Property idAcq As Integer = 0
    Public Property idApp As Integer = 0
    ''' <summary>
    ''' addToDb writes UtenteLoggato.CodiceCentro to the centro column, not this property, so
    ''' changing it does not affect what gets inserted.
    ''' </summary>
    Public Property centro As Integer = 1

    Private sqlObj As New SQLQuery

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Sets every column value except id and centro. The optional idAcq and idApp default to 0, the
    ''' same as the property defaults. For example, New(5, 9, 3, Today, False) describes a free row
    ''' from client 5 to client 9 for treatment 3, with no purchase or idApp link.
    ''' </summary>
    Public Sub New(idRegala As Integer, idRiceve As Integer, trattamento As Integer, data As Date, ass As Boolean, Optional ByVal idAcq As Integer = 0, Optional ByVal idApp As Integer = 0)
        Me.idRegala = idRegala
        Me.idRiceve = idRiceve
        Me.trattamento = trattamento
        Me.data = data
        Me.associata = ass
        Me.idAcq = idAcq
        Me.idApp = idApp
    End Sub

    ''' <summary>
    ''' Inserts the current property values as a new row. The centre is taken from the logged-in
    ''' user at the moment of the call, and the new row's id is not read back into the id property.
    ''' </summary>
    Public Sub addToDb()
        Dim dbsrv As IDbConnection, cmd As IDbCommand, dad As IDbDataAdapter
        Dim dbInt As New dbInterface.dbInterface
        Try
            ' The provider is chosen on every call, so a change to serverMode takes effect on the
            ' next call without rebuilding the object. The same block is repeated in each method
            ' below.
            If serverMode = True Then
                dbsrv = DirectCast(dbsrv, System.Data.SqlClient.SqlConnection)
                cmd = DirectCast(cmd, System.Data.SqlClient.SqlCommand)
                dad = DirectCast(dad, System.Data.SqlClient.SqlDataAdapter)
                ' The SQL Server connection string is built from the global server settings each
                ' time. Connection Lifetime=100 tells the pool to discard pooled connections older
                ' than 100 seconds.
                dbsrv = New System.Data.SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                dad = New System.Data.SqlClient.SqlDataAdapter
            Else
                dbsrv = DirectCast(dbsrv, SqlCeConnection)
                cmd = DirectCast(cmd, SqlCeCommand)
                dad = DirectCast(dad, SqlCeDataAdapter)
                ' In local mode the compact-edition connection reuses the connection string of the
                ' shared Conn object.
                dbsrv = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim cmdString As String = "insert into regali(idRegala, idRiceve, tratt, data, ass, idAcq, idApp,centro)" _
                                  + " values (@idRegala, @idRiceve, @tratt, @data, @ass, @idAcq, @idApp,@centro)"

        ' The command is recreated from the connection, which replaces the one made above and
        ' binds it to the chosen connection and provider.
        cmd = dbsrv.CreateCommand
        cmd.CommandText = cmdString
        cmd.CommandType = CommandType.Text

        ' The eight parameters match the eight placeholders in the insert by name. All values come
        ' from the properties except @centro.
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idRegala", idRegala, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idRiceve", idRiceve, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@tratt", trattamento, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@data", data, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ass", associata, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idAcq", idAcq, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idApp", idApp, cmd))
        ' The centro column is filled from the logged-in user's centre code, which keeps the row
        ' visible to the centre-filtered reads below.
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", UtenteLoggato.CodiceCentro, cmd))

        Try
            ' A failed insert is reported to Stack.CatchError, and the Sub returns normally, so a
            ' caller cannot tell from the call itself whether the row was written.
            dbInt.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub
    ''' <summary>
    ''' Overwrites the row with the given id using the current property values. centro is not in the
    ''' SET list, so the row keeps its stored centre. For example, update(12) after setting
    ''' associata = True and idApp = 40 rewrites all seven columns of row 12, including those two.
    ''' </summary>
    Public Sub update(id As Integer)
        Dim dbsrv As IDbConnection, cmd As IDbCommand, dad As IDbDataAdapter
        Dim dbInt As New dbInterface.dbInterface

        Try
            If serverMode = True Then
                dbsrv = DirectCast(dbsrv, System.Data.SqlClient.SqlConnection)
                cmd = DirectCast(cmd, System.Data.SqlClient.SqlCommand)
                dad = DirectCast(dad, System.Data.SqlClient.SqlDataAdapter)
                dbsrv = New System.Data.SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                dad = New System.Data.SqlClient.SqlDataAdapter
            Else
                dbsrv = DirectCast(dbsrv, SqlCeConnection)
                cmd = DirectCast(cmd, SqlCeCommand)
                dad = DirectCast(dad, SqlCeDataAdapter)
                dbsrv = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        ' If no row has this id, the update changes nothing, and no error is raised by the
        ' statement itself.
        Dim cmdString As String = "update regali set idRegala = @idRegala, idRiceve=@idRiceve, tratt=@tratt, data=@data, ass=@ass, idAcq=@idAcq, idApp=@idApp where id=@id"

        cmd = dbsrv.CreateCommand
        cmd.CommandText = cmdString
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idRegala", idRegala, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idRiceve", idRiceve, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@tratt", trattamento, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@data", data, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ass", associata, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idAcq", idAcq, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idApp", idApp, cmd))
        ' @id comes from the argument, not from the id property.
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", id, cmd))

        Try
            dbInt.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
    ''' <summary>
    ''' Removes the single row whose id matches the argument, with no centre check. Deleting an id
    ''' that does not exist affects no rows.
    ''' </summary>
    Public Sub delete(id As Integer)
        Dim dbsrv As IDbConnection, cmd As IDbCommand, dad As IDbDataAdapter
        Dim dbInt As New dbInterface.dbInterface

        Try
            If serverMode = True Then
                dbsrv = DirectCast(dbsrv, System.Data.SqlClient.SqlConnection)
                cmd = DirectCast(cmd, System.Data.SqlClient.SqlCommand)
                dad = DirectCast(dad, System.Data.SqlClient.SqlDataAdapter)
                dbsrv = New System.Data.SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                dad = New System.Data.SqlClient.SqlDataAdapter
            Else
                dbsrv = DirectCast(dbsrv, SqlCeConnection)
                cmd = DirectCast(cmd, SqlCeCommand)
                dad = DirectCast(dad, SqlCeDataAdapter)
                dbsrv = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        ' Rows that refer to this id elsewhere are not touched here. liberaToken and
        ' updateIdAppRegali work through idApp, not id.
        Dim cmdString As String = "delete from regali where id=@id"

        cmd = dbsrv.CreateCommand
        cmd.CommandText = cmdString
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", id, cmd))
        Try
            dbInt.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the receiver's rows in the current centre that are not yet associated, oldest first.
    ''' If the fetch throws, the error goes to Stack.CatchError and the empty table created at the
    ''' start is returned.
    ''' </summary>
    Friend Function returnDtLiberoCliente(idClRiceve As Integer) As DataTable
        Dim dtCliente As New DataTable
        Dim dbsrv As IDbConnection, cmd As IDbCommand, dad As IDbDataAdapter
        Dim dbInt As New dbInterface.dbInterface

        Try
            If serverMode = True Then
                dbsrv = DirectCast(dbsrv, System.Data.SqlClient.SqlConnection)
                cmd = DirectCast(cmd, System.Data.SqlClient.SqlCommand)
                dad = DirectCast(dad, System.Data.SqlClient.SqlDataAdapter)
                dbsrv = New System.Data.SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                dad = New System.Data.SqlClient.SqlDataAdapter
            Else
                dbsrv = DirectCast(dbsrv, SqlCeConnection)
                cmd = DirectCast(cmd, SqlCeCommand)
                dad = DirectCast(dad, SqlCeDataAdapter)
                dbsrv = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        ' The bit column ass is compared with the string 'false', which SQL Server converts to 0.
        ' A row marked by validaRegalo with 'True' therefore drops out of this result.
        Dim cmdString As String = "select regali.* from regali where idRiceve=@cl and ass='false' and centro=@centro order by data asc"

        cmd = dbsrv.CreateCommand
        cmd.CommandText = cmdString
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@cl", idClRiceve, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", UtenteLoggato.CodiceCentro, cmd))

        Try
            dtCliente = New dbInterface.dbInterface().RestituisciDataTable(cmd, dad)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dtCliente
    End Function
    ''' <summary>
    ''' Same as returnDtLiberoCliente, but narrowed to one treatment and to rows whose linked Acq
    ''' record has DEL = 'False'. The result carries Acq.DEL as an extra column.
    ''' </summary>
    Friend Function returnDtLiberoClienteTratt(idClRiceve As Integer, idTratt As Integer) As DataTable
        Dim dtCliente As New DataTable
        Dim dbsrv As IDbConnection, cmd As IDbCommand, dad As IDbDataAdapter
        Dim dbInt As New dbInterface.dbInterface

        Try
            If serverMode = True Then
                dbsrv = DirectCast(dbsrv, System.Data.SqlClient.SqlConnection)
                cmd = DirectCast(cmd, System.Data.SqlClient.SqlCommand)
                dad = DirectCast(dad, System.Data.SqlClient.SqlDataAdapter)
                dbsrv = New System.Data.SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                dad = New System.Data.SqlClient.SqlDataAdapter
            Else
                dbsrv = DirectCast(dbsrv, SqlCeConnection)
                cmd = DirectCast(cmd, SqlCeCommand)
                dad = DirectCast(dad, SqlCeDataAdapter)
                dbsrv = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        ' Although the join is a left outer join, the Acq.DEL='False' test in the WHERE clause
        ' rejects rows with no matching Acq, because their DEL is NULL. A row with idAcq 0 is kept
        ' only if an Acq row with ID 0 exists and is not deleted.
        Dim cmdString As String = "select regali.*, Acq.DEL  
from regali 
left outer join Acq ON Acq.ID=regali.idAcq 
where regali.idRiceve=@cl and regali.ass='false' and regali.tratt=@idt and regali.centro=@centro and Acq.DEL='False' order by regali.data asc"

        cmd = dbsrv.CreateCommand
        cmd.CommandText = cmdString
        cmd.CommandType = CommandType.Text

        ' @cl, @idt and @centro feed the receiver, treatment and centre filters.
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@cl", idClRiceve, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idt", idTratt, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", UtenteLoggato.CodiceCentro, cmd))

        Try
            dtCliente = New dbInterface.dbInterface().RestituisciDataTable(cmd, dad)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dtCliente
    End Function
    ''' <summary>
    ''' Returns every row received by the client in the current centre, associated or not. There is
    ''' no ORDER BY, so the row order is whatever the database returns.
    ''' </summary>
    Friend Function returnDtCompletoClienteRiceve(idClRiceve As Integer) As DataTable
        Dim dtCliente As New DataTable
        Dim dbsrv As IDbConnection, cmd As IDbCommand, dad As IDbDataAdapter
        Dim dbInt As New dbInterface.dbInterface

        Try
            If serverMode = True Then
                dbsrv = DirectCast(dbsrv, System.Data.SqlClient.SqlConnection)
                cmd = DirectCast(cmd, System.Data.SqlClient.SqlCommand)
                dad = DirectCast(dad, System.Data.SqlClient.SqlDataAdapter)
                dbsrv = New System.Data.SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                dad = New System.Data.SqlClient.SqlDataAdapter
            Else
                dbsrv = DirectCast(dbsrv, SqlCeConnection)
                cmd = DirectCast(cmd, SqlCeCommand)
                dad = DirectCast(dad, SqlCeDataAdapter)
                dbsrv = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        ' Unlike the two free-row queries, this one has no ass filter, so used and unused rows
        ' come back together.
        Dim cmdString As String = "select regali.* from regali where idRiceve=@cl and centro=@centro"

        cmd = dbsrv.CreateCommand
        cmd.CommandText = cmdString
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@cl", idClRiceve, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", UtenteLoggato.CodiceCentro, cmd))

        Try
            dtCliente = New dbInterface.dbInterface().RestituisciDataTable(cmd, dad)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dtCliente
    End Function
    ''' <summary>
    ''' Mirror of returnDtCompletoClienteRiceve that matches on the giver column idRegala instead of
    ''' the receiver. It is also unordered.
    ''' </summary>
    Friend Function returnDtCompletoClienteRegala(idClRegala As Integer) As DataTable
        Dim dtCliente As New DataTable
        Dim dbsrv As IDbConnection, cmd As IDbCommand, dad As IDbDataAdapter
        Dim dbInt As New dbInterface.dbInterface

        Try
            If serverMode = True Then
                dbsrv = DirectCast(dbsrv, System.Data.SqlClient.SqlConnection)
                cmd = DirectCast(cmd, System.Data.SqlClient.SqlCommand)
                dad = DirectCast(dad, System.Data.SqlClient.SqlDataAdapter)
                dbsrv = New System.Data.SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                dad = New System.Data.SqlClient.SqlDataAdapter
            Else
                dbsrv = DirectCast(dbsrv, SqlCeConnection)
                cmd = DirectCast(cmd, SqlCeCommand)
                dad = DirectCast(dad, SqlCeDataAdapter)
                dbsrv = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        Dim cmdString As String = "select regali.* from regali where idRegala=@cl and centro=@centro"

        cmd = dbsrv.CreateCommand
        cmd.CommandText = cmdString
        cmd.CommandType = CommandType.Text

        ' The parameter keeps the name @cl even though here it holds the giver's id.
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@cl", idClRegala, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", UtenteLoggato.CodiceCentro, cmd))

        Try
            dtCliente = New dbInterface.dbInterface().RestituisciDataTable(cmd, dad)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dtCliente
    End Function
    ''' <summary>
    ''' Returns all rows of the current centre whose Acq record exists and is not marked deleted,
    ''' newest first.
    ''' </summary>
    Friend Function returnDtCompleto() As DataTable
        Dim dtCliente As New DataTable
        Dim dbsrv As IDbConnection, cmd As IDbCommand, dad As IDbDataAdapter
        Dim dbInt As New dbInterface.dbInterface

        Try
            If serverMode = True Then
                dbsrv = DirectCast(dbsrv, System.Data.SqlClient.SqlConnection)
                cmd = DirectCast(cmd, System.Data.SqlClient.SqlCommand)
                dad = DirectCast(dad, System.Data.SqlClient.SqlDataAdapter)
                dbsrv = New System.Data.SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                dad = New System.Data.SqlClient.SqlDataAdapter
            Else
                dbsrv = DirectCast(dbsrv, SqlCeConnection)
                cmd = DirectCast(cmd, SqlCeCommand)
                dad = DirectCast(dad, SqlCeDataAdapter)
                dbsrv = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        ' The inner join drops any row with no matching Acq, for example one stored with idAcq 0
        ' when no Acq has ID 0. So this list can be shorter than the per-client lists above.
        Dim cmdString As String = "select regali.* from regali inner join Acq ON Acq.ID = regali.idAcq where Acq.DEL='False' and regali.centro=@centro ORDER BY data DESC"

        cmd = dbsrv.CreateCommand
        cmd.CommandText = cmdString
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", UtenteLoggato.CodiceCentro, cmd))

        Try
            dtCliente = New dbInterface.dbInterface().RestituisciDataTable(cmd, dad)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dtCliente
    End Function
    ''' <summary>
    ''' Returns the rows tied to one idApp, newest first, from every centre because there is no
    ''' centro filter. Passing 0 matches every row that was never tied, or was released by
    ''' liberaToken, since both leave idApp at 0.
    ''' </summary>
    Friend Function returnDtidApp(idApp As Integer) As DataTable
        Dim dtCliente As New DataTable
        Dim dbsrv As IDbConnection, cmd As IDbCommand, dad As IDbDataAdapter
        Dim dbInt As New dbInterface.dbInterface

        Try
            If serverMode = True Then
                dbsrv = DirectCast(dbsrv, System.Data.SqlClient.SqlConnection)
                cmd = DirectCast(cmd, System.Data.SqlClient.SqlCommand)
                dad = DirectCast(dad, System.Data.SqlClient.SqlDataAdapter)
                dbsrv = New System.Data.SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                dad = New System.Data.SqlClient.SqlDataAdapter
            Else
                dbsrv = DirectCast(dbsrv, SqlCeConnection)
                cmd = DirectCast(cmd, SqlCeCommand)
                dad = DirectCast(dad, SqlCeDataAdapter)
                dbsrv = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        ' Ordering by date descending puts the most recent row first if a caller reads only row 0.
        Dim cmdString As String = "select regali.* from regali where idApp=@a ORDER BY data DESC"

        cmd = dbsrv.CreateCommand
        cmd.CommandText = cmdString
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@a", idApp, cmd))

        Try
            dtCliente = New dbInterface.dbInterface().RestituisciDataTable(cmd, dad)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dtCliente
    End Function
    ''' <summary>
    ''' Returns the rows created from one idAcq, newest first, across all centres.
    ''' </summary>
    Friend Function returnDtidAcq(idAcq As Integer) As DataTable
        Dim dtCliente As New DataTable
        Dim dbsrv As IDbConnection, cmd As IDbCommand, dad As IDbDataAdapter
        Dim dbInt As New dbInterface.dbInterface

        Try
            If serverMode = True Then
                dbsrv = DirectCast(dbsrv, System.Data.SqlClient.SqlConnection)
                cmd = DirectCast(cmd, System.Data.SqlClient.SqlCommand)
                dad = DirectCast(dad, System.Data.SqlClient.SqlDataAdapter)
                dbsrv = New System.Data.SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                dad = New System.Data.SqlClient.SqlDataAdapter
            Else
                dbsrv = DirectCast(dbsrv, SqlCeConnection)
                cmd = DirectCast(cmd, SqlCeCommand)
                dad = DirectCast(dad, SqlCeDataAdapter)
                dbsrv = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        ' As with returnDtidApp, passing 0 selects every row stored without a purchase link.
        Dim cmdString As String = "select regali.* from regali where idAcq=@a ORDER BY data DESC"

        cmd = dbsrv.CreateCommand
        cmd.CommandText = cmdString
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@a", idAcq, cmd))

        Try
            dtCliente = New dbInterface.dbInterface().RestituisciDataTable(cmd, dad)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dtCliente
    End Function
    ''' <summary>
    ''' Marks the row with id idReg as associated and records idApp on it. This is the step that
    ''' takes a row out of the free lists. For example, validaRegalo(40, 12) sets ass = True and
    ''' idApp = 40 on row 12 only.
    ''' </summary>
    Friend Sub validaRegalo(idApp As Integer, idReg As Integer)
        Dim dbsrv As IDbConnection, cmd As IDbCommand, dad As IDbDataAdapter
        Dim dbInt As New dbInterface.dbInterface

        Try
            If serverMode = True Then
                dbsrv = DirectCast(dbsrv, System.Data.SqlClient.SqlConnection)
                cmd = DirectCast(cmd, System.Data.SqlClient.SqlCommand)
                dad = DirectCast(dad, System.Data.SqlClient.SqlDataAdapter)
                dbsrv = New System.Data.SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                dad = New System.Data.SqlClient.SqlDataAdapter
            Else
                dbsrv = DirectCast(dbsrv, SqlCeConnection)
                cmd = DirectCast(cmd, SqlCeCommand)
                dad = DirectCast(dad, SqlCeDataAdapter)
                dbsrv = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        ' Only ass and idApp change. The giver, receiver, treatment and date stay as stored, and
        ' the centre is not checked.
        Dim cmdString As String = "update regali set ass='True', idApp=@idApp where id=@id"
        cmd = dbsrv.CreateCommand
        cmd.CommandText = cmdString
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idApp", idApp, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", idReg, cmd))

        Try
            dbInt.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
    ''' <summary>
    ''' Undoes validaRegalo for every row tied to the given idApp, so they reappear in the free-row
    ''' queries. For example, after validaRegalo(40, 12) and validaRegalo(40, 15), liberaToken(40)
    ''' resets both rows 12 and 15.
    ''' </summary>
    Friend Sub liberaToken(idApp As Integer)
        Dim dbsrv As IDbConnection, cmd As IDbCommand, dad As IDbDataAdapter
        Dim dbInt As New dbInterface.dbInterface

        Try
            If serverMode = True Then
                dbsrv = DirectCast(dbsrv, System.Data.SqlClient.SqlConnection)
                cmd = DirectCast(cmd, System.Data.SqlClient.SqlCommand)
                dad = DirectCast(dad, System.Data.SqlClient.SqlDataAdapter)
                dbsrv = New System.Data.SqlClient.SqlConnection("Initial catalog=" + serverDbName + ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" + serverUser + ";Password=" + serverPass + ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                dad = New System.Data.SqlClient.SqlDataAdapter
            Else
                dbsrv = DirectCast(dbsrv, SqlCeConnection)
                cmd = DirectCast(cmd, SqlCeCommand)
                dad = DirectCast(dad, SqlCeDataAdapter)
                dbsrv = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                dad = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        ' idApp is written as the string '0', which the database converts to the integer 0. This
        ' matches the class default, so the row looks like it was never tied.
        Dim cmdString As String = "update regali set ass='False', idApp='0' where idApp=@id"
        cmd = dbsrv.CreateCommand
        cmd.CommandText = cmdString
        cmd.CommandType = CommandType.Text

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", idApp, cmd))

        Try
            dbInt.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
    ''' <summary>
    ''' Moves one row (by ID) to a different idApp without changing ass. Unlike the other methods,
    ''' it always uses a SqlCe connection from Conn.ConnectionString whatever serverMode says, and
    ''' it runs through SQLQuery instead of dbInterface.
    ''' </summary>
    Public Sub updateIdAppRegali(idapp As Integer, iddamodificare As Integer)
        ' The connection is created inline and handed to the command. Opening it, if needed, is
        ' left to SQLQuery.EseguiNonQuery.
        Dim cmdInsert As New SqlCeCommand("update regali set idApp=@idApp where ID=@id", New SqlCeConnection(Conn.ConnectionString))
        ' AddWithValue infers the parameter types from the two Integer arguments.
        cmdInsert.Parameters.AddWithValue("@idApp", idapp)
        cmdInsert.Parameters.AddWithValue("@id", iddamodificare)
        Dim rec As New SQLQuery
        rec.EseguiNonQuery(cmdInsert)
    End Sub
End Class
