' Stands in for the SQL Server Compact 4.0 query processor: rewrites the T-SQL the program sends into
' SQLite SQL where SQLite would read it differently, leaving the rest as written.
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace System.Data.SqlServerCe

    Friend Module Traduzione

        ''' <summary>The one form of dates in the database, in bound parameters and in function results.</summary>
        Friend Const FormatoData As String = "yyyy-MM-dd HH:mm:ss"

        Private Const Tabelle As String = "(SELECT NULL AS TABLE_CATALOG, NULL AS TABLE_SCHEMA, name COLLATE NOCASE AS TABLE_NAME, 'TABLE' AS TABLE_TYPE FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%')"
        ''' <summary>
        ''' This view has only these columns, and DATA_TYPE is SQLite's declared type with any size
        ''' or suffix kept, whereas SQL Server Compact gives the bare type name and holds the length
        ''' in a CHARACTER_MAXIMUM_LENGTH column.
        ''' </summary>
        Private Const Colonne As String = "(SELECT NULL AS TABLE_CATALOG, NULL AS TABLE_SCHEMA, m.name COLLATE NOCASE AS TABLE_NAME, c.name COLLATE NOCASE AS COLUMN_NAME, c.cid + 1 AS ORDINAL_POSITION, c.dflt_value AS COLUMN_DEFAULT, CASE c.""notnull"" WHEN 0 THEN 'YES' ELSE 'NO' END AS IS_NULLABLE, c.type AS DATA_TYPE FROM sqlite_master AS m JOIN pragma_table_info(m.name) AS c WHERE m.type = 'table' AND m.name NOT LIKE 'sqlite%')"
        Private ReadOnly Confronti As String() = {"=", "<", ">", "<=", ">=", "<>", "!="}
        Private ReadOnly ConSpazio As String() = {"CONVERT", "CAST", "DATEADD", "DATEDIFF", "DATEPART", "TOP"}

        ''' <summary>
        ''' A piece of the text: w word (names, numbers, @parameters), s 'string', b [name], n blank, p sign,
        ''' g (group), f name(group), x text already rewritten.
        ''' </summary>
        Private Class Pezzo
            Public Tipo As Char
            Public Testo As String
            Public Figli As List(Of Pezzo)
            ''' <summary>The piece gives text: a string, a CONVERT to nvarchar, a group joined with ||.</summary>
            Public Testuale As Boolean

            Public Overrides Function ToString() As String
                If Tipo = "g"c Then Return "(" & Scrivi(Figli) & ")"
                If Tipo = "f"c Then Return Testo & "(" & Scrivi(Figli) & ")"
                Return Testo
            End Function

            Public Function E(ParamArray testi As String()) As Boolean
                Return (Tipo = "w"c OrElse Tipo = "p"c OrElse Tipo = "f"c) AndAlso testi.Any(Function(t) String.Equals(t, Testo, StringComparison.OrdinalIgnoreCase))
            End Function
        End Class

        ''' <summary>The SQLite text for sql; nomi receives the @parameters it names.</summary>
        Friend Function Traduci(sql As String, nomi As List(Of String)) As String
            Dim i = 0
            Dim pezzi = Leggi(sql, i, nomi)
            Converti(pezzi, True)
            Return Scrivi(pezzi)
        End Function

        Private Function Scrivi(l As List(Of Pezzo)) As String
            Return String.Concat(l.Select(Function(p) p.ToString()))
        End Function

        Private Function Leggi(sql As String, ByRef i As Integer, nomi As List(Of String)) As List(Of Pezzo)
            Dim l As New List(Of Pezzo)
            While i < sql.Length
                Dim c = sql(i), inizio = i
                Dim tipo As Char
                If c = ")"c Then
                    i += 1
                    Return l
                ElseIf c = "("c Then
                    i += 1
                    Dim figli = Leggi(sql, i, nomi)
                    Dim prima = l.FindLastIndex(Function(p) p.Tipo <> "n"c)
                    If prima >= 0 AndAlso l(prima).Tipo = "w"c AndAlso (prima = l.Count - 1 OrElse l(prima).E(ConSpazio)) Then
                        l.RemoveRange(prima + 1, l.Count - prima - 1)
                        l(prima).Tipo = "f"c
                        l(prima).Figli = figli
                    Else
                        l.Add(New Pezzo With {.Tipo = "g"c, .Figli = figli})
                    End If
                    Continue While
                ElseIf c = "'"c Then
                    tipo = "s"c
                    i += 1
                    While i < sql.Length AndAlso (sql(i) <> "'"c OrElse (i + 1 < sql.Length AndAlso sql(i + 1) = "'"c))
                        i += If(sql(i) = "'"c, 2, 1)
                    End While
                    i += 1
                ElseIf c = "["c OrElse c = """"c Then
                    tipo = "b"c
                    i = sql.IndexOf(If(c = "["c, "]"c, """"c), i + 1) + 1
                    If i = 0 Then i = sql.Length
                ElseIf Char.IsWhiteSpace(c) Then
                    tipo = "n"c
                    While i < sql.Length AndAlso Char.IsWhiteSpace(sql(i))
                        i += 1
                    End While
                ElseIf Char.IsLetterOrDigit(c) OrElse "_@#$.".Contains(c) Then
                    tipo = "w"c
                    While i < sql.Length AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse "_@#$.".Contains(sql(i)))
                        i += 1
                    End While
                Else
                    tipo = "p"c
                    i += If(i + 1 < sql.Length AndAlso {"<=", ">=", "<>", "!=", "||"}.Contains(sql.Substring(i, 2)), 2, 1)
                End If
                Dim testo = sql.Substring(inizio, Math.Min(i, sql.Length) - inizio)
                If tipo = "w"c AndAlso testo.StartsWith("@") AndAlso Not testo.StartsWith("@@") AndAlso
                   Not nomi.Contains(testo, StringComparer.OrdinalIgnoreCase) Then nomi.Add(testo)
                l.Add(New Pezzo With {.Tipo = tipo, .Testo = testo})
            End While
            Return l
        End Function

        Private Sub Converti(l As List(Of Pezzo), principale As Boolean)
            For Each p In l.Where(Function(x) x.Figli IsNot Nothing)
                Converti(p.Figli, False)
                p.Testuale = p.Tipo = "g"c AndAlso p.Figli.Any(Function(x) x.E("||"))
            Next

            ' 'True'/'False' are the bit values 1/0; date literals take the stored form; other strings are text.
            For Each p In l.Where(Function(x) x.Tipo = "s"c AndAlso x.Testo.Length > 1 AndAlso x.Testo.EndsWith("'"))
                Dim s = p.Testo.Substring(1, p.Testo.Length - 2)
                ' A literal like '12/15/2026' is read month first, as SQL Server Compact does.
                Dim mdy = Regex.Match(s, "^(\d{1,2})/(\d{1,2})/(\d{4})$")
                If mdy.Success Then s = mdy.Groups(3).Value & "-" & mdy.Groups(1).Value & "-" & mdy.Groups(2).Value
                Dim m = Regex.Match(s, "^(\d{4})-(\d{1,2})-(\d{1,2})(?: (\d{1,2}):(\d{2})(?::(\d{2}))?)?$")
                If s.Equals("True", StringComparison.OrdinalIgnoreCase) OrElse s.Equals("False", StringComparison.OrdinalIgnoreCase) Then
                    p.Tipo = "w"c
                    p.Testo = If(s.Length = 4, "1", "0")
                ElseIf m.Success Then
                    p.Testo = "'" & New Date(CInt(m.Groups(1).Value), CInt(m.Groups(2).Value), CInt(m.Groups(3).Value),
                        Val(m.Groups(4).Value), Val(m.Groups(5).Value), Val(m.Groups(6).Value)).ToString(FormatoData, CultureInfo.InvariantCulture) & "'"
                Else
                    p.Testuale = True
                End If
            Next

            For Each p In l.Where(Function(x) x.Tipo = "f"c)
                If p.E("CONVERT") Then
                    Dim parti = Argomenti(p.Figli)
                    p.Tipo = "x"c
                    p.Testo = Cast(Scrivi(parti(0)).Trim(), Scrivi(parti(1)), If(parti.Count > 2, Scrivi(parti(2)).Trim(), ""), p.Testuale)
                ElseIf p.E("CAST") AndAlso p.Figli.Any(Function(x) x.E("AS")) Then
                    Dim k = p.Figli.FindIndex(Function(x) x.E("AS"))
                    p.Tipo = "x"c
                    p.Testo = Cast(Scrivi(p.Figli.Skip(k + 1).ToList()).Trim(), Scrivi(p.Figli.Take(k).ToList()), "", p.Testuale)
                ElseIf p.E("ISNULL") Then
                    p.Testo = "IFNULL"
                ElseIf p.E("DATEADD", "DATEDIFF", "DATEPART") Then
                    ' The datepart word (year, dd...) becomes a string for the registered function.
                    Dim parte = p.Figli.FirstOrDefault(Function(x) x.Tipo <> "n"c)
                    If parte IsNot Nothing AndAlso parte.Tipo = "w"c Then
                        parte.Tipo = "s"c
                        parte.Testo = "'" & parte.Testo & "'"
                    End If
                End If
            Next

            Dim v = l.Where(Function(x) x.Tipo <> "n"c).ToList()

            ' A number of DATEPART/DATEDIFF compared with a quoted number or a parameter: SQLite would compare
            ' an integer with text (always smaller), so the quotes go and the parameter is read as a number,
            ' as SQL Server Compact converts it.
            For k = 0 To v.Count - 3
                If v(k + 1).E(Confronti) Then
                    For Each coppia In {({v(k), v(k + 2)}), ({v(k + 2), v(k)})}
                        Dim f = coppia(0), q = coppia(1)
                        If f.E("DATEPART", "DATEDIFF") AndAlso q.Tipo = "s"c AndAlso Regex.IsMatch(q.Testo, "^'\d+'$") Then
                            q.Tipo = "w"c
                            q.Testo = q.Testo.Trim("'"c)
                            q.Testuale = False
                        ElseIf f.E("DATEPART", "DATEDIFF") AndAlso q.Tipo = "w"c AndAlso q.Testo.StartsWith("@") Then
                            q.Tipo = "x"c
                            q.Testo = "CAST(" & q.Testo & " AS NUMERIC)"
                        End If
                    Next
                End If
            Next

            ' T-SQL's + joins strings: a chain of a + b + c ... with any text operand is joined with ||.
            Dim catena As New List(Of Pezzo), testuale = False
            For k = 1 To v.Count - 2
                ' An operand counts as text only when it is a plain string literal, a CONVERT or
                ' CAST to a string type, or a group already joined with ||, so two nvarchar
                ' columns added with no such operand keep +, which SQLite evaluates as numeric
                ' addition, whereas SQL Server Compact joins them.
                If Not (v(k).E("+") AndAlso "wsbfgx".Contains(v(k - 1).Tipo) AndAlso "wsbfgx".Contains(v(k + 1).Tipo)) Then Continue For
                catena.Add(v(k))
                testuale = testuale OrElse v(k - 1).Testuale OrElse v(k + 1).Testuale
                If k + 2 < v.Count AndAlso v(k + 2).E("+") Then Continue For
                If testuale Then catena.ForEach(Sub(x) x.Testo = "||")
                catena.Clear()
                testuale = False
            Next

            ' TOP(n) / TOP n becomes LIMIT n at the end of its SELECT.
            Dim t = l.FindIndex(Function(x) x.E("TOP"))
            If t >= 0 Then
                Dim n As String
                If l(t).Tipo = "f"c Then
                    n = Scrivi(l(t).Figli)
                    l.RemoveAt(t)
                Else
                    Dim k = l.FindIndex(t + 1, Function(x) x.Tipo <> "n"c)
                    n = l(k).Testo
                    l.RemoveRange(t, k - t + 1)
                End If
                Dim fine = l.FindLastIndex(Function(x) x.Tipo <> "n"c)
                ' The LIMIT goes at the end of this list, so after a UNION it caps the whole
                ' combined result, whereas T-SQL's TOP caps only the SELECT it belongs to.
                l.Insert(If(fine >= 0 AndAlso l(fine).E(";"), fine, l.Count), New Pezzo With {.Tipo = "x"c, .Testo = " LIMIT " & n})
            End If

            ' ORDER BY col: T-SQL takes a bare name from the select list first (Acq.ID over Cliente.ID).
            Dim s0 = v.FindIndex(Function(x) x.E("SELECT"))
            Dim f0 = v.FindIndex(Function(x) x.E("FROM"))
            Dim o0 = v.FindLastIndex(Function(x) x.E("BY"))
            If s0 >= 0 AndAlso f0 > s0 AndAlso o0 > f0 AndAlso v(o0 - 1).E("ORDER") Then
                Dim elenco = Argomenti(v.Skip(s0 + 1).Take(f0 - s0 - 1).Where(Function(x) Not x.E("DISTINCT", "TOP")).ToList()).Where(Function(a) a.Count = 1 AndAlso a(0).Tipo = "w"c AndAlso a(0).Testo.Contains(".")).
                    Select(Function(a) a(0).Testo).GroupBy(Function(n) n.Substring(n.LastIndexOf("."c) + 1), StringComparer.OrdinalIgnoreCase).Where(Function(g) g.Count() = 1).ToDictionary(Function(g) g.Key, Function(g) g.First(), StringComparer.OrdinalIgnoreCase)
                For Each termine In Argomenti(v.Skip(o0 + 1).ToList())
                    If termine.Count > 0 AndAlso termine(0).Tipo = "w"c AndAlso elenco.ContainsKey(termine(0).Testo) Then termine(0).Testo = elenco(termine(0).Testo)
                Next
            End If

            For Each p In l.Where(Function(x) x.E("INFORMATION_SCHEMA.TABLES", "INFORMATION_SCHEMA.COLUMNS"))
                p.Tipo = "x"c
                p.Testo = If(p.Testo.EndsWith("COLUMNS", StringComparison.OrdinalIgnoreCase), Colonne, Tabelle)
            Next

            If Not principale OrElse v.Count < 2 Then Return
            If v(0).E("DELETE") AndAlso Not v(1).E("FROM") Then
                ' DELETE table WHERE ...
                l.Insert(l.IndexOf(v(1)), New Pezzo With {.Tipo = "x"c, .Testo = "FROM "})
            ElseIf v(0).E("UPDATE") Then
                ' UPDATE t SET t.col = ...: SQLite wants the bare column name.
                Dim prefisso = v(1).Testo & "."
                Dim inizio = v.FindIndex(Function(x) x.E("SET"))
                Dim fine = v.FindIndex(Function(x) x.E("WHERE"))
                If fine < 0 Then fine = v.Count
                For k = inizio + 1 To fine - 2
                    If v(k).Tipo = "w"c AndAlso v(k + 1).E("=") AndAlso v(k).Testo.StartsWith(prefisso, StringComparison.OrdinalIgnoreCase) Then
                        v(k).Testo = v(k).Testo.Substring(prefisso.Length)
                    End If
                Next
            End If
        End Sub

        ''' <summary>The arguments of a call, split at the commas of its own level.</summary>
        Private Function Argomenti(figli As List(Of Pezzo)) As List(Of List(Of Pezzo))
            Dim r As New List(Of List(Of Pezzo)) From {New List(Of Pezzo)}
            For Each p In figli
                If p.E(",") Then r.Add(New List(Of Pezzo)) Else r.Last().Add(p)
            Next
            Return r
        End Function

        ''' <summary>CONVERT(tipo, espressione[, stile]) and CAST(espressione AS tipo) in SQLite.</summary>
        Private Function Cast(tipo As String, espressione As String, stile As String, ByRef testuale As Boolean) As String
            testuale = False
            Select Case tipo.Split("("c)(0).Trim().ToUpperInvariant()
                Case "NVARCHAR", "NCHAR", "VARCHAR", "CHAR", "NTEXT"
                    testuale = True
                    ' Style 105 is dd-mm-yyyy.
                    If stile = "105" Then Return "strftime('%d-%m-%Y', " & espressione & ")"
                    ' Any style other than 105 is dropped and the value is cast as it stands,
                    ' whereas SQL Server Compact formats by each CONVERT style, such as 103 for
                    ' dd/mm/yyyy.
                    Return "CAST(" & espressione & " AS TEXT)"
                Case "DATETIME"
                    Return "(" & espressione & ")"
                Case "DATE"
                    Return "strftime('%Y-%m-%d 00:00:00', " & espressione & ")"
                Case "INT", "BIGINT", "SMALLINT", "TINYINT", "BIT"
                    Return "CAST(" & espressione & " AS INTEGER)"
                Case "MONEY", "NUMERIC", "DECIMAL", "FLOAT", "REAL"
                    Return "CAST(" & espressione & " AS REAL)"
            End Select
            Return "CAST(" & espressione & " AS " & tipo & ")"
        End Function

    End Module

End Namespace
