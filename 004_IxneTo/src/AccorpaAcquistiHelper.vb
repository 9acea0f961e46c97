' Turns booked treatments and promotions into tokens and matches them against requested pairs,
' then writes the matched tokens as invoice lines into the NuovaFattura form. AddToken must be
' called for each source row first: it fills the Token table and, in parallel, the Request
' collection. Associate then flags tokens that satisfy a request, and Clean keeps only those.
' Callers read the result through getTokenDataTable and pass each row to WriteTokenInForm, which
' loads the purchase and appointment and inserts one grid line at the top.
Option Compare Text

Public Class AccorpaAcquistiHelper
    ''' <summary>
    ''' Each row is one unit to bill: treatment, promotion (0 when none), appointment, purchase, the
    ''' caller's element number, and whether a request has claimed it.
    ''' </summary>
    Protected Token As DataTable = Nothing
    ''' <summary>
    ''' Holds Integer pairs of {treatment id, promo id or 0}, one per AddToken call, in call order.
    ''' </summary>
    Protected Request As Collection = Nothing
    Public Sub New()
        Token = GetNewDataTable()
        Request = New Collection()
    End Sub
    Private Function GetNewDataTable() As DataTable
        Dim dt = New DataTable()
        dt.Columns.Add("id_tr", GetType(Integer))
        dt.Columns.Add("id_pr", GetType(Integer))
        dt.Columns.Add("id_app", GetType(Integer))
        dt.Columns.Add("id_acq", GetType(Integer))
        dt.Columns.Add("n_el", GetType(Integer))
        dt.Columns.Add("ass", GetType(Boolean))
        Return dt
    End Function
    Public Function getTokenDataTable() As DataTable
        Return Token
    End Function
    ''' <summary>
    ''' Each request claims at most one unclaimed token. Candidates come from Select, which returns
    ''' an array, so setting "ass" inside the loop does not disturb the iteration. Promo tokens sort
    ''' first, then lower element numbers. A request with promo 0 accepts any promo value. For
    ''' example, with request {5,0} and tokens (tr 5, pr 9, n_el 1) and (tr 5, pr 0, n_el 2), the
    ''' promo token is claimed.
    ''' </summary>
    Public Sub Associate()
        For Each pair As Integer() In Request
            For Each r As DataRow In Token.Select("ass='false'", "id_pr DESC, n_el ASC")
                If pair(0) = r("id_tr") Then
                    ' could be promo
                    If pair(1) > 0 Then
                        If pair(1) <> r("id_pr") Then
                            ' Continues the inner token loop, so the next candidate is tried when
                            ' the promotion differs.
                            Continue For
                        End If
                    End If
                    r("ass") = True
                    Exit For
                End If
            Next
        Next
    End Sub
    Public Sub AddToken(data As DataRow, nElement As Integer)
        ' A promotion expands into one token for each unit of each linked item that is not a
        ' product. A linked row with Qta 3 adds three identical tokens.
        If IsNumeric(data("idPromo")) AndAlso data("idPromo") > 0 Then
            Dim pb = New Promo().ProdottiCollegati(data("idPromo"))
            For Each r As DataRow In pb.Rows
                If r("Prodotto") Then Continue For
                For i As Integer = 0 To r("Qta") - 1
                    Token.Rows.Add(r("ID_Oggetto"),
                                   data("idPromo"), data("idApp"), data("ID"), nElement, False)
                Next
            Next
        Else
            Token.Rows.Add(data("Trattamento"),
                           0, data("idApp"), data("ID"), nElement, False)
        End If
        ' The pair is recorded even when the promotion produced no tokens. A numeric idPromo of 0
        ' or less is stored as-is, and Associate treats it like "no promo".
        Request.Add(New Integer() {data("Trattamento"), If(IsNumeric(data("idPromo")), data("idPromo"), 0)})
    End Sub
    Public Sub Clean()
        ' Clone copies only the schema, so the new table starts empty and receives the claimed
        ' rows alone.
        Dim nDT = Token.Clone()
        For Each d As DataRow In Token.Rows
            If d("ass") Then nDT.Rows.Add(d.ItemArray)
        Next
        Token = nDT
    End Sub
    Public Sub WriteTokenInForm(tRow As DataRow)
        With NuovaFattura
            With .Acq
                .LoadFromID(tRow("id_acq"))
            End With
            With .app
                .CaricaDati(tRow("id_app"))
            End With
            With .TrattamentoCaricatoDaNotifica
                .Add(tRow("id_tr"))
            End With
            .Acq.Provvisorio = False
            .app.Provvisorio = False
            .ClienteCombo.SelectedValue = .Acq.Cliente.ID
            ' The condition holds whenever at least one of the two modules is enabled.
            If Not (LockPremium.moduloIncentivi = False And LockPremium.moduloAnalisiIncassi = False) OrElse LockPremium.moduloAnalisiIncassi = True Then
                .vendutodaComboBox.SelectedValue = .app.Operatrice.ID
            End If

            Dim warning = My.Resources.nuovafattura_37
            Dim warningAmount = My.Resources.nuovafattura_36

            .DataGridView1.Columns("assInc").HeaderCell.ToolTipText = "Spuntando questa opzione l'incasso della linea non si associerà a nessun appuntamento"

            ' Inserts one row at index 0. Every later cell write targets that row, so the newest
            ' token always appears at the top of the grid.
            .DataGridView1.Rows.Insert(0, 1)
            Dim ele = CType(.DataGridView1.Rows(0).Cells("SEL"), DataGridViewButtonCell)
            ' Lets the button show the cell's own Value, which is set later to a different
            ' resource text for promotions and treatments.
            ele.UseColumnTextForButtonValue = False
            .DataGridView1("idAcq", 0).Value = tRow("id_acq")
            .DataGridView1("idApp", 0).Value = tRow("id_app")
            .DataGridView1("percivacol", 0).Value = PercIVA
            .DataGridView1("Prod", 0).Value = False
            If tRow("id_pr") > 0 Then
                Dim pr = New Promo
                pr.CaricaDati(tRow("id_pr"))


                .DataGridView1("Trattamento", 0).Value = False
                .DataGridView1("Promo", 0).Value = True
                .DataGridView1("ID", 0).Value = tRow("id_pr")

                .DataGridView1("idTr", 0).Value = tRow("id_tr")
                .DataGridView1("idPr", 0).Value = tRow("id_pr")


                .DataGridView1("Descrizione", 0).Value = pr.Nome

                ' The list price gets VAT added and is rounded to 2 decimals. For example, Prezzo
                ' 100 with PercIVA 22 gives 100 + 2200/100 = 122.
                .DataGridView1("Prezzo", 0).Value = Math.Round(pr.Prezzo + (pr.Prezzo * PercIVA) / 100, 2)
                .DataGridView1("prezzoListino", 0).Value = .DataGridView1("Prezzo", 0).Value
                .DataGridView1("scontomax", 0).Value = pr.scontomax
                .DataGridView1("PrezzoTot", 0).Value = Math.Round(pr.Prezzo + (pr.Prezzo * PercIVA) / 100, 2)
                .DataGridView1("SEL", 0).Value = My.Resources.nuovafattura_41

            Else
                .DataGridView1("scontospec", 0).Value = False
                .DataGridView1("Promo", 0).Value = False
                .DataGridView1("Trattamento", 0).Value = True
                .DataGridView1("ID", 0).Value = tRow("id_tr")

                Dim t = New Trattamento
                t.CaricaDati(tRow("id_tr"))
                ' A treatment scontoMax of 100 defers to its category's limit, using the lazily
                ' cached category table. It falls back to the treatment value when no category
                ' matches.
                If t.scontoMax = 100 Then
                    If IsNothing(dtPublic._dtCategoriePublic) Then
                        dtPublic._dtCategoriePublic = New CategoriaTrattamento().DT("")
                    End If
                    Dim cat As DataRow() = dtPublic._dtCategoriePublic.Select("ID='" & t.Categoria & "'")
                    If cat.Length > 0 Then
                        .DataGridView1("scontomax", 0).Value = cat(0)("scontomax")
                    Else
                        .DataGridView1("scontomax", 0).Value = t.scontoMax
                    End If
                Else
                    .DataGridView1("scontomax", 0).Value = t.scontoMax
                End If

                .DataGridView1("idTr", 0).Value = ""
                .DataGridView1("idPr", 0).Value = ""

                .DataGridView1("Descrizione", 0).Value = t.Nome

                .DataGridView1("Prezzo", 0).Value = Math.Round(t.Prezzo + (t.Prezzo * PercIVA) / 100, 2)
                .DataGridView1("prezzoListino", 0).Value = .DataGridView1("Prezzo", 0).Value
                ' With the fixed-client-discount module on, a client whose scontoType is 1 and who
                ' has a fixed price for this treatment overrides Prezzo (already copied to
                ' prezzoListino above) and is flagged scontospec.
                If LockPremium.moduloScontoFissoCliente Then
                    If IsNothing(dtPublic._dtClientiPublic) Then
                        dtPublic._dtClientiPublic = New Cliente With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDTconEliminati("main")
                    End If
                    Dim cliente = New Cliente
                    Dim ddd = dtPublic._dtClientiPublic.Select("ID='" & .ClienteCombo.SelectedValue & "'")
                    If ddd.Length > 0 Then cliente.CaricaDati(ddd(0))
                    If cliente.scontoType = 1 Then
                        Dim dtScontiFissi As DataTable = New scontoCliente().returnDTcliente(.ClienteCombo.SelectedValue)
                        Dim dd = dtScontiFissi.Select("trattamento='" & t.ID.ToString & "'")
                        If dd.Length > 0 Then
                            .DataGridView1("Prezzo", 0).Value = dd(0)("prezzo")
                            .DataGridView1("scontospec", 0).Value = True
                            .scontoWarLabel.Visible = True
                        End If
                    End If
                End If
                ' Copied after any fixed-price override, so the line total reflects the discounted
                ' price.
                .DataGridView1("PrezzoTot", 0).Value = .DataGridView1("Prezzo", 0).Value
                .DataGridView1("SEL", 0).Value = My.Resources.nuovafattura_42
            End If
            .DataGridView1("assInc", 0).Value = True
            .DataGridView1("assInc", 0).ToolTipText = "Spuntando questa opzione l'incasso della linea non si associerà a nessun appuntamento"
            ' The edit is committed before AggiornaTotali so that the totals read the new row's
            ' values.
            .DataGridView1.EndEdit()
            .AggiornaTotali(False)
            .ClienteCombo_SelectedIndexChanged()
            If LockPremium.moduloRegali Then .RegalatoGroupBox.Visible = False
        End With
    End Sub
End Class
