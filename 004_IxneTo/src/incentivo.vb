' Stores incentive entries in the incentivi table. Each entry ties an amount (pv, saved in the
' incentivo column) to an object id of one OggettoIncentivo kind. Inserts, the full delete and the
' read all go through dbInterface, and errors are passed to Stack.CatchError.
Imports System.Data.SqlServerCe

Public Class incentivo
    Public Property id As Integer
    Public Property tipo As OggettoIncentivo
    Public Property pv As Decimal
    Public Property idOgg As Integer

    Public Sub New()

    End Sub
    Public Sub New(tipo As OggettoIncentivo, incentivo As Decimal, idOgg As Integer, Optional id As Integer = 0)
        Me.id = id
        Me.tipo = tipo
        Me.pv = incentivo
        Me.idOgg = idOgg
    End Sub

    ''' <summary>
    ''' Members start at 1, so a default-constructed instance holds 0, which matches no member.
    ''' </summary>
    Public Enum OggettoIncentivo
        trattamento = 1
        prodotto = 2
        promo = 3
    End Enum

    Public Sub AddToDB()
        Dim cmd As New SqlCeCommand("INSERT INTO incentivi (tipo,incentivo,idOgg) VALUES (@p1,@p2,@p3)", New SqlCeConnection(Conn.ConnectionString))
        Try
            cmd.Parameters.AddWithValue("@p1", tipo)
            cmd.Parameters.AddWithValue("@p2", pv)
            cmd.Parameters.AddWithValue("@p3", idOgg)

            Dim sql As New dbInterface.dbInterface
            sql.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try

    End Sub

    ''' <summary>
    ''' Removes every row of incentivi, with no filter.
    ''' </summary>
    Public Sub DeleteAll()
        Dim cmd As New SqlCeCommand("DELETE FROM incentivi", New SqlCeConnection(Conn.ConnectionString))
        Try
            Dim sql As New dbInterface.dbInterface
            sql.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try

    End Sub

    ''' <summary>
    ''' Returns Nothing when the query throws, because the Catch block falls through to the end of
    ''' the function.
    ''' </summary>
    Public Function ReturnDt()
        Try
            Dim cmd As New SqlCeCommand("SELECT incentivi.* FROM incentivi", New SqlCeConnection(Conn.ConnectionString))
            Dim sql As New dbInterface.dbInterface
            Return sql.ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function
End Class
