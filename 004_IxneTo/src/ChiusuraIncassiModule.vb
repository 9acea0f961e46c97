''' <summary>
''' Closes provisional appointments up to a given day: CloseInc reads them, and for each one HideAll
''' marks the appointment hidden and removes its Acq purchase record through Delete. Delete first
''' removes the linked Acquisti rows, then flags the Acq rows that point to it through idAcq, then
''' deletes the record itself. Every command opens its own connection from the passed connection's
''' string, and errors go to Stack.CatchError, so one failed row does not stop the loop.
''' </summary>
Module ChiusuraIncassiModule
    Private sqlEngine As New SQLQuery
    Sub CloseInc(_date As Date, ByRef bkgw As System.ComponentModel.BackgroundWorker)
        Dim _d = _date
        ' DATEADD(dd, 0, DATEDIFF(dd, 0, x)) cuts the time from both sides, so the test is by
        ' whole day: an appointment at 18:00 on the given date is still selected.
        Dim cmd As New System.Data.SqlServerCe.SqlCeCommand("Select Appuntamento.* from Appuntamento where idApp=ID AND DATEADD(dd, 0, DATEDIFF(dd, 0, Data)) <= DATEADD(dd, 0, DATEDIFF(dd, 0, @d)) AND Provvisorio='True' ", New System.Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@d", _d)
        Dim dt As New DataTable
        dt = sqlEngine.RestituisciDataTable(cmd)
        Dim c As Integer = 0
        For Each r As DataRow In dt.Rows
            HideAll(CInt(r("ID")), CInt(r("ID_Acq")), New System.Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
            ' The percentage comes from the row's index before its own work is counted. With 4
            ' rows it reports 0, 25, 50 and 75.
            bkgw.ReportProgress(Int((dt.Rows.IndexOf(r) * 100) / (dt.Rows.Count)))
            c += 1
        Next
        dtPublic._dtAppPublic = Nothing
        dtPublic._DtAcqPublic = Nothing
        dtPublic._DtAcquistiPublic = Nothing
        dtPublic._dtAcqTrPublic = Nothing
    End Sub

    Public Function ricavaPercentuale(ByVal val As Decimal, ByVal nrighe As Integer) As String
        ' With no rows it returns "100%" instead of dividing by zero. Otherwise val 3 over 4 rows
        ' gives 75 with two decimals, formatted by the current culture.
        If nrighe = 0 Then Return "100%"
        Return (FormatNumber((100 * val) / nrighe, 2) & "%")
    End Function

    Sub HideAll(idApp As Integer, idAcq As Integer, conn As System.Data.SqlServerCe.SqlCeConnection)
        HideApp(True, idApp, conn)
        Delete(idAcq, (conn))
    End Sub

    Public Sub HideApp(ByVal value As Boolean, ByVal ID As Integer, ByVal conn As System.Data.SqlServerCe.SqlCeConnection)
        ' The conn argument is only read for its connection string. The command runs on a fresh
        ' connection.
        Dim cmd As New System.Data.SqlServerCe.SqlCeCommand("UPDATE Appuntamento SET Hide = @h WHERE ID = @ID", New System.Data.SqlServerCe.SqlCeConnection(conn.ConnectionString))
        With cmd.Parameters
            .AddWithValue("@h", value)
            .AddWithValue("@ID", ID)
        End With
        Try
            sqlEngine.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub

    Public Sub Delete(id As Integer, conn As System.Data.SqlServerCe.SqlCeConnection)
        Dim cmd As New System.Data.SqlServerCe.SqlCeCommand("DELETE FROM Acq WHERE ID = @ID", New System.Data.SqlServerCe.SqlCeConnection(conn.ConnectionString))
        cmd.Parameters.AddWithValue("@ID", id)
        Try
            ' DeleteAcquistiCollegati and Delete_idAcq catch their own errors. If either fails,
            ' the Acq row is still deleted.
            DeleteAcquistiCollegati(id, conn)
            Delete_idAcq(id, (conn))
            sqlEngine.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub

    Friend Sub DeleteAcquistiCollegati(idacqa As Integer, conn As System.Data.SqlServerCe.SqlCeConnection)
        Dim cmd As New System.Data.SqlServerCe.SqlCeCommand("DELETE FROM Acquisti WHERE ID_Acq = @ID", New System.Data.SqlServerCe.SqlCeConnection(conn.ConnectionString))
        cmd.Parameters.AddWithValue("@ID", idacqa)
        Try
            sqlEngine.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
    Public Sub Delete_idAcq(id As Integer, conn As System.Data.SqlServerCe.SqlCeConnection)
        Dim cmd As New System.Data.SqlServerCe.SqlCeCommand("UPDATE Acq SET DEL='True' WHERE idAcq = @ID", New System.Data.SqlServerCe.SqlCeConnection(conn.ConnectionString))
        cmd.Parameters.AddWithValue("@ID", id)
        Try
            sqlEngine.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub
End Module
