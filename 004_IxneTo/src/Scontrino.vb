' Models a single receipt, stored as a Fattura row flagged Scontrino='True', and reads and writes
' it in a SQL Server Compact database. Callers fill the properties through the constructor or
' directly, can check them with ControllaValidità and FatturaExist, then insert the row with
' AggiungiFatturaDB. Every query that filters by centre reads Centro.ID, so Centro must be set
' first. The existence, count, insert and delete methods open their own connection from
' ModuloAccesso.Conn.ConnectionString and close it in Finally, while the listings and totals use
' the external Conn object. CreaFileScontrino writes the same data, plus grid rows, to a
' plain-text receipt file. Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text
Imports System.Data.SqlServerCe
Public Class Scontrino
    Property NumeroScontrino As Integer = 0
    ''' <summary>
    ''' Set to the current date and time when the object is created. FatturaExist later matches this
    ''' full value, time included.
    ''' </summary>
    Property DataFattura As DateTime = Now
    Property ID_Cliente As String = ""
    Property ModalitàPagamento As String = ""
    Property Note As String = ""
    Property ID_Fattura As String = ""
    Property TotaleScontrino As Decimal = 0
    Property ImpostaIVA As Decimal = 0
    Property FatturaCliente As Boolean = False
    Property FilePDF() As Byte() = Nothing
    ''' <summary>
    ''' Each instance gets its own Centro, so Centro.ID is whatever the new Centro holds until a
    ''' real centre is assigned.
    ''' </summary>
    Property Centro As New Centro

    Sub New()

    End Sub

    ''' <summary>
    ''' Copies every argument into its property, except the receipt total, which comes from
    ''' totfattura.
    ''' </summary>
    Sub New(NumeroScontrino As Integer, datafattura As Date, idcliente As String,
            modalitàpagamento As String, note As String, totfattura As Decimal, impostaiva As Decimal, cliente As Boolean, FilePdf() As Byte, centro As Centro)
        Me.NumeroScontrino = NumeroScontrino
        Me.DataFattura = datafattura
        Me.ID_Cliente = idcliente
        Me.ModalitàPagamento = modalitàpagamento
        Me.Note = note
        ' ID_Fattura is always reset to empty here, whatever the caller has.
        Me.ID_Fattura = ""
        Me.TotaleScontrino = totfattura
        Me.ImpostaIVA = impostaiva
        Me.FatturaCliente = cliente
        Me.FilePDF = FilePdf
        Me.Centro = centro

    End Sub

    ''' <summary>
    ''' Only the receipt number is checked. Zero is rejected with a warning box, and any other
    ''' value, negatives included, passes.
    ''' </summary>
    Function ControllaValidità() As Boolean
        If Me.NumeroScontrino = 0 Then
            MsgBox("Selezionare un numero di fattura valido!", MsgBoxStyle.Exclamation)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns an Object holding True when a matching receipt row exists and False when none does.
    ''' It returns Nothing if the query throws, so callers must not treat the result as a plain
    ''' Boolean.
    ''' </summary>
    Function FatturaExist()
        Dim risposta As Object = Nothing
        Dim Conn As New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
        ' A match needs the same date and time, number, customer flag and centre on a row marked
        ' as a receipt. Two receipts with equal numbers but different times are therefore not
        ' duplicates.
        Dim cmd As New SqlCeCommand("SELECT COUNT(*) AS Expr1 FROM Fattura WHERE (Data = @Param1) AND (Numero=@Param2) AND (Cliente=@Param3) AND (Centro=@Centro) AND (Scontrino='True')", Conn)
        Conn.Open()
        Try
            Dim param1 As New SqlCeParameter
            param1.ParameterName = "@Param1"
            param1.DbType = DbType.DateTime
            param1.Direction = ParameterDirection.Input
            param1.Value = Me.DataFattura
            cmd.Parameters.Add(param1)

            Dim param2 As New SqlCeParameter
            param2.ParameterName = "@Param2"
            param2.DbType = DbType.Int32
            param2.Direction = ParameterDirection.Input
            param2.Value = Me.NumeroScontrino
            cmd.Parameters.Add(param2)

            Dim param3 As New SqlCeParameter
            param3.ParameterName = "@Param3"
            param3.DbType = DbType.Boolean
            param3.Direction = ParameterDirection.Input
            param3.Value = Me.FatturaCliente
            cmd.Parameters.Add(param3)

            cmd.Parameters.AddWithValue("@Centro", Me.Centro.ID)
            Dim dbreader As SqlCeDataReader
            dbreader = cmd.ExecuteReader
            dbreader.Read()
            ' COUNT(*) always yields one row, so the single Read is enough, and the late-bound
            ' comparison with 0 decides the answer.
            If dbreader("Expr1") = 0 Then
                risposta = False
            Else
                risposta = True
                MsgBox("Fattura già esistente", MsgBoxStyle.Exclamation)
            End If
            dbreader.Close()
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Return risposta
    End Function
    ''' <summary>
    ''' Counts today's receipts for this centre with the given Cliente flag and returns the count as
    ''' an Object, or Nothing on error.
    ''' </summary>
    Function ReturnNumeroScontrinoAnno(FattureCliente As Boolean)
        Dim risposta As Object = Nothing
        Dim Conn As New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
        Dim cmd As New SqlCeCommand("SELECT COUNT(*) AS Expr1 FROM Fattura WHERE (Data = @Param1) AND (Cliente = @Param2) AND (Centro=@Centro) AND (Scontrino='True')", Conn)
        Conn.Open()
        Try
            Dim param1 As New SqlCeParameter
            param1.ParameterName = "@Param1"
            param1.DbType = DbType.DateTime
            param1.Direction = ParameterDirection.Input
            ' Today() carries a zero time part, so only rows whose stored Data is exactly midnight
            ' of today are counted.
            param1.Value = Today()
            cmd.Parameters.Add(param1)

            Dim param2 As New SqlCeParameter
            param2.ParameterName = "@Param2"
            param2.DbType = DbType.Boolean
            param2.Direction = ParameterDirection.Input
            param2.Value = FattureCliente
            cmd.Parameters.Add(param2)
            cmd.Parameters.AddWithValue("@Centro", Me.Centro.ID)
            Dim dbreader As SqlCeDataReader
            dbreader = cmd.ExecuteReader
            dbreader.Read()
            risposta = dbreader(0)
            dbreader.Close()
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Return risposta
    End Function
    ''' <summary>
    ''' Inserts the receipt as a new Fattura row with Scontrino fixed to 'True'. Errors go to
    ''' Stack.CatchError and are not rethrown, so the caller cannot tell whether the insert
    ''' succeeded.
    ''' </summary>
    Sub AggiungiFatturaDB()
        Dim Conn As New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
        Conn.Open()
        ' Note and ID_Fattura are not part of this insert. The Anno column is derived from
        ' DataFattura rather than passed in separately.
        Dim strsql As String = "INSERT INTO Fattura (ID_Cliente, ModalitàPagamento, Numero, Data, Anno, TotaleFattura, Cliente, Centro, PDF, ImpostaIVA, Scontrino) VALUES (@Param1,@Param2,@Param3,@Param4,@Param7,@Param8,@Param9,@Centro, @PDF,@IVA,'True')"
        Dim cmd As New SqlCeCommand(strsql, Conn)
        Try

            Dim param1 As New SqlCeParameter
            param1.ParameterName = "@Param1"
            param1.DbType = DbType.String
            param1.Direction = ParameterDirection.Input
            param1.Value = Me.ID_Cliente
            cmd.Parameters.Add(param1)

            Dim param2 As New SqlCeParameter
            param2.ParameterName = "@Param2"
            param2.DbType = DbType.String
            param2.Direction = ParameterDirection.Input
            param2.Value = Me.ModalitàPagamento
            cmd.Parameters.Add(param2)

            Dim param3 As New SqlCeParameter
            param3.ParameterName = "@Param3"
            param3.DbType = DbType.Int32
            param3.Direction = ParameterDirection.Input
            param3.Value = Me.NumeroScontrino
            cmd.Parameters.Add(param3)

            Dim param4 As New SqlCeParameter
            param4.ParameterName = "@Param4"
            param4.DbType = DbType.DateTime
            param4.Direction = ParameterDirection.Input
            param4.Value = Me.DataFattura
            cmd.Parameters.Add(param4)


            Dim param7 As New SqlCeParameter
            param7.ParameterName = "@Param7"
            param7.DbType = DbType.String
            param7.Direction = ParameterDirection.Input
            ' Anno is sent as the year number of DataFattura, converted to a string.
            param7.Value = Me.DataFattura.Year
            cmd.Parameters.Add(param7)

            Dim param8 As New SqlCeParameter
            param8.ParameterName = "@Param8"
            param8.DbType = DbType.Decimal
            param8.Direction = ParameterDirection.Input
            param8.Value = Me.TotaleScontrino
            cmd.Parameters.Add(param8)

            Dim param9 As New SqlCeParameter
            param9.ParameterName = "@Param9"
            param9.DbType = DbType.Decimal
            param9.Direction = ParameterDirection.Input
            param9.Value = Me.FatturaCliente
            cmd.Parameters.Add(param9)
            cmd.Parameters.AddWithValue("@Centro", Me.Centro.ID)
            ' FilePDF may be Nothing, its default value.
            cmd.Parameters.AddWithValue("@PDF", FilePDF)
            cmd.Parameters.AddWithValue("@IVA", Me.ImpostaIVA)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Removes the Fattura row with this ID, whether or not it is a receipt. An ID that matches
    ''' nothing deletes no rows and raises no error.
    ''' </summary>
    Sub EliminaFatturaDB(ID As Integer)

        Dim strsql As String = "DELETE FROM Fattura WHERE ID =@Param1"
        Dim Conn As New SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
        Conn.Open()
        Dim cmd As New SqlCeCommand(strsql, Conn)

        Try

            Dim param1 As New SqlCeParameter
            param1.ParameterName = "@Param1"
            param1.DbType = DbType.Int64
            param1.Direction = ParameterDirection.Input
            param1.Value = ID
            cmd.Parameters.Add(param1)

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Lists one year's receipts for this centre. The DataSet comes back with a single table filled
    ''' from the query.
    ''' </summary>
    Function VisualizzaFattureInDS(Anno As Integer) As DataSet
        ' The LEFT OUTER JOIN keeps receipts that have no customer, and ISNULL turns their missing
        ' name into ''. Numero is converted to int so it is handled as a number.
        Dim Comando As New SqlCeCommand("SELECT Fattura.ID, CONVERT(int,Fattura.Numero) AS Numero, ISNULL(Cliente.Nome + ' ' + Cliente.Cognome,'') AS Cliente, Fattura.ModalitàPagamento, Fattura.Data, Fattura.TotaleFattura, Fattura.ImpostaIVA FROM Fattura LEFT OUTER JOIN Cliente ON Fattura.ID_Cliente = Cliente.ID WHERE (Fattura.Centro=@Centro) AND (Fattura.Scontrino='True') AND (DATEPART(year, Fattura.Data) = @Anno)", Conn)
        Comando.Parameters.AddWithValue("@Centro", Me.Centro.ID)
        Comando.Parameters.AddWithValue("@Anno", Anno)
        Dim MioDataAdapter As New SqlCeDataAdapter(Comando)
        Dim MioDataSet As New DataSet()
        ' Fill opens the connection for the query and restores its earlier state afterwards.
        ' Errors here are not caught and reach the caller.
        MioDataAdapter.Fill(MioDataSet)
        MioDataAdapter.Dispose()
        Return MioDataSet
    End Function

    ''' <summary>
    ''' Runs caller-supplied SQL text on a new connection made from Conn.ConnectionString. Nothing
    ''' restricts the query to this centre or to receipts.
    ''' </summary>
    Function VisualizzaFattureInDS(ComandoSQL As String) As DataSet
        Dim MioDataAdapter As New SqlCeDataAdapter(ComandoSQL, Conn.ConnectionString)
        Dim MioDataSet As New DataSet()
        MioDataAdapter.Fill(MioDataSet)
        MioDataAdapter.Dispose()
        Return MioDataSet

    End Function
    ''' <summary>
    ''' Fills from a ready-made command, which must already have its connection and parameters set.
    ''' </summary>
    Function VisualizzaFattureInDS(ComandoSQL As SqlCeCommand) As DataSet
        Dim MioDataAdapter As New SqlCeDataAdapter(ComandoSQL)
        Dim MioDataSet As New DataSet()
        MioDataAdapter.Fill(MioDataSet)
        MioDataAdapter.Dispose()
        Return MioDataSet

    End Function
    ''' <summary>
    ''' The four TotaleGiornaliero overloads share one pattern. They sum TotaleFattura with the
    ''' filters below, and a day with no rows gives NULL from SUM, which becomes 0.
    ''' </summary>
    Function TotaleGiornaliero() As Decimal
        'ritorna il totale delle fatture della giornata di oggi
        Dim risultato As Decimal = 0.0
        ' The filter is on Cliente = 'True', not on Scontrino. CONVERT(DATE, ...) on both sides
        ' drops the time, so every row stamped today counts.
        Dim cmd As New SqlCeCommand("SELECT SUM(TotaleFattura) AS EXPR FROM Fattura WHERE (Centro=@Centro) AND CONVERT(DATE, Data) = CONVERT(DATE,GETDATE()) AND (Cliente = 'True')", Conn)
        cmd.Parameters.AddWithValue("@Centro", Me.Centro.ID)
        Try
            Conn.Open()
            Dim dbreader As SqlCeDataReader = cmd.ExecuteReader
            dbreader.Read()
            ' Without this check, assigning DBNull to a Decimal would throw.
            If IsDBNull(dbreader(0)) = False Then
                risultato = dbreader(0)
            End If
            dbreader.Close()

        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Data is compared with the date-only value of each row, so a Data with a non-zero time part
    ''' matches no rows.
    ''' </summary>
    Function TotaleGiornaliero(Data As DateTime) As Decimal
        'ritorna il totale delle fatture per la data specificata
        Dim risultato As Decimal = 0.0
        Dim cmd As New SqlCeCommand("SELECT SUM(TotaleFattura) AS EXPR FROM Fattura WHERE (Centro=@Centro) AND CONVERT(DATE, Data) = @Param1 AND (Cliente = 'True')", Conn)
        cmd.Parameters.AddWithValue("@Centro", Me.Centro.ID)
        cmd.Parameters.AddWithValue("@Param1", Data)
        Try
            Conn.Open()
            Dim dbreader As SqlCeDataReader = cmd.ExecuteReader
            dbreader.Read()
            If IsDBNull(dbreader(0)) = False Then
                risultato = dbreader(0)
            End If
            dbreader.Close()

        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Overload resolution picks this version for a String argument and the previous one for a
    ''' DateTime. TipoPagamento must match ModalitàPagamento as stored in the database.
    ''' </summary>
    Function TotaleGiornaliero(TipoPagamento As String) As Decimal
        'ritorna il totale delle fatture della giornata di oggi per il metodo di pagamento specificato digitale o contante
        Dim risultato As Decimal = 0.0
        Dim cmd As New SqlCeCommand("SELECT SUM(TotaleFattura) AS EXPR FROM Fattura WHERE (Centro=@Centro) AND CONVERT(DATE, Data) = CONVERT(DATE,GETDATE()) AND (Cliente = 'True') AND (ModalitàPagamento = @Pagamento)", Conn)
        cmd.Parameters.AddWithValue("@Centro", Me.Centro.ID)
        cmd.Parameters.AddWithValue("@Pagamento", TipoPagamento)
        Try
            Conn.Open()
            Dim dbreader As SqlCeDataReader = cmd.ExecuteReader
            dbreader.Read()
            If IsDBNull(dbreader(0)) = False Then
                risultato = dbreader(0)
            End If
            dbreader.Close()

        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Combines the date filter and the payment filter of the two previous overloads. The same
    ''' no-time-part rule applies to Data.
    ''' </summary>
    Function TotaleGiornaliero(TipoPagamento As String, Data As DateTime) As Decimal
        'ritorna il totale delle fatture per la data specificata per il metodo di pagamento specificato digitale o contante
        Dim risultato As Decimal = 0.0
        Dim cmd As New SqlCeCommand("SELECT SUM(TotaleFattura) AS EXPR FROM Fattura WHERE (Centro=@Centro) AND CONVERT(DATE, Data) = @Param1 AND (Cliente = 'True') AND (ModalitàPagamento = @Pagamento)", Conn)
        cmd.Parameters.AddWithValue("@Centro", Me.Centro.ID)
        cmd.Parameters.AddWithValue("@Pagamento", TipoPagamento)
        cmd.Parameters.AddWithValue("@Param1", Data)
        Try
            Conn.Open()
            Dim dbreader As SqlCeDataReader = cmd.ExecuteReader
            dbreader.Read()
            If IsDBNull(dbreader(0)) = False Then
                risultato = dbreader(0)
            End If
            dbreader.Close()

        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Sums TotaleFattura for one year of this centre, keeping only rows whose Cliente flag equals
    ''' FatturaCliente. Receipts and other Fattura rows are both counted.
    ''' </summary>
    Function TotaleAnno(Anno As String, FatturaCliente As Boolean) As Decimal
        Dim ris As Decimal = 0.0
        ' Anno is a string compared with the numeric DATEPART result.
        Dim Comando As New SqlCeCommand("SELECT SUM(TotaleFattura) AS EXPR FROM Fattura WHERE (Centro=@Centro) AND DATEPART(YEAR, Data) = @Anno AND (Cliente = @FatturaCliente)", Conn)
        Comando.Parameters.AddWithValue("@Centro", Me.Centro.ID)
        Comando.Parameters.AddWithValue("@FatturaCliente", FatturaCliente)
        Comando.Parameters.AddWithValue("@Anno", Anno)
        Try
            Conn.Open()
            Dim dbreader As SqlCeDataReader = Comando.ExecuteReader
            dbreader.Read()
            If IsDBNull(dbreader(0)) = False Then
                ris = dbreader(0)
            End If
            dbreader.Close()
        Catch ex As Exception
            Stack.CatchError(ex, Comando, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Return ris
    End Function
    ''' <summary>
    ''' Builds the receipt text in a new temporary file and returns its path. The caller owns that
    ''' file and is responsible for deleting it.
    ''' </summary>
    Function CreaFileScontrino(DGVRow As DataGridView) As String
        ' GetTempFileName creates an empty file with a unique name, which the StreamWriter then
        ' overwrites.
        Dim tempFile As String = System.IO.Path.GetTempFileName()
        Dim fileWriter As New System.IO.StreamWriter(tempFile)
        fileWriter.Write("           Epilation")
        fileWriter.WriteLine()
        fileWriter.Write(Me.Centro.ReturnStringaCentro)
        fileWriter.WriteLine()
        fileWriter.Write("     P.I.:12345678901")
        fileWriter.WriteLine()
        fileWriter.WriteLine()
        For Each r As DataGridViewRow In DGVRow.Rows
            ' Rows with an empty description or empty total price are skipped, which drops the
            ' grid's blank new-entry row. Both cells are read on every row, because And does not
            ' short-circuit.
            If r.Cells("Descrizione").FormattedValue <> "" And r.Cells("PrezzoTot").FormattedValue <> "" Then
                ' Each line has the form quantity, "x ", description, " - ", line total. For
                ' example, 2, Wax and 20 produce "2x Wax - 20".
                fileWriter.Write(r.Cells("Quantità").FormattedValue & "x " & r.Cells("Descrizione").FormattedValue & " - " & r.Cells("PrezzoTot").FormattedValue)
                fileWriter.WriteLine()
            End If
        Next

        ' The tax and total come from this object's properties, not from the grid rows, so they
        ' must already be set to match the rows.
        fileWriter.Write("IVA:      " & Me.ImpostaIVA & ModuloImpostazioni.SimboloValuta)
        fileWriter.WriteLine()
        fileWriter.Write("Totale: " & Me.TotaleScontrino & ModuloImpostazioni.SimboloValuta)
        fileWriter.WriteLine()
        fileWriter.WriteLine()
        ' DataFattura is written using the current culture's default date and time format.
        fileWriter.Write(Me.DataFattura)
        fileWriter.Close()
        fileWriter.Dispose()

        Return tempFile
    End Function
End Class
