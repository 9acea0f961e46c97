' Computes sales figures for an analysis form: the total discount given in a date range, and a
' row-per-sale table of products sold, optionally for one operator. It also sets up the category
' and promo grids when an operator is chosen. Lookup tables (purchase details, treatments,
' products, clients, operators, categories, promos) are shared fields loaded only when still
' Nothing and then reused, so later calls see the data as it was at first load. Calculation errors
' go to Stack.CatchError: ReturnTotaleSconti then returns 0 and VendutoProdotti returns Nothing.
Imports System.Data.SqlServerCe

Partial Public Class analisiIncassi
    Inherits System.Windows.Forms.Form

    'Totale sconti
    Private Function ReturnTotaleSconti(dateref As Date, dataref2 As Date) As Decimal
        Dim Cn As New SQLQuery
        Dim Sconti As Decimal = 0


        ' Keeps only receipts of the user's centre that are not deleted, not SoloPN and not
        ' Provvisorio; the flags are compared as the text 'False'.
        Dim SQL As String = "SELECT Acq.* FROM Acq WHERE Acq.Data BETWEEN @p1 AND @p2 AND DEL='False' and Acq.centro=@p3 AND SoloPN='False' AND Provvisorio='False' "
        Dim sqlComm1 As New SqlCeCommand(SQL, New SqlCeConnection(Conn.ConnectionString))

        ' The start is cut to midnight but the end is used as passed, and BETWEEN includes both
        ' ends. An end date at 00:00 leaves out that day's later receipts.
        sqlComm1.Parameters.AddWithValue("@p1", dateref.Date)
        sqlComm1.Parameters.AddWithValue("@p2", dataref2)
        sqlComm1.Parameters.AddWithValue("@p3", CStr(CentroUtente.ID))

        Dim dt As New DataTable
        Try

            dt = Cn.RestituisciDataTable(sqlComm1)
            For Each r As DataRow In dt.Rows
                ' The detail table is loaded once, on the first receipt, and then serves every
                ' later receipt and call.
                If IsNothing(_DtAcquistiPublic) Then
                    _DtAcquistiPublic = New Acquisto().ReturnDTTot("main")
                End If

                ' Finds the detail lines of this receipt by matching ID_Acq to the receipt ID.
                Dim dr() As DataRow = _DtAcquistiPublic.Select("ID_Acq='" & r("ID") & "'")

                For Each rec As DataRow In dr
                    ' Price actually paid, VAT included, rounded to cents: Prezzo 10 with percIva
                    ' 22 gives 12.20.
                    Dim totaleprodrif As Decimal = Math.Round(rec("Prezzo") * (1 + (rec("percIva") / 100)), 2)
                    Dim valScontato As Decimal = 0
                    ' A percentage discount is undone from the paid price. For 12.20 at 20%: 1220
                    ' / 80 = 15.25, so 3.05 is added. At 100% the line is skipped, which avoids
                    ' dividing by zero, so a fully discounted line adds nothing.
                    If rec("Sconto") > 0 Then
                        'sono sconti %
                        If rec("Sconto") <> 100 Then
                            valScontato = (totaleprodrif * 100) / (100 - rec("Sconto"))
                            Sconti += Math.Round(valScontato - totaleprodrif, 2)
                        End If
                    Else
                        ' Lines with no percentage discount are compared with the list price, but
                        ' only when they are not in a promo; promo lines add nothing.
                        If rec("ID_Promo") = 0 Then

                            If rec("prodotto") = False Then
                                'ctrato
                                If IsNothing(_DtTrattPublic) Then
                                    _DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
                                End If
                                Dim drr() As DataRow = _DtTrattPublic.Select("ID='" & rec("BLOG") & "'")
                                If drr.Length > 0 Then
                                    ' The treatment list price uses the general PercIVA, not the
                                    ' line's own rate. List 15 at 22% gives 18.30; a line paid
                                    ' 12.20 then adds 6.10. An equal price adds 0.
                                    valScontato = Math.Round(drr(0)("Prezzo") * (1 + (PercIVA / 100)), 2)

                                    If totaleprodrif <= valScontato Then
                                        'se il prezzo di listino è maggiore o uguale al prezzo avuto, significa che è presente uno sconto
                                        Sconti += Math.Round(valScontato - totaleprodrif, 2)
                                    End If
                                End If
                            Else

                                'prodotto
                                If IsNothing(_DtProdPublic) Then
                                    _DtProdPublic = New Prodotto With {.Centro = CentroUtente}.RestituisciDataSetAll.Tables(0)
                                End If

                                Dim drr() As DataRow = _DtProdPublic.Select("ID='" & rec("BLOG") & "'")
                                If drr.Length > 0 Then
                                    ' Products take VAT from their own aliquota column, unlike
                                    ' treatments.
                                    valScontato = Math.Round(drr(0)("PrezzoVendita") * (1 + (drr(0)("aliquota") / 100)), 2)
                                    If totaleprodrif <= valScontato Then
                                        'se il prezzo di listino è maggiore o uguale al prezzo avuto, significa che è presente uno sconto
                                        Sconti += Math.Round(valScontato - totaleprodrif, 2)
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            Next
            Return Sconti

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
        End Try
        ' Reached only after an exception, so 0 can mean either no discounts or a failed query.
        Return 0
    End Function

#Region "vendutoProdotti nel mese "
    'Dettaglio prodotti incassati
    Friend Function VendutoProdotti(data1 As Date, data2 As Date) As DataTable
        Try
            Dim ptDal As New Promo
            Dim DtPromoOgg As DataTable = ptDal.DTPromoOgg
            ' The end date is moved to 23:59:59 so the whole last day is included.
            Dim dtacquistibet As DataTable = New Acquisto().ReturnDTBetweenDate(data1.Date, New DateTime(data2.Year, data2.Month, data2.Day, 23, 59, 59), False)

            ' Clone copies only the columns, giving an empty table that receives the chosen
            ' receipts.
            Dim dtAcquistiSoloProd As DataTable = dtacquistibet.Clone
            For Each rigaacq As DataRow In dtacquistibet.Rows
                ' Treatment receipts are skipped. Product receipts are kept when they are not in a
                ' promo. Promo receipts are kept only if the promo's item list has at least one
                ' product entry.
                If rigaacq("Prodotto") = False Then
                    'scontrino tratt 
                Else
                    If rigaacq("ID_Promo") = 0 And rigaacq("Prodotto") = True Then
                        'solo prodotti
                        dtAcquistiSoloProd.ImportRow(rigaacq)
                    ElseIf rigaacq("ID_Promo") > 0 Then
                        'scontrino promo
                        Dim dr() As DataRow = DtPromoOgg.Select("ID_Promo='" & rigaacq("ID_Promo") & "' AND Prodotto='True'")
                        If dr.Length > 0 Then
                            dtAcquistiSoloProd.ImportRow(rigaacq)
                        End If

                    End If
                End If

            Next

            ' Output table, one row per kept receipt; ID_Acq is captioned for display.
            Dim dtVenditeProd As New DataTable
            dtVenditeProd.Columns.Add("Data", GetType(Date))
            dtVenditeProd.Columns.Add("Cliente", GetType(String))
            dtVenditeProd.Columns.Add("idCl", GetType(Integer))
            dtVenditeProd.Columns.Add("ID_Acq", GetType(Integer))
            dtVenditeProd.Columns.Add("Prodotto", GetType(String))
            dtVenditeProd.Columns.Add("Prezzo", GetType(Decimal))
            dtVenditeProd.Columns("ID_Acq").Caption = "ID Incasso"
            dtVenditeProd.Columns.Add("Operatrice", GetType(String))
            For Each rr As DataRow In dtAcquistiSoloProd.Rows
                ' BLOG holds product IDs separated by hyphens. Each ID becomes a name on its own
                ' line, so "3-7" gives two lines.
                Dim prod() As String = CStr(rr("BLOG")).Split("-")
                'ricava stringa di prodotto
                Dim prodotto As String = ""
                For Each pId As String In prod
                    prodotto &= GiacenzaCliente.convertIDProdToName(pId) & " " & vbNewLine
                Next
                'ricava cliente
                If IsNothing(dtPublic._dtClientiPublic) Then
                    _dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
                End If

                ' The client list includes deleted clients, so old sales still show a name. If no
                ' client matches, the name stays empty.
                Dim drr() As DataRow = _dtClientiPublic.Select("ID='" & rr("ID_Cliente") & "'")
                Dim Operatrice As String = ""

                ' The operator list also includes deleted operators, loaded once for the logged-in
                ' user's centre code.
                If IsNothing(_dtOpPublic) Then
                    _dtOpPublic = New Utente With {.CodiceCentro = UtenteLoggato.CodiceCentro}.RestituisciDTOperatriciAncheEliminate
                End If
                Dim dr() As DataRow = _dtOpPublic.Select("ID='" & rr("idOp") & "'")
                If dr.Length > 0 Then
                    Operatrice = dr(0)("Cognome") & " " & dr(0)("Nome")
                End If

                Dim Cliente As String = ""
                Dim Incasso As Decimal = 0
                ' Only non-promo receipts get an amount, gross of VAT and not rounded; promo
                ' receipts show 0 in this version.
                If rr("ID_Promo") = 0 Then
                    Incasso = rr("Prezzo") * (1 + (rr("PercIva") / 100))
                End If

                If drr.Length > 0 Then
                    Cliente = drr(0)("Cognome") & " " & drr(0)("Nome")
                End If


                ' The sale time is dropped so rows group by day.
                dtVenditeProd.Rows.Add(CDate(rr("Data")).Date, Cliente, rr("ID_Cliente"), rr("ID_Acq"), prodotto, Incasso, Operatrice)
            Next
            Return dtVenditeProd
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function

    'Dettaglio prodotti incassati + operatrice
    Friend Function VendutoProdotti(data1 As Date, data2 As Date, idOp As Integer) As DataTable
        Try
            Dim ptDal As New Promo
            Dim DtPromoOgg As DataTable = ptDal.DTPromoOgg
            ' Same date window as the version without an operator.
            Dim dtacquistibet As DataTable = New Acquisto().ReturnDTBetweenDate(data1.Date, New DateTime(data2.Year, data2.Month, data2.Day, 23, 59, 59), False)

            Dim dtAcquistiSoloProd As DataTable = dtacquistibet.Clone
            For Each rigaacq As DataRow In dtacquistibet.Rows
                If rigaacq("Prodotto") = False Then
                    'scontrino tratt 
                Else
                    'filtro su operatore
                    If rigaacq("idOp") <> idOp Then
                        Continue For
                    End If

                    If rigaacq("ID_Promo") = 0 And rigaacq("Prodotto") = True Then
                        'solo prodotti
                        dtAcquistiSoloProd.ImportRow(rigaacq)
                    ElseIf rigaacq("ID_Promo") > 0 Then
                        'scontrino promo
                        Dim dr() As DataRow = DtPromoOgg.Select("ID_Promo='" & rigaacq("ID_Promo") & "' AND Prodotto='True'")
                        If dr.Length > 0 Then
                            dtAcquistiSoloProd.ImportRow(rigaacq)
                        End If

                    End If
                End If

            Next

            Dim dtVenditeProd As New DataTable
            dtVenditeProd.Columns.Add("Data", GetType(Date))
            dtVenditeProd.Columns.Add("Cliente", GetType(String))
            dtVenditeProd.Columns.Add("idCl", GetType(Integer))
            dtVenditeProd.Columns.Add("ID_Acq", GetType(Integer))
            dtVenditeProd.Columns.Add("Prodotto", GetType(String))
            dtVenditeProd.Columns.Add("Prezzo", GetType(Decimal))
            dtVenditeProd.Columns("ID_Acq").Caption = "ID Incasso"
            dtVenditeProd.Columns.Add("Operatrice", GetType(String))
            For Each rr As DataRow In dtAcquistiSoloProd.Rows
                Dim prod() As String = CStr(rr("BLOG")).Split("-")
                'ricava stringa di prodotto
                Dim prodotto As String = ""
                For Each pId As String In prod
                    ' Names are joined with " - " and the final separator is cut off, so "3-7"
                    ' gives "Name3 - Name7". At least one separator is always added, so the cut
                    ' cannot go below zero length.
                    prodotto &= GiacenzaCliente.convertIDProdToName(pId) & " - "
                Next
                prodotto = prodotto.Substring(0, prodotto.Length - 3)
                'ricava cliente
                If IsNothing(dtPublic._dtClientiPublic) Then
                    _dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
                End If

                Dim drr() As DataRow = _dtClientiPublic.Select("ID='" & rr("ID_Cliente") & "'")

                Dim Operatrice As String = ""
                If IsNothing(_dtOpPublic) Then
                    _dtOpPublic = New Utente With {.CodiceCentro = UtenteLoggato.CodiceCentro}.RestituisciDTOperatriciAncheEliminate
                End If
                Dim dr() As DataRow = _dtOpPublic.Select("ID='" & rr("idOp") & "'")
                If dr.Length > 0 Then
                    Operatrice = dr(0)("Cognome") & " " & dr(0)("Nome")
                End If

                Dim Cliente As String = ""
                Dim Incasso As Decimal = 0
                If rr("ID_Promo") = 0 Then
                    ' Non-promo amount as above, but rounded to cents here.
                    Incasso = Math.Round(rr("Prezzo") * (1 + (rr("PercIva") / 100)), 2)
                Else
                    ' For a promo receipt, the promo price including VAT is shared across the
                    ' total quantity of the linked products. Prezzo 50 at PercIVA 22 is 61.00;
                    ' with quantities 1 and 3, each row gets 15.25. A promo with no linked
                    ' products leaves 0.
                    Dim Prodotti As DataTable = New Promo().ProdottiCollegati(rr("ID_Promo"))
                    Dim n_tot_prod As Integer = 0 'somma quantità prodotti della promo
                    For Each rrp As DataRow In Prodotti.Rows
                        n_tot_prod += rrp("Qta")
                    Next
                    If Prodotti.Rows.Count > 0 Then
                        Dim IncassoPromoPerProdotto As Decimal = Math.Round((rr("Prezzo") * (1 + (PercIVA / 100))) / n_tot_prod, 2) 'calcolo di dividere il totale prezzo promo (iva compresa) per il numero di prodotti.
                        Incasso = IncassoPromoPerProdotto
                    End If
                End If

                If drr.Length > 0 Then
                    Cliente = drr(0)("Cognome") & " " & drr(0)("Nome")
                End If


                dtVenditeProd.Rows.Add(CDate(rr("Data")).Date, Cliente, rr("ID_Cliente"), rr("ID_Acq"), prodotto, Incasso, Operatrice)
            Next
            Return dtVenditeProd
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Index 0 or no selection clears the category and first grid and stops; the operator selection
    ''' itself is kept.
    ''' </summary>
    Sub ComboBox2_SelectedIndexChanged() Handles ComboBox2.SelectedIndexChanged
        If ComboBox2.SelectedIndex <= 0 Then
            DataGridView10.Columns.Clear()
            DataGridView11.Columns.Clear()
            Exit Sub
        End If
        'NB: si mantiene selezionata l'operatrice
        'Categoria
        PreparaDtCategoria()

        'Promo
        PreparaDtPromo()

        'genera incassi
        CreaDTIncassiOperatore(ComboBox2.SelectedValue)

    End Sub

    ''' <summary>
    ''' Lists each category not marked deleted with a total and count of zero, bound to
    ''' DataGridView11.
    ''' </summary>
    Private Sub PreparaDtCategoria()
        Dim DtCat As New DataTable
        DtCat.Columns.Add("ID", GetType(Integer))
        DtCat.Columns.Add("Categoria", GetType(String))
        DtCat.Columns.Add("Totale", GetType(Decimal))
        DtCat.Columns.Add("n", GetType(Integer))

        If IsNothing(_dtCategoriePublic) Then
            _dtCategoriePublic = New CategoriaTrattamento().DT("")
        End If

        Dim dr() As DataRow = _dtCategoriePublic.Select("DEL='False'")
        For Each rigaC As DataRow In dr
            ' Rows.Add already stores the zeros; the next two assignments set the same values
            ' again.
            Dim rr As DataRow = DtCat.Rows.Add(rigaC("ID"), rigaC("Nome"), 0, 0)
            rr("Totale") = 0
            rr("n") = 0
        Next

        ' Sorting is set on the DefaultView, which the grid shows, so the table's own row order is
        ' unchanged.
        DtCat.DefaultView.Sort = "Categoria"
        DataGridView11.DataSource = DtCat
        ' ID stays in the table for matching rows but is hidden from the user.
        DataGridView11.Columns("ID").Visible = False
        DataGridView11.Columns("Totale").DefaultCellStyle.Format = "C2"
        DataGridView11.Columns("Totale").FillWeight = 45
        DataGridView11.Columns("n").FillWeight = 35
    End Sub

    ''' <summary>
    ''' Same layout as the category grid, built from promos not marked deleted and bound to
    ''' DataGridView12.
    ''' </summary>
    Private Sub PreparaDtPromo()
        Dim DtCat As New DataTable
        DtCat.Columns.Add("ID", GetType(Integer))
        DtCat.Columns.Add("Promo", GetType(String))
        DtCat.Columns.Add("Totale", GetType(Decimal))
        DtCat.Columns.Add("n", GetType(Integer))

        If IsNothing(_DtPromoPublic) Then
            ' The promo list is read from the first table of the DataSet for the user's centre and
            ' kept for later calls.
            _DtPromoPublic = (New Promo With {.Centro = CentroUtente}).VisualizzaPromoInDS("main").Tables(0)
        End If

        Dim dr() As DataRow = _DtPromoPublic.Select("DEL='False'")
        For Each rigaC As DataRow In dr
            Dim rr As DataRow = DtCat.Rows.Add(rigaC("ID"), rigaC("Nome"), 0, 0)
            rr("Totale") = 0
            rr("n") = 0
        Next

        DtCat.DefaultView.Sort = "Promo"
        DataGridView12.DataSource = DtCat
        DataGridView12.Columns("ID").Visible = False
        DataGridView12.Columns("Totale").DefaultCellStyle.Format = "C2"
        DataGridView12.Columns("Totale").FillWeight = 45
        DataGridView12.Columns("n").FillWeight = 35
    End Sub


End Class
