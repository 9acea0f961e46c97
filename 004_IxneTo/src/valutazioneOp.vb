''' <summary>
''' Computes operators' average online rating. returnDt loads every ValutazioniOnline row, and
''' returnValutazione takes that table to average one operator's val entries.
''' </summary>
Public Class valutazioneOp
    Function returnDt() As DataTable
        Try
            Dim cmd As New System.Data.SqlServerCe.SqlCeCommand("select ValutazioniOnline.* from ValutazioniOnline", New System.Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
            Dim dbx As New dbInterface.dbInterface
            Return dbx.ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            ' After a logged error the function ends without Return, so the caller gets Nothing.
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function
    Function returnValutazione(dt As DataTable, idop As Integer) As String
        Dim tot As Integer = 0
        Dim dr As DataRow() = dt.Select("idOp='" & idop & "'")
        If dr.Length = 0 Then Return ""
        For Each drs As DataRow In dr
            tot += drs("val")
        Next
        ' Example: values 4, 5 and 5 give 14/3, which rounds to 4.7 and returns "4.7 / 5"; an
        ' operator with no rows gets "".
        Return Math.Round(tot / dr.Length, 1) & " / 5"
    End Function
End Class
