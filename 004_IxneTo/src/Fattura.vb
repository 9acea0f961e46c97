' Holds one invoice's data and reads and writes the Fattura table of a SQL Server Compact
' database. Option Compare Text makes string comparisons in this file, such as the empty-ID check,
' case-insensitive. Each query method builds a fresh parameterized command, opens a connection,
' runs the command and closes the connection in a Finally block, and passes any exception to
' CatchError together with the command. Every query is scoped to Centro.ID, so Centro must be set
' before any database call. Counts and listings skip rows with Scontrino or DEL set to 'True', so
' logically deleted invoices disappear from them. The totals skip only DEL rows.
Option Compare Text

Public Class Fattura
    Public Property NumeroFattura As Integer
    Public Property DataFattura As Date
    ''' <summary>
    ''' An empty string here makes ControllaValidità reject the invoice.
    ''' </summary>
    Public Property ID_Cliente As String
    Public Property ModalitàPagamento As String
    Public Property Note As String
    Public Property ID_Fattura As String
    Public Property TotaleFattura As Decimal
    Public Property ImpostaIVA As Decimal
    ''' <summary>
    ''' Stored in the Cliente column and used as a filter, so invoices with True and invoices with
    ''' False are numbered, counted and totalled separately.
    ''' </summary>
    Public Property FatturaCliente As Boolean
    Public Property FilePDF() As Byte()
    ''' <summary>
    ''' Its ID scopes every query in the class, so it must not be Nothing when a database method
    ''' runs.
    ''' </summary>
    Public Property Centro As Centro

    ''' <summary>
    ''' Builds a blank invoice dated today with a new Centro. NumeroFattura is 0 and ID_Cliente is
    ''' empty, so ControllaValidità fails until both are filled in.
    ''' </summary>
    Public Sub New()
        Me.NumeroFattura = 0
        Me.DataFattura = Today
        Me.ID_Cliente = ""
        Me.ModalitàPagamento = ""
        Me.Note = ""
        Me.ID_Fattura = ""
        Me.TotaleFattura = 0
        Me.ImpostaIVA = 0
        Me.FatturaCliente = False
        Me.FilePDF = Nothing
        Me.Centro = New Centro
    End Sub

    ''' <summary>
    ''' ID_Fattura is always set to an empty string here. AggiungiFatturaDB writes neither it nor
    ''' Note.
    ''' </summary>
    Public Sub New(ByVal numerofattura As Integer, ByVal datafattura As Date, ByVal idcliente As String, ByVal modalitàpagamento As String, ByVal note As String, ByVal totfattura As Decimal, ByVal impostaiva As Decimal, ByVal cliente As Boolean, ByVal FilePdf() As Byte, ByVal centro As Centro)
        Me.NumeroFattura = numerofattura
        Me.DataFattura = datafattura
        Me.ID_Cliente = idcliente
        Me.ModalitàPagamento = modalitàpagamento
        Me.Note = note
        Me.ID_Fattura = ""
        Me.TotaleFattura = totfattura
        Me.ImpostaIVA = impostaiva
        Me.FatturaCliente = cliente
        Me.FilePDF = FilePdf
        Me.Centro = centro
    End Sub

    ''' <summary>
    ''' Checks the number first, then the client, and shows a message box only for the first
    ''' failure. For example, NumeroFattura = 0 with an empty client warns only about the number.
    ''' </summary>
    Public Function ControllaValidità() As Boolean
        If NumeroFattura = 0 Then
            MsgBox("Selezionare un numero di fattura valido!", MsgBoxStyle.Exclamation)
            Return False
        End If
        If ID_Cliente = "" Then
            MsgBox("Selezionare un cliente valido!", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Counts live rows that share this invoice's year, number, FatturaCliente flag and centre. The
    ''' result is untyped: False when the count is 0, True (with a warning box) when it is 1 or
    ''' more, and Nothing if an exception is caught, because Esito keeps its initial value.
    ''' </summary>
    Public Function FatturaExist()
        Dim Esito = Nothing
        Dim SQLCONN As New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
        Dim SQLCMD As New SqlServerCe.SqlCeCommand("SELECT COUNT(*) AS Expr1 FROM Fattura WHERE (Anno = @Param1) AND (Numero=@Param2) AND (Cliente=@Param3) AND (Centro=@Centro) AND (Scontrino='False') AND (DEL='False')", SQLCONN)
        Dim mParam1 As SqlServerCe.SqlCeParameter
        Dim mParam2 As SqlServerCe.SqlCeParameter
        Dim mParam3 As SqlServerCe.SqlCeParameter
        Dim mReader As SqlServerCe.SqlCeDataReader
        Try
            SQLCMD.Connection.Open()
            mParam1 = New SqlServerCe.SqlCeParameter
            mParam1.ParameterName = "@Param1"
            mParam1.DbType = DbType.String
            mParam1.Direction = ParameterDirection.Input
            ' The year is an Integer but is sent as a string parameter to match the Anno column.
            ' AggiungiFatturaDB stores Anno the same way.
            mParam1.Value = Me.DataFattura.Year
            SQLCMD.Parameters.Add(mParam1)
            mParam2 = New SqlServerCe.SqlCeParameter
            mParam2.ParameterName = "@Param2"
            mParam2.DbType = DbType.Int32
            mParam2.Direction = ParameterDirection.Input
            mParam2.Value = Me.NumeroFattura
            SQLCMD.Parameters.Add(mParam2)
            mParam3 = New SqlServerCe.SqlCeParameter
            mParam3.ParameterName = "@Param3"
            mParam3.DbType = DbType.Boolean
            mParam3.Direction = ParameterDirection.Input
            mParam3.Value = Me.FatturaCliente
            SQLCMD.Parameters.Add(mParam3)
            SQLCMD.Parameters.AddWithValue("@Centro", Centro.ID)
            mReader = SQLCMD.ExecuteReader
            mReader.Read()
            ' Reads the aliased COUNT column. For example, one existing invoice numbered 5 in the
            ' same year gives Expr1 = 1, which takes the Else branch.
            If mReader("Expr1") = 0 Then
                Esito = False
            Else
                Esito = True
                MsgBox("Fattura già esistente", MsgBoxStyle.Exclamation)
            End If
            mReader.Close()
        Catch ex As Exception
            CatchError(ex, SQLCMD, "")
        Finally
            If SQLCMD.Connection.State = ConnectionState.Open Then
                SQLCMD.Connection.Close()
            End If
        End Try
        Return Esito
    End Function

    ''' <summary>
    ''' Returns the number of live invoices for a year and flag as an untyped value read straight
    ''' from the reader, or Nothing if the query fails. Anno is compared with the stored Anno
    ''' column, not with the date.
    ''' </summary>
    Public Function ReturnNumeroFattureAnno(ByVal Anno As String, ByVal FattureCliente As Boolean)
        Dim Ritorno = Nothing
        Dim SQLCONN As New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
        Dim SQLCMD As New SqlServerCe.SqlCeCommand("SELECT COUNT(*) AS Expr1 FROM Fattura WHERE (Anno = @Param1) AND (Cliente = @Param2) AND (Centro=@Centro) AND (Scontrino='False') AND (DEL='False')", SQLCONN)
        Dim mParam1 As SqlServerCe.SqlCeParameter
        Dim mParam2 As SqlServerCe.SqlCeParameter
        Dim mReader As SqlServerCe.SqlCeDataReader
        Try
            SQLCMD.Connection.Open()

            mParam1 = New SqlServerCe.SqlCeParameter
            mParam1.ParameterName = "@Param1"
            mParam1.DbType = DbType.String
            mParam1.Direction = ParameterDirection.Input
            mParam1.Value = Anno
            SQLCMD.Parameters.Add(mParam1)
            mParam2 = New SqlServerCe.SqlCeParameter
            mParam2.ParameterName = "@Param2"
            mParam2.DbType = DbType.Boolean
            mParam2.Direction = ParameterDirection.Input
            mParam2.Value = FattureCliente
            SQLCMD.Parameters.Add(mParam2)
            SQLCMD.Parameters.AddWithValue("@Centro", Centro.ID)
            mReader = SQLCMD.ExecuteReader
            mReader.Read()
            ' COUNT(*) always produces one row, so Read returns a row even when nothing matches,
            ' giving 0.
            Ritorno = mReader(0)
            mReader.Close()
        Catch ex As Exception
            CatchError(ex, SQLCMD, "")
        Finally
            If SQLCMD.Connection.State = ConnectionState.Open Then
                SQLCMD.Connection.Close()
            End If
        End Try
        Return Ritorno
    End Function

    ''' <summary>
    ''' Inserts a new row with Scontrino and DEL fixed to 'False', so the row is immediately visible
    ''' to the counts and totals. It does not call FatturaExist or ControllaValidità, so callers
    ''' must check for duplicates and validity first.
    ''' </summary>
    Public Sub AggiungiFatturaDB()
        Dim SQLCONN As New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
        ' Anno is stored separately from Data, and FatturaExist and ReturnNumeroFattureAnno filter
        ' on that column rather than on the date.
        Dim SQLCQ As String = "INSERT INTO Fattura (ID_Cliente, ModalitàPagamento, Numero, Data, Anno, TotaleFattura, Cliente, Centro, PDF, ImpostaIVA, Scontrino,DEL) VALUES (@Param1,@Param2,@Param3,@Param4,@Param7,@Param8,@Param9,@Centro, @PDF,@IVA,'False','False')"
        Dim SQLCMD As New SqlServerCe.SqlCeCommand(SQLCQ, SQLCONN)
        Dim mParam1 As SqlServerCe.SqlCeParameter
        Dim mParam2 As SqlServerCe.SqlCeParameter
        Dim mParam3 As SqlServerCe.SqlCeParameter
        Dim mParam4 As SqlServerCe.SqlCeParameter
        Dim mParam7 As SqlServerCe.SqlCeParameter
        Dim mParam8 As SqlServerCe.SqlCeParameter
        Dim mParam9 As SqlServerCe.SqlCeParameter
        Try
            SQLCMD.Connection.Open()
            mParam1 = New SqlServerCe.SqlCeParameter
            mParam1.ParameterName = "@Param1"
            mParam1.DbType = DbType.String
            mParam1.Direction = ParameterDirection.Input
            mParam1.Value = Me.ID_Cliente
            SQLCMD.Parameters.Add(mParam1)
            mParam2 = New SqlServerCe.SqlCeParameter
            mParam2.ParameterName = "@Param2"
            mParam2.DbType = DbType.String
            mParam2.Direction = ParameterDirection.Input
            mParam2.Value = Me.ModalitàPagamento
            SQLCMD.Parameters.Add(mParam2)
            mParam3 = New SqlServerCe.SqlCeParameter
            mParam3.ParameterName = "@Param3"
            mParam3.DbType = DbType.Int32
            mParam3.Direction = ParameterDirection.Input
            mParam3.Value = Me.NumeroFattura
            SQLCMD.Parameters.Add(mParam3)
            mParam4 = New SqlServerCe.SqlCeParameter
            mParam4.ParameterName = "@Param4"
            mParam4.DbType = DbType.DateTime
            mParam4.Direction = ParameterDirection.Input
            mParam4.Value = Me.DataFattura
            SQLCMD.Parameters.Add(mParam4)
            mParam7 = New SqlServerCe.SqlCeParameter
            mParam7.ParameterName = "@Param7"
            mParam7.DbType = DbType.String
            mParam7.Direction = ParameterDirection.Input
            ' Derived from DataFattura, so Anno and Data always agree for rows inserted here. For
            ' example, a date in 2023 stores Anno "2023".
            mParam7.Value = Me.DataFattura.Year
            SQLCMD.Parameters.Add(mParam7)
            mParam8 = New SqlServerCe.SqlCeParameter
            mParam8.ParameterName = "@Param8"
            mParam8.DbType = DbType.Decimal
            mParam8.Direction = ParameterDirection.Input
            mParam8.Value = Me.TotaleFattura
            SQLCMD.Parameters.Add(mParam8)
            mParam9 = New SqlServerCe.SqlCeParameter
            mParam9.ParameterName = "@Param9"
            mParam9.DbType = DbType.Boolean
            mParam9.Direction = ParameterDirection.Input
            mParam9.Value = Me.FatturaCliente
            SQLCMD.Parameters.Add(mParam9)
            SQLCMD.Parameters.AddWithValue("@Centro", Centro.ID)
            ' FilePDF can be Nothing when the default constructor was used. It is passed unchanged
            ' through AddWithValue.
            SQLCMD.Parameters.AddWithValue("@PDF", Me.FilePDF)
            SQLCMD.Parameters.AddWithValue("@IVA", Me.ImpostaIVA)
            SQLCMD.ExecuteNonQuery()
        Catch ex As Exception
            CatchError(ex, SQLCMD, "")
        Finally
            If SQLCMD.Connection.State = ConnectionState.Open Then
                SQLCMD.Connection.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Removes the row physically. EliminaLogicoFatturaDB only marks it, and the queries here then
    ''' exclude it through the DEL filter.
    ''' </summary>
    Public Sub EliminaFatturaDB(ByVal ID As Integer)
        Dim SQLCQ As String = "DELETE FROM Fattura WHERE ID =@Param1"
        Dim SQLCONN As New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
        Dim SQLCMD As New SqlServerCe.SqlCeCommand(SQLCQ, SQLCONN)
        Dim mParam1 As SqlServerCe.SqlCeParameter
        Try
            SQLCMD.Connection.Open()
            mParam1 = New SqlServerCe.SqlCeParameter
            mParam1.ParameterName = "@Param1"
            mParam1.DbType = DbType.Int64
            mParam1.Direction = ParameterDirection.Input
            mParam1.Value = ID
            SQLCMD.Parameters.Add(mParam1)
            SQLCMD.ExecuteNonQuery()
        Catch ex As Exception
            CatchError(ex, SQLCMD, "")
        Finally
            If SQLCMD.Connection.State = ConnectionState.Open Then
                SQLCMD.Connection.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sets DEL to 'True' so the row stays in the table but drops out of every count, list and
    ''' total in this class.
    ''' </summary>
    Public Sub EliminaLogicoFatturaDB(ByVal ID As Integer)
        Dim SQLCQ As String = "UPDATE Fattura SET DEL = 'True' WHERE ID =@Param1"
        Dim SQLCONN As New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
        Dim SQLCMD As New SqlServerCe.SqlCeCommand(SQLCQ, SQLCONN)
        Dim mParam1 As SqlServerCe.SqlCeParameter
        Try
            SQLCMD.Connection.Open()
            mParam1 = New SqlServerCe.SqlCeParameter
            mParam1.ParameterName = "@Param1"
            mParam1.DbType = DbType.Int64
            mParam1.Direction = ParameterDirection.Input
            mParam1.Value = ID
            SQLCMD.Parameters.Add(mParam1)
            SQLCMD.ExecuteNonQuery()
        Catch ex As Exception
            CatchError(ex, SQLCMD, "")
        Finally
            If SQLCMD.Connection.State = ConnectionState.Open Then
                SQLCMD.Connection.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Lists one year's live invoices for a flag and centre, joined to Cliente for a "Nome Cognome"
    ''' display column with Numero cast to int. The year here comes from DATEPART on Data, not from
    ''' the Anno column. The adapter opens and closes the new connection itself, and there is no
    ''' Try, so errors reach the caller.
    ''' </summary>
    Public Function VisualizzaFattureInDSAnno(ByVal Anno As String, ByVal Cliente As Boolean) As DataSet
        Dim SqlCmd As New SqlServerCe.SqlCeCommand("SELECT Fattura.ID, CONVERT(int,Fattura.Numero) AS Numero, Fattura.Data, Cliente.Nome + ' ' + Cliente.Cognome AS Cliente, Fattura.ModalitàPagamento, Fattura.TotaleFattura, Fattura.ImpostaIVA FROM Fattura INNER JOIN Cliente ON " &
                                                    "Fattura.ID_Cliente = Cliente.ID WHERE (DATEPART(year, Fattura.Data) = @Anno) AND (Cliente= @Cliente) AND (Fattura.Centro=@Centro) AND (Fattura.Scontrino='False') AND (Fattura.DEL = 'False')", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        SqlCmd.Parameters.AddWithValue("@Centro", Centro.ID)
        SqlCmd.Parameters.AddWithValue("@Anno", Anno)
        SqlCmd.Parameters.AddWithValue("@Cliente", Cliente)
        Dim da As New SqlServerCe.SqlCeDataAdapter(SqlCmd)
        Dim ds As New DataSet
        da.Fill(ds)
        da.Dispose()
        Return ds
    End Function

    ''' <summary>
    ''' Fills a DataSet from a command the caller prepares, including its connection and parameters.
    ''' Exceptions are not caught here.
    ''' </summary>
    Public Function VisualizzaFattureInDS(ByVal ComandoSQL As SqlServerCe.SqlCeCommand) As DataSet
        Dim da As New SqlServerCe.SqlCeDataAdapter(ComandoSQL)
        Dim ds As New DataSet
        da.Fill(ds)
        da.Dispose()
        Return ds
    End Function

    ''' <summary>
    ''' Sums today's totals for invoices with Cliente 'True' in this centre. Today is taken from
    ''' GETDATE inside the database engine. Unlike the counts, there is no Scontrino filter, so rows
    ''' with either Scontrino value are included.
    ''' </summary>
    Public Function TotaleGiornaliero() As Decimal
        Dim Ritorno As Decimal = 0
        Dim SqlCmd As New SqlServerCe.SqlCeCommand("SELECT SUM(TotaleFattura) AS EXPR FROM Fattura WHERE (Centro=@Centro) AND CONVERT(DATE, Data) = CONVERT(DATE,GETDATE()) AND (Cliente = 'True') AND (DEL = 'False')", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        SqlCmd.Parameters.AddWithValue("@Centro", Centro.ID)
        Dim ds As SqlServerCe.SqlCeDataReader
        Try
            SqlCmd.Connection.Open()
            ds = SqlCmd.ExecuteReader
            ds.Read()
            ' SUM over no rows returns NULL, so a day without invoices leaves Ritorno at 0 instead
            ' of failing on the conversion.
            If IsDBNull(ds.Item(0)) = False Then
                Ritorno = ds.Item(0)
            End If
            ds.Close()
        Catch ex As Exception
            CatchError(ex, SqlCmd, "")
        Finally
            If SqlCmd.Connection.State = ConnectionState.Open Then
                SqlCmd.Connection.Close()
            End If
        End Try
        Return Ritorno
    End Function

    ''' <summary>
    ''' Same sum as the parameterless overload but for a given day. CONVERT(DATE, Data) drops the
    ''' time of day so it can be compared with the parameter.
    ''' </summary>
    Public Function TotaleGiornaliero(ByVal Data As Date) As Decimal
        Dim Ritorno As Decimal = 0
        Dim SqlCmd As New SqlServerCe.SqlCeCommand("SELECT SUM(TotaleFattura) AS EXPR FROM Fattura WHERE (Centro=@Centro) AND CONVERT(DATE, Data) = @Param1 AND (Cliente = 'True') AND (DEL = 'False')", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        SqlCmd.Parameters.AddWithValue("@Centro", Centro.ID)
        SqlCmd.Parameters.AddWithValue("@Param1", Data)
        Dim ds As SqlServerCe.SqlCeDataReader
        Try
            SqlCmd.Connection.Open()
            ds = SqlCmd.ExecuteReader
            ds.Read()
            If IsDBNull(ds.Item(0)) = False Then
                Ritorno = ds.Item(0)
            End If
            ds.Close()
        Catch ex As Exception
            CatchError(ex, SqlCmd, "")
        Finally
            If SqlCmd.Connection.State = ConnectionState.Open Then
                SqlCmd.Connection.Close()
            End If
        End Try
        Return Ritorno
    End Function

    ''' <summary>
    ''' Same as today's total but restricted to one payment method, for example only rows whose
    ''' ModalitàPagamento equals the given text. The comparison in SQL follows the database's own
    ''' collation, not Option Compare Text.
    ''' </summary>
    Public Function TotaleGiornaliero(ByVal TipoPagamento As String) As Decimal
        Dim Ritorno As Decimal = 0
        Dim SqlCmd As New SqlServerCe.SqlCeCommand("SELECT SUM(TotaleFattura) AS EXPR FROM Fattura WHERE (Centro=@Centro) AND CONVERT(DATE, Data) = CONVERT(DATE,GETDATE()) AND (Cliente = 'True') AND (ModalitàPagamento = @Pagamento) AND (DEL = 'False')", Conn)
        SqlCmd.Parameters.AddWithValue("@Centro", Centro.ID)
        SqlCmd.Parameters.AddWithValue("@Pagamento", TipoPagamento)
        Dim ds As SqlServerCe.SqlCeDataReader
        Try
            ' These overloads run on the shared Conn object itself instead of a new connection,
            ' and close it in Finally. As a result, Conn is left closed afterwards.
            Conn.Open()
            ds = SqlCmd.ExecuteReader
            ds.Read()
            If IsDBNull(ds.Item(0)) = False Then
                Ritorno = ds.Item(0)
            End If
            ds.Close()
        Catch ex As Exception
            CatchError(ex, SqlCmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Return Ritorno
    End Function

    ''' <summary>
    ''' Combines the day and payment-method filters. For example, passing a payment-method string
    ''' and a date sums only that method's 'True' invoices of that day.
    ''' </summary>
    Public Function TotaleGiornaliero(ByVal TipoPagamento As String, ByVal Data As Date) As Decimal
        Dim Ritorno As Decimal = 0
        Dim SqlCmd As New SqlServerCe.SqlCeCommand("SELECT SUM(TotaleFattura) AS EXPR FROM Fattura WHERE (Centro=@Centro) AND CONVERT(DATE, Data) = @Param1 AND (Cliente = 'True') AND (ModalitàPagamento = @Pagamento) AND (DEL = 'False')", Conn)
        SqlCmd.Parameters.AddWithValue("@Centro", Centro.ID)
        SqlCmd.Parameters.AddWithValue("@Pagamento", TipoPagamento)
        SqlCmd.Parameters.AddWithValue("@Param1", Data)
        Dim ds As SqlServerCe.SqlCeDataReader
        Try
            Conn.Open()
            ds = SqlCmd.ExecuteReader
            ds.Read()
            If IsDBNull(ds.Item(0)) = False Then
                Ritorno = ds.Item(0)
            End If
            ds.Close()
        Catch ex As Exception
            CatchError(ex, SqlCmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Return Ritorno
    End Function

    ''' <summary>
    ''' Sums a year's live invoices for either flag value, with the year taken from DATEPART on
    ''' Data. Like the daily totals, it does not filter on Scontrino, and it also uses the shared
    ''' Conn.
    ''' </summary>
    Public Function TotaleAnno(ByVal Anno As String, ByVal FatturaCliente As Boolean) As Decimal
        Dim Ritorno As Decimal = 0
        Dim SqlCmd As New SqlServerCe.SqlCeCommand("SELECT SUM(TotaleFattura) AS EXPR FROM Fattura WHERE (Centro=@Centro) AND DATEPART(YEAR, Data) = @Anno AND (Cliente = @FatturaCliente) AND (DEL = 'False')", Conn)
        SqlCmd.Parameters.AddWithValue("@Centro", Centro.ID)
        SqlCmd.Parameters.AddWithValue("@FatturaCliente", FatturaCliente)
        SqlCmd.Parameters.AddWithValue("@Anno", Anno)
        Dim ds As SqlServerCe.SqlCeDataReader
        Try
            Conn.Open()
            ds = SqlCmd.ExecuteReader
            ds.Read()
            If IsDBNull(ds.Item(0)) = False Then
                Ritorno = ds.Item(0)
            End If
            ds.Close()
        Catch ex As Exception
            CatchError(ex, SqlCmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Return Ritorno
    End Function
End Class
