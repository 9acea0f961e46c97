''' <summary>
''' Stores one scontoCliente row, which links a client ID and a treatment ID to a price, and runs
''' its SQL Server CE commands. Each method builds a parameterized SqlCeCommand on a new connection
''' from Conn.ConnectionString and hands it to a dbInterface method. The read methods return that
''' method's DataTable. Any exception goes to CatchError rather than to the caller, and the read
''' methods then return Nothing.
''' </summary>
Public Class scontoCliente
    Public Property id As Integer
    Public Property cliente As Cliente
    Public Property trattamento As Trattamento
    Public Property prezzo As Decimal


    Public Sub New()

    End Sub
    ''' <summary>
    ''' Only the ID is set on the Cliente and Trattamento objects built here, because addToDB reads
    ''' nothing else from them. When id is omitted it defaults to 0.
    ''' </summary>
    Public Sub New(idcliente As Integer, idtrattamento As Integer, prezzo As Decimal, Optional id As Integer = 0)
        cliente = New Cliente With {.ID = idcliente}
        trattamento = New Trattamento With {.ID = idtrattamento}
        Me.prezzo = prezzo
        Me.id = id
    End Sub
    ''' <summary>
    ''' The id property is not part of the insert. If the parameterless constructor was used,
    ''' cliente is Nothing, so reading cliente.ID throws and CatchError handles the exception.
    ''' </summary>
    Public Sub addToDB()
        Try
            Dim cmd As New SqlServerCe.SqlCeCommand("insert into scontoCliente(idCliente,trattamento,prezzo) values (@idCl,@tratt,@prezzo)", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
            Dim dbi As dbInterface.dbInterface
            With cmd.Parameters
                .AddWithValue("@idCl", cliente.ID)
                .AddWithValue("@tratt", trattamento.ID)
                .AddWithValue("@prezzo", prezzo)
            End With
            dbi = New dbInterface.dbInterface
            dbi.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            CatchError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The row is found by the id argument, not by Me.id, so any instance can delete any row.
    ''' </summary>
    Public Sub delete(id As Integer)
        Try
            Dim cmd As New SqlServerCe.SqlCeCommand("delete from scontoCliente where id=@id", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
            Dim dbi As dbInterface.dbInterface
            With cmd.Parameters
                .AddWithValue("@id", id)
            End With
            dbi = New dbInterface.dbInterface
            dbi.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            CatchError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Like delete, this targets the row given by the id argument and ignores the object's own
    ''' fields.
    ''' </summary>
    Public Sub updatePrezzo(nuovoPrezzo As Decimal, id As Integer)
        Try
            Dim cmd As New SqlServerCe.SqlCeCommand("update scontoCliente SET prezzo=@p where id=@id", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
            Dim dbi As dbInterface.dbInterface
            With cmd.Parameters
                .AddWithValue("@id", id)
                .AddWithValue("@p", nuovoPrezzo)
            End With
            dbi = New dbInterface.dbInterface
            dbi.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            CatchError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' No return type is declared, so the result is typed Object. Callers must test for Nothing,
    ''' which is returned after an error.
    ''' </summary>
    Public Function returnDTall()
        Try
            Dim cmd As New SqlServerCe.SqlCeCommand("select scontoCliente.* from scontoCliente", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))

            Return New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            CatchError(ex)
            Return Nothing
        End Try
    End Function
    Public Function returnDTcliente(idCliente As Integer)
        Try
            ' The inner join adds the treatment name as Tratt. It also drops any discount whose
            ' trattamento has no matching Trattamento.ID.
            Dim cmd As New SqlServerCe.SqlCeCommand("select scontoCliente.ID, Trattamento.Nome AS Tratt, scontoCliente.trattamento, scontoCliente.prezzo  from scontoCliente inner join Trattamento ON Trattamento.ID = scontoCliente.trattamento where idCliente=@idC", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
            cmd.Parameters.AddWithValue("@idC", idCliente)
            Return New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            CatchError(ex)
            Return Nothing
        End Try
    End Function
End Class
