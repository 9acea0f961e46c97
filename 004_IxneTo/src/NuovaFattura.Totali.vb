' Keeps the invoice form's customer-dependent options, grid rows and payable total in step.
' Choosing a customer loads that customer's data and toggles the fiscal-code print option. When
' the borsellino module is on, it also shows the remaining balance and may pick a payment method
' from the customer's valid rows. Grid edits and double-clicks normalize price, quantity and
' discount, recompute the row total and VAT text, then call AggiornaTotali. AggiornaTotali writes
' the whole amount to TotaleText and the cents to EuroText, and can read them back. Option Compare
' Text makes string comparisons such as the "it" culture check case-insensitive.
Option Compare Text

Imports FatturaElettronica

Partial Public Class NuovaFattura
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Bound to two ClienteCombo events, so one selection can run this body twice. Each run first
    ''' hides and unchecks the fiscal-code box, so an earlier customer's option cannot survive an
    ''' early return.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClienteCombo.SelectionChangeCommitted, ClienteCombo.SelectedValueChanged

        cfCheckBox.Visible = False
        cfCheckBox.Checked = False
        ' Nothing is loaded until the form has finished showing, and nothing is loaded while
        ' SelectedValue is not numeric.
        If Not formShownComplete Then
            Return
        End If

        If Not IsNumeric(ClienteCombo.SelectedValue) Then
            Return
        End If

        x.Centro = CentroUtente
        x.CaricaDati(ClienteCombo.SelectedValue)

        ' These controls are only disabled here and never re-enabled, even if a later customer
        ' fails the condition.
        If LockPremium.moduloFatturazioneElettronica AndAlso _fattEleState Then
            RadioButton2.Enabled = False
            InserisciGroupBox.Enabled = False
        End If

        ' SelectedIndex > 0 means the first combo entry never offers the fiscal-code option.
        If LockPremium.StampaScontrinoFiscale AndAlso ClienteCombo.SelectedIndex > 0 AndAlso x.CF <> String.Empty Then
            cfCheckBox.Visible = True
            cfCheckBox.Text = "Stampa CF: " + x.CF
        End If

        If (LockPremium.moduloBorsellinoX) Then
            Dim borsellinoVirtuale As New BorsellinoVirtuale
            If (borsellinoVirtuale.exist(ClienteCombo.SelectedValue)) Then
                BorsellinoLabel.Text = "Borsellino: " & FormatNumber(borsellinoVirtuale.returnTotaleBorselliniRimanente(ClienteCombo.SelectedValue), 2) & " " & SimboloValuta
                If LockPremium.PrimaNota Then
                    ' A Decimal set to Nothing is 0. If either text box is not numeric, the amount
                    ' stays 0, so the next check passes and the first row with a non-negative
                    ' amount is chosen.
                    Dim importoClienteTotale As Decimal = Nothing
                    If (IsNumeric(TotaleText.Text) And IsNumeric(EuroText.Text)) Then
                        ' TotaleText holds whole units and EuroText holds cents, so "12" and "50"
                        ' give 12.50.
                        importoClienteTotale = Math.Round(CDec(TotaleText.Text) + (CDec(EuroText.Text) * 0.01), 2)
                    End If
                    If importoClienteTotale <= borsellinoVirtuale.returnTotaleBorselliniRimanente(ClienteCombo.SelectedValue) Then
                        Dim sommaTotBusta As Decimal
                        ' Running sum of the valid rows until it covers the invoice total. For
                        ' amounts 5 then 10 against 12.50, the sum is 5 and then 15, so the second
                        ' row's payment method is selected.
                        For Each riga As DataRow In borsellinoVirtuale.returnDTClienteValidi(ClienteCombo.SelectedValue).Rows
                            sommaTotBusta += riga("amount")
                            If sommaTotBusta >= importoClienteTotale Then
                                ' A row with an empty payment method leaves the combo as it was.
                                If riga("pagamento") <> "" Then
                                    PagamentoCombo.SelectedItem = riga("pagamento")
                                End If
                                Exit For
                            End If
                        Next
                    End If
                End If

                BorsellinoLabel.Visible = True
                BorsellinoCheck.Visible = True
                BorsellinoCheck.Checked = True
                ' Runs after the loop, so this is the last write to PagamentoCombo in this branch.
                PagamentoCombo.Text = "Borsellino virtuale"
            Else 'sto scambiando cliente in new fattura e il nuovo cliente non ha borselliniX
                BorsellinoLabel.Text = ""
                BorsellinoLabel.Visible = False
                BorsellinoCheck.Visible = False
                BorsellinoCheck.Checked = False
                PagamentoCombo.SelectedIndex = 0
            End If
        End If


    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim sommariga As Decimal
        ' The last grid row is never normalized or recalculated.
        If e.RowIndex = DataGridView1.RowCount - 1 Then
            Exit Sub
        End If

        'scrive solo valori numerici e decimali
        If e.ColumnIndex = Me.DataGridView1.Columns("Prezzo").Index Then
            ' Passing the value through a Decimal stores a numeric value instead of the typed
            ' text. Anything non-numeric becomes 0.
            If IsNumeric(DataGridView1.CurrentCell.Value) Then
                Dim x As Decimal = DataGridView1.CurrentCell.Value
                DataGridView1.CurrentCell.Value = x
            Else
                DataGridView1.CurrentCell.Value = 0
            End If
            'scrive solo valori numerici
        ElseIf e.ColumnIndex = Me.DataGridView1.Columns("Quantità").Index Then
            ' A non-numeric quantity becomes 1. Numeric quantities are kept as typed, without
            ' rounding.
            If Not IsNumeric(DataGridView1.CurrentCell.Value) Then
                DataGridView1.CurrentCell.Value = 1
            End If
        ElseIf e.ColumnIndex = Me.DataGridView1.Columns("Sconto").Index Then
            ' Accepted discounts are above 0 and up to 100. Any other value, including 0 and
            ' negatives, becomes 0 and unlocks Prezzo. A valid discount is rounded to two
            ' decimals, and Prezzo is reset to prezzoListino when that is non-zero and then
            ' locked, so the discount always applies to that price.
            If Not ((IsNumeric(DataGridView1.CurrentCell.Value)) AndAlso ((CDec(DataGridView1.CurrentCell.Value) <= 100) AndAlso (CDec(DataGridView1.CurrentCell.Value) > 0))) Then
                DataGridView1.CurrentCell.Value = 0
                Me.DataGridView1.Item("Prezzo", e.RowIndex).ReadOnly = False
            Else
                Dim x As Decimal = Math.Round(CDec(DataGridView1.CurrentCell.Value), 2)
                DataGridView1.CurrentCell.Value = x
                'Prezzo deve portare il prezzo listino

                DataGridView1.Item("Prezzo", e.RowIndex).Value = If((Not DataGridView1.Item("prezzoListino", e.RowIndex).Value = 0), DataGridView1.Item("prezzoListino", e.RowIndex).Value, DataGridView1.Item("Prezzo", e.RowIndex).Value)
                Me.DataGridView1.Item("Prezzo", e.RowIndex).ReadOnly = True
            End If

        End If

        ' The edit is committed before the row values are read for the computation below.
        DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
        DataGridView1.EndEdit()

        ' Quantity is read from its displayed value. Prezzo 10 and Quantità 3 give 30, which is
        ' then discounted by Sconto.
        sommariga = DataGridView1.Item("Prezzo", e.RowIndex).Value * DataGridView1.Item("Quantità", e.RowIndex).FormattedValue
        'SCONTO
        DataGridView1.Item("PrezzoTot", e.RowIndex).Value = CalcoliPercentuali.CalcolaSconto(sommariga, DataGridView1.Item("Sconto", e.RowIndex).Value)

        ' Shows the VAT contained in the row total at the row's own rate, percivacol.
        DataGridView1.Item("Ivato", e.RowIndex).Value = "di cui " & FormatNumber(CalcoliPercentuali.CalcolaIvaDaTotale(DataGridView1.Item("PrezzoTot", e.RowIndex).Value, DataGridView1.Item("percivacol", e.RowIndex).Value), 2) & SimboloValuta & " " & My.Resources.sceglipromo_17 & " " & DataGridView1.Item("percivacol", e.RowIndex).Value.ToString & "%"

        'aggiornaTotali
        AggiornaTotali()

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        ' Empty branches ignore a missing event, the header row and column, and the last row.
        If IsNothing(e) Then
        ElseIf e.ColumnIndex < 0 Then
        ElseIf e.RowIndex < 0 Then
        ElseIf e.RowIndex = DataGridView1.RowCount - 1 Then
        Else
            Dim dgv As DataGridView = sender
            If dgv.Columns(e.ColumnIndex).Name = "PrezzoTot" Then
                ' Cancelling the InputBox returns an empty string, so nothing changes.
                Dim modificaPrezzoTot As String = InputBox("Inseriesci il nuovo valore del prezzo totale:", "Modifica prezzo totale")

                If (modificaPrezzoTot.Trim <> String.Empty AndAlso IsNumeric(modificaPrezzoTot.Trim)) Then
                    ' The price is reset to the list price before the discount is derived, so the
                    ' new discount is relative to that price.
                    DataGridView1.Item("Prezzo", e.RowIndex).Value = If((Not DataGridView1.Item("prezzoListino", e.RowIndex).Value = 0), DataGridView1.Item("prezzoListino", e.RowIndex).Value, DataGridView1.Item("Prezzo", e.RowIndex).Value)
                    Dim prezzoRiga As Decimal = DataGridView1.Item("Prezzo", e.RowIndex).Value * DataGridView1.Item("Quantità", e.RowIndex).FormattedValue
                    'SCONTO
                    Dim prezzoTotNew As Decimal = modificaPrezzoTot.Trim
                    ' Only totals not above the undiscounted amount are accepted, and higher ones
                    ' are ignored. With Prezzo 20 and Quantità 2 the amount is 40, and typing 30
                    ' gives 100 − 30·100/40 = 25% discount.
                    If prezzoTotNew <= prezzoRiga Then
                        Dim newSconto As Decimal = 100 - modificaPrezzoTot * 100 / prezzoRiga
                        ' Rounded to three decimals here but to two in CellEndEdit, so the
                        ' recomputed PrezzoTot can differ slightly from the typed value.
                        DataGridView1.Item("Sconto", e.RowIndex).Value = Math.Round((newSconto), 3)
                        DataGridView1.Item("PrezzoTot", e.RowIndex).Value = CalcoliPercentuali.CalcolaSconto(prezzoRiga, DataGridView1.Item("Sconto", e.RowIndex).Value)
                        DataGridView1.Item("Prezzo", e.RowIndex).ReadOnly = (If(DataGridView1.Item("Sconto", e.RowIndex).Value > 0, True, False))
                        'aggiornaTotali
                        AggiornaTotali()
                    End If
                End If
            End If
        End If

    End Sub

    'Sub aggiorna label imposta
    'che prende il PrezzoTot e calcola il totaleivsa
    'lo somma 
    'riscrive label
    Friend Sub AggiornaTotali(Optional ByVal validaTotaleScritto As Boolean = False)

        ' The grid total is treated as VAT-inclusive. The VAT at PercIVA is split out, and the net
        ' amount has VAT re-added at the same rate.
        Dim TotaleDegliArticoli As Decimal = Math.Round(SommaColonnaDGV(DataGridView1, "PrezzoTot"), 2)
        Dim ImpostaRiepilogoFattura As Decimal = Math.Round(CalcoliPercentuali.CalcolaIvaDaTotale(TotaleDegliArticoli, PercIVA), 3)
        Dim imponibileRiepilogaFattura As Decimal = Math.Round(TotaleDegliArticoli - ImpostaRiepilogoFattura, 3)

        ' A zero discount, so this only rounds the net amount.
        Dim TotaleDaPagare As Decimal = Math.Round(CalcoliPercentuali.CalcolaSconto(imponibileRiepilogaFattura, 0), 3)

        Dim Impostaecplanetario As Decimal = Math.Round(TotaleDaPagare * (PercIVA / 100), 3)

        ' This box shows the sum of the totiva column, not the VAT computed above.
        ImpostaText.Text = FormatNumber(Math.Round(SommaColonnaDGV(DataGridView1, "totiva"), 3), 2) & " " & SimboloValuta

        ' Only an Italian culture gets this wording. Every other culture uses _diCui.
        If System.Threading.Thread.CurrentThread.CurrentCulture.TwoLetterISOLanguageName = "it" Then
            ImpostaLabel.Text = "Di cui " & FormatNumber(Math.Round(Impostaecplanetario, 3), 2) & " " & SimboloValuta & " di IVA"
        Else
            ImpostaLabel.Text = _diCui & FormatNumber(Math.Round(Impostaecplanetario, 3), 2)
        End If

        ' Passing through FormatNumber rounds the total to two decimals.
        Dim TotaleConImposta As Decimal = FormatNumber(Math.Round(TotaleDaPagare + Impostaecplanetario, 3), 2)

        ' When asked, a typed total overrides the computed one. For example, "99" and "5" give
        ' 99.05.
        If validaTotaleScritto And TotaleText.Text <> "" And EuroText.Text <> "" Then

            Dim totaleRicalcolato As Decimal = Math.Round(CDbl(TotaleText.Text) + CDbl(EuroText.Text) * 0.01, 2)

            If TotaleConImposta <> totaleRicalcolato Then
                TotaleConImposta = totaleRicalcolato
            End If
        End If

        If LockPremium.moduloFrienPay Then
            TotaleConImposta = TotaleConImposta - importoPrenotazione
        End If

        ' A total made negative by the booking deduction is shown as 0.
        If TotaleConImposta < 0 Then
            TotaleConImposta = Nothing
        End If

        ' The total is split into whole units and cents. For 12.34, TotaleText gets 12 and
        ' EuroText gets 0.34/0.01, formatted as "34".
        TotaleText.Text = Int(TotaleConImposta)

        EuroText.Text = ((TotaleConImposta - Int(TotaleConImposta)) / 0.01).ToString("00")


    End Sub


    ''' <summary>
    ''' A non-numeric or empty invoice number becomes 1, and decimals are truncated, so "12.7"
    ''' becomes "12". Setting Text raises this event again, and that second pass sees a numeric
    ''' value.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FatturaText.TextChanged
        If Not IsNumeric(FatturaText.Text) Then
            FatturaText.Text = 1
        End If

        FatturaText.Text = Fix(FatturaText.Text)
    End Sub


End Class
