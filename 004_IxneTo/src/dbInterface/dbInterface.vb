' Runs SQL against either a SQL Server instance or a local SQL Server Compact database through the
' generic ADO.NET interfaces, with the global serverMode flag choosing which one. The three
' Convert methods take a SqlCeCommand only as a carrier of text and parameters. For the active
' backend they build a fresh connection, copy the text and each parameter onto a command created
' from that connection, then hand it to EseguiNonQuery, RestituisciDataTable or
' RestituisciDataSet. Those helpers open the command's connection, execute, and close it in
' Finally, so the connection passed in must not already be open. Errors go to Stack.CatchError
' instead of propagating.
Imports System
Imports System.Text.RegularExpressions

Namespace dbInterface
Public Class dbInterface

    ''' <summary>
    ''' The parameter comes from the command's own factory, so its provider type matches the command
    ''' (SqlParameter for a SqlCommand, SqlCeParameter for a SqlCeCommand). It is not added to the
    ''' command; the caller does that. On any exception the error is logged and Nothing is returned.
    ''' </summary>
    Public Function CreaParameter(ByVal nome As String, ByVal valore As Object, ByVal IDbCommandX As IDbCommand) As IDbDataParameter
        Try
            Dim p1 As IDbDataParameter
            p1 = IDbCommandX.CreateParameter()
            p1.ParameterName = nome
            p1.Value = valore
            Return p1
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Opens the connection, fills a DataSet and returns only its first table. For example, a batch
    ''' of two SELECT statements fills two tables and the second is discarded.
    ''' </summary>
    Public Function RestituisciDataTable(ByVal DbCommandX As IDbCommand, ByVal idbDataAdapter As IDbDataAdapter) As DataTable
        Dim ds As New DataSet
        Try

            DbCommandX.Connection.Open()
            idbDataAdapter.SelectCommand = DbCommandX
            idbDataAdapter.Fill(ds)

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            'chiudo la connection, solo se la variabile non è Nothing(può succedere se la connection non si è aperta)
            If Not IsNothing(DbCommandX.Connection) Then
                If DbCommandX.Connection.State = ConnectionState.Open Then
                    DbCommandX.Connection.Close()
                End If
            End If
        End Try

        ' If Open or Fill failed, the error was logged and ds has no tables, so an empty DataTable
        ' is returned rather than Nothing.
        If ds.Tables.Count = 0 Then
            Return New DataTable
        End If
        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' Same flow as RestituisciDataTable but returns every result set, one table each. On failure
    ''' it returns an empty DataSet.
    ''' </summary>
    Public Function RestituisciDataSet(ByVal DbCommandX As IDbCommand, ByVal idbDataAdapter As IDbDataAdapter) As DataSet
        Dim ds As New DataSet
        Try

            DbCommandX.Connection.Open()
            idbDataAdapter.SelectCommand = DbCommandX
            idbDataAdapter.Fill(ds)

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            If Not IsNothing(DbCommandX.Connection) Then
                If DbCommandX.Connection.State = ConnectionState.Open Then
                    DbCommandX.Connection.Close()
                End If
            End If
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' The affected-row count is discarded and failures are only logged, so the caller cannot tell
    ''' whether the statement succeeded.
    ''' </summary>
    Public Sub EseguiNonQuery(ByVal dbCommandX As IDbCommand)
        Try

            dbCommandX.Connection.Open()
            dbCommandX.ExecuteNonQuery()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            If Not IsNothing(dbCommandX.Connection) Then
                If dbCommandX.Connection.State = ConnectionState.Open Then
                    dbCommandX.Connection.Close()
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Replays the text and parameters of a SqlCeCommand on the backend selected by serverMode. The
    ''' connection of NonQuery itself is never used.
    ''' </summary>
    Public Sub ConvertSqlCeToInterface(ByVal NonQuery As System.Data.SqlServerCe.SqlCeCommand)
        Dim dbInter As New dbInterface
        Dim dbConn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter

        Try

            If serverMode Then

                dbConn = CType(dbConn, SqlClient.SqlConnection)
                cmd = CType(cmd, SqlClient.SqlCommand)
                da = CType(da, SqlClient.SqlDataAdapter)

                ' The data source is built as "IP\instance" from the global server settings.
                ' Connection Lifetime=100 limits, in seconds, how long a pooled connection is
                ' kept.
                dbConn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cmd = New SqlClient.SqlCommand
                da = New SqlClient.SqlDataAdapter

            Else

                dbConn = CType(dbConn, SqlServerCe.SqlCeConnection)
                cmd = CType(cmd, SqlServerCe.SqlCeCommand)
                da = CType(da, SqlServerCe.SqlCeDataAdapter)

                ' Compact mode reuses the connection string of ModuloAccesso.Conn but creates a
                ' separate connection object, so opening and closing here does not change that
                ' shared connection's state.
                dbConn = New System.Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New System.Data.SqlServerCe.SqlCeCommand
                da = New System.Data.SqlServerCe.SqlCeDataAdapter
            End If

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim NonQueryText As String = NonQuery.CommandText

        Try

            ' CreateCommand binds the command to dbConn, which is the connection EseguiNonQuery
            ' later opens. The command created in the branch above is replaced here.
            cmd = dbConn.CreateCommand
            cmd.CommandText = NonQueryText
            cmd.CommandType = CommandType.Text

            ' Only name and value are copied; the type, size and direction set on the source
            ' parameter are not carried over.
            For Each par As SqlServerCe.SqlCeParameter In NonQuery.Parameters
                cmd.Parameters.Add(CreaParameter(par.ParameterName, par.Value, cmd))
            Next

            dbInter.EseguiNonQuery(cmd)

        Catch ex As Exception
            If Not IsNothing(cmd.Connection) Then
                ' Logs the command text plus the connection string with any password or pwd value
                ' masked. For example, "User Id=u;Password = abc;" becomes "User
                ' Id=u;Password=***;", because \s* also consumes the spaces before the equals
                ' sign.
                Stack.CatchError(ex, Nothing, cmd.CommandText & vbCrLf & Regex.Replace(cmd.Connection.ConnectionString, "(password|pwd)\s*=[^;]*", "$1=***", RegexOptions.IgnoreCase))
            Else
                Stack.CatchError(ex, Nothing, "")
            End If
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as ConvertSqlCeToInterface but returns rows. dt stays the initial empty DataTable
    ''' if anything fails before RestituisciDataTable returns.
    ''' </summary>
    Public Function ConvertSqlCeToInterfaceDataTable(ByVal Query As System.Data.SqlServerCe.SqlCeCommand) As DataTable
        Dim dbInter As New dbInterface
        Dim dt As New DataTable
        Dim dbConn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter

        Try

            If serverMode Then

                dbConn = CType(dbConn, SqlClient.SqlConnection)
                cmd = CType(cmd, SqlClient.SqlCommand)
                da = CType(da, SqlClient.SqlDataAdapter)

                dbConn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter

            Else

                dbConn = CType(dbConn, SqlServerCe.SqlCeConnection)
                cmd = CType(cmd, SqlServerCe.SqlCeCommand)
                da = CType(da, SqlServerCe.SqlCeDataAdapter)

                dbConn = New System.Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New System.Data.SqlServerCe.SqlCeCommand
                da = New System.Data.SqlServerCe.SqlCeDataAdapter

            End If

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim QueryText As String = Query.CommandText

        Try

            cmd = dbConn.CreateCommand
            cmd.CommandText = QueryText
            cmd.CommandType = CommandType.Text

            For Each par As SqlServerCe.SqlCeParameter In Query.Parameters
                cmd.Parameters.Add(CreaParameter(par.ParameterName, par.Value, cmd))
            Next

            ' da is the provider adapter created for the active backend; RestituisciDataTable sets
            ' its SelectCommand to cmd before filling.
            dt = dbInter.RestituisciDataTable(cmd, da)

        Catch ex As Exception
            If Not IsNothing(cmd.Connection) Then
                Stack.CatchError(ex, Nothing, cmd.CommandText & vbCrLf & Regex.Replace(cmd.Connection.ConnectionString, "(password|pwd)\s*=[^;]*", "$1=***", RegexOptions.IgnoreCase))
            Else
                Stack.CatchError(ex, Nothing, "")
            End If
        Finally
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' DataSet variant of ConvertSqlCeToInterfaceDataTable, returning every result set of the
    ''' query.
    ''' </summary>
    Public Function ConvertSqlCeToInterfaceDataSet(ByVal Query As System.Data.SqlServerCe.SqlCeCommand) As DataSet
        Dim dbInter As New dbInterface
        Dim ds As New DataSet
        Dim dbConn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter

        Try

            If serverMode Then

                dbConn = CType(dbConn, SqlClient.SqlConnection)
                cmd = CType(cmd, SqlClient.SqlCommand)
                da = CType(da, SqlClient.SqlDataAdapter)

                dbConn = New System.Data.SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cmd = New System.Data.SqlClient.SqlCommand
                da = New System.Data.SqlClient.SqlDataAdapter

            Else

                dbConn = CType(dbConn, SqlServerCe.SqlCeConnection)
                cmd = CType(cmd, SqlServerCe.SqlCeCommand)
                da = CType(da, SqlServerCe.SqlCeDataAdapter)

                dbConn = New System.Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New System.Data.SqlServerCe.SqlCeCommand
                da = New System.Data.SqlServerCe.SqlCeDataAdapter
            End If

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim QueryText As String = Query.CommandText

        ' Unlike the other two Convert methods, the command is created outside the Try, so an
        ' exception raised here reaches the caller instead of being logged.
        cmd = dbConn.CreateCommand
        cmd.CommandText = QueryText
        cmd.CommandType = CommandType.Text

        Try
            For Each par As SqlServerCe.SqlCeParameter In Query.Parameters
                cmd.Parameters.Add(CreaParameter(par.ParameterName, par.Value, cmd))
            Next

            ds = dbInter.RestituisciDataSet(cmd, da)

        Catch ex As Exception
            If Not IsNothing(cmd.Connection) Then
                Stack.CatchError(ex, Nothing, cmd.CommandText & vbCrLf & Regex.Replace(cmd.Connection.ConnectionString, "(password|pwd)\s*=[^;]*", "$1=***", RegexOptions.IgnoreCase))
            Else
                Stack.CatchError(ex, Nothing, "")
            End If
        Finally
        End Try

        ' If the fill failed, this is the empty DataSet returned by RestituisciDataSet; it is the
        ' initial one only when an exception came before that call.
        Return ds

    End Function

End Class
End Namespace
