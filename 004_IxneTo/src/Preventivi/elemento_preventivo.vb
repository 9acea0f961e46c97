' Stores a line of text and amount, tied to a parent preventivo, in the preventivi_elemento table
' of a SQL Server Compact database, and deletes such lines by id. Each operation builds a command
' on a new connection from Conn.ConnectionString and passes it to the SQLQuery helper to run.
Imports System.Data.SqlServerCe
Namespace Preventivi
Public Class elemento_preventivo

    Property id As Integer
    Property testo As String
    Property importo As Decimal
    ''' <summary>
    ''' Created up front so addToDB can read preventivo.id without a null check; assign the real
    ''' parent before saving, or the line gets that new instance's id.
    ''' </summary>
    Property preventivo As New preventivo
    Private sqlEng As New SQLQuery
    Public Sub New()
        id = vbNullString
        testo = String.Empty
        importo = vbNullString
    End Sub

    Public Sub addToDB()
        Dim Cmd As New SqlCeCommand("insert into preventivi_elemento(testo, importo, id_prev) values(@testo,@importo,@p)", New SqlCeConnection(Conn.ConnectionString))
        With Cmd.Parameters
            .AddWithValue("@testo", testo)
            .AddWithValue("@importo", importo)
            ' The parent's id fills id_prev, linking the line to its preventivo.
            .AddWithValue("@p", preventivo.id)
        End With

        sqlEng.EseguiNonQuery(Cmd)
    End Sub

    Public Sub Elimina(_id As Integer)
        Dim Cmd As New SqlCeCommand("delete from preventivi_elemento where id='" & _id & "'", New SqlCeConnection(Conn.ConnectionString))
        sqlEng.EseguiNonQuery(Cmd)
    End Sub
End Class
End Namespace
