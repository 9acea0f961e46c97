' Fills WinForms ComboBoxes and one CheckedListBox with lookup lists. The lists come either from
' the SQL Server Compact database, through dbInterface.ConvertSqlCeToInterfaceDataSet, or from
' module-level DataTables cached on first use. Most loaders follow one path: build a parameterised
' SqlCeCommand from CentroUtente, UtenteLoggato or MultiLangModule, take Tables(0), call SetLang,
' insert placeholder rows with ID 0 at index 0, then bind DataSource, ValueMember and
' DisplayMember and pick the first item shown. Errors go to CatchError. Option Compare Text makes
' every string = in this file case-insensitive, including the culture checks in SetLang.
Option Compare Text

Module CaricaInComboBox


    ''' <summary>
    ''' These placeholder captions are shared by all loaders. They start as resource strings, and
    ''' SetLang overwrites them in place, so their value depends on the last culture SetLang
    ''' matched. _tuttistring labels the "all" rows for treatments and operators, while _tuttestring
    ''' labels them for cabins, machines, categories and coupons.
    ''' </summary>
    Private _tuttistring As Object = My.Resources.modulocombo_01
    Private _tuttestring As Object = My.Resources.modulocombo_02
    Private _selezionastring As Object = My.Resources.modulocombo_03

    ''' <summary>
    ''' Rebuilds the checked list with one cElement per active treatment of the user's centre,
    ''' software version and language. Every item starts with enabled False. The query is the same
    ''' union used by CaricaTrattamentiInComboBox with both duration fragments left empty, so item
    ''' names are the bare Nome values, priced treatments first.
    ''' </summary>
    Public Sub CaricaTrattamentiInCheckedList(ByRef cList As CheckedListBox)

        ' Clearing first means a repeated call replaces the items instead of appending duplicates.
        ' If the query then fails, the list stays empty.
        cList.Items.Clear()

        Dim trMultiLang As String = ""

        Dim durataMultiLang As String = ""

        ' The first SELECT takes treatments with Prezzo > 0 and tags them 'A'; the second takes
        ' Prezzo = 0 and tags them 'B'. ORDER BY ORDINE, NAME therefore lists priced treatments
        ' alphabetically before free ones, and a negative or NULL price matches neither half.
        ' Prezzo is grossed up by the IVA percentage: Prezzo 50 with IVA 22 gives 50 + 50 * 22 /
        ' 100 = 61. The CROSS JOIN pairs each treatment with every Impostazioni row, so a single
        ' settings row yields one row per treatment.
        Dim Cmd As New SqlServerCe.SqlCeCommand("SELECT " & _
                                                " Trattamento.Nome " & trMultiLang & " AS NAME, " & _
                                                "Trattamento.ID, CategoriaTrattamento.Nome AS Categoria, CONVERT(nvarchar, Trattamento.Durata) + ' minuti' AS Durata, Trattamento.Prezzo + Trattamento.Prezzo * Impostazioni.IVA / 100 AS Prezzo, 'A' AS ORDINE " & _
                                                "FROM Trattamento CROSS JOIN Impostazioni INNER JOIN " & _
                                                "CategoriaTrattamento ON Trattamento.Categoria = CategoriaTrattamento.ID " & _
                                                "WHERE Trattamento.DEL='False' AND (Trattamento.Centro=@Centro) " & _
                                                "AND (Trattamento.Prezzo > 0) " & _
                                                "AND (Trattamento.Version =@Version) " & _
                                                "AND (Trattamento.LANG=@LANG) " & _
                                                "UNION ALL " & _
                                                "SELECT Trattamento_1.Nome " & durataMultiLang & " AS NAME, Trattamento_1.ID, CategoriaTrattamento_1.Nome AS Categoria, CONVERT(nvarchar, Trattamento_1.Durata) + ' minuti' AS Durata, Trattamento_1.Prezzo + Trattamento_1.Prezzo * " & _
                                                "Impostazioni_1.IVA / 100 AS Prezzo, 'B' AS ORDINE " & _
                                                "FROM Trattamento AS Trattamento_1 CROSS JOIN " & _
                                                 "Impostazioni AS Impostazioni_1 INNER JOIN  " & _
                                                "CategoriaTrattamento AS CategoriaTrattamento_1 ON Trattamento_1.Categoria = CategoriaTrattamento_1.ID " & _
                                                "WHERE Trattamento_1.DEL='False' AND (Trattamento_1.Centro=@Centro) " & _
                                                "AND (Trattamento_1.Prezzo = 0) " & _
                                                "AND (Trattamento_1.Version =@Version) " & _
                                                "AND (Trattamento_1.LANG=@LANG) " & _
                                                "ORDER BY ORDINE, NAME", _
                                                New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        ' Each of the three parameters is referenced in both halves of the union but is added only
        ' once.
        Cmd.Parameters.AddWithValue("@Centro", CentroUtente.ID)

        Cmd.Parameters.AddWithValue("@Version", Update.SW.Destination)

        ' LANG limits rows to the language chosen in MultiLangModule, so a language with no
        ' treatment rows gives an empty list.
        Cmd.Parameters.AddWithValue("@LANG", MultiLangModule.LinguaSelezionata)

        Dim Da As New SqlServerCe.SqlCeDataAdapter
        Dim dtTr As New DataTable

        Try


            ' Only the first table of the converted DataSet is read. The lookups row("ID") and
            ' row("NAME") rely on the column aliases in the query above.
            dtTr = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(Cmd).Tables(0)

            For Each row As DataRow In dtTr.Rows

                ' The object initializer copies ID and NAME from the row into the item.
                cList.Items.Add(New cElement With {.id = row("ID"), .name = row("NAME"), .enabled = False})

            Next

        Catch ex As Exception

            ' On failure the command goes to CatchError for logging. Items added before the
            ' exception stay in the list.
            CatchError(ex, Cmd, "")

        Finally
            ' Closes the shared ModuloAccesso connection if it is still open at this point.
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the non-deleted clients held in the cached client table. It can append a score from
    ''' the client-card module and add a leading Select placeholder, then selects the first item.
    ''' </summary>
    Public Sub CaricaClientiCombo(ComboBox1 As ComboBox, Optional ByVal seleziona As Boolean = False)

        Try


            ' The client table, deleted rows included, is loaded once into _dtClientiPublic and
            ' reused on later calls. It is reloaded only when something sets it back to Nothing,
            ' so newly added clients appear only after that reset.
            If IsNothing(_dtClientiPublic) Then _dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")


            Dim ds As New DataSet
            Dim dt As New DataTable

            ' The DEL filter runs in memory on the cached table rather than in SQL.
            Dim dtr() As DataRow = _dtClientiPublic.Select("DEL='False'")

            ' Clone copies only the schema, and ImportRow copies each kept row. The caption edits
            ' and placeholder below therefore change this copy and never the cache.
            dt = _dtClientiPublic.Clone

            For Each r As DataRow In dtr
                dt.ImportRow(r)
            Next
            ds.Tables.Add(dt)


            ' The score suffix is added only when the premium client-card flag is on and its table
            ' has been loaded; otherwise the names stay unchanged.
            If LockPremium.moduloSchedaCliente Then
                If Not IsNothing(_dtModuloSchedaClientiPublic) Then
                    For Each row As DataRow In ds.Tables(0).Rows

                        ' The filter expression is built from the numeric ID: ID 15 gives "ID=15".
                        ' Only the first match is used, and a client whose Point is 5 is shown as
                        ' its name followed by " (5/7)".
                        Dim r() As DataRow = _dtModuloSchedaClientiPublic.Select("ID=" & row("ID"))

                        If r.Length > 0 Then
                            row("Cliente") &= " (" & r(0)("Point") & "/7)"
                        End If
                    Next
                End If
            End If

            ' SetLang runs before the placeholder is built so that the placeholder text follows
            ' the current culture.
            SetLang()

            If seleziona Then
                Dim dr As DataRow = ds.Tables(0).NewRow
                dr("Cliente") = _selezionastring
                ' Column 0 is taken to be ID. The value 0 marks the placeholder so callers can
                ' tell it apart from a real client.
                dr(0) = 0

                ds.Tables(0).Rows.InsertAt(dr, 0)

            End If

            ComboBox1.DataSource = ds.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "Cliente"

            ' Index 0 is the placeholder when seleziona is True, otherwise the first client. An
            ' empty list is left with no selection.
            If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0

        Catch ex As Exception
            ' No command is passed to CatchError because this method builds none itself.
            CatchError(ex, Nothing, "")
        Finally

            If Conn.State = ConnectionState.Open Then Conn.Close()

        End Try

    End Sub


    ''' <summary>
    ''' Lists non-deleted clients that have a PortaAmico row, shown as nome plus cognome, under a
    ''' leading Select placeholder.
    ''' </summary>
    Public Sub CaricaClientiConPresentatoCombo(ComboBox1 As ComboBox, Optional ByVal seleziona As Boolean = False)

        Dim connCb As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
        ' The INNER JOIN keeps only clients with a PortaAmico row. With no DISTINCT, a client
        ' appears once per matching PortaAmico row. A NULL nome or cognome makes the concatenated
        ' NAME NULL.
        Dim cmdCb As New SqlServerCe.SqlCeCommand("SELECT Cliente.id, Cliente.nome + ' ' + Cliente.cognome as NAME " & _
                                        "FROM Cliente inner join PortaAmico ON PortaAmico.idCl=Cliente.ID " & _
                                        "WHERE Cliente.DEL='False' " & _
                                        "ORDER BY NAME", connCb)

        cmdCb.Parameters.AddWithValue("@Centro", CentroUtente.ID)

        Dim dsCb As New DataSet
        Try

            dsCb = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(cmdCb)

            ' The placeholder is inserted on every call and becomes the selection at index 0.
            ' SetLang is not called here, so the caption is whatever _selezionastring last held.
            Dim dr As DataRow = dsCb.Tables(0).NewRow
            dr("NAME") = _selezionastring
            dr(0) = 0

            dsCb.Tables(0).Rows.InsertAt(dr, 0)

            ComboBox1.DataSource = dsCb.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "NAME"
            ComboBox1.SelectedIndex = 0
        Catch ex As Exception
            CatchError(ex, cmdCb, "")
        Finally
            If connCb.State = ConnectionState.Open Then connCb.Close()
        End Try



    End Sub

    ''' <summary>
    ''' Lists the centre's non-deleted suppliers by Nome, with no placeholder row and no initial
    ''' selection.
    ''' </summary>
    Public Sub CaricaFornitoriiCombo(ComboBox1 As ComboBox)

        Dim connCb As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
        Dim cmdCb As New SqlServerCe.SqlCeCommand("SELECT ID, Nome FROM Fornitore " & _
                                        "WHERE Centro=@Centro AND DEL='False' " & _
                                        "ORDER BY Nome", connCb)

        cmdCb.Parameters.AddWithValue("@Centro", CentroUtente.ID)

        Dim dsCb As New DataSet
        Try

            dsCb = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(cmdCb)

            ComboBox1.DataSource = dsCb.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "Nome"
            ' Binding a DataSource selects the first row automatically. Setting -1 clears that
            ' selection, so the user has to choose a supplier.
            ComboBox1.SelectedIndex = -1
        Catch ex As Exception
            CatchError(ex, cmdCb, "")
        Finally
            If connCb.State = ConnectionState.Open Then connCb.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists non-deleted campaigns for the logged-in user's centre code, ordered by name, under a
    ''' Select placeholder that is chosen by default.
    ''' </summary>
    Public Sub caricaCampagneinCombo(ComboBox1 As ComboBox)

        Dim connCb As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)

        ' The centre condition uses @CodiceCentro, which takes its value from
        ' UtenteLoggato.CodiceCentro.
        Dim cmdCb As New SqlServerCe.SqlCeCommand("SELECT id, nome FROM campagna WHERE DEL='False' and centro=@CodiceCentro ORDER BY nome", connCb)
        cmdCb.Parameters.AddWithValue("@Centro", CentroUtente.ID)
        cmdCb.Parameters.AddWithValue("@CodiceCentro", UtenteLoggato.CodiceCentro)

        Dim dsCb As New DataSet
        Try
            dsCb = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(cmdCb)

            Dim dr As DataRow = dsCb.Tables(0).NewRow
            ' The column comes back as lower-case nome. DataTable column lookup falls back to a
            ' case-insensitive match, so "nome" here and the DisplayMember "Nome" resolve to the
            ' same column.
            dr("nome") = _selezionastring
            dr(0) = 0

            dsCb.Tables(0).Rows.InsertAt(dr, 0)

            ComboBox1.DataSource = dsCb.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "Nome"
            ComboBox1.SelectedIndex = 0
        Catch ex As Exception
            CatchError(ex, cmdCb, "")
        Finally
            If connCb.State = ConnectionState.Open Then connCb.Close()
        End Try
    End Sub



    ''' <summary>
    ''' imposta la combobox della razza per la scheda cliente
    ''' verranno caricate le razze restituite nel datagridview di modificaanimale
    ''' </summary>
    ''' <param name="ComboBox1">combo di aggiunta/modifica animale
    ''' </param>
    ''' <remarks></remarks>
    Public Sub caricarazzeinCombo(ComboBox1 As ComboBox)

        Dim connCb As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)

        ' There is no centre condition, so every non-deleted breed is listed.
        Dim cmdCb As New SqlServerCe.SqlCeCommand("SELECT id, nome FROM razze WHERE DEL='False' ORDER BY nome", connCb)
        
        Dim dsCb As New DataSet
        Try
            dsCb = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(cmdCb)

            ' The placeholder gets ID 0 in column 0 and sits first. Without a SetLang call here,
            ' its caption is the value _selezionastring already holds.
            Dim dr As DataRow = dsCb.Tables(0).NewRow
            dr("nome") = _selezionastring
            dr(0) = 0

            dsCb.Tables(0).Rows.InsertAt(dr, 0)

            ComboBox1.DataSource = dsCb.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "Nome"
            ComboBox1.SelectedIndex = 0
        Catch ex As Exception
            CatchError(ex, cmdCb, "")
        Finally
            If connCb.State = ConnectionState.Open Then connCb.Close()
        End Try

    End Sub

    ''' <summary>
    ''' imposta la combobox degli animali
    ''' verranno caricati tutti gli animali della razza selezionata
    ''' </summary>
    ''' <param name="ComboBox1">imposta la combobox degli animali.
    ''' verranno caricati tutti gli animali della razza selezionata</param>
    ''' <remarks></remarks>
    Public Sub caricaAnimaliInCombo(ComboBox1 As ComboBox, Optional idtrattamento As String = "")

        ' raz collects an optional SQL fragment restricting animals by breed, and razze holds the
        ' parameter values for it in the same order.
        Dim raz As String = ""
        Dim razze As New List(Of Object)


        ' An empty idtrattamento, or a treatment for which tratt_razza.dtTrattamento returns no
        ' rows, leaves raz empty, so every non-deleted animal is listed.
        If idtrattamento <> "" Then

            Dim tratt As New tratt_razza

            Dim dtTr As DataTable = tratt.dtTrattamento(idtrattamento)

            If dtTr.Rows.Count > 0 Then
                raz = " AND ("
                Dim c As Integer = 0

                ' Each returned row adds one numbered placeholder. Rows with razza 4, 7 and 9 give
                ' " AND (animali.razza=@razza0 OR animali.razza=@razza1 OR
                ' animali.razza=@razza2)", and razze holds 4, 7, 9. The OR is skipped after the
                ' last row.
                For Each drTr As DataRow In dtTr.Rows
                    raz &= "animali.razza=@razza" & c
                    razze.Add(drTr("razza"))
                    If c < dtTr.Rows.Count - 1 Then
                        raz &= " OR "
                    End If
                    c += 1
                Next
                raz &= ")"
            End If
            

        End If

        Dim connCb As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)

        ' Each animal is shown as its name followed by the breed name in parentheses. The INNER
        ' JOIN drops animals whose razza matches no razze row, and the ORDER BY repeats the
        ' display expression.
        Dim cmdCb As New SqlServerCe.SqlCeCommand("SELECT animali.id, animali.nome + ' (' + razze.nome + ')'  as animale FROM animali inner join razze on razze.id=animali.razza " & _
                                                  "WHERE animali.DEL='False' " & raz & " ORDER BY animali.nome + ' (' + razze.nome + ')'", connCb)

        ' Parameter p receives razze(p). This matches the @razza index written by the loop above,
        ' because both walk the same rows in the same order.
        For p As Integer = 0 To razze.Count - 1
            cmdCb.Parameters.AddWithValue("@razza" & p, razze(p))
        Next
        
        Dim dsCb As New DataSet
        Try
            dsCb = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(cmdCb)

            Dim dr As DataRow = dsCb.Tables(0).NewRow
            ' The placeholder is always inserted and selected. Its ID 0 goes in column 0, the id
            ' column of the query.
            dr("animale") = _selezionastring
            dr(0) = 0

            dsCb.Tables(0).Rows.InsertAt(dr, 0)

            ComboBox1.DataSource = dsCb.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "animale"
            ComboBox1.SelectedIndex = 0
        Catch ex As Exception
            CatchError(ex, cmdCb, "")
        Finally
            If connCb.State = ConnectionState.Open Then connCb.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Lists the centre's non-deleted products by Descrizione. With seleziona, a Select placeholder
    ''' is added and selected; otherwise nothing is selected.
    ''' </summary>
    Public Sub CaricaProdottiInComboBox(ComboBox1 As ComboBox, Optional ByVal seleziona As Boolean = False)

        Dim connCb As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
        Dim Cmd As New SqlServerCe.SqlCeCommand("SELECT ID, Descrizione FROM Prodotto WHERE Centro=@Centro AND DEL='False' " & _
                                                "ORDER BY Descrizione", connCb)
        Cmd.Parameters.AddWithValue("@Centro", CentroUtente.ID)
        Dim Da As New SqlServerCe.SqlCeDataAdapter
        Dim Ds As New DataSet
        Try

            Ds = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(Cmd)

            If seleziona Then

                Dim dr As DataRow = Ds.Tables(0).NewRow
                ' Column 1 is Descrizione and column 0 is ID, following the order of the SELECT
                ' list.
                dr(1) = _selezionastring
                dr(0) = 0

                Ds.Tables(0).Rows.InsertAt(dr, 0)

            End If


            ComboBox1.DataSource = Ds.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "Descrizione"

            ' Without the placeholder, -1 clears the first row that binding selects by default.
            If seleziona = False Then
                ComboBox1.SelectedIndex = -1
            Else
                ComboBox1.SelectedIndex = 0
            End If

        Catch ex As Exception


            CatchError(ex, Cmd, "")

        Finally
            If connCb.State = ConnectionState.Open Then connCb.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Lists every non-deleted centre, not only the user's own, with nothing selected.
    ''' </summary>
    Public Sub CaricaCentriInComboBox(ByVal ComboBox1 As ComboBox)

        Dim connCb As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
        ' NAME joins code, address and province: code X, address Y and province Z give "X - Y(Z)",
        ' with no space before the parenthesis. A NULL in any of the three makes NAME NULL for
        ' that centre.
        Dim Cmd As New SqlServerCe.SqlCeCommand("SELECT ID, CodiceCentro + ' - ' + Indirizzo + '(' + Provincia + ')' AS NAME FROM Centro WHERE DEL='False' " & _
                                                "ORDER BY NAME", connCb)
        Cmd.Parameters.AddWithValue("@Centro", CentroUtente.ID)
        Dim Da As New SqlServerCe.SqlCeDataAdapter
        Dim Ds As New DataSet
        Try

            Ds = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(Cmd)


            ComboBox1.DataSource = Ds.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "NAME"
            ComboBox1.SelectedIndex = -1
        Catch ex As Exception


            CatchError(ex, Cmd, "")

        Finally
            If connCb.State = ConnectionState.Open Then connCb.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Binds the active treatments of the user's centre, software version and language. Up to three
    ''' header rows with ID 0 can be added: ricerca adds an all row, seleziona a Select row, and
    ''' motore a booking prompt.
    ''' </summary>
    Public Sub CaricaTrattamentiInComboBox(ComboBox1 As ComboBox, Optional ByVal ricerca As Boolean = False, Optional ByVal seleziona As Boolean = False, Optional ByVal motore As Boolean = False)


        Dim trMultiLang As String = ""
        Dim durataMultiLang As String = ""

        ' With motore, each name gets its duration appended: Nome X with Durata 30 is shown as "X
        ' - Durata: 30 min.". Each half of the union needs its own fragment because the halves use
        ' different table aliases.
        If motore Then
            trMultiLang = "+ ' - Durata: ' + CONVERT(nvarchar, Trattamento.Durata) + ' min.'"

            durataMultiLang = "+ ' - Durata: ' + CONVERT(nvarchar, Trattamento_1.Durata) + ' min.'"

        End If

        ' This is the same priced-then-free union described for CaricaTrattamentiInCheckedList.
        ' NAME is column 0 and ID is column 1, which the header rows below rely on.
        Dim Cmd As New SqlServerCe.SqlCeCommand("SELECT " & _
                                                " Trattamento.Nome " & trMultiLang & " AS NAME, " & _
                                                "Trattamento.ID, CategoriaTrattamento.Nome AS Categoria, CONVERT(nvarchar, Trattamento.Durata) + ' minuti' AS Durata, Trattamento.Prezzo + Trattamento.Prezzo * Impostazioni.IVA / 100 AS Prezzo, 'A' AS ORDINE " & _
                                                "FROM Trattamento CROSS JOIN Impostazioni INNER JOIN " & _
                                                "CategoriaTrattamento ON Trattamento.Categoria = CategoriaTrattamento.ID " & _
                                                "WHERE Trattamento.DEL='False' AND (Trattamento.Centro=@Centro) " & _
                                                "AND (Trattamento.Prezzo > 0) " & _
                                                "AND (Trattamento.Version =@Version) " & _
                                                "AND (Trattamento.LANG=@LANG) " & _
                                                "UNION ALL " & _
                                                "SELECT Trattamento_1.Nome " & durataMultiLang & " AS NAME, Trattamento_1.ID, CategoriaTrattamento_1.Nome AS Categoria, CONVERT(nvarchar, Trattamento_1.Durata) + ' minuti' AS Durata, Trattamento_1.Prezzo + Trattamento_1.Prezzo * " & _
                                                "Impostazioni_1.IVA / 100 AS Prezzo, 'B' AS ORDINE " & _
                                                "FROM Trattamento AS Trattamento_1 CROSS JOIN " & _
                                                 "Impostazioni AS Impostazioni_1 INNER JOIN  " & _
                                                "CategoriaTrattamento AS CategoriaTrattamento_1 ON Trattamento_1.Categoria = CategoriaTrattamento_1.ID " & _
                                                "WHERE Trattamento_1.DEL='False' AND (Trattamento_1.Centro=@Centro) " & _
                                                "AND (Trattamento_1.Prezzo = 0) " & _
                                                "AND (Trattamento_1.Version =@Version) " & _
                                                "AND (Trattamento_1.LANG=@LANG) " & _
                                                "ORDER BY ORDINE, NAME", _
                                                New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        Cmd.Parameters.AddWithValue("@Centro", CentroUtente.ID)
        Cmd.Parameters.AddWithValue("@Version", Update.SW.Destination)
        Cmd.Parameters.AddWithValue("@LANG", MultiLangModule.LinguaSelezionata)
        Dim Da As New SqlServerCe.SqlCeDataAdapter
        Dim Ds As New DataSet
        Try

            Ds = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(Cmd)

            ' SetLang must run before the header rows read _tuttistring and _selezionastring.
            SetLang()

            ' Each header is inserted at index 0, so later headers push earlier ones down. With
            ' all three flags set, the order is motore, seleziona, ricerca, then the treatments.
            If ricerca Then

                Dim dr As DataRow = Ds.Tables(0).NewRow
                dr(0) = _tuttistring
                dr(1) = 0
                Ds.Tables(0).Rows.InsertAt(dr, 0)

            End If

            If seleziona Then

                Dim dr As DataRow = Ds.Tables(0).NewRow
                dr(0) = _selezionastring
                dr(1) = 0
                Ds.Tables(0).Rows.InsertAt(dr, 0)

            End If

            If motore Then
                Dim dr As DataRow = Ds.Tables(0).NewRow
                ' The motore caption is read from resources, and SetLang does not change it.
                dr(0) = My.Resources.modulocombo_05
                dr(1) = 0
                Ds.Tables(0).Rows.InsertAt(dr, 0)
            End If


            ComboBox1.DataSource = Ds.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "NAME"

            ' Setting SelectedValue to 0 selects the first item whose ID is 0, which is the
            ' topmost header row. Without headers, -1 clears the first-row selection that binding
            ' makes.
            If ricerca = True Or seleziona = True Or motore = True Then
                ComboBox1.SelectedValue = 0

            Else
                ComboBox1.SelectedIndex = -1
            End If

        Catch ex As Exception
            CatchError(ex, Cmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Works like CaricaTrattamentiInComboBox, but the query has no DEL condition, so deleted
    ''' treatments are listed as well. The motore caption is a literal string rather than a
    ''' resource.
    ''' </summary>
    Public Sub CaricaTrattamentiInComboBoxAncheEliminati(ComboBox1 As ComboBox, Optional ByVal ricerca As Boolean = False, Optional ByVal seleziona As Boolean = False, Optional ByVal motore As Boolean = False)


        Dim trMultiLang As String = ""
        Dim durataMultiLang As String = ""

        If motore Then
            trMultiLang = "+ ' - Durata: ' + CONVERT(nvarchar, Trattamento.Durata) + ' min.'"
            durataMultiLang = "+ ' - Durata: ' + CONVERT(nvarchar, Trattamento_1.Durata) + ' min.'"
        End If

        ' Both halves of the union omit the DEL test. The centre, price, version and language
        ' conditions still apply.
        Dim Cmd As New SqlServerCe.SqlCeCommand("SELECT " & _
                                                " Trattamento.Nome " & trMultiLang & " AS NAME, " & _
                                                "Trattamento.ID, CategoriaTrattamento.Nome AS Categoria, CONVERT(nvarchar, Trattamento.Durata) + ' minuti' AS Durata, Trattamento.Prezzo + Trattamento.Prezzo * Impostazioni.IVA / 100 AS Prezzo, 'A' AS ORDINE " & _
                                                "FROM Trattamento CROSS JOIN Impostazioni INNER JOIN " & _
                                                "CategoriaTrattamento ON Trattamento.Categoria = CategoriaTrattamento.ID " & _
                                                "WHERE (Trattamento.Centro=@Centro) " & _
                                                "AND (Trattamento.Prezzo > 0) " & _
                                                "AND (Trattamento.Version =@Version) " & _
                                                "AND (Trattamento.LANG=@LANG) " & _
                                                "UNION ALL " & _
                                                "SELECT Trattamento_1.Nome " & durataMultiLang & " AS NAME, Trattamento_1.ID, CategoriaTrattamento_1.Nome AS Categoria, CONVERT(nvarchar, Trattamento_1.Durata) + ' minuti' AS Durata, Trattamento_1.Prezzo + Trattamento_1.Prezzo * " & _
                                                "Impostazioni_1.IVA / 100 AS Prezzo, 'B' AS ORDINE " & _
                                                "FROM Trattamento AS Trattamento_1 CROSS JOIN " & _
                                                 "Impostazioni AS Impostazioni_1 INNER JOIN  " & _
                                                "CategoriaTrattamento AS CategoriaTrattamento_1 ON Trattamento_1.Categoria = CategoriaTrattamento_1.ID " & _
                                                "WHERE (Trattamento_1.Centro=@Centro) " & _
                                                "AND (Trattamento_1.Prezzo = 0) " & _
                                                "AND (Trattamento_1.Version =@Version) " & _
                                                "AND (Trattamento_1.LANG=@LANG) " & _
                                                "ORDER BY ORDINE, NAME", _
                                                New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        Cmd.Parameters.AddWithValue("@Centro", CentroUtente.ID)
        Cmd.Parameters.AddWithValue("@Version", Update.SW.Destination)
        Cmd.Parameters.AddWithValue("@LANG", MultiLangModule.LinguaSelezionata)
        Dim Da As New SqlServerCe.SqlCeDataAdapter
        Dim Ds As New DataSet
        Try

            Ds = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(Cmd)

            SetLang()

            ' Header rows follow the same index-0 insertion order as CaricaTrattamentiInComboBox.
            If ricerca Then

                Dim dr As DataRow = Ds.Tables(0).NewRow
                dr(0) = _tuttistring
                dr(1) = 0
                Ds.Tables(0).Rows.InsertAt(dr, 0)

            End If

            If seleziona Then

                Dim dr As DataRow = Ds.Tables(0).NewRow
                dr(0) = _selezionastring
                dr(1) = 0
                Ds.Tables(0).Rows.InsertAt(dr, 0)

            End If

            If motore Then
                Dim dr As DataRow = Ds.Tables(0).NewRow
                dr(0) = "Trattamento da prenotare..."
                dr(1) = 0
                Ds.Tables(0).Rows.InsertAt(dr, 0)
            End If


            ComboBox1.DataSource = Ds.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "NAME"

            If ricerca = True Or seleziona = True Or motore = True Then
                ComboBox1.SelectedValue = 0

            Else
                ComboBox1.SelectedIndex = -1
            End If

        Catch ex As Exception
            CatchError(ex, Cmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Works like CaricaTrattamentiInComboBox, restricted to one category when Categoria is
    ''' positive.
    ''' </summary>
    Public Sub CaricaTrattamentiInComboBoxFiltrati(ComboBox1 As ComboBox, Categoria As Integer, Optional ByVal ricerca As Boolean = False, Optional ByVal seleziona As Boolean = False, Optional ByVal motore As Boolean = False)

        ' The category is written into the SQL text as a quoted literal: Categoria 3 gives " AND
        ' Trattamento.Categoria='3' ". Because Categoria is an Integer, the literal can contain
        ' only digits and a minus sign.
        Dim catComand As String = " AND Trattamento.Categoria='" & Categoria & "' "
        Dim catComand2 As String = " AND Trattamento_1.Categoria='" & Categoria & "' "

        Dim trMultiLang As String = ""
        Dim durataMultiLang As String = ""

        ' Zero or a negative Categoria empties both fragments, so all categories are listed.
        If Categoria <= 0 Then
            catComand = ""
            catComand2 = ""
        End If

        If motore Then
            trMultiLang = "+ ' - Durata: ' + CONVERT(nvarchar, Trattamento.Durata) + ' min.'"
            durataMultiLang = "+ ' - Durata: ' + CONVERT(nvarchar, Trattamento_1.Durata) + ' min.'"
        End If

        Dim connCb As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)

        ' Each category fragment is appended at the end of its own half of the union, before UNION
        ' ALL or ORDER BY, so it uses the alias of that half.
        Dim Cmd As New SqlServerCe.SqlCeCommand("SELECT " & _
                                                " Trattamento.Nome " & trMultiLang & " AS NAME, " & _
                                                "Trattamento.ID, CategoriaTrattamento.Nome AS Categoria, CONVERT(nvarchar, Trattamento.Durata) + ' minuti' AS Durata, Trattamento.Prezzo + Trattamento.Prezzo * Impostazioni.IVA / 100 AS Prezzo, 'A' AS ORDINE " & _
                                                "FROM Trattamento CROSS JOIN Impostazioni INNER JOIN " & _
                                                "CategoriaTrattamento ON Trattamento.Categoria = CategoriaTrattamento.ID " & _
                                                "WHERE Trattamento.DEL='False' AND (Trattamento.Centro=@Centro) " & _
                                                "AND (Trattamento.Prezzo > 0) " & _
                                                "AND (Trattamento.Version =@Version) " & _
                                                "AND (Trattamento.LANG=@LANG) " & _
                                                catComand & _
                                                "UNION ALL " & _
                                                "SELECT Trattamento_1.Nome " & durataMultiLang & " AS NAME, Trattamento_1.ID, CategoriaTrattamento_1.Nome AS Categoria, CONVERT(nvarchar, Trattamento_1.Durata) + ' minuti' AS Durata, Trattamento_1.Prezzo + Trattamento_1.Prezzo * " & _
                                                "Impostazioni_1.IVA / 100 AS Prezzo, 'B' AS ORDINE " & _
                                                "FROM Trattamento AS Trattamento_1 CROSS JOIN " & _
                                                 "Impostazioni AS Impostazioni_1 INNER JOIN  " & _
                                                "CategoriaTrattamento AS CategoriaTrattamento_1 ON Trattamento_1.Categoria = CategoriaTrattamento_1.ID " & _
                                                "WHERE Trattamento_1.DEL='False' AND (Trattamento_1.Centro=@Centro) " & _
                                                "AND (Trattamento_1.Prezzo = 0) " & _
                                                "AND (Trattamento_1.Version =@Version) " & _
                                                "AND (Trattamento_1.LANG=@LANG) " & _
                                                catComand2 & _
                                                "ORDER BY ORDINE, NAME", connCb)
        Cmd.Parameters.AddWithValue("@Centro", CentroUtente.ID)
        Cmd.Parameters.AddWithValue("@Version", Update.SW.Destination)
        Cmd.Parameters.AddWithValue("@LANG", MultiLangModule.LinguaSelezionata)
        Dim Da As New SqlServerCe.SqlCeDataAdapter
        Dim Ds As New DataSet
        Try

            Ds = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(Cmd)

            SetLang()


            ' The headers stack the same way as in CaricaTrattamentiInComboBox: each one goes to
            ' index 0, so the last one added ends up on top.
            If ricerca = True Then

                Dim dr As DataRow = Ds.Tables(0).NewRow
                dr(0) = _tuttistring
                dr(1) = 0
                Ds.Tables(0).Rows.InsertAt(dr, 0)

            End If


            If seleziona = True Then

                Dim dr As DataRow = Ds.Tables(0).NewRow
                dr(0) = _selezionastring
                dr(1) = 0
                Ds.Tables(0).Rows.InsertAt(dr, 0)

            End If

            If motore Then
                Dim dr As DataRow = Ds.Tables(0).NewRow
                dr(0) = "Trattamento da prenotare..."
                dr(1) = 0
                Ds.Tables(0).Rows.InsertAt(dr, 0)
            End If


            ComboBox1.DataSource = Ds.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "NAME"

            If ricerca = True Or seleziona = True Or motore = True Then
                ComboBox1.SelectedValue = 0
            Else
                ComboBox1.SelectedIndex = -1
            End If

        Catch ex As Exception

            CatchError(ex, Cmd, "")

        Finally
            If connCb.State = ConnectionState.Open Then connCb.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Lists the centre's non-deleted users whose CategoriaAccount is 0 or 1. With ricerca, an all
    ''' row is added and selected.
    ''' </summary>
    Public Sub CaricaOperatriciInComboBox(ComboBox1 As ComboBox, Optional ByVal ricerca As Boolean = False)

        Dim connCb As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)

        ' Utenti.CodiceCentro is compared with CentroUtente.ID through the @Centro parameter.
        Dim cmdCb As New SqlServerCe.SqlCeCommand("SELECT ID, Nome + ' ' + Cognome AS NAME FROM Utenti WHERE CodiceCentro=@Centro " & _
                                                  " AND DEL='False' AND ( CategoriaAccount = 1 OR CategoriaAccount = 0 ) " & _
                                                  "ORDER BY NAME", connCb)
        cmdCb.Parameters.AddWithValue("@Centro", CentroUtente.ID)

        Dim daCb As New SqlServerCe.SqlCeDataAdapter
        Dim dsCb As New DataSet
        Try


            dsCb = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(cmdCb)

            SetLang()

            If ricerca Then

                ' The header's columns are set by name here, so the header does not depend on
                ' column order.
                Dim dr As DataRow = dsCb.Tables(0).NewRow
                dr("NAME") = _tuttistring
                dr("ID") = 0
                dsCb.Tables(0).Rows.InsertAt(dr, 0)

            End If

            ComboBox1.DataSource = dsCb.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "NAME"

            ' Without the all row, -1 clears the first-row selection that binding makes. With it,
            ' the row with ID 0 is selected.
            If ricerca = False Then

                ComboBox1.SelectedIndex = -1

            Else
                ComboBox1.SelectedValue = 0

            End If


        Catch ex As Exception
            CatchError(ex, Nothing, "")

        Finally
            If connCb.State = ConnectionState.Open Then connCb.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Lists every non-deleted promotion, with no centre condition. With sel, a Select row is added
    ''' and selected.
    ''' </summary>
    Public Sub CaricaPromozioniInComboBox(ComboBox1 As ComboBox, Optional ByVal sel As Boolean = False)

        Dim connCb As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)

        Dim cmdCb As New SqlServerCe.SqlCeCommand("SELECT ID, Nome AS NAME FROM Promo where DEL='False' ORDER BY NAME", connCb)
        cmdCb.Parameters.AddWithValue("@Centro", CentroUtente.ID)

        Dim daCb As New SqlServerCe.SqlCeDataAdapter
        Dim dsCb As New DataSet
        Try


            dsCb = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(cmdCb)

            SetLang()

            ' The header uses the localized Select caption, because SetLang has just run.
            If sel Then

                Dim dr As DataRow = dsCb.Tables(0).NewRow
                dr("NAME") = _selezionastring
                dr("ID") = 0
                dsCb.Tables(0).Rows.InsertAt(dr, 0)

            End If

            ComboBox1.DataSource = dsCb.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "NAME"

            If sel = False Then

                ComboBox1.SelectedIndex = -1

            Else
                ComboBox1.SelectedValue = 0

            End If


        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
            If connCb.State = ConnectionState.Open Then connCb.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Lists the centre's users with CategoriaAccount 0 or 1 who are linked to treatment idTr in
    ''' ut_tr. With ricerca, an all row is added.
    ''' </summary>
    Public Sub CaricaOperatriciAbilitateInComboBox(ComboBox1 As ComboBox, ByVal idTr As Integer, Optional ByVal ricerca As Boolean = False)

        Dim connCb As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)

        ' Although the join is LEFT OUTER, the WHERE test on ut_tr.idTr discards users without a
        ' matching ut_tr row, so only linked operators remain. A user with two ut_tr rows for the
        ' same treatment appears twice. idTr is an Integer, so its quoted literal holds only
        ' digits and a sign.
        Dim cmdCb As New SqlServerCe.SqlCeCommand("SELECT Utenti.ID, Nome + ' ' + Cognome AS NAME FROM Utenti left outer join ut_tr " & _
                                                  "ON Utenti.ID = ut_tr.idOp WHERE CodiceCentro=@Centro AND DEL='False' " & _
                                                  "AND ( CategoriaAccount = 1 OR CategoriaAccount = 0 ) AND ut_tr.idTr='" & idTr & "' ORDER BY NAME", connCb)
        cmdCb.Parameters.AddWithValue("@Centro", CentroUtente.ID)

        Dim daCb As New SqlServerCe.SqlCeDataAdapter
        Dim dsCb As New DataSet
        Try


            dsCb = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(cmdCb)

            SetLang()

            If ricerca Then

                Dim dr As DataRow = dsCb.Tables(0).NewRow
                dr("NAME") = _tuttistring
                dr("ID") = 0
                dsCb.Tables(0).Rows.InsertAt(dr, 0)

            End If

            ComboBox1.DataSource = dsCb.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "NAME"

            ' Without ricerca, nothing is preselected. With it, the all row (ID 0) is selected.
            If ricerca = False Then

                ComboBox1.SelectedIndex = -1

            Else
                ComboBox1.SelectedValue = 0

            End If


        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
            If connCb.State = ConnectionState.Open Then connCb.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Lists cabins from the cached cabin table, with optional all, Select and booking-prompt
    ''' header rows.
    ''' </summary>
    Public Sub CaricaCabineInComboBox(ComboBox1 As ComboBox, Optional ByVal ricerca As Boolean = False, Optional ByVal seleziona As Boolean = False, Optional ByVal motore As Boolean = False)

        Try

            ' The cabin table is read once into _dtCabinePublic and reused until something resets
            ' it to Nothing.
            If IsNothing(_dtCabinePublic) Then
                _dtCabinePublic = New Cabina().ReturnDT
            End If


            Dim ds As New DataSet
            Dim dt As New DataTable

            ' Copy duplicates both schema and rows, so the header rows added below never reach the
            ' cache.
            dt = _dtCabinePublic.Copy

            ds.Tables.Add(dt)


            SetLang()


            If ricerca Then

                Dim dr As DataRow = ds.Tables(0).NewRow
                ' The all row for cabins uses _tuttestring, not _tuttistring.
                dr("Nome") = _tuttestring
                dr("ID") = 0

                ds.Tables(0).Rows.InsertAt(dr, 0)

            End If

            If seleziona Then
                Dim dr As DataRow = ds.Tables(0).NewRow
                dr("Nome") = _selezionastring
                dr("ID") = 0

                ds.Tables(0).Rows.InsertAt(dr, 0)
            End If

            If motore Then
                Dim dr As DataRow = ds.Tables(0).NewRow
                dr("Nome") = "Cabina da occupare..."
                dr("ID") = 0

                ds.Tables(0).Rows.InsertAt(dr, 0)
            End If


            ComboBox1.DataSource = ds.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "Nome"

            ' The first item with ID 0 is the topmost header. The order is motore, then seleziona,
            ' then ricerca, because each header is inserted at index 0.
            If ricerca = True Or seleziona = True Or motore = True Then
                ComboBox1.SelectedValue = 0
            Else
                ComboBox1.SelectedIndex = -1
            End If


        Catch ex As Exception
            CatchError(ex, Nothing, "")

        End Try


    End Sub

    ''' <summary>
    ''' Binds only the cabins that ControlloIntersezioneCabinaConAltriApp accepts for a booking of
    ''' _minApp minutes at _data1forAdd, using that day's appointments. The same optional header
    ''' rows as CaricaCabineInComboBox can be added. idAppPerSposta is passed through to the check.
    ''' </summary>
    Public Sub CaricaSoloCabineDisponibiliInComboBox(ByRef ComboBox1 As ComboBox, ByVal _data1forAdd As Date, _
                                                    ByVal _minApp As Integer, ByVal idOp As Integer, _
                                                    ByVal idTr As Integer, _
                                                    ByVal TrMacchinario As Boolean, _
                                                    Optional ByVal ricerca As Boolean = False, Optional ByVal seleziona As Boolean = False, Optional ByVal motore As Boolean = False, _
                                                    Optional ByVal idAppPerSposta As Integer = 0)

        ' arrayApp has 289 slots, indexes 0 to 288. One slot per started five-minute step is set
        ' True from index 0: _minApp 30 fills slots 0 to 5, _minApp 32 fills 0 to 6, and zero or a
        ' negative value fills none. Any _minApp above 1445 needs more than 289 slots and throws
        ' here, before the Try block.
        Dim arrayApp(288) As Boolean

        Dim posarr As Integer = 0
        For dura As Integer = _minApp To 1 Step -5

            arrayApp(posarr) = True
            posarr += 1
        Next

        ' A fresh cabin table is read here instead of the cache. This keeps the DELETE column and
        ' the removals below out of _dtCabinePublic.
        Dim dtCabine As DataTable = New Cabina().ReturnDT

        ' DELETE flags cabins to drop. Its default of False, with no nulls allowed, means every
        ' cabin starts out as kept.
        Dim DelColumn As New DataColumn
        DelColumn.DataType = GetType(Boolean)
        DelColumn.DefaultValue = False
        DelColumn.Unique = False
        DelColumn.AllowDBNull = False
        DelColumn.ColumnName = "DELETE"

        dtCabine.Columns.Add(DelColumn)


        ' The day's appointments are loaded once and reused for every cabin's check.
        Dim dtApp As DataTable = Appuntamento.DataTableDay(_data1forAdd.Date, "")

        For Each rowCa As DataRow In dtCabine.Rows

            ' A False result marks the cabin for removal; a True result keeps it.
            If ControlloIntersezioneCabinaConAltriApp(_data1forAdd, arrayApp, rowCa("ID"), idAppPerSposta, dtApp) = False Then

                ' Only the first row with this ID is marked, and with unique IDs that is rowCa
                ' itself. Changing a column value while iterating Rows is allowed because the
                ' collection itself does not change.
                Dim dra() As DataRow = dtCabine.Select("ID='" & rowCa("ID").ToString & "'")
                For Each r1 As DataRow In dra
                    r1("DELETE") = True
                    Exit For
                Next
            End If
        Next

        ' The kept rows are copied into a clone rather than deleted in place, and the clone
        ' replaces dtCabine. The DELETE column stays in the bound table.
        Dim dtCabineModificata As DataTable = dtCabine.Clone

        ' The Boolean column is compared with 'True', so rows still at False pass the filter.
        Dim dr() As DataRow = dtCabine.Select("DELETE <> 'True'")

        For Each r As DataRow In dr
            dtCabineModificata.ImportRow(r)
        Next
        dtCabine = dtCabineModificata

        Try

            SetLang()


            If ricerca Then

                Dim dr1 As DataRow = dtCabine.NewRow
                ' Column 1 is taken to be Nome and column 0 ID, following the column order of the
                ' Cabina table.
                dr1(1) = _tuttestring
                dr1(0) = 0
                dtCabine.Rows.InsertAt(dr1, 0)


            End If

            If seleziona Then

                Dim dr1a As DataRow = dtCabine.NewRow
                dr1a(1) = _selezionastring
                dr1a(0) = 0
                dtCabine.Rows.InsertAt(dr1a, 0)


            End If

            If motore Then

                Dim dr1a As DataRow = dtCabine.NewRow
                dr1a(1) = "Cabina da occupare..."
                dr1a(0) = 0
                dtCabine.Rows.InsertAt(dr1a, 0)

            End If


            ComboBox1.DataSource = dtCabine
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "Nome"

            ' SelectedValue 0 picks the topmost header row. When no header is added, -1 leaves the
            ' filtered list with no selection.
            If ricerca = True Or seleziona = True Or motore = True Then
                ComboBox1.SelectedValue = 0

            Else
                ComboBox1.SelectedIndex = -1
            End If


        Catch ex As Exception
            CatchError(ex, Nothing, "")

        End Try

    End Sub

    ''' <summary>
    ''' With tipo 1, binds operators shaped as machine rows; with any other tipo, binds the machines
    ''' whose tipoUt equals tipo. The usual optional header rows can be added.
    ''' </summary>
    Public Sub CaricaMacchinariInComboBox(ComboBox1 As ComboBox, ByVal tipo As Integer, Optional ByVal ricerca As Boolean = False, Optional ByVal seleziona As Boolean = False, Optional ByVal motore As Boolean = False)


        Try

            Dim ut As New Utente()

            Dim dt2 As DataTable = ut.RestituisciDTOpMacch

            Dim m As New Macchinario()

            Dim dtr() As DataRow

            Dim dt As DataTable = m.ReturnDT("")

            Dim dt3 As DataTable

            If tipo = 1 Then

                ' For tipo 1, each operator becomes a row of the machine schema, with ID and "Nome
                ' Cognome" in the first two columns. The six positional values must match the
                ' column order and count of the Macchinario table, or Rows.Add throws.
                dt3 = dt.Clone

                For Each row As DataRow In dt2.Rows
                    dt3.Rows.Add(row("ID"), row("Nome") & " " & row("Cognome"), False, 1, 0, "Senza supporto operatore")
                Next

            Else
                dt3 = dt.Clone
                ' Any other tipo filters the machine table in memory on tipoUt as a quoted
                ' literal: tipo 2 gives "tipoUt='2'". Matching rows are copied into a clone, so
                ' the source table is left untouched.
                dtr = dt.Select("tipoUt='" & tipo & "'")

                For Each r As DataRow In dtr
                    dt3.ImportRow(r)
                Next

            End If


            SetLang()

            If ricerca Then

                ' Column 1 is taken as Nome and column 0 as ID, the same positions the tipo 1 rows
                ' fill.
                Dim dr As DataRow = dt3.NewRow
                dr(1) = _tuttestring
                dr(0) = 0
                dt3.Rows.InsertAt(dr, 0)


            End If

            If seleziona Then

                Dim dr As DataRow = dt3.NewRow
                dr(1) = _selezionastring
                dr(0) = 0
                dt3.Rows.InsertAt(dr, 0)


            End If

            If motore Then

                Dim dr As DataRow = dt3.NewRow
                dr(1) = "Macchinario da usare..."
                dr(0) = 0
                dt3.Rows.InsertAt(dr, 0)

            End If


            ComboBox1.DataSource = dt3
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "Nome"

            If ricerca = True Or seleziona = True Or motore = True Then
                ComboBox1.SelectedValue = 0

            Else
                ComboBox1.SelectedIndex = -1
            End If


        Catch ex As Exception
            CatchError(ex, Nothing, "")

        Finally

            If Conn.State = ConnectionState.Open Then Conn.Close()


        End Try


    End Sub

    ''' <summary>
    ''' Lists the centre's non-deleted users whose CategoriaAccount is not 2 and who have no
    ''' Macchinario row pointing at them. A header row is always added and selected.
    ''' </summary>
    Public Sub CaricaOperatriciInComboBox_PLANNER(ComboBox1 As ComboBox, Optional ByVal _tutti As Boolean = False)

        Dim connCb As New SqlServerCe.SqlCeCommand

        ' The LEFT OUTER JOIN combined with "Macchinario.idUt IS NULL" keeps only users with no
        ' linked machine; a user linked to any machine is dropped.
        Dim str As String = "SELECT Utenti.ID, Utenti.Nome + ' ' + Utenti.Cognome AS NAME " & _
            "FROM Utenti LEFT OUTER JOIN  " & _
                    "Macchinario ON Macchinario.idUt = Utenti.ID " & _
            "WHERE (Utenti.CodiceCentro = @Centro) AND (Utenti.CategoriaAccount <> 2) AND (Utenti.DEL = 'False') AND (Macchinario.idUt IS NULL) " & _
            "ORDER BY NAME"

        connCb.CommandText = str
        connCb.Connection = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)

        connCb.Parameters.AddWithValue("@Centro", CentroUtente.ID)

        Dim dsCb As New SqlServerCe.SqlCeDataAdapter
        Dim dsCb1 As New DataSet
        Try


            dsCb1 = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(connCb)

            SetLang()

            Dim dr As DataRow = dsCb1.Tables(0).NewRow
            dr(0) = 0
            dr(1) = _selezionastring
            ' With _tutti, the header shows the literal "Tutti", which SetLang does not translate.
            ' Its ID stays 0 either way.
            If _tutti Then dr(1) = "Tutti"
            dsCb1.Tables(0).Rows.InsertAt(dr, 0)

            ComboBox1.DataSource = dsCb1.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "NAME"

            If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0

        Catch ex As Exception
            CatchError(ex, connCb, "")

        Finally
            ' The connection checked and closed here is the one created for this command.
            If connCb.Connection.State = ConnectionState.Open Then connCb.Connection.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Lists the centre's non-deleted users whose CategoriaAccount is not 2 and who are not
    ''' referenced by any Trattamento.idUt. A Select header is always added and selected.
    ''' </summary>
    Public Sub CaricaOperatriciInComboBox_Persone(ComboBox1 As ComboBox)

        Dim connCb As New SqlServerCe.SqlCeCommand

        ' DISTINCT collapses the duplicate rows that the Macchinario join produces for users
        ' linked to several machines. The "Trattamento.idUt IS NULL" test drops any user
        ' referenced by a treatment.
        Dim str As String = "SELECT DISTINCT    Utenti.ID, Utenti.Nome + ' ' + Utenti.Cognome AS NAME " & _
            "FROM         Utenti LEFT OUTER JOIN " & _
                "Macchinario ON Macchinario.idUt = Utenti.ID LEFT OUTER JOIN " & _
                  "Trattamento ON Trattamento.idUt = Utenti.ID " & _
            "WHERE     (Utenti.CodiceCentro = @Centro) AND (Utenti.CategoriaAccount <> 2) AND (Utenti.DEL = 'False') AND (Trattamento.idUt IS NULL) " & _
            "ORDER BY NAME"

        connCb.CommandText = str
        connCb.Connection = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)

        connCb.Parameters.AddWithValue("@Centro", CentroUtente.ID)

        Dim dsCb As New SqlServerCe.SqlCeDataAdapter
        Dim dsCb1 As New DataSet
        Try


            dsCb1 = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(connCb)

            SetLang()

            Dim dr As DataRow = dsCb1.Tables(0).NewRow
            dr(0) = 0
            dr(1) = _selezionastring

            dsCb1.Tables(0).Rows.InsertAt(dr, 0)

            ComboBox1.DataSource = dsCb1.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "NAME"

            If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0

        Catch ex As Exception
            CatchError(ex, connCb, "")

        Finally
            If connCb.Connection.State = ConnectionState.Open Then connCb.Connection.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Works like CaricaOperatriciInComboBox_PLANNER, limited to CategoriaAccount 1 and always
    ''' showing the Select caption.
    ''' </summary>
    Public Sub CaricaOperatriciInComboBox_Impostazioni(ComboBox1 As ComboBox)

        Dim connCb As New SqlServerCe.SqlCeCommand

        ' CategoriaAccount='1' already implies the <> 2 condition. The result is category-1 users
        ' of the centre with no linked machine.
        Dim str As String = "SELECT Utenti.ID, Utenti.Nome + ' ' + Utenti.Cognome AS NAME " & _
            "FROM Utenti LEFT OUTER JOIN  " & _
                    "Macchinario ON Macchinario.idUt = Utenti.ID " & _
            "WHERE (Utenti.CodiceCentro = @Centro) AND (Utenti.CategoriaAccount <> 2) AND (Utenti.DEL = 'False') AND (Macchinario.idUt IS NULL) AND (CategoriaAccount='1') " & _
            "ORDER BY NAME"

        connCb.CommandText = str
        connCb.Connection = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)

        connCb.Parameters.AddWithValue("@Centro", CentroUtente.ID)

        Dim dsCb As New SqlServerCe.SqlCeDataAdapter
        Dim dsCb1 As New DataSet
        Try


            dsCb1 = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(connCb)

            SetLang()

            Dim dr As DataRow = dsCb1.Tables(0).NewRow
            dr(0) = 0
            dr(1) = _selezionastring

            dsCb1.Tables(0).Rows.InsertAt(dr, 0)

            ComboBox1.DataSource = dsCb1.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "NAME"

            If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0

        Catch ex As Exception
            CatchError(ex, connCb, "")

        Finally
            If connCb.Connection.State = ConnectionState.Open Then connCb.Connection.Close()

        End Try


    End Sub

    ''' <summary>
    ''' Lists treatment categories from the cache, with optional Select, all and filter-prompt
    ''' header rows, and always selects the top item.
    ''' </summary>
    Public Sub CaricaCategorieInComboBox(ComboBox1 As ComboBox, Optional ByVal Ricerca As Boolean = False, Optional ByVal Filtra As Boolean = False, Optional ByVal seleziona As Boolean = False)


        Try


            ' Categories are read once into _dtCategoriePublic and reused until something sets it
            ' to Nothing. Copy below keeps the header rows out of that cache.
            If IsNothing(_dtCategoriePublic) Then _dtCategoriePublic = New CategoriaTrattamento().DT("")

            Dim ds As New DataSet


            Dim dt As New DataTable


            dt = _dtCategoriePublic.Copy

            ds.Tables.Add(dt)

            SetLang()

            ' Headers are inserted in the order seleziona, Ricerca, Filtra. With all three set,
            ' the list starts with the filter prompt, then all, then Select.
            If seleziona Then

                Dim dr1 As DataRow = ds.Tables(0).NewRow
                dr1("Nome") = _selezionastring
                dr1("ID") = 0
                ds.Tables(0).Rows.InsertAt(dr1, 0)

            End If

            If Ricerca Then
                Dim dr As DataRow = ds.Tables(0).NewRow
                dr("Nome") = _tuttestring
                dr("ID") = 0
                ds.Tables(0).Rows.InsertAt(dr, 0)
            End If

            If Filtra Then
                Dim dr As DataRow = ds.Tables(0).NewRow
                dr("Nome") = "Filtra trattamenti per categoria..."
                dr("ID") = 0
                ds.Tables(0).Rows.InsertAt(dr, 0)
            End If



            ComboBox1.DataSource = ds.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "Nome"


            ' Index 0 is chosen whatever the flags are, so without headers the first category is
            ' preselected.
            If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0

        Catch ex As Exception
            CatchError(ex, Nothing, "")

        End Try


    End Sub

    ''' <summary>
    ''' Replaces the three placeholder captions for English, Spanish, French and German cultures.
    ''' Any other culture leaves the fields unchanged, either the resource defaults or the captions
    ''' from an earlier matching call.
    ''' </summary>
    Public Sub SetLang()

        ' The test compares the whole culture name, so only a neutral name such as "en" matches
        ' and a specific name such as "en-US" does not. Option Compare Text makes the comparison
        ' case-insensitive.
        If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
            _tuttestring = "All"
            _tuttistring = "All"
            _selezionastring = "Select..."
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
            _tuttestring = "Todo"
            _tuttistring = "Todo"
            _selezionastring = "Elija..."
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            _tuttestring = "Tous"
            _tuttistring = "Tous"
            _selezionastring = "Choisir"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
            _tuttestring = "Alle"
            _tuttistring = "Alle"
            _selezionastring = "Wählen"
        End If

    End Sub

    ''' <summary>
    ''' Lists the centre's non-deleted chart-of-accounts entries of one tipo in the current
    ''' language, optionally without IDs 1, 2 and 12. The first item is selected.
    ''' </summary>
    Public Sub CaricaPianoContiInComboBox(ByVal ComboBox1 As ComboBox, ByVal tipo As Movimento.PianoConti, Optional ByVal Ricerca As Boolean = False, Optional EliminaContiRicavo As Boolean = False)

        Dim condizioneRicavo As String = ""
        If EliminaContiRicavo Then
            ' The excluded IDs are fixed in the SQL text. The fragment ends with a space, and the
            ' ORDER BY that follows starts with one, so the two join cleanly.
            condizioneRicavo = "AND ID <> 1 AND ID <> 2 AND ID <> 12 "


        End If

        Dim connCb As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
        Dim cmdCb As New SqlServerCe.SqlCeCommand("SELECT ID, Testo AS NAME FROM PianoDeiConti " & _
                                                  "WHERE centro=@CodiceCentro and Tipo=@tipo AND DEL='False' AND LANG=@LANG " & condizioneRicavo & _
                                                " ORDER BY NAME", connCb)
        Dim daCb As New SqlServerCe.SqlCeDataAdapter
        Dim dsCb As New DataSet

        cmdCb.Parameters.AddWithValue("@tipo", tipo)
        cmdCb.Parameters.AddWithValue("@LANG", MultiLangModule.LinguaSelezionata)
        ' The centre comes from UtenteLoggato.CodiceCentro, not CentroUtente.
        cmdCb.Parameters.AddWithValue("@CodiceCentro", UtenteLoggato.CodiceCentro)

        Try


            dsCb = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(cmdCb)

            SetLang()

            ' Although the flag is named Ricerca, the header row it adds uses the Select caption
            ' and is selected at index 0.
            If Ricerca Then

                Dim dr As DataRow = dsCb.Tables(0).NewRow
                dr(1) = _selezionastring
                dr(0) = 0
                dsCb.Tables(0).Rows.InsertAt(dr, 0)

            End If

            ComboBox1.DataSource = dsCb.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "NAME"

            If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0

        Catch ex As Exception

            CatchError(ex, cmdCb, "")
        Finally
            If connCb.State = ConnectionState.Open Then connCb.Close()
        End Try
    End Sub

    ''' <summary>
    ''' This overload adds an AttPass filter. For financial accounts with CaricaTuttiContiFinaziari
    ''' set, the filter is widened to also accept AttPass 3.
    ''' </summary>
    Public Sub CaricaPianoContiInComboBox(ByVal ComboBox1 As ComboBox, ByVal tipo As Movimento.PianoConti, ByVal attpass As Integer, Optional ByVal Ricerca As Boolean = False, Optional ByVal CaricaTuttiContiFinaziari As Boolean = False)

        Dim connCb As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
        Dim cmdCb As New SqlServerCe.SqlCeCommand("SELECT ID, Testo AS NAME FROM PianoDeiConti " & _
                                                  "WHERE Tipo=@tipo AND DEL='False' AND LANG=@LANG " & _
                                                  "AND AttPass=@attpass AND centro=@CodiceCentro " & _
                                                "ORDER BY NAME", connCb)

        ' The replacement text keeps the tipo, DEL and language conditions and accepts AttPass 3
        ' as well as attpass. It has no centre condition, so it covers every centre. The command
        ' keeps connCb because only CommandText changes, and the non-short-circuit And evaluates
        ' both sides.
        If tipo = Movimento.PianoConti.Conto_Finanziario And CaricaTuttiContiFinaziari Then
            cmdCb.CommandText = "SELECT ID, Testo AS NAME FROM PianoDeiConti " & _
                                                  "WHERE Tipo=@tipo AND DEL='False' AND LANG=@LANG " & _
                                                  "AND (AttPass=@attpass OR AttPass=3) " & _
                                                "ORDER BY NAME"
        End If


        Dim daCb As New SqlServerCe.SqlCeDataAdapter
        Dim dsCb As New DataSet

        ' Parameters are added after the text is chosen; both texts use @tipo, @LANG and @attpass.
        cmdCb.Parameters.AddWithValue("@tipo", tipo)
        cmdCb.Parameters.AddWithValue("@LANG", MultiLangModule.LinguaSelezionata)
        cmdCb.Parameters.AddWithValue("@attpass", attpass)
        cmdCb.Parameters.AddWithValue("@CodiceCentro", UtenteLoggato.CodiceCentro)

        Try


            dsCb = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(cmdCb)

            SetLang()

            If Ricerca Then

                Dim dr As DataRow = dsCb.Tables(0).NewRow
                dr(1) = _selezionastring
                dr(0) = 0
                dsCb.Tables(0).Rows.InsertAt(dr, 0)

            End If

            ComboBox1.DataSource = dsCb.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "NAME"

            If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0

        Catch ex As Exception
            CatchError(ex, cmdCb, "")
        Finally
            If connCb.State = ConnectionState.Open Then connCb.Close()
        End Try
    End Sub



    ''' <summary>
    ''' Lists every row of coloriCapelli as name plus code, so name X with code Y becomes "X -
    ''' Cod.:Y". It can add a Select header and selects the first item.
    ''' </summary>
    Public Sub CaricaColoriInComboBox(ComboBox1 As ComboBox, Optional ByVal _seleziona As Boolean = False)

        Dim dsCb As New DataSet

        Dim connCb As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
        Dim cmdCb As New SqlServerCe.SqlCeCommand("SELECT ID, Nome + ' - Cod.:' + Codice AS NAME FROM coloriCapelli " & _
                                                "ORDER BY NAME", connCb)
        Dim daCb As New SqlServerCe.SqlCeDataAdapter

        Try


            dsCb = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(cmdCb)

            SetLang()

            ' The header takes ID 0 in column 0 and the localized Select caption in column 1, the
            ' NAME column.
            If _seleziona Then

                Dim dr As DataRow = dsCb.Tables(0).NewRow
                dr(1) = _selezionastring
                dr(0) = 0
                dsCb.Tables(0).Rows.InsertAt(dr, 0)

            End If

            ComboBox1.DataSource = dsCb.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "NAME"

            If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0

        Catch ex As Exception
            CatchError(ex, cmdCb, "")
        Finally
            If connCb.State = ConnectionState.Open Then connCb.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Same pattern as CaricaColoriInComboBox, applied to the rows of sfumaturaCapelli.
    ''' </summary>
    Public Sub CaricaSfumaturaInComboBox(ComboBox1 As ComboBox, Optional ByVal _seleziona As Boolean = False)

        Dim dsCb As New DataSet

        Dim connCb As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
        Dim cmdCb As New SqlServerCe.SqlCeCommand("SELECT ID, Nome + ' - Cod.:' + Codice AS NAME FROM sfumaturaCapelli " & _
                                                "ORDER BY NAME", connCb)
        Dim daCb As New SqlServerCe.SqlCeDataAdapter

        Try


            dsCb = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(cmdCb)

            SetLang()

            If _seleziona Then

                Dim dr As DataRow = dsCb.Tables(0).NewRow
                dr(1) = _selezionastring
                dr(0) = 0
                dsCb.Tables(0).Rows.InsertAt(dr, 0)

            End If

            ComboBox1.DataSource = dsCb.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "NAME"

            If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0

        Catch ex As Exception
            CatchError(ex, cmdCb, "")
        Finally
            If connCb.State = ConnectionState.Open Then connCb.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the centre's coupons that are not flagged daStampare and are valid now. Each caption
    ''' is expanded with discount, validity and minimum spend, and optional header rows can be
    ''' added.
    ''' </summary>
    Public Sub CaricaCouponInComboBox(ComboBox1 As ComboBox, Optional ByVal ricerca As Boolean = False, Optional ByVal seleziona As Boolean = False, Optional ByVal motore As Boolean = False)

        Dim connCb As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)

        ' A coupon qualifies if sempreValido is True or the current moment falls between dal and
        ' al inclusive. GETDATE() includes the time of day, so an al value stored at midnight
        ' stops matching once that moment has passed.
        Dim cmdCb As New SqlServerCe.SqlCeCommand("SELECT ID, Nome AS NAME, sempreValido, dal, al, daStampare, spesaMinima, sconto FROM Coupon" & _
                                                  " WHERE daStampare='False' AND ( sempreValido='True' OR (SempreValido = 'False' AND (GETDATE() >= dal AND GETDATE() <= al))) AND DEL='False' AND centro=@CodiceCentro" & _
                                                  " ORDER BY NAME", connCb)
        cmdCb.Parameters.AddWithValue("@CodiceCentro", UtenteLoggato.CodiceCentro)

        Dim daCb As New SqlServerCe.SqlCeDataAdapter
        Dim dsCb As New DataSet
        Try

            dsCb = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(cmdCb)

            SetLang()

            ' Captions are built in memory before any header is added, so header rows are not
            ' decorated. A coupon X with sconto 10, always valid, with spesaMinima 50 becomes "X -
            ' Sconto: 10% - Sempre valido - Spesa minima: 50.00" followed by SimboloValuta, with
            ' the current culture's decimal separator.
            For Each dr As DataRow In dsCb.Tables(0).Rows
                dr("NAME") &= " - Sconto: " & dr("sconto") & "%"
                If Not dr("sempreValido") Then
                    ' dal and al are formatted as short dates in the current culture.
                    dr("NAME") &= " - Valido dal " & CDate(dr("dal")).ToShortDateString & " al " & CDate(dr("al")).ToShortDateString
                Else
                    dr("NAME") &= " - Sempre valido"
                End If

                ' AndAlso stops before a DBNull spesaMinima is compared. NULL and zero both
                ' produce the no-minimum text.
                If Not IsDBNull(dr("spesaMinima")) AndAlso dr("spesaMinima") > 0 Then
                    dr("NAME") &= " - Spesa minima: " & FormatNumber(dr("spesaMinima"), 2) & SimboloValuta
                Else
                    dr("NAME") &= " - Nessuna spesa minima richiesta"
                End If

            Next

            If ricerca Then

                Dim drR As DataRow = dsCb.Tables(0).NewRow
                drR(1) = _tuttestring
                drR(0) = 0
                dsCb.Tables(0).Rows.InsertAt(drR, 0)

            End If

            If seleziona Then

                Dim drS As DataRow = dsCb.Tables(0).NewRow
                drS(1) = _selezionastring
                drS(0) = 0
                dsCb.Tables(0).Rows.InsertAt(drS, 0)

            End If

            If motore Then
                Dim drM As DataRow = dsCb.Tables(0).NewRow
                ' The motore caption is read from resources and is not changed by SetLang.
                drM(1) = My.Resources.modulocombo_04
                drM(0) = 0
                dsCb.Tables(0).Rows.InsertAt(drM, 0)
            End If

            ComboBox1.DataSource = dsCb.Tables(0)
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "NAME"

            ' SelectedValue 0 picks the topmost header row. Without headers, -1 clears the
            ' automatic first-row selection.
            If ricerca = True Or seleziona = True Or motore = True Then
                ComboBox1.SelectedValue = 0

            Else
                ComboBox1.SelectedIndex = -1
            End If

        Catch ex As Exception
            CatchError(ex, cmdCb, "")
        Finally
            If connCb.State = ConnectionState.Open Then connCb.Close()
        End Try
    End Sub

End Module
