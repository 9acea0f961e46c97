' Runs SQL Server Compact commands. SQlQueryCe opens each command's own connection, either
' executes it or fills a DataTable from it, shows any error in a message box and then closes the
' connection. Tr_Op builds insert, delete and select text for the ut_tr table, each on a new
' connection from Conn.ConnectionString, and hands the command to dbInterface.
Imports System.Data.SqlServerCe

Public Class SQlQueryCe

    Sub EseguiNonQuery(cmd As SqlCeCommand)
        Try
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MessageBoxButtons.OK)
        Finally
            ' Closing only when the connection is Open releases it whether execution succeeded or
            ' failed.
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
    End Sub

    Function RestituisciDataTable(cmd As SqlCeCommand) As DataTable

        Dim dt As New DataTable

        Try
            cmd.Connection.Open()
            Dim da As New SqlCeDataAdapter(cmd)
            da.Fill(dt)
        Catch ex As Exception
            MsgBox(ex.Message, MessageBoxButtons.OK)
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try

        ' After an error the caller still gets a DataTable, empty or partly filled, never Nothing.
        Return dt

    End Function

End Class

Public Class Tr_Op

    Sub AddToDB(idOp As Integer, idTr As Integer)
        ' Both integers are quoted, so idOp 3 and idTr 7 give values('3','7').
        Dim cmdText As String = "insert into ut_tr(idOp,idTr) values('" & idOp & "','" & idTr & "')"
        Dim cmd As New SqlCeCommand(cmdText, New SqlCeConnection(Conn.ConnectionString))
        Try
            Dim db As New dbInterface.dbInterface
            db.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
    End Sub

    Sub Delete(idTr As Integer)
        Dim cmdText As String = "delete ut_tr where idTr='" & idTr & "'"
        Dim cmd As New SqlCeCommand(cmdText, New SqlCeConnection(Conn.ConnectionString))
        Try
            Dim db As New dbInterface.dbInterface
            db.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
    End Sub

    Function ReturnDT() As DataTable
        Dim cmdText As String = "select ut_tr.* from ut_tr"
        Dim cmd As New SqlCeCommand(cmdText, New SqlCeConnection(Conn.ConnectionString))
        Try
            Dim db As New dbInterface.dbInterface
            Return db.ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
        ' Reached only after CatchError has handled an error, so callers must check for Nothing.
        Return Nothing
    End Function
End Class
