' Stands in for System.Data.SqlServerCe.SqlCeDataAdapter (SQL Server Compact 4.0): fills DataTables and
' DataSets from a SqlCeCommand, with the column types its reader gives.
Imports System.Data.Common

Namespace System.Data.SqlServerCe

    Public Class SqlCeDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As SqlCeCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(selectCommandText As String, selectConnectionString As String)
            SelectCommand = New SqlCeCommand(selectCommandText, New SqlCeConnection(selectConnectionString))
        End Sub

        Public Shadows Property SelectCommand As SqlCeCommand
            Get
                Return CType(MyBase.SelectCommand, SqlCeCommand)
            End Get
            Set(value As SqlCeCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

    End Class

End Namespace
