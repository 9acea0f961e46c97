' Reads and writes breed records in the razze table and treatment–breed links in the tratt_razza
' table of a SQL Server Compact database. Each method builds a SqlCeCommand on a new connection
' from Conn.ConnectionString and passes it to its own dbInterface instance, which either runs it
' or returns a DataTable. razza carries one row's ID and Nome. tratt_razza pairs a tratt id with a
' razza id.
Option Compare Text
Imports System.Data.SqlServerCe
Imports IxneTo.ModuloAccesso
Imports IxneTo.dbInterface
Public Class razza
    Property ID As Integer
    Property Nome As String

    Dim sql As New dbInterface.dbInterface
    Sub New()
    End Sub

    Sub New(nome As String)
        Me.Nome = nome
    End Sub

    Public Sub addtodb()
        Dim sqlc As New SqlCeCommand("insert into razze(nome) values(@n) ", New SqlCeConnection(Conn.ConnectionString))
        sqlc.Parameters.AddWithValue("@n", Nome)
        sql.ConvertSqlCeToInterface(sqlc)
    End Sub

    ''' <summary>
    ''' condizione is raw SQL appended after WHERE, so "nome='X'" yields "... from razze  WHERE
    ''' nome='X'"; an empty string returns every row, including those marked by delete.
    ''' </summary>
    Public Function dt(Optional condizione As String = "") As DataTable
        Dim sqlc As New SqlCeCommand("select razze.* from razze ", New SqlCeConnection(Conn.ConnectionString))
        If condizione <> "" Then sqlc.CommandText += " WHERE " & condizione


        dt = sql.ConvertSqlCeToInterfaceDataTable(sqlc)
    End Function

    ''' <summary>
    ''' Works on the id argument only; the ID property is not read.
    ''' </summary>
    Public Sub update(p As String, id As Integer)
        Dim sqlc As New SqlCeCommand("update razze set nome=@p where id=@id", New SqlCeConnection(Conn.ConnectionString))
        sqlc.Parameters.AddWithValue("@id", id)
        sqlc.Parameters.AddWithValue("@p", p)
        sql.ConvertSqlCeToInterface(sqlc)
    End Sub

    Public Sub delete(id As Integer)
        ' Only sets DEL to 'True', so the row stays in razze.
        Dim sqlc As New SqlCeCommand("update razze set DEL='True' where id=@id", New SqlCeConnection(Conn.ConnectionString))
        sqlc.Parameters.AddWithValue("@id", id)
        sql.ConvertSqlCeToInterface(sqlc)
    End Sub

End Class

Public Class tratt_razza

    Dim sql As New dbInterface.dbInterface
    Sub New()
    End Sub

    ''' <summary>
    ''' Inserts without checking for an existing pair, so repeated calls with the same values add
    ''' repeated rows.
    ''' </summary>
    Public Sub addtodb(tratt As Integer, razza As Integer)
        Dim sqlc As New SqlCeCommand("insert into tratt_razza(tratt,razza) values(@tr,@r) ", New SqlCeConnection(Conn.ConnectionString))
        sqlc.Parameters.AddWithValue("@tr", tratt)
        sqlc.Parameters.AddWithValue("@r", razza)
        sql.ConvertSqlCeToInterface(sqlc)
    End Sub

    ''' <summary>
    ''' Deletes every link row for treatment t outright, unlike razza.delete.
    ''' </summary>
    Public Sub cleanTrattamento(t As Integer)
        Dim sqlc As New SqlCeCommand("delete from [tratt_razza] where tratt=@p1 ", New SqlCeConnection(Conn.ConnectionString))
        sqlc.Parameters.AddWithValue("@p1", t)
        sql.ConvertSqlCeToInterface(sqlc)
    End Sub


    Public Function dt() As DataTable
        Dim sqlc As New SqlCeCommand("select tratt_razza.* from tratt_razza ", New SqlCeConnection(Conn.ConnectionString))
        dt = sql.ConvertSqlCeToInterfaceDataTable(sqlc)
    End Function

    Public Function dtTrattamento(idTr As Integer) As DataTable
        Dim sqlc As New SqlCeCommand("select tratt_razza.* from tratt_razza where tratt=@tr", New SqlCeConnection(Conn.ConnectionString))
        sqlc.Parameters.AddWithValue("@tr", idTr)
        dtTrattamento = sql.ConvertSqlCeToInterfaceDataTable(sqlc)
    End Function

End Class
