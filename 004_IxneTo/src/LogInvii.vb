' Records send events in the LogInvii table and reads them back as counts or tables. A caller
' fills the properties, usually through the five-argument constructor, then calls Add, which
' inserts the row through dbInterface and then writes a text line via LogInviiTxt. Every method
' builds a parameterised SqlCeCommand on a new connection and sends any exception to
' Stack.CatchError instead of rethrowing, so callers get zero or an empty table on failure.
Imports System.Data.SqlServerCe
Imports IxneTo.dbInterface
Imports IxneTo.GatewaySMS

Public Class LogInvii
    Public Property ID As Integer
    Public Property Data As Date
    Public Property Cliente As Integer
    Public Property Tipo As String
    ''' <summary>
    ''' Stored in the modulo column as its integer value, so Compleanno is saved as 1.
    ''' </summary>
    Public Property modulo As ModuloLogInvii
    Public Property info As String = ""
    Public Property dest As String = ""

    ''' <summary>
    ''' Leaves info at its empty-string default. The dest parameter shadows the property, so the
    ''' assignment needs Me.dest.
    ''' </summary>
    Public Sub New(_data As Date, _cliente As Integer, _tipo As String, _modulo As ModuloLogInvii, dest As String)
        Me.Data = _data
        Me.Cliente = _cliente
        Me.Tipo = _tipo
        modulo = _modulo
        Me.dest = dest
    End Sub

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Only the numeric values reach the database and the module filters, so renumbering would
    ''' misread rows already stored.
    ''' </summary>
    Public Enum ModuloLogInvii
        Generale = 0
        Compleanno = 1
        ModuloPunti = 2
        ReminderApp = 3
        Marketing = 4
        RiepilogoApp = 5
        coupon = 6
        fornitore = 7
        regali = 8
        notifica = 9
    End Enum


    ''' <summary>
    ''' The text log line is written only when the insert returns without an exception.
    ''' </summary>
    Public Sub Add()
        Dim sql As String = "INSERT INTO LogInvii(Data,ID_Cliente,Tipo,modulo,info,dest) VALUES (@Data,@Cliente,@Tipo,@modulo,@i,@d)"
        Dim cmd As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@Data", Data)
        cmd.Parameters.AddWithValue("@Cliente", Cliente)
        cmd.Parameters.AddWithValue("@Tipo", Tipo)
        cmd.Parameters.AddWithValue("@i", info)
        cmd.Parameters.AddWithValue("@modulo", CInt(modulo))
        cmd.Parameters.AddWithValue("@d", dest)


        Try
            Dim DB As New dbInterface.dbInterface
            DB.ConvertSqlCeToInterface(cmd)

            ' Example: Tipo "A", dest "B", info "C", modulo Compleanno and Cliente 5 give "Log
            ' invio: A - Dest.: B - Info:C - Modulo: Compleanno - idExt: 5". The enum prints by
            ' name, not by number.
            Dim txtLog As String = "Log invio: " & Tipo & " - Dest.: " & dest & " - Info:" & info & " - Modulo: " & modulo.ToString & " - idExt: " & Cliente
            LogInviiTxt.Write(txtLog)

        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub

    ''' <summary>
    ''' Counts rows with this Tipo across all clients and dates. It returns 0 when there is no row,
    ''' when the value is DBNull, or when the query throws.
    ''' </summary>
    Public Function ReturnN(tipo As String) As Integer
        Dim risultato As Integer = 0

        Dim DB As New dbInterface.dbInterface

        Dim sql As String = "SELECT COUNT(*) AS N FROM LogInvii WHERE Tipo=@tipo"
        Dim cmd As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@tipo", tipo)

        Dim dt As DataTable
        Try
            dt = DB.ConvertSqlCeToInterfaceDataTable(cmd)
            If dt.Rows.Count > 0 Then
                If Not IsDBNull(dt.Rows(0)(0)) Then
                    risultato = dt.Rows(0)(0)
                End If
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return (risultato)
    End Function

    Public Function ReturnNDetails(modulo As String, cliente As Integer) As Integer
        Dim risultato As Integer = 0

        Dim DB As New dbInterface.dbInterface

        ' Each DATEADD/DATEDIFF pair truncates a timestamp to midnight, so today's rows at 08:00
        ' and 23:50 both match and yesterday's rows do not.
        Dim sql As String = "SELECT COUNT(*) AS N FROM LogInvii WHERE modulo=@m and ID_Cliente=@idc AND DATEADD(dd, 0, DATEDIFF(dd, 0, Data))=DATEADD(dd, 0, DATEDIFF(dd, 0, GETDATE()))"
        Dim cmd As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@m", modulo)
        cmd.Parameters.AddWithValue("@idc", cliente)

        Dim dt As DataTable
        Try
            dt = DB.ConvertSqlCeToInterfaceDataTable(cmd)
            ' COUNT(*) yields one row, so this assigns at most once.
            For Each d As DataRow In dt.Rows
                If Not IsDBNull(d(0)) Then
                    risultato = d(0)
                End If
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return (risultato)
    End Function

    Public Function dtInviiCliente(_idcliente As Integer) As DataTable
        Dim dt As New DataTable

        ' Selects every column for one client, in no set order.
        Dim cmd As New SqlCeCommand("SELECT LogInvii.* FROM LogInvii WHERE ID_Cliente=@id", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@id", _idcliente)

        Try
            Dim DB As New dbInterface.dbInterface
            dt = DB.ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
        dtInviiCliente = dt
    End Function

    Public Function dtInvii() As DataTable
        Dim dt As New DataTable

        ' The INNER JOIN drops log rows with no matching Cliente, and the name column is built as
        ' surname, a space, then name. dest is not selected.
        Dim cmd As New SqlCeCommand("SELECT LogInvii.ID, LogInvii.Data, Cliente.Cognome + ' ' + Cliente.Nome AS Cliente, LogInvii.Tipo, LogInvii.modulo, LogInvii.info  FROM LogInvii INNER JOIN Cliente ON Cliente.ID = LogInvii.ID_Cliente ORDER BY LogInvii.Data DESC", New SqlCeConnection(Conn.ConnectionString))

        Try
            Dim DB As New dbInterface.dbInterface
            dt = DB.ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
        dtInvii = dt
    End Function

    Public Function dtInvii(_modulo As Integer) As DataTable
        Dim dt As New DataTable

        ' Uses the same join and order, filtered to one module's integer value, and adds dest.
        Dim cmd As New SqlCeCommand("SELECT LogInvii.ID, LogInvii.Data, Cliente.Cognome + ' ' + Cliente.Nome AS Cliente, LogInvii.Tipo, LogInvii.modulo, LogInvii.info, LogInvii.dest  FROM LogInvii INNER JOIN Cliente ON Cliente.ID = LogInvii.ID_Cliente where  LogInvii.modulo=@m ORDER BY LogInvii.Data DESC", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@m", _modulo)

        Try
            Dim DB As New dbInterface.dbInterface
            dt = DB.ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
        dtInvii = dt
    End Function


End Class
