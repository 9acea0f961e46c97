' Keeps the log_probono table, each row holding a direction, client id, value, date and note, and
' offers insert, update by id, delete, load by id and a total of all values. Instance methods use
' the object's properties as the row's columns. The shared delete and returnSaldo create their own
' SQLQuery, so they need no instance. Every command runs on a new connection from
' Conn.ConnectionString through SQLQuery.
Imports System.Data.SqlServerCe

Public Class proBono

    Public Enum tipoMovimento
        Entrata = -1
        Uscita = 0
    End Enum

    Public Property id As Integer
    Public Property inOut As tipoMovimento
    Public Property idCliente As Integer
    Public Property value As Decimal
    Public Property data As Date
    Public Property note As String

    Private sqlEng As New SQLQuery

    Public Sub addToDB()
        Dim Cmd As New SqlCeCommand("insert into log_probono(inOut, idCliente, value, data, note) values(@inOut, @idCliente, @value, @data, @note)", New SqlCeConnection(Conn.ConnectionString))
        With Cmd.Parameters
            .AddWithValue("@inOut", inOut)
            .AddWithValue("@idCliente", idCliente)
            .AddWithValue("@value", value)
            .AddWithValue("@data", data)
            .AddWithValue("@note", note)
        End With
        sqlEng.EseguiNonQuery(Cmd)
    End Sub

    ''' <summary>
    ''' Writes all five columns from the current properties, so unset properties overwrite stored
    ''' data; load the row with LoadFromID or set every property before calling.
    ''' </summary>
    Public Sub edit(_id As Integer)
        Dim Cmd As New SqlCeCommand("update log_probono set inOut=@inOut, idCliente=@idCliente, value=@value, data=@data, note=@note where id=@id", New SqlCeConnection(Conn.ConnectionString))
        With Cmd.Parameters
            .AddWithValue("@inOut", inOut)
            .AddWithValue("@idCliente", idCliente)
            .AddWithValue("@value", value)
            .AddWithValue("@data", data)
            .AddWithValue("@note", note)
            .AddWithValue("@id", _id)
        End With
        sqlEng.EseguiNonQuery(Cmd)
    End Sub

    Public Shared Sub delete(_id As Integer)
        Dim Cmd As New SqlCeCommand("delete from log_probono where id='" & _id & "'", New SqlCeConnection(Conn.ConnectionString))
        Dim sqlEng As New SQLQuery
        sqlEng.EseguiNonQuery(Cmd)
    End Sub

    ''' <summary>
    ''' If no row matches, the properties keep their earlier values, and a DBNull column leaves its
    ''' property unchanged. If several rows came back, the last one would win.
    ''' </summary>
    Public Sub LoadFromID(_id As Integer)
        Dim Cmd As New SqlCeCommand("select * from log_probono where id='" & _id & "'", New SqlCeConnection(Conn.ConnectionString))
        Dim dtb As DataTable = sqlEng.RestituisciDataTable(Cmd)
        For Each dr As DataRow In dtb.Rows
            If Not IsDBNull(dr("id")) Then id = dr("id")
            If Not IsDBNull(dr("inOut")) Then inOut = dr("inOut")
            If Not IsDBNull(dr("idCliente")) Then idCliente = dr("idCliente")
            If Not IsDBNull(dr("value")) Then value = dr("value")
            If Not IsDBNull(dr("data")) Then data = dr("data")
            If Not IsDBNull(dr("note")) Then note = dr("note")
        Next
    End Sub

    ''' <summary>
    ''' Adds up value over every row without looking at inOut, so the total is net only if value
    ''' carries its own sign; for example, rows of 50 and -20 give 30.
    ''' </summary>
    Public Shared Function returnSaldo() As Decimal
        Dim sqlEng As New SQLQuery
        Dim Cmd As New SqlCeCommand("select SUM(value) from log_probono", New SqlCeConnection(Conn.ConnectionString))
        Dim dtb As DataTable = sqlEng.RestituisciDataTable(Cmd)
        If dtb.Rows.Count > 0 Then
            ' SUM over an empty table returns NULL rather than no row, so this check is what turns
            ' an empty log into 0.
            If Not IsDBNull(dtb.Rows(0).Item(0)) Then
                Return dtb.Rows(0).Item(0)
            Else
                Return 0
            End If
        Else
            Return 0
        End If
    End Function

End Class
