' Writes, deletes and reads point movements in movPunti, each tied to a customer and to a purchase
' id held as a string. All three methods go through the class's SQLQuery instance and send
' exceptions to Stack.CatchError.
Imports System.Data.SqlServerCe
Public Class movimentoPunti
    Dim sqlengine As New SQLQuery

    ''' <summary>
    ''' cl fills the cliente column, and idacq is the purchase key that delete and dtacquisto match
    ''' on.
    ''' </summary>
    Public Sub AddToDb(cl As Integer, npunti As Decimal, data As Date, idacq As String)
        Try
            Dim com As New SqlCeCommand("insert into movPunti(punti,data,cliente,idAcq) values(@p,@d,@cl,@acq)", New SqlCeConnection(Conn.ConnectionString))
            With com.Parameters
                .AddWithValue("@p", npunti)
                .AddWithValue("@d", data)
                .AddWithValue("@cl", cl)
                .AddWithValue("@acq", idacq)
            End With
            sqlengine.EseguiNonQuery(com)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")

        End Try
    End Sub
    Public Sub delete(idacq As String)
        Try
            Dim com As New SqlCeCommand("delete from movPunti where idAcq=@acq", New SqlCeConnection(Conn.ConnectionString))
            ' A Nothing idacq is sent as an empty string, so the parameter always receives a
            ' value.
            com.Parameters.AddWithValue("@acq", If(idacq, ""))
            sqlengine.EseguiNonQuery(com)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")

        End Try
    End Sub

    ''' <summary>
    ''' No return type is declared, so the result is Object: the purchase's rows, or Nothing after
    ''' an exception.
    ''' </summary>
    Public Function dtacquisto(idacq As String)
        Try
            Dim com As New SqlCeCommand("select movPunti.* from movPunti where idAcq=@acq", New SqlCeConnection(Conn.ConnectionString))
            com.Parameters.AddWithValue("@acq", If(idacq, ""))
            Return sqlengine.RestituisciDataTable(com)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")

        End Try
    End Function
End Class
