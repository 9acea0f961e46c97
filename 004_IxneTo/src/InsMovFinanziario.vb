' Records a financial movement entered in a form. ComboBox3 chooses the kind: a transfer between
' two financial accounts, an active operation or a passive operation.
' ComboBox3_SelectedIndexChanged reloads both account lists for that kind, may add a
' "Prenotazioni" row with value -1, relabels the form and calls VisualizzaImportoMax, which stores
' the spendable maximum in saldoGen. Button1_Click checks the inputs against that maximum, writes
' one or two Movimento records with AddToDB, then reads and rewrites each affected account's
' balance through the field x. Option Compare Text makes the account-name comparison in
' Button1_Click ignore case.
Option Compare Text

Public Class InsMovFinanziario

    ''' <summary>
    ''' Movimento instance shared by the form for every balance read and write: ReturnSaldo,
    ''' AggiornaSaldo and ReturnSaldoDatoPianoDeiContiFinanziari.
    ''' </summary>
    Dim x As New Movimento
    ''' <summary>
    ''' Highest amount allowed for the account selected in ComboBox1, as set by
    ''' VisualizzaImportoMax; it is 0 whenever the limit label is hidden.
    ''' </summary>
    Dim saldoGen As Decimal = 0
    Private Sub InsMovFinanziario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaInComboBox.CaricaPianoContiInComboBox(ComboBox1, Movimento.PianoConti.Conto_Finanziario, 0, True, True)
        Label3.Text = ModuloImpostazioni.SimboloValuta

        ' Index 0 is the transfer kind, so the form opens ready for a transfer.
        ComboBox3.SelectedIndex = 0
        ComboBox1.SelectedIndex = 0

        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly to load both account lists, the labels and the maximum.
        ComboBox3_SelectedIndexChanged()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If IsNumeric(TextBox1.Text) = False Then
            MsgBox("Attenzione il campo importo DEVE essere un numero!", MsgBoxStyle.Exclamation)
        Else
            ' Index 0 of either account list is rejected, so a real account must be picked in
            ' both.
            If (ComboBox1.SelectedIndex <= 0 Or ComboBox2.SelectedIndex <= 0 Or ComboBox3.SelectedIndex < 0) Then
                MsgBox("Attenzione: dati mancanti!", MsgBoxStyle.Exclamation)
            Else
                If ComboBox1.SelectedValue = ComboBox2.SelectedValue Then
                    MsgBox("Non è possibile selezionare lo stesso conto come conto di partenza e destinazione!", MsgBoxStyle.Exclamation)
                Else
                    If Trim(TextBox2.Text) = "" Then
                        MsgBox("Compilare prima il campo descrizione", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If

                    If Not (CDec(TextBox1.Text) > 0) Then
                        MsgBox("Il campo importo deve essere maggiore di 0", MsgBoxStyle.Exclamation)
                    Else
                        ' Because of Option Compare Text, names that differ only in case also
                        ' count as the same account here.
                        If ComboBox1.Text = ComboBox2.Text Then
                            MsgBox("I due conti non possono essere uguali!", MsgBoxStyle.Exclamation)
                        Else
                            Dim cartScalare As Integer 'tipo pagamento
                            ' Dots become commas before the implicit Decimal conversion, so
                            ' "12.50" is read as 12,50 under a culture that uses a comma as its
                            ' decimal separator.
                            Dim importo As Decimal = TextBox1.Text.Replace(".", ",")
                            ' Active operations (index 1) only add to the selected account, so
                            ' they skip the limit; saldoGen is 0 for them anyway.
                            If ComboBox3.SelectedIndex <> 1 Then
                                ' The limit includes its end point: with saldoGen 300, an amount
                                ' of 300 passes and 300.01 is refused.
                                If importo > saldoGen Then
                                    MsgBox("L'importo del movimento deve essere minore o uguale al massimo importo consentito!", MsgBoxStyle.Exclamation)
                                    Exit Sub
                                End If
                            End If

                            ' A transfer writes two records, an outflow on the source account and
                            ' an inflow on the destination account, and moves the amount between
                            ' their balances.
                            If ComboBox3.SelectedIndex = 0 Then
                                'Giroconto

                                'Sottrai
                                cartScalare = 1
                                ' Payment code from the account value: 6 gives 1, 7 gives 2 and
                                ' any other value gives 0. For example, account 12 gives 0.
                                If ComboBox1.SelectedValue = 7 Then
                                    cartScalare = 2
                                End If
                                If ComboBox1.SelectedValue <> 6 And ComboBox1.SelectedValue <> 7 Then
                                    cartScalare = 0
                                End If


                                Dim m As New Movimento(Movimento.TipoMovimento.Uscita, DateTimePicker1.Value.Date, ComboBox1.SelectedValue, TextBox2.Text, 0, importo, 0, 0, New Acquisto With {.ID = 0}, cartScalare, 0, 0, ComboBox1.SelectedValue, 0)
                                m.movFin = True
                                ' -1 is the "Prenotazioni" row added in
                                ' ComboBox3_SelectedIndexChanged. For it, Entrata and Uscita are
                                ' zeroed and the amount goes into Prenotazione, negated because
                                ' money leaves.
                                If ComboBox1.SelectedValue = -1 Then
                                    m.cf = -1
                                    m.pw = ComboBox2.SelectedValue
                                    m.Entrata = 0
                                    m.Uscita = 0
                                    m.Prenotazione = CDec(TextBox1.Text.Replace(".", ",")) * -1
                                End If
                                ' The record is saved first; the balance change below is a
                                ' separate read-modify-write.
                                m.AddToDB()

                                'aggiorna saldo
                                Dim vecchioSaldo As Decimal = x.ReturnSaldo(ComboBox1.SelectedValue)
                                ' The new balance is the old one minus the amount: 500 minus 120
                                ' gives 380.
                                x.AggiornaSaldo(vecchioSaldo - TextBox1.Text.Replace(".", ","), ComboBox1.SelectedValue)

                                'Aggiunti
                                cartScalare = 1
                                If ComboBox2.SelectedValue = 7 Then
                                    cartScalare = 2
                                End If
                                If ComboBox2.SelectedValue <> 6 And ComboBox2.SelectedValue <> 7 Then
                                    cartScalare = 0
                                End If

                                Dim n As New Movimento(Movimento.TipoMovimento.Entrata, DateTimePicker1.Value.Date, ComboBox2.SelectedValue, TextBox2.Text, importo, 0, 0, 0, New Acquisto With {.ID = 0}, cartScalare, 0, 0, ComboBox2.SelectedValue, 0)
                                n.movFin = True
                                ' The same reservation handling as for the source, with a positive
                                ' Prenotazione because money arrives.
                                If ComboBox2.SelectedValue = -1 Then
                                    n.cf = -1
                                    n.pw = ComboBox1.SelectedValue
                                    n.Entrata = 0
                                    n.Uscita = 0
                                    n.Prenotazione = TextBox1.Text.Replace(".", ",")
                                End If
                                n.AddToDB()

                                'aggiorna saldo
                                vecchioSaldo = x.ReturnSaldo(ComboBox2.SelectedValue)
                                ' The destination balance grows by the same amount, so the two
                                ' balances together stay unchanged.
                                x.AggiornaSaldo(vecchioSaldo + TextBox1.Text.Replace(".", ","), ComboBox2.SelectedValue)

                            ElseIf ComboBox3.SelectedIndex = 1 Then
                                'movimento attivo

                                Dim cartScalare1 As Integer = 1 'tipo pagamento

                                If ComboBox1.SelectedValue = 7 Then
                                    cartScalare1 = 2
                                End If
                                If ComboBox1.SelectedValue <> 6 And ComboBox1.SelectedValue <> 7 Then
                                    cartScalare1 = 0
                                End If
                                ' A single inflow record filed under the operation chosen in
                                ' ComboBox2, with the ComboBox1 account passed as the thirteenth
                                ' argument.
                                Dim m As New Movimento(Movimento.TipoMovimento.Entrata, DateTimePicker1.Value.Date, ComboBox2.SelectedValue, TextBox2.Text, importo, 0, 0, 0, New Acquisto With {.ID = 0}, cartScalare1, 0, 0, ComboBox1.SelectedValue, 0)
                                If ComboBox1.SelectedValue = -1 Then
                                    m.Entrata = 0
                                    m.Uscita = 0
                                    m.Prenotazione = TextBox1.Text.Replace(".", ",")
                                End If
                                m.AddToDB()

                                'aggiorna saldo a
                                Dim vecchioSaldo As Decimal = x.ReturnSaldo(ComboBox1.SelectedValue)
                                x.AggiornaSaldo(vecchioSaldo + TextBox1.Text.Replace(".", ","), ComboBox1.SelectedValue)

                                'aggiorna saldo da
                                vecchioSaldo = x.ReturnSaldo(ComboBox2.SelectedValue)
                                ' Both the account and the operation balance increase by the
                                ' amount.
                                x.AggiornaSaldo(vecchioSaldo + TextBox1.Text.Replace(".", ","), ComboBox2.SelectedValue)
                            ElseIf ComboBox3.SelectedIndex = 2 Then
                                'movimento passivo 
                                Dim cartScalare2 As Integer = 1 'tipo pagamento

                                If ComboBox1.SelectedValue = 7 Then
                                    cartScalare2 = 2
                                End If
                                If ComboBox1.SelectedValue <> 6 And ComboBox1.SelectedValue <> 7 Then
                                    cartScalare2 = 0
                                End If
                                ' A single outflow record under the ComboBox2 operation, with the
                                ' ComboBox1 account passed as the thirteenth argument.
                                Dim m As New Movimento(Movimento.TipoMovimento.Uscita, DateTimePicker1.Value.Date, ComboBox2.SelectedValue, TextBox2.Text, 0, importo, 0, 0, New Acquisto With {.ID = 0}, cartScalare2, 0, 0, ComboBox1.SelectedValue, 0)
                                If ComboBox1.SelectedValue = -1 Then
                                    m.Entrata = 0
                                    m.Uscita = 0
                                    m.Prenotazione = CDec(TextBox1.Text.Replace(".", ",")) * -1
                                End If

                                m.AddToDB()

                                'aggiorna saldo da
                                Dim vecchioSaldo As Decimal = x.ReturnSaldo(ComboBox1.SelectedValue)
                                x.AggiornaSaldo(vecchioSaldo - TextBox1.Text.Replace(".", ","), ComboBox1.SelectedValue)

                                'aggiorna saldo a
                                vecchioSaldo = x.ReturnSaldo(ComboBox2.SelectedValue)
                                ' The account balance falls while the operation balance rises by
                                ' the same amount.
                                x.AggiornaSaldo(vecchioSaldo + TextBox1.Text.Replace(".", ","), ComboBox2.SelectedValue)

                            End If

                            funzioni_pubbliche.MsgBox("Operazione avvenuta con successo!", MsgBoxStyle.Information)
                            ' The form closes first; an open Movimenti form is then told to reload
                            ' its grid so it shows the new records.
                            Me.Close()
                            If FunzioniFormMDI.VerificaFormAperto("Movimenti") = True Then
                                Movimenti.CaricaGriglia()
                            End If

                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Also runs when the user commits a new kind in ComboBox3. For transfers both lists are filled
    ''' the same way. For other kinds, ComboBox1 keeps the transfer-style list and ComboBox2 is
    ''' filled according to the chosen kind with the last flag False.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged() Handles ComboBox3.SelectionChangeCommitted
        If ComboBox3.SelectedIndex = 0 Then
            CaricaInComboBox.CaricaPianoContiInComboBox(ComboBox1, Movimento.PianoConti.Conto_Finanziario, ComboBox3.SelectedIndex, True, True)
            CaricaInComboBox.CaricaPianoContiInComboBox(ComboBox2, Movimento.PianoConti.Conto_Finanziario, ComboBox3.SelectedIndex, True, True)
        Else
            CaricaInComboBox.CaricaPianoContiInComboBox(ComboBox1, Movimento.PianoConti.Conto_Finanziario, 0, True, True)
            CaricaInComboBox.CaricaPianoContiInComboBox(ComboBox2, Movimento.PianoConti.Conto_Finanziario, ComboBox3.SelectedIndex, True, False)
        End If

        ' The local x below is a DataTable and hides the Movimento field of the same name inside
        ' this block.
        If ModuloAccesso.LockPremium.moduloFrienPay = True Then
            If ComboBox3.SelectedIndex = 0 Then
                Dim x As DataTable = ComboBox2.DataSource
                x.Rows.Add(New Object() {-1, "Prenotazioni"})
                ' ComboBox1 gets a copy, not the same table. Two combos bound to one DataTable
                ' share a currency position, so picking in one would move the other.
                Dim w As DataTable = x.Copy
                ComboBox1.DataSource = w
                ComboBox2.DataSource = x
            Else
                ' For active and passive kinds, only the account list gets the "Prenotazioni" row.
                Dim x As DataTable = ComboBox1.DataSource
                x.Rows.Add(New Object() {-1, "Prenotazioni"})
                ComboBox1.DataSource = x
            End If

        End If

        If ComboBox3.SelectedIndex = 1 Then
            Label1.Text = "Incrementa conto:"
            Label2.Text = "Seleziona operazione attiva:"
        ElseIf ComboBox3.SelectedIndex = 2 Then
            Label1.Text = "Decrementa conto:"
            Label2.Text = "Seleziona operazione passiva:"
        Else
            Label1.Text = "Conto di partenza fondi:"
            Label2.Text = "Conto di destinazione fondi:"
        End If

        ' ComboBox1 was just reloaded, so its maximum has to be recomputed.
        VisualizzaImportoMax()
    End Sub

    ''' <summary>
    ''' Also handles the user committing a new account in ComboBox1. Sets saldoGen, which
    ''' Button1_Click checks, and shows it formatted to two decimals with the currency symbol.
    ''' </summary>
    Private Sub VisualizzaImportoMax() Handles ComboBox1.SelectionChangeCommitted
        ' No limit applies to active operations or to the placeholder at index 0, so the label is
        ' hidden and saldoGen is cleared.
        If ComboBox3.SelectedIndex = 1 Or ComboBox1.SelectedIndex = 0 Then
            LabelMax.Visible = False
            saldoGen = 0
        Else
            If ComboBox1.SelectedValue = -1 Then
                ' For the -1 "Prenotazioni" row, the limit is the reserved total, not an account
                ' balance.
                saldoGen = New Movimento().ReturnSaldoPrenotati
            Else
                saldoGen = x.ReturnSaldoDatoPianoDeiContiFinanziari(ComboBox1.SelectedValue)
            End If
            LabelMax.Visible = True
            LabelMax.Text = "Importo massimo indicabile: " & FormatNumber(saldoGen, 2) & ModuloImpostazioni.SimboloValuta
        End If
    End Sub
End Class
