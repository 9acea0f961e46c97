Option Compare Text

Imports System.Data.SqlClient
Imports System.Data.SqlServerCe

''' <summary>
''' Holds one row of the AvvisoCliente table. AddToDB writes these properties. Every other method
''' works from the ID or filter it is given, not from this instance's values, and each one opens its
''' own connection according to serverMode.
''' </summary>
Public Class AvvisoCliente
    Public Property ID As Integer
    Public Property Cliente As Cliente
    Public Property Trattamento As Trattamento
    Public Property Data As Date
    ''' <summary>
    ''' Nullable end date. AddToDB writes DBNull when it has no value, and ReturnDTDay then matches
    ''' the row only on the Data day itself.
    ''' </summary>
    Public Property data_a As Date?
    ''' <summary>
    ''' Stored in column da; both ReturnDTInner overloads return it as Dalle. Likewise a is returned
    ''' as Alle.
    ''' </summary>
    Public Property da As Date
    Public Property a As Date
    ''' <summary>
    ''' Written to the aggiuntaDate column, not to a column of the same name.
    ''' </summary>
    Public Property dataAggiunta As Date
    Public Property note As String
    ''' <summary>
    ''' AddToDB embeds this as the text True or False. ReturnDTInner(String) turns 'True' into
    ''' "Avviso senza notifica", and ReturnDTInner(Boolean) filters on the same strings.
    ''' </summary>
    Public Property noNotification As Boolean
    Public Property stato As String
    ''' <summary>
    ''' Defaults to 1, but AddToDB writes UtenteLoggato.CodiceCentro to the centro column instead of
    ''' this property.
    ''' </summary>
    Public Property centro As Integer
    ''' <summary>
    ''' Semicolon-separated Trattamento IDs. ReturnDTInner resolves them to names, and empty pieces
    ''' such as the one after a trailing ";" are ignored.
    ''' </summary>
    Public Property BLOG As String

    ''' <summary>
    ''' ID, Cliente, Trattamento and the dates keep their type defaults. Cliente and Trattamento
    ''' must therefore be assigned before AddToDB, which reads their ID outside any Try.
    ''' </summary>
    Public Sub New()
        data_a = Nothing
        note = ""
        noNotification = False
        stato = ""
        centro = 1
        BLOG = String.Empty
    End Sub
    ''' <summary>
    ''' Applies the same defaults as the parameterless constructor, then copies the arguments; id
    ''' defaults to 0 when omitted.
    ''' </summary>
    Public Sub New(cl As Cliente, tr As Trattamento, data As Date, da As Date, a As Date, dataaggiunta As Date, Optional id As Integer = 0)
        data_a = Nothing
        note = ""
        noNotification = False
        stato = ""
        centro = 1
        BLOG = String.Empty
        Me.ID = id
        Me.Cliente = cl
        Me.Trattamento = tr
        Me.Data = data
        Me.da = da
        Me.a = a
        Me.dataAggiunta = dataaggiunta
    End Sub

    ''' <summary>
    ''' Inserts a new row from the current property values. The ID column is not part of the INSERT.
    ''' If the connection cannot be built, the error is reported through Stack.CatchError and the
    ''' method returns without inserting.
    ''' </summary>
    Public Sub AddToDB()
        Dim connessione As IDbConnection
        Dim cmd As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim inter As New dbInterface.dbInterface
        Try
            ' serverMode selects SQL Server, with a connection string assembled from the server*
            ' settings, or SQL Server Compact using Conn's connection string. The command and
            ' adapter created here are only placeholders for the chosen provider.
            If serverMode Then
                connessione = New SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cmd = New SqlCommand
                adapter = New SqlDataAdapter
            Else
                connessione = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                adapter = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
            Return
        End Try

        ' noNotification is concatenated into the statement as True or False rather than bound as
        ' a parameter. The ReturnDTInner queries compare against these same strings.
        Dim sql As String = "INSERT INTO [AvvisoCliente] ([Cliente] ,[Trattamento] ,[Data] ,[da] ,[a], [aggiuntaDate], [note], [noNotification],[stato],[centro], [data_a], [BLOG]) 
VALUES (@Cliente,@Trattamento,@Data,@da,@a, @dataagg,@note,'" & noNotification & "', @stato,@centro, @data_a, @BLOG)"
        ' Recreating the command from the connection ties it to that connection, so CreaParameter
        ' builds parameters of the matching provider type.
        cmd = connessione.CreateCommand
        cmd.CommandText = sql
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Cliente", Cliente.ID, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Trattamento", Trattamento.ID, cmd))
        ' Only the date part of Data is stored; da, a and dataAggiunta keep whatever time they
        ' carry.
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Data", Data.Date, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@da", da, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@a", a, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@dataagg", dataAggiunta, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@note", note, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@stato", stato, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", UtenteLoggato.CodiceCentro, cmd))

        ' IsNothing is True for a Nullable Date without a value, so an unset data_a is sent as
        ' DBNull rather than a default date.
        If IsNothing(data_a) Then
            cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@data_a", DBNull.Value, cmd))
        Else
            cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@data_a", data_a, cmd))

        End If

        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@BLOG", BLOG, cmd))

        ' Execution errors are reported and not rethrown, so the caller cannot tell whether the
        ' row was written.
        Try
            inter.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the row whose ID equals _idDaEl, whatever this instance's own ID is. The DELETE is
    ''' not restricted by centro.
    ''' </summary>
    Public Sub Delete(_idDaEl As Integer)

        Dim connessione As IDbConnection
        Dim cmd As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim inter As New dbInterface.dbInterface
        Try
            If serverMode Then
                connessione = New SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cmd = New SqlCommand
                adapter = New SqlDataAdapter
            Else
                connessione = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                adapter = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim sql As String = "DELETE FROM [AvvisoCliente] WHERE ID=@id"
        cmd = connessione.CreateCommand
        cmd.CommandText = sql
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", _idDaEl, cmd))

        Try
            inter.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Sets the Stato column of row _id; called without a string it writes "Gestito". Like Delete,
    ''' it does not check the centre, and failures are only reported through Stack.CatchError.
    ''' </summary>
    Public Sub updateStato(_id As Integer, Optional statoString As String = "Gestito")
        Dim connessione As IDbConnection
        Dim cmd As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim inter As New dbInterface.dbInterface
        Try
            If serverMode Then
                connessione = New SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cmd = New SqlCommand
                adapter = New SqlDataAdapter
            Else
                connessione = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                adapter = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim sql As String = "UPDATE [AvvisoCliente] SET Stato=@s WHERE ID=@id"
        cmd = connessione.CreateCommand
        cmd.CommandText = sql
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", _id, cmd))
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@s", statoString, cmd))
        Try
            inter.EseguiNonQuery(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Returns every column of every notice belonging to the logged-in user's centre. If the query
    ''' fails, the empty DataTable created at the start is returned.
    ''' </summary>
    Public Function ReturnDT() As DataTable
        Dim dt As New DataTable
        Dim connessione As IDbConnection
        Dim cmd As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim inter As New dbInterface.dbInterface
        Try
            If serverMode Then
                connessione = New SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cmd = New SqlCommand
                adapter = New SqlDataAdapter
            Else
                connessione = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                adapter = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim sql As String = "SELECT AvvisoCliente.* FROM AvvisoCliente where AvvisoCliente.centro=@centro"
        cmd = connessione.CreateCommand
        cmd.CommandText = sql
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", UtenteLoggato.CodiceCentro, cmd))
        Try
            ' The provider-specific adapter created above is passed along with the command so the
            ' fill uses the same provider.
            dt = New dbInterface.dbInterface().RestituisciDataTable(cmd, adapter)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Returns the centre's notices that cover the calendar day of datarif, each with the client's
    ''' full name added as Cliente1. The inner join drops notices whose client row does not exist.
    ''' </summary>
    Public Function ReturnDTDay(datarif As Date) As DataTable
        Dim dt As New DataTable
        Dim connessione As IDbConnection
        Dim cmd As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim inter As New dbInterface.dbInterface
        Try
            If serverMode Then
                connessione = New SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cmd = New SqlCommand
                adapter = New SqlDataAdapter
            Else
                connessione = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                adapter = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        ' DATEADD(dd, 0, DATEDIFF(dd, 0, x)) truncates a value to midnight, so all comparisons are
        ' by whole day. With Data on day 10 and data_a on day 12, a datarif of day 11 at 18:00
        ' becomes day 11 and falls inside the range. When data_a is NULL, BETWEEN is not true, so
        ' only the second condition, equality with the Data day, can match.
        Dim sql As String = "SELECT AvvisoCliente.*, Cliente.Nome + ' ' + Cliente.Cognome AS Cliente1 FROM AvvisoCliente INNER JOIN Cliente ON Cliente.ID = AvvisoCliente.Cliente 
WHERE AvvisoCliente.centro=@centro and (DATEADD(dd, 0, DATEDIFF(dd, 0, @d)) BETWEEN DATEADD(dd, 0, DATEDIFF(dd, 0, Data)) AND DATEADD(dd, 0, DATEDIFF(dd, 0, data_a)) 
or (DATEADD(dd, 0, DATEDIFF(dd, 0, @d)) = DATEADD(dd, 0, DATEDIFF(dd, 0, Data)))
)"
        cmd = connessione.CreateCommand
        cmd.CommandText = sql
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", UtenteLoggato.CodiceCentro, cmd))
        Try
            ' @d is added inside the Try, so a failure creating it is reported and the empty table
            ' is returned.
            cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@d", datarif, cmd))
            dt = New dbInterface.dbInterface().RestituisciDataTable(cmd, adapter)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Builds a display view of the centre's notices: client name and phone, treatment name,
    ''' duration text in minutes, renamed time and note columns, and a Tipo label. filter is
    ''' appended verbatim after the centre condition, so it must be a SQL continuation such as an
    ''' AND clause. The left outer join keeps notices whose Trattamento has no match, leaving
    ''' Trattamento and Durata NULL.
    ''' </summary>
    Public Function ReturnDTInner(Optional filter As String = "") As DataTable
        Dim dt As New DataTable
        Dim connessione As IDbConnection
        Dim cmd As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim inter As New dbInterface.dbInterface
        Try
            If serverMode Then
                connessione = New SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cmd = New SqlCommand
                adapter = New SqlDataAdapter
            Else
                connessione = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                adapter = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Dim sql As String = "SELECT AvvisoCliente.ID, Cliente.Nome + ' ' + Cliente.Cognome AS Cliente, Cliente.Telefono, Trattamento.Nome AS Trattamento, BLOG, CONVERT(NVARCHAR,Trattamento.Durata) + ' minuti' AS Durata, AvvisoCliente.aggiuntaDate, AvvisoCliente.Data, AvvisoCliente.data_a, AvvisoCliente.da AS Dalle, AvvisoCliente.a AS Alle, AvvisoCliente.note AS Note, stato AS Stato, CASE noNotification WHEN 'True' THEN 'Avviso senza notifica' ELSE 'Avviso con notifica' END AS Tipo  FROM AvvisoCliente 
            INNER JOIN Cliente ON Cliente.ID = AvvisoCliente.Cliente 
            left outer join Trattamento ON Trattamento.ID = AvvisoCliente.Trattamento 
            WHERE AvvisoCliente.centro=@centro " & filter
        cmd = connessione.CreateCommand
        cmd.CommandText = sql
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", UtenteLoggato.CodiceCentro, cmd))
        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(cmd, adapter)

            ' Expands each row's BLOG list into extra treatment names in the Trattamento column.
            ' Each name is loaded with CaricaDati and appended directly after the current value,
            ' followed by " - ". For BLOG "4;7;", the pieces are "4", "7" and "", the last is
            ' skipped, and two names are appended.
            For Each row As DataRow In dt.Rows
                If IsDBNull(row("BLOG")) Then
                    Continue For
                End If
                For Each s As String In row("BLOG").ToString.Split(";"c)
                    If s = String.Empty Then
                        Continue For
                    End If
                    Dim trat As New Trattamento
                    ' A piece that is not numeric makes CInt throw. The Catch reports it and
                    ' returns the table with earlier rows already rewritten and later rows
                    ' untouched.
                    trat.CaricaDati(CInt(s))
                    ' An ID whose lookup leaves Nome empty adds nothing, so unknown IDs do not
                    ' leave stray separators.
                    If trat.Nome = String.Empty Then
                        Continue For

                    End If
                    row("Trattamento") &= trat.Nome & " - "

                Next
                ' Cuts the final " - " (three characters) left by the last appended name. A row
                ' whose BLOG produced no names is left unchanged.
                If row("Trattamento").ToString.EndsWith(" - ") Then
                    row("Trattamento") = row("Trattamento").ToString.Substring(0, row("Trattamento").ToString.Length - 3)
                End If

            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Same view as the String overload but without the Tipo column, and filtered on noNotification
    ''' instead of a free filter. Passing True selects rows stored as 'False', that is notices with
    ''' notification. The default False selects notices stored as 'True'.
    ''' </summary>
    Public Function ReturnDTInner(Optional loadAppConNotifica As Boolean = False) As DataTable
        Dim dt As New DataTable
        Dim connessione As IDbConnection
        Dim cmd As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim inter As New dbInterface.dbInterface
        Try
            If serverMode Then
                connessione = New SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" + serverIP + "\" + serverIstance + ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                cmd = New SqlCommand
                adapter = New SqlDataAdapter
            Else
                connessione = New SqlCeConnection(Conn.ConnectionString)
                cmd = New SqlCeCommand
                adapter = New SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        ' (Not loadAppConNotifica) is turned into the text True or False by concatenation,
        ' matching how AddToDB stores the column.
        Dim sql As String = "SELECT AvvisoCliente.ID, Cliente.Nome + ' ' + Cliente.Cognome AS Cliente, Cliente.Telefono, Trattamento.Nome AS Trattamento, BLOG, CONVERT(NVARCHAR,Trattamento.Durata) + ' minuti' AS Durata, AvvisoCliente.aggiuntaDate, AvvisoCliente.Data, AvvisoCliente.data_a, AvvisoCliente.da AS Dalle, AvvisoCliente.a AS Alle, AvvisoCliente.note AS Note, stato AS Stato  FROM AvvisoCliente 
            INNER JOIN Cliente ON Cliente.ID = AvvisoCliente.Cliente 
            left outer join Trattamento ON Trattamento.ID = AvvisoCliente.Trattamento 
            WHERE AvvisoCliente.centro=@centro AND AvvisoCliente.noNotification = '" & (Not loadAppConNotifica) & "' "
        cmd = connessione.CreateCommand
        cmd.CommandText = sql
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@centro", UtenteLoggato.CodiceCentro, cmd))
        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(cmd, adapter)

            ' Repeats the BLOG expansion of the other overload. Rows with a NULL BLOG keep only
            ' the treatment name from the join.
            For Each row As DataRow In dt.Rows
                If IsDBNull(row("BLOG")) Then
                    Continue For
                End If

                For Each s As String In row("BLOG").ToString.Split(";"c)

                    If s = String.Empty Then
                        Continue For
                    End If
                    Dim trat As New Trattamento
                    trat.CaricaDati(CInt(s))
                    If trat.Nome = String.Empty Then
                        Continue For

                    End If
                    row("Trattamento") &= trat.Nome & " - "

                Next
                If row("Trattamento").ToString.EndsWith(" - ") Then
                    ' Substring keeps everything except the last three characters, which the
                    ' EndsWith check has confirmed are the separator.
                    row("Trattamento") = row("Trattamento").ToString.Substring(0, row("Trattamento").ToString.Length - 3)
                End If

            Next

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return dt
    End Function

End Class
