Imports System.Data.SqlServerCe
Imports System.Text.RegularExpressions

''' <summary>IxneTo.sql against the SQL of the sources, and the settings loader on its seed row.</summary>
Public Class SchemaTests

    ''' <summary>The folder of the parts, found upwards from the tests' folder.</summary>
    Private Shared Function Radice() As String
        Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not Directory.Exists(Path.Combine(d.FullName, "004_IxneTo"))
            d = d.Parent
        End While
        Return d.FullName
    End Function

    ''' <summary>
    ''' The SQL texts of a source file: string literals joined by &amp;, each expression between them
    ''' standing for a value (1 after an operator or inside quotes, nothing elsewhere). Texts that name a
    ''' table by code ([" &amp; t &amp; "]) are left out.
    ''' </summary>
    Friend Shared Iterator Function TestiSql(sorgente As String) As IEnumerable(Of String)
        Dim t = Regex.Matches(Regex.Replace(sorgente, "\s_\r?\n", " "), """(?:[^""]|"""")*""|'[^\n]*|\w+|\n|[^\s\w]").Cast(Of Match)().
            Select(Function(m) m.Value).Where(Function(x) Not x.StartsWith("'")).ToList()
        Dim usato(t.Count) As Boolean
        For i = 0 To t.Count - 1
            If usato(i) OrElse Not t(i).StartsWith("""") Then Continue For
            Dim testo = t(i).Substring(1, t(i).Length - 2).Replace("""""", """")
            Dim dinamico = False
            Dim j = i + 1
            While j < t.Count AndAlso (t(j) = "&" OrElse t(j) = "+")
                j += 1
                While j < t.Count AndAlso t(j) = vbLf
                    j += 1
                End While
                If j < t.Count AndAlso t(j).StartsWith("""") Then
                    testo &= t(j).Substring(1, t(j).Length - 2).Replace("""""", """")
                    usato(j) = True
                    j += 1
                    Continue While
                End If
                Dim livello = 0
                While j < t.Count AndAlso Not (livello = 0 AndAlso {"&", "+", ",", ")", "}", vbLf, "Then", "Else"}.Contains(t(j)))
                    If t(j) = "(" OrElse t(j) = "{" Then livello += 1
                    If t(j) = ")" OrElse t(j) = "}" Then livello -= 1
                    usato(j) = True
                    j += 1
                End While
                dinamico = dinamico OrElse testo.TrimEnd().EndsWith("[")
                testo &= If(testo.Count(Function(c) c = "'"c) Mod 2 = 1 OrElse Regex.IsMatch(testo, "([=<>(,+\-/]|[^.]\*|\b(IN|LIKE))\s*$", RegexOptions.IgnoreCase), "1", "")
            End While
            testo = testo.Trim()
            If Not dinamico AndAlso Regex.IsMatch(testo, "^(SELECT\b.*\bFROM|INSERT|UPDATE|DELETE)\b", RegexOptions.IgnoreCase Or RegexOptions.Singleline) Then Yield testo
        Next
    End Function

    ''' <summary>Statements that SQL Server Compact refuses too: the code's own faults, left as they are.</summary>
    Private Shared ReadOnly Noti As String() = {
        "Totale-Versato AS Saldo FROM Acquisti",                         ' Acquisto.vb: Acquisti has no Totale (unused function)
        "WHERE DataInserimento IS NULL and idCentro"}                    ' Impostazioni.AttivazioneETest.vb: Cliente has no idCentro (never run)

    ''' <summary>A value of the type the parameter's name suggests.</summary>
    Private Shared Function Campione(nome As String) As Object
        If Regex.IsMatch(nome, "data|date|giorno|^@d\d?$|^@dal|^@al$", RegexOptions.IgnoreCase) Then Return Today
        Return 1
    End Function

    <Fact>
    Public Sub OgniIstruzioneDelCodiceTrovaLeSueTabelleEColonne()
        Dim errori As New List(Of String)
        Using cn As New SqlCeConnection(TestDb.Crea())
            cn.Open()
            For Each f In {"004_IxneTo", "001_UploadSDF", "002_bkp"}.SelectMany(Function(p) Directory.GetFiles(Path.Combine(Radice(), p, "src"), "*.vb", SearchOption.AllDirectories))
                For Each istruzione In TestiSql(File.ReadAllText(f))
                    ' The web service's tables are not local.
                    If istruzione.Contains("WebPlan_") OrElse istruzione.Contains("IxneToListino") OrElse Noti.Any(Function(n) istruzione.Contains(n)) Then Continue For
                    Dim cmd As New SqlCeCommand(istruzione, cn)
                    For Each m As Match In Regex.Matches(istruzione, "(?<!@)@\w+")
                        If Not cmd.Parameters.Contains(m.Value) Then cmd.Parameters.AddWithValue(m.Value, Campione(m.Value))
                    Next
                    Try
                        cmd.ExecuteReader()
                    Catch ex As Exception When Regex.IsMatch(ex.Message, "no such (table|column)|has no column named|ambiguous column")
                        errori.Add(Path.GetFileName(f) & ": " & ex.Message.Replace(vbLf, " ") & " <- " & istruzione)
                    Catch ex As Exception
                        ' Constraints and the placeholders of code-built texts are not this test's matter.
                    End Try
                Next
            Next
        End Using
        Assert.Empty(errori)
    End Sub

    <Fact>
    Public Sub LaBaseNuovaHaIDatiDiAvvio()
        Using cn As New SqlCeConnection(TestDb.Crea())
            cn.Open()
            ' UpdaterDB.vb: the version row equals the program's version, or the updater runs at every start.
            Assert.Equal(GetType(SchemaTests).Assembly.GetCustomAttributes(GetType(Reflection.AssemblyInformationalVersionAttribute), False).Cast(Of Reflection.AssemblyInformationalVersionAttribute).Single().InformationalVersion,
                         New SqlCeCommand("Select v from version", cn).ExecuteScalar())
            ' Utente.Login: the built-in administrator, found whatever the case of the name.
            Dim login As New SqlCeCommand("SELECT Utenti.* FROM Utenti WHERE Username = @Param1 AND DEL='False' AND CategoriaAccount <> '0'", cn)
            login.Parameters.AddWithValue("@Param1", "ADMIN")
            Dim r = login.ExecuteReader()
            Assert.True(r.Read())
            Assert.Equal({1, "admin", 2, 1}, {r("ID"), r("Pass"), r("CategoriaAccount"), r("CodiceCentro")})
            ' A new treatment comes after the demo range; its price with VAT keeps the cents (15 at 22% is 18.30).
            Dim ins As New SqlCeCommand("INSERT INTO Trattamento (Nome, Categoria, Durata, Prezzo, ItemPrenotabili, Centro, DEL, Version) VALUES ('Piega', 1, 30, @p, 1, 1, 'False', 0)", cn)
            ins.Parameters.AddWithValue("@p", 15D)
            ins.ExecuteNonQuery()
            r = New SqlCeCommand("SELECT Trattamento.ID, Trattamento.Prezzo + Trattamento.Prezzo * Impostazioni.IVA / 100 AS Prezzo FROM Trattamento CROSS JOIN Impostazioni", cn).ExecuteReader()
            Assert.True(r.Read())
            Assert.Equal({1861, 18.3D}, {r("ID"), r("Prezzo")})
        End Using
    End Sub

    <Fact>
    Public Sub IlCaricamentoDelleImpostazioniLeggeLaRigaDelCentro()
        Dim cs = TestDb.Crea()
        ' The loader's own SELECT, and every column it reads; Nome, PIVA and DoBackup it reads without a DBNull check.
        Dim cmd As IDbCommand = New SqlCeConnection(cs).CreateCommand()
        cmd.CommandText = "SELECT Impostazioni.* FROM Impostazioni where idCentro=@idCentro"
        Dim p = cmd.CreateParameter()
        p.ParameterName = "@idCentro"
        p.Value = "1"
        cmd.Parameters.Add(p)
        Dim da As IDbDataAdapter = New SqlCeDataAdapter()
        da.SelectCommand = cmd
        Dim ds As New DataSet
        da.Fill(ds)
        Dim riga = ds.Tables(0).Rows.Cast(Of DataRow).Single()
        Dim letti = Regex.Matches(File.ReadAllText(Path.Combine(Radice(), "004_IxneTo", "src", "ModuloImpostazioni.vb")), "dtRow\(""(\w+)""\)").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).Distinct()
        Assert.Empty(letti.Where(Function(c) Not riga.Table.Columns.Contains(c)))
        Assert.Empty({"Nome", "PIVA", "DoBackup"}.Where(Function(c) IsDBNull(riga(c))))

        ' The program's loader: the centre of the logged-in user (1 by default) and the last column it reads.
        Using c As New SqlCeConnection(cs)
            c.Open()
            Call New SqlCeCommand("UPDATE Impostazioni SET Nome='Centro Prova', delayTimbro=7", c).ExecuteNonQuery()
        End Using
        TestDb.Apri()
        IxneTo.ModuloAccesso.Conn.ConnectionString = cs
        IxneTo.ModuloImpostazioni.CaricaDatiImpostazioni(New SqlCeConnection(cs))
        Assert.Equal("Centro Prova", IxneTo.ModuloImpostazioni.NomeCliente)
        Assert.Equal(22D, IxneTo.ModuloImpostazioni.PercIVA)
        Assert.Equal(7, IxneTo.ModuloImpostazioni._delayTimbro)
        ' The loader keeps a value whose column is NULL: the next tests start from the default.
        IxneTo.ModuloImpostazioni._delayTimbro = 0
    End Sub

End Class
