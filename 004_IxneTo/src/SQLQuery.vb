' Sends SQL Server Compact commands to a dbInterface.dbInterface object for execution instead of
' running them directly. Each NonQuery overload hands the command to ConvertSqlCeToInterface, and
' each DataTable overload takes its result from ConvertSqlCeToInterfaceDataTable. Any exception is
' shown in a message box and not rethrown.
Imports System.Data.SqlServerCe
Public Class SQLQuery

    Sub EseguiNonQuery(cmd As SqlCeCommand)
        Try
            Dim MioDBInterface As New dbInterface.dbInterface
            MioDBInterface.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Sub EseguiNonQuery(cmdString As String)
        Try
            Dim MioDBInterface As New dbInterface.dbInterface
            ' The command gets its own new connection built from Conn.ConnectionString, so the
            ' caller supplies only the SQL text.
            Dim cmd As New SqlCeCommand(cmdString, New SqlCeConnection(Conn.ConnectionString))
            MioDBInterface.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Function RestituisciDataTable(cmd As SqlCeCommand) As DataTable
        ' If conversion throws, the caller still receives this empty DataTable, never Nothing.
        Dim risultato = New DataTable
        Try
            risultato = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return risultato
    End Function
    Function RestituisciDataTable(cmdString As String) As DataTable
        Dim risultato = New DataTable
        Try
            Dim MioDBInterface As New dbInterface.dbInterface
            Dim cmd As New SqlCeCommand(cmdString, New SqlCeConnection(Conn.ConnectionString))
            risultato = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return risultato
    End Function

End Class
