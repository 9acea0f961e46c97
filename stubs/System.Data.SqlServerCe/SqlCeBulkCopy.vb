' Stands in for ErikEJ.SqlCe.SqlCeBulkCopy (the bulk-copy library for SQL Server Compact 4.0): writes the
' rows of a DataTable into a table of the database, column by column name, in one transaction.
Imports System.Data.SqlServerCe

Namespace ErikEJ.SqlCe

    Public Enum SqlCeBulkCopyOptions
        None = 0
        ''' <summary>The identity values of the source rows are written as they are.</summary>
        KeepIdentity = 1
    End Enum

    Public Class SqlCeBulkCopy
        Implements IDisposable

        Private ReadOnly _connessione As SqlCeConnection
        Private ReadOnly _opzioni As SqlCeBulkCopyOptions

        Public Sub New(connectionString As String, options As SqlCeBulkCopyOptions)
            _connessione = New SqlCeConnection(connectionString)
            _opzioni = options
        End Sub

        Public Property DestinationTableName As String

        ''' <summary>
        ''' Source columns that the destination table lacks are left out; without KeepIdentity the identity
        ''' key is left to the database.
        ''' </summary>
        Public Sub WriteToServer(table As DataTable)
            _connessione.Open()
            Try
                Dim colonne As New List(Of String)
                Dim info As New SqlCeCommand("SELECT name, pk FROM pragma_table_info(@t)", _connessione)
                info.Parameters.AddWithValue("@t", DestinationTableName)
                Dim r = info.ExecuteReader()
                While r.Read()
                    If table.Columns.Contains(CStr(r(0))) AndAlso (CInt(r(1)) = 0 OrElse (_opzioni And SqlCeBulkCopyOptions.KeepIdentity) <> 0) Then colonne.Add(CStr(r(0)))
                End While
                Dim cmd As New SqlCeCommand("INSERT INTO [" & DestinationTableName & "] ([" & String.Join("], [", colonne) & "]) VALUES (@p" &
                                            String.Join(", @p", Enumerable.Range(0, colonne.Count)) & ")", _connessione)
                Call New SqlCeCommand("BEGIN", _connessione).ExecuteNonQuery()
                Try
                    For Each riga As DataRow In table.Rows
                        cmd.Parameters.Clear()
                        For i = 0 To colonne.Count - 1
                            cmd.Parameters.AddWithValue("@p" & i, riga(colonne(i)))
                        Next
                        cmd.ExecuteNonQuery()
                    Next
                    Call New SqlCeCommand("COMMIT", _connessione).ExecuteNonQuery()
                Catch
                    Call New SqlCeCommand("ROLLBACK", _connessione).ExecuteNonQuery()
                    Throw
                End Try
            Finally
                _connessione.Close()
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _connessione.Dispose()
        End Sub

    End Class

End Namespace
