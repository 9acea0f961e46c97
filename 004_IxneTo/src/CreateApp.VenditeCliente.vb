' Handles the customer-sales side of the appointment form: it recomputes a discounted total when
' the promo or discount changes, and notes in TextBox1 when the chosen customer has a
' BorsellinoVirtuale record. VisualizzaVenditeFaster loads a customer's purchase rows and folds
' payment rows into their parent purchase. It attaches appointment data, hides rows covered by a
' promo's bundled items or dated too late, and returns an unformatted DataGridView. formatta and
' AccorpaAcquisto both expect that grid's column set. The remaining handlers keep the customer,
' animal and treatment combos in step, and Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text

Partial Public Class CreateApp
    Inherits System.Windows.Forms.Form

    Private Sub scontoBorsellino() Handles PromoComboBox.SelectionChangeCommitted, NumericUpDown1.ValueChanged
        ' Does nothing unless the moduloBorsellinoY flag is on.
        If LockPremium.moduloBorsellinoY = False Then Exit Sub

        ' Starts from the treatment's gross price: a net Prezzo of 50 with PercIVA 22 gives 50 +
        ' 11 = 61.
        Dim prezzo As Decimal = TrattamentoInCombo.Prezzo + (TrattamentoInCombo.Prezzo * PercIVA / 100)

        ' A positive value means a promo is selected; a promo whose Prezzo is 0 leaves the
        ' treatment price in place.
        If PromoComboBox.SelectedValue > 0 Then
            Dim pp As New Promo
            pp.CaricaDati(PromoComboBox.SelectedValue)
            If pp.Prezzo > 0 Then
                ' The VAT is rounded to 3 decimals before the sum is rounded to 2: a promo price
                ' of 10 at 22% gives 10 + 2.2 = 12.2.
                prezzo = Math.Round(pp.Prezzo + Math.Round(pp.Prezzo * (PercIVA / 100), 3), 2)
            End If
        End If

        ' NumericUpDown1 supplies the discount passed to CalcolaSconto, and the rounded result is
        ' kept in totBorsellino as well as shown in TotaleLabel.
        totBorsellino = Math.Round(CalcoliPercentuali.CalcolaSconto(prezzo, NumericUpDown1.Value), 2)
        TotaleLabel.Text = totBorsellino & SimboloValuta
    End Sub

    Private Sub visualizzaBorsellinoInNote() Handles ClienteCombo.SelectedIndexChanged
        If LockPremium.moduloBorsellinoX = False Then Exit Sub

        ' Index 0 is treated like no selection, so the note is cleared.
        If ClienteCombo.SelectedIndex <= 0 Then
            TextBox1.Text = ""
            Exit Sub
        End If

        Dim bb As New BorsellinoVirtuale
        If bb.exist(ClienteCombo.SelectedValue) Then
            ' ChrW(160) is a non-breaking space, so the last two words never wrap apart.
            TextBox1.Text = "Per questo cliente è presente un borsellino" & ChrW(160) & "virtuale"
        Else
            TextBox1.Text = ""
        End If
    End Sub

    Friend Function VisualizzaVenditeFaster(idCl As Integer, Optional ancheFuturi As Boolean = False, Optional dataRif As Object = Nothing) As DataGridView
        ' On any exception the error goes to Stack.CatchError and the function returns Nothing, so
        ' callers must handle a missing grid.
        Try
            Dim datagridview1 As New DataGridView

            datagridview1.Columns.Clear()

            Dim strAggiuntiva As String = ""
            ' This three-part test appears three times in the function: the FrienPay module is on,
            ' the user is not an administrator, and visFriendPay is off. When it holds,
            ' 'Prenotazioni' payments are left out of the query.
            If LockPremium.moduloFrienPay = True _
                        AndAlso UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore _
                        AndAlso Not UtenteLoggato.visFriendPay Then

                strAggiuntiva = " AND Acq.Pagamento <> 'Prenotazioni' "
            End If
            Dim dt As DataTable = (New Acq).ReturnDTClienteAcquisti(idCl, True, strAggiuntiva, True)

            If LockPremium.moduloFrienPay = True _
                        AndAlso UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore _
                        AndAlso Not UtenteLoggato.visFriendPay Then
                ' Rows with a non-empty idAcq are payments toward that purchase, so each row's
                ' Totale is replaced by returnSaldoFake of its parent purchase (or of its own ID).
                ' Saldo is then that value minus the row's Versato.
                For Each row As DataRow In dt.Rows
                    Dim id As Integer = row("ID")
                    If Not IsDBNull(row("idAcq")) AndAlso row("idAcq") <> "" Then
                        id = row("idAcq")
                    End If

                    Dim saldofake As Decimal = (New Acq).returnSaldoFake(id)

                    row("Totale") = saldofake
                    row("Saldo") = saldofake - row("Versato")
                Next
            End If

            Dim dtVis As DataTable
            ' Rows with no idAcq are purchases, and only the provisional ones are copied. Clone
            ' copies the structure without rows, and the added helper columns start as DBNull
            ' until the loops below fill them.
            Dim dtp() As DataRow = dt.Select("idAcq IS NULL or idAcq=''")
            dtVis = dt.Clone
            dtVis.Columns.Add("hide", GetType(Boolean))
            dtVis.Columns.Add("idPromo", GetType(String))
            dtVis.Columns.Add("dad", GetType(Boolean))
            dtVis.Columns.Add("idApp")
            dtVis.Columns.Add("Trattamento")
            dtVis.Columns.Add("DataApp", GetType(Date))
            For Each dr As DataRow In dtp
                If dr("Provvisorio") Then dtVis.ImportRow(dr)
            Next

            If LockPremium.moduloFrienPay = True _
                        AndAlso UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore _
                        AndAlso Not UtenteLoggato.visFriendPay Then
                For Each rowp As DataRow In dtVis.Rows
                    ' Purchases whose total is zero are hidden from the grid.
                    If rowp("Totale") = 0 Then
                        rowp("hide") = True
                        rowp("dad") = False
                    Else
                        Dim iVers As Decimal = 0
                        Dim iSald As Decimal = rowp("Totale")
                        For Each row As DataRow In dt.Rows
                            If row("Pagamento") = "Prenotazioni" Then
                                Continue For
                            End If
                            ' Versato is rebuilt from the purchase row itself plus every payment
                            ' row pointing to it, skipping Prenotazioni. Totale 100, own Versato
                            ' 20 and one payment of 30 give Versato 50 and Saldo 50.
                            If rowp("ID").ToString = row("idAcq").ToString OrElse rowp("ID") = row("ID") Then
                                iVers += row("Versato")
                                iSald -= row("Versato")
                            End If
                        Next
                        rowp("Versato") = iVers
                        rowp("Saldo") = iSald
                        rowp("hide") = False
                        rowp("dad") = False
                        rowp("idPromo") = ""
                    End If
                Next
            Else
                ' Here the purchase keeps its own Versato and Saldo, and each linked payment row
                ' is added on top: own Versato 20, Saldo 80 and a payment of 30 give 50 and 50.
                For Each rowp As DataRow In dtVis.Rows
                    For Each row As DataRow In dt.Rows
                        If rowp("ID").ToString = row("idAcq").ToString Then
                            rowp("Versato") += row("Versato")
                            rowp("Saldo") -= row("Versato")
                        End If
                    Next
                    rowp("hide") = False
                    rowp("dad") = False
                    rowp("idPromo") = ""
                Next
            End If

            For Each rowp As DataRow In dtVis.Rows
                'Vedo se esiste un appuntamento
                If IsNothing(dtPublic._dtAppPublic) Then dtPublic._dtAppPublic = (New Appuntamento).AppuntamentiDT("")
                ' The filter keeps appointments whose ID_Acq is this purchase and whose idApp
                ' equals their own ID; only the first match is used.
                Dim dtapp() As DataRow = dtPublic._dtAppPublic.Select(
                                                   "ID_Acq='" & rowp("ID") _
                                                    & "' And idApp=ID")

                If dtapp.Length = 0 Then Continue For
                ' A promo id of 0 is stored as an empty string, so the bundle loop below treats
                ' the row as having no promo.
                If dtapp(0)("idPromo") = 0 Then
                    rowp("idPromo") = ""
                    rowp("idApp") = dtapp(0)("idApp")
                    rowp("Trattamento") = dtapp(0)("Trattamento")
                Else
                    rowp("idPromo") = dtapp(0)("idPromo")
                    rowp("idApp") = dtapp(0)("idApp")
                    rowp("Trattamento") = dtapp(0)("Trattamento")
                End If
                rowp("DataApp") = dtapp(0)("Data")
            Next
            For Each rowp As DataRow In dtVis.Rows
                If Not CBool(rowp("Provvisorio")) Then Continue For
                Dim idPromo As String = If(IsDBNull(rowp("idPromo")), "", rowp("idPromo"))
                ' Each promo row is processed once; setting dad to True stops it being processed
                ' again, and stops it being hidden as a sibling of the same promo.
                If idPromo <> "" _
                    AndAlso Not rowp("hide") _
                    AndAlso Not rowp("dad") Then

                    rowp("dad") = True
                    ' For every non-product item linked to the promo with quantity Qta, up to Qta
                    ' - 1 other visible rows of the same promo are hidden. This happens when their
                    ' purchase's BLOG matches the item's ID_Oggetto.
                    Dim dt2 As DataTable = (New Promo With {.Centro = CentroUtente}).ProdottiCollegati(rowp("idPromo"))
                    For Each row As DataRow In dt2.Rows
                        If row("Prodotto") = True Then
                            Continue For
                        End If
                        ' With Qta 3 the loop runs twice and can hide two sibling rows; with Qta 1
                        ' it runs zero times.
                        Dim iiii As Integer = row("Qta") - 1
                        For ii = 1 To iiii
                            For Each rowp2 As DataRow In dtVis.Rows
                                If rowp2("Provvisorio") = False Then Continue For
                                ' The promo row itself is never hidden by its own bundle.
                                If rowp2("ID") = rowp("ID") Then Continue For
                                Dim idpr As String = If(IsDBNull(rowp2("idPromo")), "", rowp2("idPromo"))
                                If idpr <> idPromo Then Continue For
                                If rowp2("hide") = True Then Continue For
                                If rowp2("dad") = True Then Continue For
                                Dim acq As New Acquisto
                                Dim dtam As DataTable = acq.ReturnDTAcquistiDatoAcq(rowp2("ID"))
                                ' Only the first row returned for the purchase is read; an empty
                                ' result would throw and end in the Catch.
                                Dim rowam As DataRow = dtam.Rows(0)
                                If row("ID_Oggetto") = rowam("BLOG") Then
                                    rowp2("hide") = True
                                    rowp2("dad") = False
                                    ' Exit For leaves only the scan over dtVis, so each pass of ii
                                    ' hides at most one row.
                                    Exit For
                                End If
                            Next
                        Next
                    Next

                End If
            Next

            ' Unless ancheFuturi is set, appointments later than dataRif, or than today when
            ' dataRif is Nothing, are hidden. Dates are compared by day only, and rows without an
            ' appointment stay visible.
            If ancheFuturi = False Then
                For Each rowp As DataRow In dtVis.Rows
                    If Not IsDBNull(rowp("DataApp")) Then
                        If IsNothing(dataRif) Then
                            If CDate(rowp("DataApp")).Date > Today.Date Then 'separo gli appuntamenti
                                rowp("hide") = True
                            End If
                        Else
                            If CDate(rowp("DataApp")).Date > CDate(dataRif).Date Then 'separo gli appuntamenti
                                rowp("hide") = True
                            End If
                        End If
                    End If
                Next
            End If
            ' The visible rows are copied into a fresh clone, so the grid's DataSource holds only
            ' rows whose hide flag is False.
            Dim dv As DataTable = dtVis.Clone
            For Each ra In dtVis.Select("Hide='False'")
                dv.ImportRow(ra)
            Next
            datagridview1.DataSource = dv

            Return datagridview1

        Catch exx As Exception
            Stack.CatchError(exx, Nothing, "")
        End Try
    End Function

    Private Sub formatta(datagridview1 As DataGridView)

        ' Every column name below must exist in the grid's source, or the indexer throws. The
        ' names match the table built by VisualizzaVenditeFaster.
        datagridview1.Columns("ID").Visible = False
        datagridview1.Columns("ID_Cliente").Visible = False
        datagridview1.Columns("Pagato").Visible = False
        datagridview1.Columns("Sconto").Visible = False
        datagridview1.Columns("Pagamento").Visible = False
        datagridview1.Columns("Note").Visible = False
        datagridview1.Columns("IVA").Visible = False
        datagridview1.Columns("Provvisorio").Visible = False
        datagridview1.Columns("idAcq").Visible = False
        datagridview1.Columns("Data").Visible = False
        datagridview1.Columns("idPromo").Visible = False
        datagridview1.Columns("hide").Visible = False
        datagridview1.Columns("dad").Visible = False
        datagridview1.Columns("idApp").Visible = False
        datagridview1.Columns("Trattamento").Visible = False
        datagridview1.Columns("DataApp").Visible = False

        ' SimboloValuta is appended to the format string, so amounts show as, for example, 12.20
        ' followed by the currency symbol.
        datagridview1.Columns("Totale").DefaultCellStyle.Format = "0.00" & SimboloValuta
        datagridview1.Columns("Versato").DefaultCellStyle.Format = "0.00" & SimboloValuta
        datagridview1.Columns("Saldo").DefaultCellStyle.Format = "0.00" & SimboloValuta
        ' The Data column is hidden above but still gets a format, width and header.
        datagridview1.Columns("Data").DefaultCellStyle.Format = "d"

        datagridview1.Columns("Acquisto").DisplayIndex = 2
        datagridview1.Columns("Acquisto").FillWeight = 80
        datagridview1.Columns("Data").FillWeight = 50
        datagridview1.Columns("Totale").FillWeight = 50
        datagridview1.Columns("Versato").FillWeight = 50
        datagridview1.Columns("Saldo").FillWeight = 50

        ' Header texts come from resources, so the grid follows the localized strings.
        Dim data As String = My.Resources.createapp_43
        Dim acquisto As String = My.Resources.createapp_44
        Dim totale As String = My.Resources.createapp_45
        Dim versato As String = My.Resources.createapp_46
        Dim saldo As String = My.Resources.createapp_47

        datagridview1.Columns("Data").HeaderText = data 'data
        datagridview1.Columns("Acquisto").HeaderText = acquisto 'acquisto
        datagridview1.Columns("Totale").HeaderText = totale 'totale
        datagridview1.Columns("Versato").HeaderText = versato 'versato
        datagridview1.Columns("Saldo").HeaderText = saldo 'saldo

        datagridview1.ClearSelection()
    End Sub

    Public Sub AccorpaAcquisto(idCl As Integer, ByRef datagridview1 As DataGridView)
        ' Any open NuovaFattura is closed first, so the merge always starts on a fresh form set to
        ' edit and accorpa mode.
        FunzioniFormMDI.VerificaEChiudiFormAperto("NuovaFattura")
        FunzioniFormMDI.ApriForm(NuovaFattura, Home)
        With NuovaFattura
            .edit = True
            .accorpa = True
            ._compilaGrid = True
        End With

        Dim accorpaAcquistiHelper As New AccorpaAcquistiHelper()
        Dim counter As Integer = 1

        ' The DataSource is read late-bound and must be a DataTable. Only provisional rows of this
        ' customer that have an appointment become tokens, numbered 1, 2, 3 in grid order.
        For Each row As DataRow In datagridview1.DataSource.Rows
            If Not row("Provvisorio") Then Continue For
            If row("ID_Cliente") <> idCl Then Continue For
            If IsDBNull(row("idApp")) Then Continue For

            Call accorpaAcquistiHelper.AddToken(row, counter)
            counter += 1
        Next

        ' Associate and Clean run before the token table is read, and the rows are written to the
        ' form from that processed table.
        accorpaAcquistiHelper.Associate()
        accorpaAcquistiHelper.Clean()
        Dim tokenDataTable As DataTable = accorpaAcquistiHelper.getTokenDataTable()

        Dim numelusati As New List(Of String)

        For Each row As DataRow In tokenDataTable.Rows
            Dim n_el As String = row("n_el")
            ' Only the first token row for each n_el value is written to the form; later rows
            ' sharing it are skipped.
            If numelusati.Contains(n_el) Then Continue For
            Call accorpaAcquistiHelper.WriteTokenInForm(row)
            numelusati.Add(n_el)
        Next
    End Sub

    Private Sub visVendutoButton_Click(sender As Object, e As EventArgs) Handles visVendutoButton.Click
        If ClienteCombo.SelectedIndex <= 0 Then
            Exit Sub
        End If

        ' An open GiacenzaCliente is closed so it reopens for the newly selected customer.
        If FunzioniFormMDI.VerificaFormAperto("GiacenzaCliente") Then
            GiacenzaCliente.Close()
        End If
        FunzioniFormMDI.ApriForm(GiacenzaCliente, Home)
        GiacenzaCliente.loadFormComplete = True

        GiacenzaCliente._clienteCaricato = New Cliente With {.ID = ClienteCombo.SelectedValue}
        ' The Cliente objects passed here carry only the ID.
        GiacenzaCliente.DataGridView2_CellClick(New Cliente With {.ID = ClienteCombo.SelectedValue})
    End Sub

    Private Sub animalComboBox_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles animalComboBox.SelectedIndexChanged
        If IsNothing(animalComboBox.SelectedIndex) Then Exit Sub
        ' No animal selected resets the customer combo to its first entry.
        If animalComboBox.SelectedIndex <= 0 Then
            ClienteCombo.SelectedIndex = 0
            Exit Sub
        End If
        ' Selecting the owner changes ClienteCombo, which raises its SelectedIndexChanged and so
        ' runs visualizzaBorsellinoInNote when the index actually changes.
        Dim rw() As DataRow = dtanimali.Select("id ='" & animalComboBox.SelectedValue & "'")
        If rw.Length > 0 Then
            ClienteCombo.SelectedValue = rw(0)("id_cliente")
        Else
            ClienteCombo.SelectedIndex = 0
        End If


    End Sub

    Private Sub TrattamentoCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TrattamentoCombo.SelectedIndexChanged
        If IsNothing(TrattamentoCombo.SelectedIndex) Then Exit Sub
        ' The animal combo is reloaded only for a numeric treatment value and only when the
        ' software destination is Toilettatura.
        If IsNumeric(TrattamentoCombo.SelectedValue) Then
            If IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Toilettatura Then
                caricaAnimaliInCombo(animalComboBox, TrattamentoCombo.SelectedValue)
            End If
        End If
    End Sub

    Private Sub RegalaCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles RegalaCheckBox.CheckedChanged
        ' Checking the box hides GroupBox7, and unchecking it calls PreparaGrid.
        If RegalaCheckBox.Checked = True Then
            GroupBox7.Visible = False
        Else
            PreparaGrid()
        End If
    End Sub

End Class
