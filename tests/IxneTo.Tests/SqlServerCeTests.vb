Imports System.Data.SqlServerCe
Imports ErikEJ.SqlCe

''' <summary>
''' The SQL Server Compact stand-in: statements the program sends (quoted from its sources), run on a small
''' database of the same shape.
''' </summary>
Public Class SqlServerCeTests

    Private ReadOnly cs As String

    Public Sub New()
        cs = NuovoDb()
        Esegui("CREATE TABLE Cliente (ID INTEGER PRIMARY KEY AUTOINCREMENT, Nome nvarchar(50) COLLATE NOCASE, Cognome nvarchar(50) COLLATE NOCASE, DataNascita datetime, DEL bit NOT NULL);" &
               "CREATE TABLE Appuntamento (ID INTEGER PRIMARY KEY AUTOINCREMENT, Data datetime, Cliente int, Centro int);" &
               "CREATE TABLE Acq (ID INTEGER PRIMARY KEY AUTOINCREMENT, Data datetime, Totale money REAL, IVA numeric REAL(5,2), DEL bit, idAcq nvarchar(50) COLLATE NOCASE, ID_Cliente int, BLOGtxt ntext, Foto image);" &
               "CREATE TABLE Trattamento (ID INTEGER PRIMARY KEY AUTOINCREMENT, Durata int, idUt nvarchar(50) COLLATE NOCASE, Validità1 datetime, Validità2 datetime, SempreValida bit);" &
               "CREATE TABLE Utenti (ID INTEGER PRIMARY KEY AUTOINCREMENT, DEL bit); CREATE TABLE ut_tr (idUt int, idTr int)")
        Esegui("INSERT INTO Cliente (Nome, Cognome, DataNascita, DEL) VALUES ('Anna', 'Rossi', @n, 0), ('Bruno', 'Bianchi', '1990-05-01 00:00:00', 1)", "@n", Today.AddYears(-30).AddDays(1))
        Esegui("INSERT INTO Appuntamento (Data, Cliente, Centro) VALUES (@d, 1, 1), ('2019-12-31 09:00:00', 2, 1), ('2020-01-02 09:00:00', 2, 1)", "@d", Today.AddDays(1).AddHours(10.5))
        Esegui("INSERT INTO Acq (Data, Totale, IVA, DEL, idAcq, ID_Cliente, BLOGtxt) VALUES ('2024-01-05 10:30:00', 100, 22, 0, 'a', 1, ''), ('2024-01-06 08:00:00', 50.5, 22, 0, 'b', 9, 'Piega')")
        Esegui("INSERT INTO Trattamento (Durata, idUt, Validità1, Validità2, SempreValida) VALUES (45, '2', '2024-03-01 00:00:00', '2024-03-31 00:00:00', 0), (30, '3', NULL, NULL, 1)")
        Esegui("INSERT INTO Utenti (DEL) VALUES (0), (1), (0); INSERT INTO ut_tr VALUES (1, 5), (1, 6)")
    End Sub

    Friend Shared Function NuovoDb() As String
        Dim f = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".sdf")
        File.WriteAllBytes(f, New Byte() {})
        Return "Data Source=" & f & ";Password=x;Max Database Size=2000;"
    End Function

    Private Function Comando(sql As String, parametri As Object()) As SqlCeCommand
        Dim cmd As New SqlCeCommand(sql, New SqlCeConnection(cs))
        For i = 0 To parametri.Length - 1 Step 2
            cmd.Parameters.AddWithValue(CStr(parametri(i)), parametri(i + 1))
        Next
        Return cmd
    End Function

    Private Function Esegui(sql As String, ParamArray parametri As Object()) As Integer
        Dim cmd = Comando(sql, parametri)
        cmd.Connection.Open()
        Try
            Return cmd.ExecuteNonQuery()
        Finally
            cmd.Connection.Close()
        End Try
    End Function

    Private Function Tabella(sql As String, ParamArray parametri As Object()) As DataTable
        Dim dt As New DataTable
        Dim da As IDbDataAdapter = New SqlCeDataAdapter()
        da.SelectCommand = Comando(sql, parametri)
        Dim ds As New DataSet
        da.Fill(ds)
        Return ds.Tables(0)
    End Function

    <Fact>
    Public Sub BitStringheEConversioni()
        ' Acq.vb: UPDATE Acq SET DEL='True' WHERE idAcq = @ID, then the lists that filter DEL='False'.
        Assert.Equal(1, Esegui("UPDATE Acq SET DEL='True' WHERE idAcq = @ID", "@ID", "B"))
        Assert.Equal(1, Tabella("SELECT ID FROM Acq WHERE (DEL='False')").Rows.Count)

        ' Cliente.vb: tomorrow's appointments, names joined with +, dates cut with CONVERT(date, ...).
        Dim dt = Tabella("SELECT Cliente.Nome + ' ' + Cliente.Cognome AS Cliente, Cliente.Nome FROM Cliente INNER JOIN Appuntamento ON Appuntamento.Cliente=Cliente.ID WHERE CONVERT(date, @dataapp) = Convert(date,Appuntamento.Data) AND Appuntamento.Centro = @Centro",
                         "@Centro", 1, "@dataapp", DateAdd(DateInterval.Day, 1, Today))
        Assert.Equal("Anna Rossi", dt.Rows.Cast(Of DataRow).Single()("Cliente"))

        ' CaricaInComboBox.vb, Promo.vb, PianoDeiConti.vb: CONVERT to text (style 105 is dd-mm-yyyy) and to money.
        dt = Tabella("SELECT CONVERT(nvarchar, Trattamento.Durata) + ' minuti' AS Durata, Case SempreValida When 'True' THEN 'SI' ELSE 'NO' END AS Sempre, CASE SempreValida WHEN 'False' THEN 'Dal ' + CONVERT(NVARCHAR, Validità1, 105) + ' al ' + CONVERT(NVARCHAR,Validità2,105) ELSE '' END AS Inter, CONVERT(MONEY,-1) AS Cassa FROM Trattamento ORDER BY ID")
        Assert.Equal({"45 minuti", "NO", "Dal 01-03-2024 al 31-03-2024", "-1"}, dt.Rows(0).ItemArray.Select(Function(v) CStr(v)))
        Assert.Equal({"30 minuti", "SI", ""}, dt.Rows(1).ItemArray.Take(3).Select(Function(v) CStr(v)))
        Assert.IsType(Of Decimal)(dt.Rows(0)("Cassa"))
    End Sub

    <Fact>
    Public Sub FunzioniDiDataEConfronti()
        ' Acq.vb: the day's receipts, DATEADD(dd, 0, DATEDIFF(dd, 0, Data)) against a bound Date.
        Dim dt = Tabella("SELECT ID FROM Acq WHERE DEL='False' AND DATEADD(dd, 0, DATEDIFF(dd, 0, Data)) = @data", "@data", #1/5/2024#)
        Assert.Equal(1, dt.Rows(0)("ID"))
        ' PuliziaDati.vb: the year compared with a quoted number must not take every row.
        Assert.Equal(1, Tabella("select * from Appuntamento where DATEPART(YEAR, Data)<='" & 2019 & "'").Rows.Count)
        ' Timbratura.vb: the day against a month-first literal, read as SQL Server Compact reads it.
        Assert.Equal(1, Tabella("SELECT ID FROM Acq WHERE DATEADD(dd, 0, DATEDIFF(dd, 0, Data))='01/05/2024'").Rows.Cast(Of DataRow).Single()("ID"))
        ' GestioneIncassi.vb: a date literal without leading zeros, and DATEADD on it.
        Assert.Equal(1, Tabella("SELECT ID FROM Acq WHERE Acq.Data BETWEEN '2024-1-5' AND DATEADD(DAY,1,'2024-1-5') ").Rows.Count)
        ' Cliente.vb: the age from DATEDIFF and GETDATE (30 tomorrow, so 29 today); birthdays by DATEPART.
        dt = Tabella("SELECT FLOOR(DATEDIFF(DAY, DataNascita, GETDATE()) / 365.25) AS Eta, DATEPART(day,DataNascita) - DATEPART(day,GETDATE()) AS Giorni FROM Cliente WHERE ID = 1")
        Assert.Equal(29D, dt.Rows(0)("Eta"))
        Assert.Equal((Today.AddDays(1).Day - Today.Day), dt.Rows(0)("Giorni"))
        ' Acq.vb: DATALENGTH of an empty ntext is 0.
        Assert.Equal(1, Tabella("SELECT ID FROM Acq WHERE DATALENGTH(Acq.BLOGtxt) = 0").Rows.Count)
        ' Text compares without regard to case on NOCASE columns, as in SQL Server Compact.
        Assert.Equal(2, Tabella("SELECT ID FROM Cliente WHERE Nome = @n", "@n", "BRUNO").Rows(0)("ID"))
    End Sub

    <Fact>
    Public Sub FormeDiIstruzioneDiSqlServerCompact()
        ' Acq.vb: TOP(200) with ORDER BY.
        Dim dt = Tabella(" Select TOP(1) Acq.ID, CONVERT(NVARCHAR(4000), Acq.BLOGtxt) AS Acquisto FROM Acq ORDER BY Acq.Data DESC")
        Assert.Equal({"2", "Piega"}, dt.Rows.Cast(Of DataRow).Single().ItemArray.Select(Function(v) CStr(v)))
        ' PianoDeiConti.vb: ORDER BY a bare name of the select list (Acq.ID, not Cliente.ID); Scontrino.vb: ISNULL.
        dt = Tabella("SELECT Acq.Data, Acq.ID, ISNULL(Cliente.Nome + ' ' + Cliente.Cognome,'') AS Cliente FROM Acq LEFT OUTER JOIN Cliente ON Acq.ID_Cliente = Cliente.ID ORDER BY Data DESC, ID DESC")
        Assert.Equal({"", "Anna Rossi"}, dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Cliente"))))
        ' Query.vb: DELETE without FROM.
        Assert.Equal(1, Esegui("delete ut_tr where idTr='" & 5 & "'"))
        ' Module1.vb: a table-qualified SET column.
        Assert.Equal(1, Esegui("UPDATE Trattamento SET Trattamento.idUt ='' WHERE EXISTS ( SELECT * FROM Utenti WHERE Utenti.ID = Trattamento.idUt AND Utenti.DEL='True' )"))
        ' Module1.vb / UpdaterDB.vb list the tables; NuovoCentro.vb reads COLUMN_NAME as item 3, in table order.
        dt = Tabella("SELECT table_name FROM information_schema.tables WHERE (TABLE_TYPE <> 'VIEW')")
        Assert.Single(dt.Select("table_name='acq'"))
        Assert.Equal(6, dt.Rows.Count)
        dt = Tabella("SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME='cliente'")
        Assert.Equal({"ID", "Nome", "Cognome", "DataNascita", "DEL"}, dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(3))))
    End Sub

    <Fact>
    Public Sub IlDataAdapterDaIColonneConITipiDiSqlServerCompact()
        Dim foto = New Byte() {1, 2, 3}
        Esegui("UPDATE Acq SET Foto = @f WHERE ID = 1", "@f", foto)
        Dim dt As New DataTable
        Using da As New SqlCeDataAdapter(New SqlCeCommand("SELECT Acq.*, COUNT(*) AS Expr1 FROM Acq GROUP BY Acq.ID", New SqlCeConnection(cs)))
            da.Fill(dt)
        End Using
        Assert.Equal({GetType(Integer), GetType(Date), GetType(Decimal), GetType(Decimal), GetType(Boolean), GetType(String), GetType(Integer), GetType(String), GetType(Byte()), GetType(Integer)},
                     dt.Columns.Cast(Of DataColumn).Select(Function(c) c.DataType))
        Dim r = dt.Select("DEL='False' AND ID='1'").Single()
        Assert.Equal(#1/5/2024 10:30:00 AM#, r("Data"))
        Assert.Equal(50.5D, dt.Rows(1)("Totale"))
        Assert.Equal(foto, r("Foto"))
    End Sub

    <Fact>
    Public Sub UnIstruzioneErrataSollevaUnEccezioneELaConnessioneSiChiude()
        Dim cmd As New SqlCeCommand("SELECT Nessuna FROM Cliente", New SqlCeConnection(cs))
        cmd.Connection.Open()
        Dim ex = Assert.ThrowsAny(Of Exception)(Function() cmd.ExecuteReader())
        Assert.Contains("Nessuna", ex.Message)
        cmd.Connection.Close()
        Assert.Equal(ConnectionState.Closed, cmd.Connection.State)
        ' A parameter named in the text but not supplied is an error too, not a NULL.
        cmd.CommandText = "SELECT ID FROM Cliente WHERE ID = @id"
        cmd.Connection.Open()
        Assert.ThrowsAny(Of Exception)(Function() cmd.ExecuteReader())
        cmd.Connection.Close()
        ' A missing database file is an error; no empty database is made.
        Dim manca = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".sdf")
        Assert.ThrowsAny(Of Exception)(Sub() Call New SqlCeConnection("Data Source=" & manca).Open())
        Assert.False(File.Exists(manca))
    End Sub

    <Fact>
    Public Sub LaCopiaMassivaMantieneGliIdentificativi()
        ' Module1.ImportaDati: rows read from the old database, written to the new one by SqlCeBulkCopy.
        Dim dt = Tabella("SELECT [Acq].* FROM [Acq]")
        Dim nuovo = NuovoDb()
        Using cn As New SqlCeConnection(nuovo)
            cn.Open()
            Call New SqlCeCommand("CREATE TABLE Acq (ID INTEGER PRIMARY KEY AUTOINCREMENT, Data datetime, Totale money, DEL bit, Nuova nvarchar(5))", cn).ExecuteNonQuery()
        End Using
        dt.Rows(0).Delete()
        dt.AcceptChanges()
        Using bc As New SqlCeBulkCopy(nuovo, SqlCeBulkCopyOptions.KeepIdentity)
            bc.DestinationTableName = "Acq"
            bc.WriteToServer(dt)
        End Using
        Dim cmd As New SqlCeCommand("SELECT ID, Data, Totale FROM Acq", New SqlCeConnection(nuovo))
        cmd.Connection.Open()
        Dim rdr = cmd.ExecuteReader()
        Assert.True(rdr.Read())
        Assert.Equal({2, #1/6/2024 8:00:00 AM#, 50.5D}, {rdr("ID"), rdr.Item("Data"), rdr(2)})
        Assert.False(rdr.Read())
        cmd.Connection.Close()
    End Sub

End Class
