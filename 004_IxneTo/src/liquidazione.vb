' Records settlement totals per user id in the liquidazioni table and reads them back, either all
' of them or for one user. Each call opens a new connection from Conn.ConnectionString and runs
' through dbInterface, and exceptions are reported to Stack.CatchError.
Imports System.Data.SqlServerCe
Imports Google.Apis.Calendar.v3.Data

Public Class liquidazione
    Public Property id As Integer
    Public Property idUt As Integer
    Public Property data As Date
    Public Property totale As Decimal


    Public Sub New()

    End Sub

    Public Sub New(idut As Integer, data As Date, totale As Decimal)
        Me.idUt = idut
        Me.data = data
        Me.totale = totale
    End Sub


    ''' <summary>
    ''' The id property is not part of the insert.
    ''' </summary>
    Public Sub AddToDB()
        Dim cmd As New SqlCeCommand("INSERT INTO liquidazioni (idUt, data, totale) VALUES (@p1,@p2,@p3)", New SqlCeConnection(Conn.ConnectionString))
        Try
            cmd.Parameters.AddWithValue("@p1", idUt)
            cmd.Parameters.AddWithValue("@p2", data)
            cmd.Parameters.AddWithValue("@p3", totale)

            Dim sql As New dbInterface.dbInterface
            sql.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub


    ''' <summary>
    ''' Returns Nothing if the query throws, because the Catch block falls through to the end of the
    ''' function.
    ''' </summary>
    Public Function ReturnDt() As DataTable
        Try
            Dim cmd As New SqlCeCommand("SELECT liquidazioni.* FROM liquidazioni", New SqlCeConnection(Conn.ConnectionString))
            Dim sql As New dbInterface.dbInterface
            Return sql.ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function

    ''' <summary>
    ''' Runs the same unsorted select limited to one idUt value. It also returns Nothing on error.
    ''' </summary>
    Public Function ReturnDt(u As Integer) As DataTable
        Try
            Dim cmd As New SqlCeCommand("SELECT liquidazioni.* FROM liquidazioni WHERE idUt=@ut ", New SqlCeConnection(Conn.ConnectionString))
            cmd.Parameters.AddWithValue("@ut", u)
            Dim sql As New dbInterface.dbInterface
            Return sql.ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function

End Class
