' Writes one movement record for a borsellino into the logBorsellino table. The record holds its
' type, amount, text and the logged-in user's centre. The constructor captures the values, and
' addToDB picks SqlClient or SQL Server CE from serverMode before running the insert through
' dbInterface.
Imports System.Data.SqlServerCe

Public Class logBorsellino

    ''' <summary>
    ''' Numeric values are what gets stored, so renumbering these members would change the meaning
    ''' of existing log rows.
    ''' </summary>
    Public Enum tipoMovimento
        incremento = 1
        decremento = 2
        modifica = 3
    End Enum
    Public Property id As Integer
    Public Property tipo As tipoMovimento
    Public Property amount As Decimal
    Public Property text As String
    Public Property idBorsellino As Integer
    ''' <summary>
    ''' Defaults to 1 but addToDB ignores it and writes UtenteLoggato.CodiceCentro instead.
    ''' </summary>
    Public Property centro As Integer = 1
    Public Sub New(tipo As tipoMovimento, amount As Decimal, text As String, idbors As Integer)
        Me.tipo = tipo
        Me.amount = amount
        Me.text = text
        Me.idBorsellino = idbors
    End Sub
    Public Sub addToDB()
        Dim conn As IDbConnection
        Dim cmd As IDbCommand
        Dim da As IDbDataAdapter
        Dim dbi As New dbInterface.dbInterface

        Try
            If serverMode = True Then
                conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cmd = New SqlClient.SqlCommand
                da = New SqlClient.SqlDataAdapter
            Else
                conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                cmd = New SqlServerCe.SqlCeCommand
                da = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
            ' Without a connection the insert cannot be built, so the error is logged and nothing
            ' is written.
            Return
        End Try

        Dim qString As String = "INSERT INTO logBorsellino (tipo, amount, testo, idBorsellino,centro) VALUES (@tipo,@amount,@testo,@idBor,@centro)"
        cmd = conn.CreateCommand
        cmd.CommandText = qString
        cmd.CommandType = CommandType.Text
        ' The enum is stored as its integer, so decremento is written as 2.
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@tipo", CInt(tipo), cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@amount", amount, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@testo", text, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@idBor", idBorsellino, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", UtenteLoggato.CodiceCentro, cmd))
        ' An insert failure is only logged, so the caller cannot tell whether the movement was
        ' recorded.
        Try
            dbi.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
End Class
