' Stands in for System.Data.SqlServerCe.SqlCeConnection (SQL Server Compact 4.0): the .sdf named by
' Data Source is opened as a SQLite database through Mono.Data.Sqlite.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Class SqlCeConnection
        Inherits DbConnection

        Private _connectionString As String = ""
        Private _interna As SqliteConnection

        Shared Sub New()
            ' The T-SQL date functions and DATALENGTH, bound to every SQLite connection opened afterwards.
            For Each t In {GetType(FunzioneGetDate), GetType(FunzioneDateAdd), GetType(FunzioneDateDiff), GetType(FunzioneDatePart), GetType(FunzioneDataLength)}
                SqliteFunction.RegisterFunction(t)
            Next
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub

        ''' <summary>Keeps the string as given; Password and Max Database Size are accepted and ignored.</summary>
        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                _connectionString = If(value, "")
            End Set
        End Property

        ''' <summary>The file of Data Source (quotes removed), with backslashes turned into slashes.</summary>
        Public Overrides ReadOnly Property DataSource As String
            Get
                Dim b As New DbConnectionStringBuilder With {.ConnectionString = _connectionString}
                Dim v As Object = Nothing
                If Not b.TryGetValue("Data Source", v) Then Return ""
                Return CStr(v).Replace("\"c, "/"c)
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return "4.0"
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(_interna Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        ''' <summary>The open SQLite connection, for the commands of this assembly.</summary>
        Friend ReadOnly Property Interna As SqliteConnection
            Get
                If _interna Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
                Return _interna
            End Get
        End Property

        ''' <summary>As in SQL Server Compact, a missing database file is an error (no empty file is made).</summary>
        Public Overrides Sub Open()
            If _interna IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Dim c As New SqliteConnection("Data Source=" & DataSource & ";FailIfMissing=True;Default Timeout=30")
            c.Open()
            _interna = c
        End Sub

        Public Overrides Sub Close()
            If _interna Is Nothing Then Return
            _interna.Dispose()
            _interna = Nothing
        End Sub

        Public Shadows Function CreateCommand() As SqlCeCommand
            Return New SqlCeCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Throw New NotSupportedException()
        End Function

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
