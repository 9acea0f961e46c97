' Stores weight and eight body circumferences per client and date in the Dimagrimento table. All
' access goes through the shared SQL Server CE connection Conn. Every method builds a SqlCeCommand
' on Conn, opens Conn, runs the command and, in Finally, closes Conn if it is open. Conn is
' therefore expected to be closed between calls. Errors go to Stack.CatchError. The three write
' methods also clear dtPublic._dtCategoriePublic, whether or not the write succeeded.
Imports System.Data.SqlServerCe
Imports Google.Apis.Calendar.v3
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Common

Public Class datiDimagrimento
#Region "Definizione_proprieta"
    Public Property ID As Integer
    Public Property Cliente As Cliente
    Public Property peso As Decimal
    Public Property giroCollo As Decimal
    Public Property giroSeno As Decimal
    Public Property giroVita As Decimal
    Public Property giroAddome As Decimal
    Public Property giroFianchi As Decimal
    Public Property giroPolsi As Decimal
    Public Property giroCoscia As Decimal
    Public Property giroCaviglie As Decimal
    Public Property data As Date
#End Region
    Sub New()

    End Sub
    ''' <summary>
    ''' The arguments follow a fixed order: date, client, weight, then collo, seno, vita, addome,
    ''' fianchi, polsi, coscia, caviglie. ID is not set here, so Update and Delete take the row id
    ''' as an argument.
    ''' </summary>
    Sub New(d As Date, cl As Cliente, _peso As Decimal, _girocollo As Decimal, _giroseno As Decimal, _girovita As Decimal, _giroaddome As Decimal, _girofianchi As Decimal, _giropolsi As Decimal, _girocoscia As Decimal, _girocaviglie As Decimal)
        Me.data = d
        Me.Cliente = cl
        Me.peso = _peso
        Me.giroCollo = _girocollo
        Me.giroSeno = _giroseno
        Me.giroVita = _girovita
        Me.giroAddome = _giroaddome
        Me.giroFianchi = _girofianchi
        Me.giroPolsi = _giropolsi
        Me.giroCoscia = _girocoscia
        Me.giroCaviglie = _girocaviglie
    End Sub
    ''' <summary>
    ''' Inserts a new row without ID. Cliente must be set, because Cliente.ID is read before the Try
    ''' and Nothing raises to the caller.
    ''' </summary>
    Public Sub Add()
        Dim cm As New SqlCeCommand("INSERT INTO Dimagrimento(data, idCliente, peso, giroCollo, giroSeno, giroVita, giroAddome, giroFianchi, giroPolsi, giroCoscia, giroCaviglie) VALUES (@d, @cl, @peso, @giroCollo, @giroSeno, @giroVita, @giroAddome, @giroFianchi, @giroPolsi, @giroCoscia, @giroCaviglie)", Conn)
        cm.Parameters.AddWithValue("@cl", Me.Cliente.ID)
        cm.Parameters.AddWithValue("@peso", Me.peso)
        cm.Parameters.AddWithValue("@giroCollo", Me.giroCollo)
        cm.Parameters.AddWithValue("@giroSeno", Me.giroSeno)
        cm.Parameters.AddWithValue("@giroVita", Me.giroVita)
        cm.Parameters.AddWithValue("@giroAddome", Me.giroAddome)
        cm.Parameters.AddWithValue("@giroFianchi", Me.giroFianchi)
        cm.Parameters.AddWithValue("@giroPolsi", Me.giroPolsi)
        cm.Parameters.AddWithValue("@giroCoscia", Me.giroCoscia)
        cm.Parameters.AddWithValue("@giroCaviglie", Me.giroCaviglie)

        ' @d is added last although it comes first in the SQL text. SqlCe matches parameters by
        ' name, so the order does not matter.
        cm.Parameters.AddWithValue("@d", Me.data)

        Try
            ' Opening a DbConnection that is already open throws InvalidOperationException, which
            ' is caught below and leaves the row unwritten.
            cm.Connection.Open()
            cm.ExecuteNonQuery()
        Catch ex As Exception
            Stack.CatchError(ex, cm)
        Finally
            ' This cached table is cleared after every write attempt, successful or not.
            dtPublic._dtCategoriePublic = Nothing
            ' Checking the state avoids closing a connection that never opened and leaves Conn
            ' closed for the next call.
            If cm.Connection.State = ConnectionState.Open Then cm.Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the row with this ID. An unknown ID deletes nothing and raises no error.
    ''' </summary>
    Public Sub Delete(id As Integer)
        Dim cm As New SqlCeCommand("DELETE FROM Dimagrimento WHERE ID=@ID", Conn)
        cm.Parameters.AddWithValue("@ID", id)
        Try
            cm.Connection.Open()
            cm.ExecuteNonQuery()
        Catch ex As Exception
            Stack.CatchError(ex, cm)
        Finally
            dtPublic._dtCategoriePublic = Nothing
            If cm.Connection.State = ConnectionState.Open Then cm.Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Overwrites every column of row id, client and date included, with this instance's property
    ''' values. Properties left unset are written as 0 or the default Date.
    ''' </summary>
    Public Sub Update(id As Integer)
        Dim cm As New SqlCeCommand("UPDATE Dimagrimento SET data=@d, idCliente=@cl, peso=@peso, giroCollo=@giroCollo, giroSeno=@giroSeno, giroVita=@giroVita, giroAddome=@giroAddome, giroFianchi=@giroFianchi, giroPolsi=@giroPolsi, giroCoscia=@giroCoscia, giroCaviglie=@giroCaviglie WHERE ID=@ID", Conn)
        cm.Parameters.AddWithValue("@cl", Me.Cliente.ID)
        cm.Parameters.AddWithValue("@peso", Me.peso)
        cm.Parameters.AddWithValue("@giroCollo", Me.giroCollo)
        cm.Parameters.AddWithValue("@giroSeno", Me.giroSeno)
        cm.Parameters.AddWithValue("@giroVita", Me.giroVita)
        cm.Parameters.AddWithValue("@giroAddome", Me.giroAddome)
        cm.Parameters.AddWithValue("@giroFianchi", Me.giroFianchi)
        cm.Parameters.AddWithValue("@giroPolsi", Me.giroPolsi)
        cm.Parameters.AddWithValue("@giroCoscia", Me.giroCoscia)
        cm.Parameters.AddWithValue("@giroCaviglie", Me.giroCaviglie)
        cm.Parameters.AddWithValue("@ID", id)
        cm.Parameters.AddWithValue("@d", Me.data)
        Try
            cm.Connection.Open()
            cm.ExecuteNonQuery()
        Catch ex As Exception
            Stack.CatchError(ex, cm)
        Finally
            dtPublic._dtCategoriePublic = Nothing
            If cm.Connection.State = ConnectionState.Open Then cm.Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns every row for all clients with raw numeric values. The query sets no order, and
    ''' after an error the table is returned empty or as far as it was filled.
    ''' </summary>
    Public Function returnDT() As DataTable
        Dim L As New DataTable
        Dim cm As New SqlCeCommand("SELECT Dimagrimento.* FROM Dimagrimento", Conn)
        Try
            cm.Connection.Open()
            Dim da As New SqlCeDataAdapter(cm)
            da.Fill(L)
        Catch ex As Exception
            Stack.CatchError(ex)
        Finally
            If cm.Connection.State = ConnectionState.Open Then cm.Connection.Close()
        End Try
        Return L
    End Function
    Public Function returnDTCl(idCl As Integer) As DataTable
        Dim L As New DataTable
        ' Each measurement becomes text. A 0 becomes an empty string, and any other value becomes
        ' its NVARCHAR form followed by "kg" for peso or "cm" for the girths. The result columns
        ' are therefore strings, with the newest date first.
        Dim cm As New SqlCeCommand("SELECT ID ,idCliente,data ,CASE peso WHEN '0' THEN '' ELSE CONVERT(NVARCHAR,peso) + 'kg' END AS peso  ,CASE giroCollo WHEN '0' THEN '' ELSE CONVERT(NVARCHAR,giroCollo) + 'cm' END AS giroCollo ,CASE giroSeno WHEN '0' THEN '' ELSE CONVERT(NVARCHAR,giroSeno) + 'cm' END AS giroSeno ,CASE giroVita WHEN '0' THEN '' ELSE CONVERT(NVARCHAR,giroVita) + 'cm' END AS giroVita ,CASE giroAddome WHEN '0' THEN '' ELSE CONVERT(NVARCHAR,giroAddome) + 'cm' END AS giroAddome ,CASE giroFianchi WHEN '0' THEN '' ELSE CONVERT(NVARCHAR,giroFianchi) + 'cm' END AS giroFianchi ,CASE giroPolsi WHEN '0' THEN '' ELSE CONVERT(NVARCHAR,giroPolsi) + 'cm' END AS giroPolsi ,CASE giroCoscia WHEN '0' THEN '' ELSE CONVERT(NVARCHAR,giroCoscia) + 'cm' END AS giroCoscia ,CASE giroCaviglie WHEN '0' THEN '' ELSE CONVERT(NVARCHAR,giroCaviglie) + 'cm' END AS giroCaviglie FROM Dimagrimento WHERE idCliente=@idC ORDER BY data DESC", Conn)
        ' Only rows whose idCliente equals idCl are returned. An unknown client gives an empty
        ' table.
        cm.Parameters.AddWithValue("@idC", idCl)
        Try
            cm.Connection.Open()
            Dim da As New SqlCeDataAdapter(cm)
            da.Fill(L)
        Catch ex As Exception
            Stack.CatchError(ex)
        Finally
            If cm.Connection.State = ConnectionState.Open Then cm.Connection.Close()
        End Try
        Return L
    End Function
End Class
