' Records one cost or revenue movement against a chart-of-accounts entry and a financial account.
' Load fills both combo boxes and, when the premium module is on, appends a booking row with value
' -1. The caller must set Tipo and InOut before the form loads, because they choose the list
' contents and the labels. Committing a financial account sets saldoGen, the cap that the save
' handler checks for costs. Saving validates the input, computes new running cash and bank totals
' from the latest movement, writes the movement, then updates the stored balances of the chosen
' entry and of a financial account.
Option Compare Text

Public Class InsCostoRicavo
    Inherits Form

    ''' <summary>
    ''' Defaults to cost; Load, the save handler and the selection handler all branch on it, so a
    ''' revenue form must have it set before it is shown.
    ''' </summary>
    Friend Tipo As Movimento.PianoConti = Movimento.PianoConti.Costo
    Friend InOut As Movimento.TipoMovimento = Movimento.TipoMovimento.Uscita
    Private x As New Movimento
    ''' <summary>
    ''' Cap for cost amounts; it stays zero until a non-cash account is committed in ComboBox2, and
    ''' Button1 rejects any cost above it.
    ''' </summary>
    Private saldoGen As Decimal = Decimal.Zero
    Friend permessoLabelMax As Boolean = True

    Private Sub InsCostoRicavo_Load(sender As Object, e As EventArgs) Handles Me.Load
        If InOut = Movimento.TipoMovimento.Uscita Then
            Call CaricaInComboBox.CaricaPianoContiInComboBox(ComboBox1, Tipo, True, False)
        Else
            Call CaricaInComboBox.CaricaPianoContiInComboBox(ComboBox1, Tipo, True, True)
        End If
        Label3.Text = SimboloValuta

        CaricaInComboBox.CaricaPianoContiInComboBox(ComboBox2, Movimento.PianoConti.Conto_Finanziario, 0, True, True)

        'aggiunta prenotazioni se abilitato friendpay
        If LockPremium.moduloFrienPay Then
            ' The booking row is appended to the bound table with value -1, so it sits after the
            ' real accounts and the handlers recognise it by that value.
            Dim tableCombo As DataTable = ComboBox2.DataSource
            tableCombo.Rows.Add(-1, "Prenotazioni")
            ComboBox2.DataSource = tableCombo
        End If

        If Tipo = Movimento.PianoConti.Ricavo Then
            Label6.Text = Label6.Text.Replace("addebito", "accredito")
            Label1.Text = Label1.Text.Replace("costo", "ricavo")
        Else
            If permessoLabelMax = True Then LabelMax.Visible = True
        End If

        ' With one item or fewer there is nothing past index 0, which Button1 refuses, so the hint
        ' label is shown and the form is enlarged.
        If InOut = Movimento.TipoMovimento.Entrata And ComboBox1.Items.Count <= 1 Then
            Label7.Visible = True
            Me.Size = New Size(300, 342)
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If IsNumeric(TextBox1.Text) = False Then
            MsgBox("Attenzione il campo importo DEVE essere un numero!", 48)
            Exit Sub
        End If
        ' Index 0 is never accepted as an entry.
        If ComboBox1.SelectedIndex <= 0 Then
            MsgBox("Selezionare un elemento in combobox", 48)
            Exit Sub
        End If
        If Trim(TextBox2.Text) = "" Then
            MsgBox("Compilare prima il campo descrizione", 48)
            Exit Sub
        End If
        ' A negative amount always fails; zero passes only for costs.
        If CDec(TextBox1.Text) < Decimal.Zero Then
            MsgBox("Il campo importo deve essere maggiore di 0", 48)
            Exit Sub
        ElseIf CDec(TextBox1.Text) = Decimal.Zero And Tipo <> Movimento.PianoConti.Costo Then
            MsgBox("Il campo importo deve essere maggiore di 0", 48)
            Exit Sub
        End If

        Dim importoUscita As Decimal = Decimal.Zero
        Dim importoEntrata As Decimal = Decimal.Zero


        ' The entry's balance is read before the movement is written and is reused for the final
        ' balance update.
        Dim sc = x.ReturnSaldo(ComboBox1.SelectedValue)
        ' Costs go into importoEntrata and everything else into importoUscita, so exactly one is
        ' nonzero and their sum equals the amount; dots become commas before the implicit Decimal
        ' conversion.
        If Tipo = Movimento.PianoConti.Costo Then
            importoEntrata = TextBox1.Text.Replace(".", ",")
        Else
            importoUscita = TextBox1.Text.Replace(".", ",")
        End If

        If Tipo = Movimento.PianoConti.Costo Then
            ' For example, a cap of 50 and an amount of 60 stop here; with cash chosen the cap is
            ' zero.
            If saldoGen < importoEntrata Then
                MsgBox("L'importo del movimento deve essere minore o uguale al massimo importo consentito!", 48)
                Exit Sub
            End If
        End If

        'prendo gli ultimi 2 saldi separati
        Dim tabellaUltimoSaldo As DataTable = New Movimento().returnSaldoUltimoMovimento
        Dim sCassa As Decimal = Decimal.Zero
        Dim sBanca As Decimal = Decimal.Zero
        ' With no earlier movement both totals start from zero.
        If tabellaUltimoSaldo.Rows.Count > 0 Then
            sCassa = tabellaUltimoSaldo.Rows(0).Item("sCassa")
            sBanca = tabellaUltimoSaldo.Rows(0).Item("sBanca")
        End If
        'preparo il totalizzatore e lo aggiorno
        If ComboBox2.SelectedIndex + 1 = 1 Then 'cassa
            If Tipo = Movimento.PianoConti.Ricavo Then
                sCassa += importoUscita + importoEntrata
            Else
                sCassa -= importoUscita + importoEntrata
            End If

        ElseIf ComboBox2.SelectedValue <> -1 Then
            If Tipo = Movimento.PianoConti.Ricavo Then
                sBanca += importoUscita + importoEntrata
            Else
                sBanca -= importoUscita + importoEntrata

            End If
        End If


        'preparo il movimento
        Dim codiceFinanziamento As Integer = New Movimento().ReturnCobPianoConti(ComboBox2.SelectedValue)


        ' The eighth argument is the entry's current balance plus the typed amount.
        Dim y As New Movimento(InOut, DateTimePicker1.Value.Date, ComboBox1.SelectedValue, TextBox2.Text, importoUscita, importoEntrata, Decimal.Zero, x.ReturnSaldo(ComboBox1.SelectedValue) + TextBox1.Text.Replace(".", ","), New Acquisto With {.ID = 0}, codiceFinanziamento, sCassa, sBanca, ComboBox2.SelectedValue, 0)
        'se prenotazione non tocco i saldi
        If ComboBox2.SelectedValue = -1 Then
            y.Entrata = 0
            y.Uscita = 0
            If Tipo = Movimento.PianoConti.Ricavo Then
                y.Prenotazione = TextBox1.Text.Replace(".", ",")
            Else
                y.Prenotazione = CDec(TextBox1.Text.Replace(".", ",")) * -1
            End If
        End If
        y.AddToDB()
        ' Adds the amount to the entry's stored balance whatever Tipo is.
        x.AggiornaSaldo(sc + TextBox1.Text.Replace(".", ","), ComboBox1.SelectedValue)

        ' The sign follows InOut, not Tipo. A booking is not at index 0 and is skipped by the
        ' second branch.
        If ComboBox2.SelectedIndex = 0 Then
            If InOut = Movimento.TipoMovimento.Entrata Then
                ' Index 0 updates the balance with id 6; any other non-booking account updates the
                ' one with id 7.
                x.AggiornaSaldo(x.ReturnSaldo(6) + TextBox1.Text.Replace(".", ","), 6)
            Else
                x.AggiornaSaldo(x.ReturnSaldo(6) - TextBox1.Text.Replace(".", ","), 6)
            End If
        ElseIf ComboBox2.SelectedValue <> -1 Then
            If InOut = Movimento.TipoMovimento.Entrata Then
                x.AggiornaSaldo(x.ReturnSaldo(7) + TextBox1.Text.Replace(".", ","), 7)
            Else
                x.AggiornaSaldo(x.ReturnSaldo(7) - TextBox1.Text.Replace(".", ","), 7)
            End If
        End If
        MsgBox("Operazione avvenuta con successo!", 64)
        ' The form closes first, then an open Movimenti grid is reloaded so it shows the new row.
        Me.Close()
        If VerificaFormAperto("Movimenti") Then
            Movimenti.CaricaGriglia()
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub ComboBox2_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox2.SelectionChangeCommitted
        'se movimento di ricavo esco e non impongo il tetto massimo
        If Tipo = Movimento.PianoConti.Ricavo Then Exit Sub

        'se è cassa non fare nulla
        If ComboBox2.SelectedIndex = 0 Then
            ' Index 0 clears the cap and hides the label.
            saldoGen = Decimal.Zero
            LabelMax.Visible = False
            Exit Sub
        End If
        If ComboBox2.SelectedValue = -1 Then 'prenotazione
            ' A booking is capped by the booked total; any other account is capped by its own
            ' balance.
            saldoGen = New Movimento().ReturnSaldoPrenotati
        Else
            saldoGen = x.ReturnSaldoDatoPianoDeiContiFinanziari(ComboBox2.SelectedValue)
        End If
        ' The label is shown only when permessoLabelMax allows it, but its text is updated either
        ' way.
        If permessoLabelMax = True Then LabelMax.Visible = True
        LabelMax.Text = "Importo massimo indicabile: " & FormatNumber(saldoGen, 2) & SimboloValuta
    End Sub
End Class
