' Stands in for System.Data.SqlServerCe.SqlCeCommand (SQL Server Compact 4.0): the text is rewritten
' for SQLite (Traduzione) and run on the connection's SQLite database with the parameters bound.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Class SqlCeCommand
        Inherits DbCommand

        Private ReadOnly _parametri As New SqlCeParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(commandText As String)
            Me.CommandText = commandText
        End Sub

        Public Sub New(commandText As String, connection As SqlCeConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource
        Public Shadows Property Connection As SqlCeConnection
        ''' <summary>
        ''' The transaction set here is stored but never handed to the SQLite command, whereas a SQL
        ''' Server Compact command runs inside the transaction it is given.
        ''' </summary>
        Protected Overrides Property DbTransaction As DbTransaction

        Public Shadows ReadOnly Property Parameters As SqlCeParameterCollection
            Get
                Return _parametri
            End Get
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return Connection
            End Get
            Set(value As DbConnection)
                Connection = CType(value, SqlCeConnection)
            End Set
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parametri
            End Get
        End Property

        Public Shadows Function CreateParameter() As SqlCeParameter
            Return New SqlCeParameter()
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqlCeParameter()
        End Function

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        ''' <summary>
        ''' The SQLite command for this text: every @name of the text must have a parameter (as in SQL
        ''' Server Compact, names compare without regard to case); parameters the text does not name are
        ''' ignored.
        ''' </summary>
        Private Function Prepara() As SqliteCommand
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("The command requires an open connection.")
            End If
            Dim nomi As New List(Of String)
            Dim c As SqliteCommand = Connection.Interna.CreateCommand()
            c.CommandText = Traduzione.Traduci(CommandText, nomi)
            For Each n In nomi
                Dim i = _parametri.IndexOf(n)
                If i < 0 Then Throw New InvalidOperationException("The parameterized query expects the parameter " & n & ", which was not supplied.")
                c.Parameters.Add(New SqliteParameter(n, _parametri(i).PerSqlite()))
            Next
            Return c
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using c = Prepara()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using r = ExecuteReader()
                Return If(r.Read() AndAlso r.FieldCount > 0, r.GetValue(0), Nothing)
            End Using
        End Function

        Public Shadows Function ExecuteReader() As SqlCeDataReader
            Return CType(ExecuteDbDataReader(CommandBehavior.Default), SqlCeDataReader)
        End Function

        ''' <summary>Reads the whole first result at once, so the connection is free again when this returns.</summary>
        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Dim lettore As SqlCeDataReader
            Using c = Prepara(), r = c.ExecuteReader()
                lettore = New SqlCeDataReader(r)
            End Using
            If (behavior And CommandBehavior.CloseConnection) <> 0 Then Connection.Close()
            Return lettore
        End Function

    End Class

End Namespace
