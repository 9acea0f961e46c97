' Records coupon use in the RegistroUtilizzoCoupon table: which client used which coupon on which
' purchase and date, tagged with a centro code. Each method first picks a provider from the global
' serverMode flag. It uses SQL Server with a connection string built from the server globals, or
' SQL Server CE with the shared Conn's string. It then creates the command from that connection
' and hands it to dbInterface to run. The centro value written and filtered on comes from
' UtenteLoggato.CodiceCentro, not from the centro property that both constructors set to 1.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Public Class RegistroCoupon

    Public Sub New()
        Me.centro = 1
    End Sub
    ''' <summary>
    ''' The id argument defaults to 0 when omitted. AddToDB does not write ID, so it only matters to
    ''' callers reading it back.
    ''' </summary>
    Public Sub New(_cl As Cliente, _acq As Acq, _coupon As Coupon, _data As Date, Optional id As Integer = 0)
        Me.centro = 1
        Me.ID = id
        Me.cliente = _cl
        Me.acquisto = _acq
        Me.coupon = _coupon
        Me.data = _data
    End Sub

    Public Property ID As Integer
    Public Property cliente As Cliente
    Public Property acquisto As Acq
    Public Property coupon As Coupon
    Public Property data As Date
    Public Property centro As Integer


    ''' <summary>
    ''' cliente, acquisto and coupon must all be set. Their ID values are read outside any Try, so
    ''' Nothing in any of them raises to the caller.
    ''' </summary>
    Public Sub AddToDB()

        Dim cn As IDbConnection
        Dim cm As IDbCommand
        Dim da As IDbDataAdapter
        Dim db As New dbInterface.dbInterface()



        Try
            If serverMode Then
                cn = DirectCast(cn, SqlConnection)
                cm = DirectCast(cm, SqlCommand)
                da = DirectCast(da, SqlDataAdapter)

                ' Data Source joins serverIP and serverIstance with a backslash, addressing a
                ' named SQL Server instance.
                cn = New SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cm = New SqlCommand()
                da = New SqlDataAdapter()
            Else
                cn = DirectCast(cn, SqlCeConnection)
                cm = DirectCast(cm, SqlCeCommand)
                da = DirectCast(da, SqlCeDataAdapter)

                cn = New SqlCeConnection(Conn.ConnectionString)
                cm = New SqlCeCommand()
                da = New SqlCeDataAdapter()
            End If
        Catch ex As Exception
            CatchError(ex)
            ' If the connection cannot be built, the insert is abandoned and the error goes to
            ' CatchError.
            Exit Sub
        End Try


        ' The ID column is not listed, so the table supplies it.
        Dim sql As String = "INSERT INTO RegistroUtilizzoCoupon (cliente,idacq,idcoupon,data,centro) VALUES (@cliente,@idacq,@idcoupon,@data,@centro)"

        ' Creating the command from cn gives it the same provider as the connection and binds it
        ' to that connection.
        cm = cn.CreateCommand()
        cm.CommandText = sql
        cm.CommandType = CommandType.Text

        cm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@cliente", Me.cliente.ID, cm))
        cm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idacq", Me.acquisto.ID, cm))
        cm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idcoupon", Me.coupon.ID, cm))
        cm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@data", Me.data, cm))
        ' The centro column is filled from the logged-in user's centro code, so ReturnDT later
        ' finds this row for that user.
        cm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", UtenteLoggato.CodiceCentro, cm))

        Try
            ' Running the command, including any connection handling, is left to
            ' dbInterface.EseguiNonQuery.
            db.EseguiNonQuery(cm)
        Catch ex As Exception
            CatchError(ex)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Removes at most one row by its ID. An ID that does not exist affects no rows and raises no
    ''' error here.
    ''' </summary>
    Public Sub Delete(_idDaEl As Integer)
        Dim cn As IDbConnection
        Dim cm As IDbCommand
        Dim da As IDbDataAdapter
        Dim db As New dbInterface.dbInterface()
        Try
            If serverMode Then
                cn = DirectCast(cn, SqlConnection)
                cm = DirectCast(cm, SqlCommand)
                da = DirectCast(da, SqlDataAdapter)

                cn = New SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cm = New SqlCommand()
                da = New SqlDataAdapter()
            Else
                cn = DirectCast(cn, SqlCeConnection)
                cm = DirectCast(cm, SqlCeCommand)
                da = DirectCast(da, SqlCeDataAdapter)

                cn = New SqlCeConnection(Conn.ConnectionString)
                cm = New SqlCeCommand()
                da = New SqlCeDataAdapter()
            End If
        Catch ex As Exception
            CatchError(ex)
        End Try
        Dim sql As String = "DELETE FROM RegistroUtilizzoCoupon WHERE ID=@id"
        cm = cn.CreateCommand()
        cm.CommandText = sql
        cm.CommandType = CommandType.Text
        cm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", _idDaEl, cm))

        Try
            db.EseguiNonQuery(cm)
        Catch ex As Exception
            CatchError(ex)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Returns the coupon-use rows for the logged-in user's centro. L starts as a new empty
    ''' DataTable, so a failure in RestituisciDataTable returns an empty table instead of Nothing.
    ''' </summary>
    Public Function ReturnDT() As DataTable
        Dim L As New DataTable
        Dim cn As IDbConnection
        Dim cm As IDbCommand
        Dim da As IDbDataAdapter
        Dim db As New dbInterface.dbInterface()
        Try
            If serverMode Then
                cn = DirectCast(cn, SqlConnection)
                cm = DirectCast(cm, SqlCommand)
                da = DirectCast(da, SqlDataAdapter)

                cn = New SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cm = New SqlCommand()
                da = New SqlDataAdapter()
            Else
                cn = DirectCast(cn, SqlCeConnection)
                cm = DirectCast(cm, SqlCeCommand)
                da = DirectCast(da, SqlCeDataAdapter)

                cn = New SqlCeConnection(Conn.ConnectionString)
                cm = New SqlCeCommand()
                da = New SqlCeDataAdapter()
            End If
        Catch ex As Exception
            CatchError(ex)
        End Try
        Dim sql As String = "SELECT RegistroUtilizzoCoupon.* FROM RegistroUtilizzoCoupon where centro=@centro"
        cm = cn.CreateCommand()
        cm.CommandText = sql
        cm.CommandType = CommandType.Text
        cm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", UtenteLoggato.CodiceCentro, cm))


        Try
            ' The adapter is passed with the command so that dbInterface can fill the table
            ' through the provider chosen above.
            L = New dbInterface.dbInterface().RestituisciDataTable(cm, da)
        Catch ex As Exception
            CatchError(ex)
        End Try
        Return L
    End Function
End Class
