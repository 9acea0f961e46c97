' Computes the totals shown by the income-analysis form and exports its grids to an Excel
' workbook. Every query runs from midnight of DateTimePicker1's day to 23:59:59 of
' DateTimePicker2's day. creaDTperAnalisi turns the purchase lines from returnAcquistiIntervallo
' into one flat table of promo, treatment and product rows with gross prices. The category, promo
' and product helpers read rows with that same column layout from the dtIntervallo field, so it
' must hold a table before they run. returntotaleAppuntamenti queries appointments per operator
' directly, and ClickButton2 writes each grid through scriviTable into its own worksheet.
Option Compare Text
Imports System.Data.SqlServerCe
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Partial Public Class analisiIncassi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns two values: index 0 is the operator's appointment count in the range and index 1
    ''' their gross takings. The first query covers appointments not tied to a promo and sums their
    ''' non-promo purchase lines with each line's own VAT added. An appointment with no such
    ''' purchase still adds to the count but nothing to the sum. With _includiPromo, promo
    ''' appointments are then added at a prorated value.
    ''' </summary>
    Public Function returntotaleAppuntamenti(idOp As Integer, Optional _includiPromo As Boolean = False) As Decimal()
        Dim totale(1) As Decimal
        Dim dt As New DataTable
        Dim rif_promo As String
        Dim dt_promo_app As DataTable
        Dim cmd As New System.Data.SqlServerCe.SqlCeCommand("select COUNT(Appuntamento.ID) AS SUM1, SUM(Acquisti.Prezzo * (1 + (Acquisti.PercIVA/100))) AS SUM2 " &
            "from Appuntamento " &
            "left outer join AcqTr ON AcqTr.idApp = Appuntamento.ID " &
            "left outer join Acquisti ON Acquisti.ID = AcqTr.idAcquisto AND Acquisti.ID_Promo = '0' " &
            "left outer join Trattamento ON Trattamento.ID=Appuntamento.Trattamento " &
            "WHERE Appuntamento.Operatrice=@idOp AND " &
            "CONVERT(DATETIME, Appuntamento.Data) BETWEEN @d1 AND @d2 AND " &
            "(Appuntamento.Hide = 'False' or Appuntamento.Hide is NULL) AND " &
            "Appuntamento.Annullato='False' " &
            "AND (AcqTr.idPr = '0' OR AcqTr.idPR IS NULL) ", Conn)

        cmd.Parameters.AddWithValue("@idOp", idOp.ToString())
        cmd.Parameters.AddWithValue("@d1", DateTimePicker1.Value.Date)
        ' The end bound is 23:59:59 of the second picker's day, so BETWEEN takes in that whole
        ' day.
        cmd.Parameters.AddWithValue("@d2", New Date(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59))

        Dim curs As New SQLQuery
        dt = curs.RestituisciDataTable(cmd)

        If dt.Rows.Count > 0 Then
            totale(0) = dt.Rows(0).Item(0)
            ' SUM gives NULL when no joined purchase line has a price, so the total becomes 0
            ' instead of failing the Decimal assignment.
            If IsDBNull(dt.Rows(0).Item(1)) Then
                totale(1) = 0
            Else
                totale(1) = dt.Rows(0).Item(1)
            End If
        Else
            totale(0) = 0
            totale(1) = 0
        End If

        If _includiPromo Then
            ''appuntamenti conclusi con promozioni usare operatrice
            rif_promo = Decimal.Add((PercIVA / 100), 1).ToString.Replace(",", ".")
            Dim dtPromo = New Promo().ReturnDtPromoWithValTeorico

            ' This query runs on a separate connection built from Conn's connection string. Only
            ' appointments linked to a promo are returned, and PrezzoRapportato starts at 0 to be
            ' filled below.
            Using cmd_promo_app As New SqlCeCommand("
select Appuntamento.ID, 
Trattamento.Prezzo * " & rif_promo & " AS Prezzo, Promo.Prezzo * " & rif_promo & " AS PrezzoPromo, Promo.ID as idPr, 0.00 as PrezzoRapportato  
from Appuntamento 
left outer join AcqTr ON AcqTr.idApp = Appuntamento.ID 
left outer join Acquisti ON Acquisti.ID = AcqTr.idAcquisto AND Acquisti.ID_Promo > '0' 
left outer join Trattamento ON Trattamento.ID=Appuntamento.Trattamento 
left outer join Promo ON AcqTr.idPr=Promo.ID
WHERE Appuntamento.Operatrice=@idOp AND 
CONVERT(DATETIME, Appuntamento.Data) BETWEEN @d1 AND @d2 AND 
(Appuntamento.Hide = 'False' or Appuntamento.Hide is NULL) AND 
Appuntamento.Annullato='False' 
AND AcqTr.idPr > '0'", New SqlCeConnection(Conn.ConnectionString))

                cmd_promo_app.Parameters.AddWithValue("@idOp", idOp.ToString())
                cmd_promo_app.Parameters.AddWithValue("@d1", DateTimePicker1.Value.Date)
                cmd_promo_app.Parameters.AddWithValue("@d2", New Date(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59))
                dt_promo_app = (New SQLQuery).RestituisciDataTable(cmd_promo_app)


                For Each dr As DataRow In dt_promo_app.Rows
                    ' The treatment's gross price is scaled by the promo's gross price over its
                    ' theoretical value from dtPromo. With Prezzo 61, PrezzoPromo 97.6 and
                    ' PrezzoTEorico 122 this gives 61 × 97.6 / 122 = 48.8. A promo ID missing from
                    ' dtPromo makes the (0) index throw.
                    dr("PrezzoRapportato") = (dr("Prezzo") * dr("PrezzoPromo")) / dtPromo.Select("ID='" & dr("idPr") & "'")(0)("PrezzoTEorico")

                    totale(1) += dr("PrezzoRapportato")
                Next


                ' Promo appointments add one to the count for each returned row.
                totale(0) += dt_promo_app.Rows.Count

            End Using
        End If

        returntotaleAppuntamenti = totale
    End Function

    Function returnTotaleCategoria(ByVal idCat As Integer) As Decimal

        Dim totale As Decimal = 0
        ' DataTable.Select compares strings case-insensitively unless CaseSensitive is set, so
        ' 'Trattamento' also matches the lowercase "trattamento" rows that creaDTperAnalisi
        ' writes. Returns 0 when no row matches.
        Dim dr_intervallo() As DataRow = dtIntervallo.Select("Tipo='Trattamento' AND Categoria='" & idCat & "'")

        For Each dr As DataRow In dr_intervallo
            totale += dr("prezzo")
        Next
        returnTotaleCategoria = totale
    End Function

    ''' <summary>
    ''' Counts the same rows that returnTotaleCategoria sums. The count is returned as a Decimal.
    ''' </summary>
    Function returnnCategoria(ByVal idCat As Integer) As Decimal

        Dim n As Decimal
        Dim totale As Decimal = 0
        Dim dr_intervallo() As DataRow = dtIntervallo.Select("Tipo='Trattamento' AND Categoria='" & idCat & "'")
        n = dr_intervallo.Length
        returnnCategoria = n

    End Function

    Function returntotalePromo(ByVal idPromo As Integer) As Decimal
        Dim totale As Decimal = 0
        Dim coll As New Collection
        ' The same promo can appear in more than one row, so rows are deduplicated on purchase-ID,
        ' promo-ID and index before their prices are summed.
        Dim dr_intervallo() As DataRow = dtIntervallo.Select("Tipo='Promo' AND ID='" & idPromo & "'")
        Dim key As String
        For Each dr As DataRow In dr_intervallo
            ' In creaDTperAnalisi's layout, idAcq holds the purchase's ID_Acq and indexAcq holds
            ' its idAcquisto. For example, two rows keyed "15-3-2" add their price only once.
            key = dr.Item("idAcq") & "-" & dr.Item("ID") & "-" & dr.Item("indexAcq")
            If StampaAppuntamenti.IsInCollection(coll, key) = False Then
                coll.Add(key)
            Else
                Continue For
            End If

            totale += dr("prezzo")
        Next

        Return totale

    End Function

    ''' <summary>
    ''' Sums the gross value of a product over two sources: its direct sale rows, and its share of
    ''' every promo that includes products.
    ''' </summary>
    Function returntotaleProdotto(idProd As Integer, Optional _idOp As Integer = 0) As Decimal
        Dim strOp As String = String.Empty
        ' The operator filter narrows only the direct sale rows. The promo share below is added
        ' for every operator.
        If _idOp > 0 Then strOp = " AND idOp='" & _idOp & "'"
        Dim totale As Decimal = 0
        Dim dr_intervallo() As DataRow = dtIntervallo.Select("ID='" & idProd & "' and Tipo='Prodotto'" & strOp)
        Dim dr_intervallo_promo() As DataRow
        For Each dr As DataRow In dr_intervallo
            totale += dr("prezzo")
        Next

        'promo che includono prodotto
        dr_intervallo_promo = dtIntervallo.Select("Tipo='Promo' and Prod='True'")
        For Each dr As DataRow In dr_intervallo_promo
            ''quanto vale prodotto nella promo
            Dim prezzo_prodotto_promo_unitario As Decimal = 0
            ' The promo's price is split evenly over the total quantity of its linked products.
            Dim dt_prod_promo = New Promo().ProdottiCollegati(dr("ID"))
            Dim nprod As Integer = 0
            For Each drpp As DataRow In dt_prod_promo.Rows
                nprod += drpp("Qta")
            Next
            If dt_prod_promo.Rows.Count > 0 Then
                ' For example, a promo row at 90 with linked quantities 2 and 1 gives nprod 3 and
                ' a unit share of 30.00. A promo with no linked products leaves the share at 0.
                Dim prez_prodotto_promo As Decimal = Math.Round((dr("Prezzo") / nprod), 2)
                prezzo_prodotto_promo_unitario = prez_prodotto_promo
            End If
            Dim blog As String = dr("BLOG")
            ' Contains is only a substring prefilter, so "17" also passes for product 7. The split
            ' on "-" then adds the share once per exact match. For instance, BLOG "7-12-7" adds
            ' twice the share for product 7.
            If blog.Contains(idProd) Then
                Dim post As String() = blog.Split("-")
                For Each op As String In post
                    If op = idProd Then totale += prezzo_prodotto_promo_unitario
                Next
            End If

        Next
        Return totale
    End Function

    ''' <summary>
    ''' Counts a product the way returntotaleProdotto values it. Each direct sale row counts 1, and
    ''' each exact occurrence in a product promo's BLOG counts 1 more. The operator filter applies
    ''' only to the direct rows.
    ''' </summary>
    Function returnNProdotto(idProd As Integer, Optional _idOp As Integer = 0) As Integer
        Dim strOp As String = String.Empty
        If _idOp > 0 Then strOp = " AND idOp='" & _idOp & "'"
        Dim totale As Decimal = 0
        Dim dr_intervallo() As DataRow = dtIntervallo.Select("ID='" & idProd & "' and Tipo='Prodotto'" & strOp)
        totale = dr_intervallo.Length
        Dim dr_intervallo_promo() As DataRow = dtIntervallo.Select("Tipo='Promo' and Prod='True'")

        'promo che includono prodotto   
        For Each dr As DataRow In dr_intervallo_promo
            Dim blog As String = dr("BLOG")
            If blog.Contains(idProd) Then
                Dim post As String() = blog.Split("-")
                For Each op As String In post
                    If op = idProd Then totale += 1
                Next
            End If
        Next

        Return Convert.ToInt32(totale)
    End Function

    ''' <summary>
    ''' Builds the flat analysis table, with one row per non-provisional purchase line that has a
    ''' catalog match. Promo lines come from the promo catalog, treatment lines from the treatment
    ''' catalog (matched on BLOG), and product lines from the product catalog.
    ''' </summary>
    Function creaDTperAnalisi() As DataTable
        Dim dtRet As New DataTable
        dtRet.Columns.Add("ID", GetType(Integer))
        dtRet.Columns.Add("Tipo", GetType(String))
        dtRet.Columns.Add("Categoria", GetType(String))
        dtRet.Columns.Add("testo", GetType(String))
        dtRet.Columns.Add("prezzo", GetType(Decimal))
        dtRet.Columns.Add("blog", GetType(String))
        dtRet.Columns.Add("prod", GetType(Boolean))
        dtRet.Columns.Add("idAcquisto", GetType(Integer))
        dtRet.Columns.Add("idAcq", GetType(Integer))
        dtRet.Columns.Add("indexAcq", GetType(Integer))
        dtRet.Columns.Add("idOp", GetType(Integer))

        Dim dt_acquisti As DataTable = returnAcquistiIntervallo()
        For Each dr As DataRow In dt_acquisti.Rows
            ' Provisional sales are left out of every total built on this table.
            If dr("Provvisorio") = True Then
                Continue For
            End If
            ' The row count is noted first so the code can tell afterwards whether this purchase
            ' line added a row. A line whose catalog lookup finds nothing adds no row.
            Dim nRighe As Integer = dtRet.Rows.Count
            If dr("ID_Promo") > 0 Then 'promo
                ' Each catalog table is loaded only on first need and then reused in the
                ' _Dt...Public fields by later calls. Nothing here reloads them.
                If IsNothing(_DtPromoPublic) Then
                    _DtPromoPublic = New Promo With {.Centro = CentroUtente}.VisualizzaPromoInDS("main").Tables(0)
                End If
                Dim dr_promo() As DataRow = _DtPromoPublic.Select("ID='" & dr("ID_Promo") & "'")

                If dr_promo.Length > 0 Then
                    Dim dr_promo1 As DataRow = dr_promo(0)
                    ' A promo row is priced at the catalog promo price plus the form-wide PercIVA,
                    ' rounded to 2 decimals. The purchase's ID goes into idAcquisto, its ID_Acq
                    ' into idAcq and its idAcquisto into indexAcq, which returntotalePromo uses as
                    ' its deduplication key.
                    dtRet.Rows.Add(dr_promo1("ID"), "promo", 0, dr_promo1("Nome"), Math.Round(dr_promo1("Prezzo") * (1 + (PercIVA / 100)), 2), dr("BLOG"), dr("Prodotto"), dr("ID"), dr("ID_Acq"), dr("idAcquisto"))
                    dr_promo1 = Nothing
                End If

            ElseIf dr("ID_Promo") = 0 And dr("Prodotto") = False Then 'trattamento
                If IsNothing(_DtTrattPublic) Then
                    _DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
                End If
                Dim dr_tratt() As DataRow = _DtTrattPublic.Select("ID='" & dr("BLOG") & "'")
                If dr_tratt.Length > 0 Then
                    Dim dr_tratt1 As DataRow = dr_tratt(0)
                    ' Treatment and product rows use the purchase line's own price and VAT. For
                    ' example, Prezzo 50 at PercIva 22 gives 61.00. The columns after prezzo stay
                    ' null.
                    dtRet.Rows.Add(dr_tratt1("ID"), "trattamento", dr_tratt1("Categoria"), dr_tratt1("Nome"), Math.Round(dr("Prezzo") * (1 + (dr("PercIva") / 100)), 2))
                    dr_tratt1 = Nothing
                End If

            ElseIf dr("ID_Promo") = 0 And dr("Prodotto") = True Then 'prodotto
                If IsNothing(_DtProdPublic) Then
                    _DtProdPublic = New Prodotto With {.Centro = CentroUtente}.RestituisciDataSetAll.Tables(0)
                End If
                Dim dr_prod() As DataRow = _DtProdPublic.Select("ID='" & dr("BLOG") & "'")
                If dr_prod.Length > 0 Then
                    Dim dr_prod1 As DataRow = dr_prod(0)
                    dtRet.Rows.Add(dr_prod1("ID"), "prodotto", 0, dr_prod1("Descrizione"), Math.Round(dr("Prezzo") * (1 + (dr("PercIva") / 100)), 2))
                    dr_prod1 = Nothing
                End If
            End If
            If dtRet.Rows.Count > nRighe Then
                ' The operator goes onto the row just added, which is what the idOp filter in the
                ' product helpers reads.
                dtRet.Rows(dtRet.Rows.Count - 1).Item("idOp") = dr("idOp")
            End If
        Next
        Return dtRet
    End Function

    Function returnAcquistiIntervallo() As DataTable

        Dim dt As New DataTable
        ' The sale's Provvisorio flag is returned with each purchase line so that creaDTperAnalisi
        ' can skip provisional sales. Lines of deleted sales are excluded here.
        Dim cmd As New System.Data.SqlServerCe.SqlCeCommand("select Acquisti.*, Acq.Provvisorio from Acquisti inner join Acq ON Acq.ID = Acquisti.ID_Acq  WHERE CONVERT(DATETIME, Acq.Data) BETWEEN @d1 AND @d2 AND Acq.DEL='False' AND idAcq = ''", Conn)

        cmd.Parameters.AddWithValue("@d1", DateTimePicker1.Value.Date)
        cmd.Parameters.AddWithValue("@d2", New Date(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59))

        Dim curs As New SQLQuery
        dt = curs.RestituisciDataTable(cmd)

        Return dt
    End Function


    Function returnAcqIntervallo() As DataTable

        Dim dt As New DataTable
        ' Returns sale headers in the range that are neither deleted nor provisional.
        Dim cmd As New System.Data.SqlServerCe.SqlCeCommand("select Acq.* from Acq WHERE CONVERT(DATETIME, Data) BETWEEN @d1 AND @d2 AND DEL='False' AND Provvisorio='False'", Conn)

        cmd.Parameters.AddWithValue("@d1", DateTimePicker1.Value.Date)
        cmd.Parameters.AddWithValue("@d2", New Date(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59))

        Dim curs As New SQLQuery
        dt = curs.RestituisciDataTable(cmd)

        Return dt
    End Function
    Private Sub ClickButton2(sender As Object, e As EventArgs) Handles Button2.Click
        Dim file As SaveFileDialog = New SaveFileDialog()
        file.Filter = "Excel File (*.xlsx)|*.xlsx"
        file.FilterIndex = 1
        If file.ShowDialog() <> DialogResult.OK Then
            Return
        End If

        Try
            Dim fi As System.IO.FileInfo = New System.IO.FileInfo(file.FileName)
            ' ExcelPackage opens an existing file at this path, so the old file is deleted first
            ' to make the export start from an empty workbook.
            If fi.Exists Then
                fi.Delete()
            End If
            Dim response As Object
            Using xlPackage As ExcelPackage = New ExcelPackage(fi)

                Dim ws As ExcelWorksheet = xlPackage.Workbook.Worksheets.Add("Tratt. eseguiti per operatore")
                scriviTable(DataGridView13, ws)
                Dim ws2 As ExcelWorksheet = xlPackage.Workbook.Worksheets.Add("Incassi per operatore")
                scriviTable(DataGridView1, ws2)
                Dim ws3 As ExcelWorksheet = xlPackage.Workbook.Worksheets.Add("Categorie trattamento")
                scriviTable(DataGridView2, ws3)
                Dim ws4 As ExcelWorksheet = xlPackage.Workbook.Worksheets.Add("Trattamento")
                scriviTable(DataGridView3, ws4)
                Dim ws5 As ExcelWorksheet = xlPackage.Workbook.Worksheets.Add("Promozioni")
                scriviTable(DataGridView4, ws5)
                Dim ws6 As ExcelWorksheet = xlPackage.Workbook.Worksheets.Add("Prodotti")
                scriviTable(DataGridView5, ws6)
                ' The operator-detail sheet is written only when an entry past index 0 is
                ' selected. Its name includes the combo text.
                If ComboBox1.SelectedIndex > 0 Then
                    Dim ws7 As ExcelWorksheet = xlPackage.Workbook.Worksheets.Add("Dett. inc. op.: " & ComboBox1.Text)
                    scriviTable(DataGridView6, ws7)
                End If
                xlPackage.Save()
            End Using
            response = MsgBox(String.Format("File Excel ""{0}"" generato con successo. Vuoi aprirlo ora?", fi.Name), MsgBoxStyle.YesNo Or MsgBoxStyle.Information)
            If response = MsgBoxResult.Yes Then
                Process.Start(fi.FullName)
            End If

        Catch ex As Exception
            ' Any failure while writing, including during the save, ends here. The user sees only
            ' a message.
            MsgBox("Failed to export to Excel. Original error: " & ex.Message, MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Copies a grid onto a worksheet as it is displayed. Hidden columns and the DEL, MOD, CAN, CAR
    ''' and SCAR columns are dropped, and each value is written as the text the grid shows.
    ''' </summary>
    Private Sub scriviTable(datagridview1 As DataGridView, ws As ExcelWorksheet)
        ws.PrinterSettings.Orientation = eOrientation.Landscape
        ws.PrinterSettings.FitToWidth = 1
        Dim dt As New DataTable
        Dim nColumns As Integer = 0
        For Each col As DataGridViewColumn In datagridview1.Columns

            If col.Visible And col.Name <> "DEL" And col.Name <> "MOD" And
                col.Name <> "CAN" And col.Name <> "CAR" And col.Name <> "SCAR" Then
                ' The header text becomes the DataTable column name, so two kept columns with the
                ' same header make Add throw.
                dt.Columns.Add(col.HeaderText)
                nColumns += 1
            End If
        Next

        For Each r As DataGridViewRow In datagridview1.Rows
            Dim i As Integer = 0
            Dim dr(nColumns - 1) As String
            For Each cell As DataGridViewCell In r.Cells

                ' This filter must stay identical to the one on the column loop above. Both walk
                ' the columns in index order, so the values line up with the headers only while
                ' the two filters agree.
                If datagridview1.Columns(cell.ColumnIndex).Visible And
                    datagridview1.Columns(cell.ColumnIndex).Name <> "DEL" And
                    datagridview1.Columns(cell.ColumnIndex).Name <> "MOD" And
                    datagridview1.Columns(cell.ColumnIndex).Name <> "CAN" And
                    datagridview1.Columns(cell.ColumnIndex).Name <> "CAR" And
                    datagridview1.Columns(cell.ColumnIndex).Name <> "SCAR" Then


                    ' FormattedValue carries the grid's own formatting, so every exported cell is
                    ' text.
                    dr(i) = cell.FormattedValue
                    i += 1
                End If
            Next
            dt.Rows.Add(dr)
        Next

        ' The second argument writes the column names as row 1, and the data starts on row 2.
        ws.Cells("A1").LoadFromDataTable(dt, True)
        'formatta xls
        ws.Cells.AutoFitColumns()
        'stile cella
        Using rng As ExcelRange = ws.Cells(1, 1, 1, nColumns)
            ' Styles only the header row, across the columns that were kept.
            rng.Style.Font.Bold = True
            rng.Style.Fill.PatternType = ExcelFillStyle.Solid
            rng.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.FromArgb(79, 129, 189))
            rng.Style.Font.Color.SetColor(System.Drawing.Color.White)
        End Using
        'stile colonne dati
        Using rng As ExcelRange = ws.Cells(2, 2, datagridview1.RowCount + 2, nColumns)
            ' Centering starts at column B, so column A keeps its default alignment.
            rng.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            rng.Style.VerticalAlignment = ExcelVerticalAlignment.Center
        End Using
        'formatta xls
        ws.Cells.AutoFitColumns()
    End Sub
End Class
