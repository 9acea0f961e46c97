' Loads the treatments of the user's centre, version and language from a SQL Server Compact
' database and binds them to combo boxes, either whole or filtered by category. getDtTrattamenti
' runs one UNION query and inserts optional prompt rows with ID 0 at the top. Both public loaders
' share one cached table, keyed on a string of the three flags, so the query runs again only when
' the flags change. Each combo box is bound to its own table built from the cache, never to the
' cached rows themselves.
Imports IxneTo.ModuloAccesso
Imports System.Data.SqlServerCe

Namespace ComboBoxLoader
Public Class ComboBoxLoader
    ''' <summary>
    ''' Loaded on the first call and reused by later calls with the same flags; a call with different
    ''' flags reloads it, so the prompt rows and the duration suffix follow the flags of each call.
    ''' </summary>
    Protected dtTrattamenti As DataTable = Nothing
    ''' <summary>
    ''' Flags of the call that filled dtTrattamenti, in the form the loaders build, for example
    ''' "True|False|False"; compared on each call to decide whether to reload.
    ''' </summary>
    Private _flagsTrattamenti As String = Nothing
    ''' <summary>
    ''' Prompt-row texts, read from resources when the instance is constructed.
    ''' </summary>
    Private _tuttistring As Object = My.Resources.modulocombo_01
    Private _tuttestring As Object = My.Resources.modulocombo_02
    Private _selezionastring As Object = My.Resources.modulocombo_03

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Replaces the caller's reference with an independent copy of the cache; dtTrattamenti must
    ''' already be loaded.
    ''' </summary>
    Private Sub FillDtTrattamenti(ByRef dtCopy As DataTable)
        dtCopy = dtTrattamenti.Copy
    End Sub

    Private Function getDtTrattamenti(Optional ricerca As Boolean = False,
                                      Optional seleziona As Boolean = False,
                                      Optional motore As Boolean = False) As DataTable
        Dim Cmd As SqlCeCommand
        Dim selectquery As String
        Dim durataAggiuntaAlNome1 As String = ""
        Dim durataAggiuntaAlNome2 As String = ""
        ' The second suffix uses the aliased table name of the query's second half; with motore, a
        ' 30-minute treatment shows as "Name - Durata: 30 min.".
        If motore Then
            durataAggiuntaAlNome1 = "+ ' - Durata: ' + CONVERT(nvarchar, Trattamento.Durata) + ' min.'"
            durataAggiuntaAlNome2 = "+ ' - Durata: ' + CONVERT(nvarchar, Trattamento_1.Durata) + ' min.'"
        End If

        ' Priced treatments (Prezzo > 0) are tagged 'A' and free ones (Prezzo = 0) 'B', so ORDER
        ' BY ORDINE, NAME lists all priced rows before free ones, each group alphabetical. Prezzo
        ' includes VAT: 50 with IVA 22 gives 61. NAME must stay first and ID second, because
        ' prompt rows are written by column index.
        selectquery = "SELECT  Trattamento.Nome " + durataAggiuntaAlNome1 +
            " AS NAME, Trattamento.ID, CategoriaTrattamento.Nome AS Categoria, CategoriaTrattamento.ID AS IDCategoria, CONVERT(nvarchar, Trattamento.Durata) + ' minuti' AS Durata, Trattamento.Prezzo + Trattamento.Prezzo * Impostazioni.IVA / 100 AS Prezzo, 'A' AS ORDINE FROM Trattamento CROSS JOIN Impostazioni INNER JOIN CategoriaTrattamento ON Trattamento.Categoria = CategoriaTrattamento.ID WHERE Trattamento.DEL='False' AND (Trattamento.Centro=@Centro) AND (Trattamento.Prezzo > 0) AND (Trattamento.Version =@Version) AND (Trattamento.LANG=@LANG) UNION ALL SELECT Trattamento_1.Nome " + durataAggiuntaAlNome2 +
            " AS NAME, Trattamento_1.ID, CategoriaTrattamento_1.Nome AS Categoria,  CategoriaTrattamento_1.ID AS IDCategoria, CONVERT(nvarchar, Trattamento_1.Durata) + ' minuti' AS Durata, Trattamento_1.Prezzo + Trattamento_1.Prezzo * Impostazioni_1.IVA / 100 AS Prezzo, 'B' AS ORDINE FROM Trattamento AS Trattamento_1 CROSS JOIN Impostazioni AS Impostazioni_1 INNER JOIN  CategoriaTrattamento AS CategoriaTrattamento_1 ON Trattamento_1.Categoria = CategoriaTrattamento_1.ID WHERE Trattamento_1.DEL='False' AND (Trattamento_1.Centro=@Centro) AND (Trattamento_1.Prezzo = 0) AND (Trattamento_1.Version =@Version) AND (Trattamento_1.LANG=@LANG) ORDER BY ORDINE, NAME"

        Dim connection As New SqlCeConnection(Conn.ConnectionString)
        Cmd = New SqlCeCommand(selectquery, connection)
        Cmd.Parameters.AddWithValue("@Centro", CentroUtente.ID)
        Cmd.Parameters.AddWithValue("@Version", CInt(Update.SW.Destination))
        Cmd.Parameters.AddWithValue("@LANG", MultiLangModule.LinguaSelezionata)

        Dim da As New SqlCeDataAdapter
        Dim ds As New DataSet
        Try
            ds = New IxneTo.dbInterface.dbInterface().ConvertSqlCeToInterfaceDataSet(Cmd)

            CaricaInComboBox.SetLang()

            ' Each prompt row goes in at index 0, so with several flags set the last one inserted
            ' ends up on top: the motore row, then seleziona, then ricerca.
            If ricerca = True Then
                Dim datarow As DataRow = ds.Tables(0).NewRow()
                datarow(0) = _tuttistring
                datarow(1) = 0
                ds.Tables(0).Rows.InsertAt(datarow, 0)
            End If

            If seleziona = True Then
                Dim datarow As DataRow = ds.Tables(0).NewRow()
                datarow(0) = _selezionastring
                datarow(1) = 0
                ds.Tables(0).Rows.InsertAt(datarow, 0)
            End If

            If motore = True Then
                Dim datarow As DataRow = ds.Tables(0).NewRow()
                datarow(0) = My.Resources.modulocombo_05
                datarow(1) = 0
                ds.Tables(0).Rows.InsertAt(datarow, 0)
            End If

        Catch ex As Exception
            ' Errors are reported, not rethrown; if the conversion itself failed, ds is still the
            ' empty DataSet created above.
            Stack.CatchError(ex, Cmd, "")
        Finally
            If Cmd.Connection.State = ConnectionState.Open Then
                Cmd.Connection.Close()
            End If
        End Try

        ' A DataSet with no tables yields Nothing, which both loaders treat as leaving the combo
        ' box untouched.
        If ds.Tables.Count = 0 Then Return Nothing
        Return ds.Tables(0)

    End Function

    Public Sub CaricaTrattamentiInComboBox(ByRef ComboBox1 As ComboBox,
                                           Optional ricerca As Boolean = False,
                                           Optional seleziona As Boolean = False,
                                           Optional motore As Boolean = False)

        Try
            ' Boolean & String gives "True"/"False", so each of the eight flag combinations has a
            ' distinct key.
            Dim flags As String = ricerca & "|" & seleziona & "|" & motore
            If IsNothing(dtTrattamenti) OrElse flags <> _flagsTrattamenti Then
                dtTrattamenti = getDtTrattamenti(ricerca, seleziona, motore)
                _flagsTrattamenti = flags
            End If
            If IsNothing(dtTrattamenti) Then Exit Sub
            ' Binding a copy keeps changes made through the combo box out of the shared cache.
            ComboBox1.DataSource = dtTrattamenti.Copy
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "NAME"

            ' SelectedValue 0 selects the first row with ID 0, which is the topmost prompt row;
            ' with no prompt rows, nothing is selected.
            If ricerca = True OrElse seleziona = True OrElse motore = True Then
                ComboBox1.SelectedValue = 0
            Else
                ComboBox1.SelectedIndex = -1
            End If

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub

    Public Sub CaricaTrattamentiInComboBoxFiltrati(ByRef ComboBox1 As ComboBox,
                                            ByVal idCategoria As Integer,
                                            Optional ricerca As Boolean = False,
                                            Optional seleziona As Boolean = False,
                                            Optional motore As Boolean = False)

        Try
            Dim flags As String = ricerca & "|" & seleziona & "|" & motore
            If IsNothing(dtTrattamenti) OrElse flags <> _flagsTrattamenti Then
                dtTrattamenti = getDtTrattamenti(ricerca, seleziona, motore)
                _flagsTrattamenti = flags
            End If
            If IsNothing(dtTrattamenti) Then Exit Sub
            Dim dt As DataTable
            Dim dr As DataRow
            Dim tempDr As DataRow()
            ' Clone copies only the schema, so the imported rows form a separate table and the
            ' cache stays unchanged.
            dt = dtTrattamenti.Clone

            ' For category 3 the filter is "ID='0' or IDCategoria='3'"; prompt rows have no
            ' category and pass only through the ID test.
            tempDr = dtTrattamenti.Select("ID='0' or IDCategoria='" & idCategoria & "'")

            For Each dr In tempDr
                dt.ImportRow(dr)
            Next


            ComboBox1.DataSource = dt
            ComboBox1.ValueMember = "ID"
            ComboBox1.DisplayMember = "NAME"

            If ricerca = True OrElse seleziona = True OrElse motore = True Then
                ComboBox1.SelectedValue = 0
            Else
                ComboBox1.SelectedIndex = -1
            End If

        Catch ex As Exception
            ' Any failure is reported and swallowed, so the combo box may keep its earlier
            ' binding.
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub

End Class
End Namespace
