''' <summary>
''' Hosts the form for changing an appointment at a chosen hour. On load it swaps its Italian
''' message strings for English, Spanish, French or German ones according to the thread culture,
''' fills the cabin, client, treatment and operator combos, and labels eight quarter-hour checkboxes
''' from OraScelta (four in that hour, four in the next). Committing a treatment caches it in
''' TrattamentoInCombo, shows its duration and sets QuantiQuarti. Button1_Click then checks the
''' required selections, compares the checked quarters with QuantiQuarti, and offers to open the
''' treatment editor when the treatment has no price. Checking the fourth quarter is what unlocks
''' the next-hour group.
''' </summary>
Public Class ModificaAppuntamento
    Friend Appuntamento As New Appuntamento
    Friend Appuntamento2 As New Appuntamento
    Friend DataScelta As Date
    ''' <summary>
    ''' Friend, so the code that opens the form can set it. FormattaCheckBox reads OraScelta at
    ''' load, so it must be assigned before the form loads; otherwise the Integer default of 0
    ''' produces labels starting at 0:00.
    ''' </summary>
    Friend OraScelta As Integer

    'stringhe definite nel linguaggio secondo thread
    Private war1 As String = "E' necessario selezionare prima un cliente valido, se non è presente nella combo aggiungerlo tramite il pulsante '+' situato sotto di essa"
    ''' <summary>
    ''' These warning texts start out in Italian and are replaced by SetLangString when the culture
    ''' matches one of its four cases. Button1_Click shows war1 to war4 when a validation step
    ''' fails.
    ''' </summary>
    Private war2 As String = "E' necessario selezionare prima un trattamento"
    Private war3 As String = "E' necessario selezionare prima l'operatrice"
    Private war4 As String = "Selezionare prima i quarti d'ora necessari!"
    Private war5 As String = "Attenzione: Orario non disponibile!"

    ''' <summary>
    ''' These pieces are concatenated around runtime values, for example dialog1 &amp; treatment
    ''' name &amp; dialog2 &amp; duration &amp; dialog3. That is why they carry their own leading
    ''' and trailing spaces.
    ''' </summary>
    Private dialog1 As String = "Il trattamento "
    Private dialog2 As String = " ha una durata di "
    Private dialog3 As String = " minuti."
    Private dialog4 As String = "Non hai selezionato i quarti d'ora necessari ad ultimare il trattamento, vuoi procedere comunque?"
    Private dialog5 As String = "Per selezionare il trattamento: <<"
    Private dialog6 As String = ">> è necessario che esso abbia prezzo e durata maggiore di zero. Indicarli ora?"
    Private dialog7 As String = " è stato <<PRENOTATO E NON SALDATA>> DAL CLIENTE. Il giorno della prenotazione ossia il "
    Private dialog8 As String = " alle ore "
    Private dialog9 As String = " IxneTo avviserà con messaggio che il cliente dovrà saldare l'acquisto consentendo la <<registrazione del relativo incasso>>."
    Private dialog10 As String = "Stai per eliminare l'appuntamento del cliente"
    Private dialog11 As String = "procedere comunque?"
    Private _ok1 As String = "Appuntamento aggiornato con successo!"
    Private _ok2 As String = "Appuntamento eliminato con successo!"
    Private _min As String = " minuti"

    ''' <summary>
    ''' Number of quarter hours the current treatment needs. It stays 1 until a treatment is
    ''' committed in ComboBox2, and Button1_Click compares the checked quarters against it.
    ''' </summary>
    Private QuantiQuarti As Integer = 1

    ''' <summary>
    ''' Runs on Load and compares the whole culture Name to exactly "en", "es", "fr" or "de". A
    ''' specific culture such as "en-US" matches none of them and keeps the Italian defaults.
    ''' </summary>
    Private Sub SetLangString() Handles Me.Load
        If Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then 'inglese
            war1 = "you must first select a valid customer, if it is not in the combo to add it using the '+' button located below it"
            war2 = "you must first choose a treatment"
            war3 = "you must first select the operator"
            war4 = "First select the quarters needed!"
            war5 = "Warning: Schedules not available!"

            dialog1 = "Treatment "
            dialog2 = " has a duration of "
            dialog3 = " minutes. "
            dialog4 = "You have selected the quarters of an hour needed to complete the treatment, you want to proceed anyway?"
            dialog5 = "To select the treatment: <<"
            dialog6 = ">> is necessary that it has greater than zero price and duration. point you now?"
            dialog7 = " was BOOKED AND WELDED BY CUSTOMER. On the day of booking ie "
            dialog8 = " at "
            dialog9 = " IxneTo alert you with the message that the customer will pay the purchase enabling the related cash register."
            dialog10 = "You are about to delete the appointment of the customer"
            dialog11 = "proceed anyway?"

            _ok1 = "updated appointment with success!"
            _ok2 = "Appointment deleted successfully!"
            _min = " minutes"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then 'spagnolo
            war1 = "Primero debe seleccionar un cliente válido, si no es en el combo para agregarlo utilizando el botón '+' situado debajo de ella"
            war2 = "Primero debe seleccionar un tratamiento"
            war3 = "primero se debe seleccionar el operador"
            war4 = "Primero, elige los trimestres necesarios!"
            war5 = "Advertencia: Horarios no disponible!"

            dialog1 = "Tratamiento "
            dialog2 = " tiene una duración de "
            dialog3 = " minutos. "
            dialog4 = "Ha seleccionado los cuartos de hora necesaria para completar el tratamiento, que desea continuar de todos modos?"
            dialog5 = "Para seleccionar el tratamiento: <<"
            dialog6 = ">> es necesario que tenga mayor que cero precio y la duración. señalarle ahora?"
            dialog7 = " estaba lleno y soldado por el cliente. En el día de la reserva, es decir "
            dialog8 = " a "
            dialog9 = " IxneTo le avisará con el mensaje de que el cliente pagará la compra que permite la relacionada caja registradora."
            dialog10 = "Estás a punto de eliminar la cita del cliente"
            dialog11 = "continuar de todos modos?"

            _ok1 = "cita actualizado con éxito!"
            _ok2 = "Cita eliminado correctamente!"
            _min = " minutos"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then 'francese
            war1 = "vous devez d'abord sélectionner un client valide, si elle est pas dans la liste déroulante pour l'ajouter à l'aide du bouton '+' situé en dessous"
            war2 = "vous devez d'abord choisir un traitement"
            war3 = "vous devez d'abord sélectionner l'opérateur"
            war4 = "Sélectionnez d'abord les trimestres nécessaires!"
            war5 = "Avertissement: Les horaires ne sont pas disponibles!"

            dialog1 = "Traitement "
            dialog2 = " a une durée de "
            dialog3 = " minutes."
            dialog4 = "Vous avez choisi les quarts d'heure nécessaire pour compléter le traitement, vous voulez quand même continuer?"
            dialog5 = "Pour sélectionner le traitement: <<"
            dialog6 = ">> est nécessaire qu'il a prix supérieur à zéro et la durée. vous pointez maintenant?"
            dialog7 = " a été réservé et SOUDÉ PAR LE CLIENT. Le jour de la réservation ie "
            dialog8 = " at "
            dialog9 = " IxneTo vous alerter avec le message que le client devra payer l'achat permettant la caisse enregistreuse connexe."
            dialog10 = "Vous êtes sur le point de supprimer la nomination du client"
            dialog11 = "procéder de toute façon?"

            _ok1 = "rendez-vous à jour avec succès!"
            _ok2 = "Nomination supprimé avec succès!"
            _min = " minutes"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then 'tedesco
            war1 = "Sie müssen zuerst einen gültigen Kunden auswählen, wenn es nicht in der Combo ist hinzuzufügen es die Schaltfläche '+' darunter liegenden mit"
            war2 = "Sie müssen zuerst eine Behandlung zu wählen"
            war3 = "Sie müssen zuerst den Operator wählen Sie"
            war4 = "Zuerst das Quartier wählen nötig!"
            war5 = "Warnung: Termine nicht verfügbar!"

            dialog1 = "Behandlung "
            dialog2 = " hat eine Dauer von "
            dialog3 = " Minuten"
            dialog4 = "Sie die viertel Stunde gewählt haben benötigt, um die Behandlung abgeschlossen ist, wollen Sie trotzdem fortfahren?"
            dialog5 = "um die Behandlung zu wählen: <<"
            dialog6 = ">> ist notwendig, dass sie größer als Null Preis und Dauer hat. Sie jetzt zeigen?"
            dialog7 = " war ausgebucht und geschweißter DURCH DEN KUNDEN. Am Tag der Buchung das heißt "
            dialog8 = " at "
            dialog9 = " IxneTo Sie mit der Meldung aufmerksam machen, dass der Kunde den Kauf zahlen die entsprechende Registrierkasse ermöglicht."
            dialog10 = "Sie sind über die Bestellung des Kunden zu löschen"
            dialog11 = "Trotzdem fortfahren?"

            _ok1 = "aktualisiert Termin mit Erfolg!"
            _ok2 = "Termin erfolgreich gelöscht!"
            _min = "Minuten"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the checkbox labels so they reflect the current OraScelta.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(sender As System.Object, e As System.EventArgs)
        FormattaCheckBox()
    End Sub

    ''' <summary>
    ''' Builds each label as "start - end" from OraScelta alone. For example, OraScelta = 9 gives
    ''' "9:00 - 9:15" through "9:45 - 10:00" for the Quarto boxes and "10:00 - 10:15" through "10:45
    ''' - 11:00" for the PostQuarto boxes. Hours are not zero-padded.
    ''' </summary>
    Private Sub FormattaCheckBox()
        Quarto1Check.Text = OraScelta.ToString & ":00" & " - " & (OraScelta).ToString & ":15"
        Quarto2Check.Text = OraScelta.ToString & ":15" & " - " & (OraScelta).ToString & ":30"
        Quarto3Check.Text = OraScelta.ToString & ":30" & " - " & (OraScelta).ToString & ":45"
        Quarto4Check.Text = OraScelta.ToString & ":45" & " - " & (OraScelta + 1).ToString & ":00"  'nota sommo 1 perchè l'ora è quella dopo e i minuti sono 00
        PostQuarto1Check.Text = (OraScelta + 1).ToString & ":00" & " - " & (OraScelta + 1).ToString & ":15"
        PostQuarto2Check.Text = (OraScelta + 1).ToString & ":15" & " - " & (OraScelta + 1).ToString & ":30"
        PostQuarto3Check.Text = (OraScelta + 1).ToString & ":30" & " - " & (OraScelta + 1).ToString & ":45"
        PostQuarto4Check.Text = (OraScelta + 1).ToString & ":45" & " - " & (OraScelta + 2).ToString & ":00"
    End Sub

    Private Sub ModificaAppuntamento_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The boolean arguments are passed straight to the loading routines, and their meaning is
        ' defined there.
        CaricaInComboBox.CaricaCabineInComboBox(CabinaCombo, False, True, False)
        CaricaInComboBox.CaricaClientiCombo(ComboBox1, False)
        CaricaInComboBox.CaricaTrattamentiInComboBox(ComboBox2, False, False, False)
        CaricaInComboBox.CaricaOperatriciInComboBox_PLANNER(OperatriceCombo)
        'aggiorno i paramatri dei quarti d'ora aggiungendo l'ora scelta che trovo con LoStatoTrattamenti.
        FormattaCheckBox()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        'le seguenti informazioni sono obbligatorie e converrà bloccare il programma se non sono state specificate:
        'N.B. l'ora l'ho calcolata e non dipende dall'operatrice quindi non ne faccio menzione.
        'N.B. il cliente se presente in combo va bene anche se non il primo
        'selezionare l'operatrice
        'selezionare il trattamento
        'mettere almeno un quarto d'ora
        If ComboBox1.SelectedIndex = -1 Then
            MsgBox(war1, MsgBoxStyle.Exclamation) 'prima devi inserire un cliente
            Exit Sub
        End If
        If ComboBox2.SelectedIndex = -1 Then
            MsgBox(war2, MsgBoxStyle.Exclamation) 'prima devi selezionare un trattamento
            Exit Sub
        End If

        If OperatriceCombo.SelectedIndex = -1 Then
            MsgBox(war3, MsgBoxStyle.Exclamation) 'prima devi selezionare un operatore
            Exit Sub
        End If

        If Quarto1Check.Checked = False And Quarto2Check.Checked = False And Quarto3Check.Checked = False And Quarto4Check.Checked = False Then
            MsgBox(war4, MsgBoxStyle.Exclamation) 'devi scegliere almeno un quarto d'ora sul quale fare l'appuntamento
            Exit Sub
        End If

        'Nota:  La somma dei quarti d'ora non deve essere minore della durata del trattamento.
        Dim SommaQuartiOra As Integer = 0

        If Quarto1Check.Checked = True Then SommaQuartiOra += 1
        If Quarto2Check.Checked = True Then SommaQuartiOra += 1
        If Quarto3Check.Checked = True Then SommaQuartiOra += 1
        If Quarto4Check.Checked = True Then SommaQuartiOra += 1

        If PostQuarto1Check.Checked = True Then SommaQuartiOra += 1
        If PostQuarto2Check.Checked = True Then SommaQuartiOra += 1
        If PostQuarto3Check.Checked = True Then SommaQuartiOra += 1
        If PostQuarto4Check.Checked = True Then SommaQuartiOra += 1

        ' Example: a 50-minute treatment sets QuantiQuarti to 4. Checking only Quarto3 and Quarto4
        ' gives 2, so the user is asked to confirm, and any answer other than Yes stops here.
        If Not SommaQuartiOra >= QuantiQuarti Then
            ' The name and duration shown come from TrattamentoInCombo. Before any treatment is
            ' committed in ComboBox2, that is still the empty object created at field
            ' initialisation.
            If MsgBox(dialog1 & TrattamentoInCombo.Nome & dialog2 & TrattamentoInCombo.Durata & dialog3 & vbNewLine &
                      dialog4, MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        End If

        'Invia all'appuntamento tutte le informazioni scelte dall'utente.
        Dim Cliente As New Cliente
        ' SelectedValue comes from the data the combo was loaded with. The earlier SelectedIndex
        ' checks ensure an item is selected.
        Cliente.ID = ComboBox1.SelectedValue
        Dim Trattamento As New Trattamento
        Trattamento.ID = ComboBox2.SelectedValue
        ' Reloads the treatment from its ID so Prezzo and Nome reflect current data rather than
        ' the cached TrattamentoInCombo.
        Trattamento.CaricaDati(Trattamento.ID)
        Dim Utente As New Utente
        Utente.ID = OperatriceCombo.SelectedValue

        'N.B. Se il trattamento non ha già prezzo faccio apparire un alert con bottone che permette di aggiornare tali valori manualmente.
        If Trattamento.Prezzo = 0 Then
            If MsgBox(dialog5 & Trattamento.Nome & dialog6, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then
                ' The editor is opened inside Home first; its treatment is then loaded by ID, and
                ' only afterwards does LoadInForm display it, so the form shows the loaded data.
                FunzioniFormMDI.ApriForm(ModificaTrattamento, Home)
                ModificaTrattamento.TrattamentoLoad.CaricaDati(Trattamento.ID)
                ModificaTrattamento.LoadInForm()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler responds to a double click. It changes the panel colour only
    ''' when the dialog returns OK, so cancelling leaves the current colour.
    ''' </summary>
    Private Sub Panel1_Paint() Handles Panel1.DoubleClick
        Dim Colore As New ColorDialog
        If Colore.ShowDialog() = DialogResult.OK Then
            Panel1.BackColor = Colore.Color
        End If
    End Sub

    Private Sub AddClienteButton_Click(sender As System.Object, e As System.EventArgs) Handles AddClienteButton.Click
        ' Works as a toggle: opens the quick client form at the mouse position if it is not open,
        ' otherwise closes it.
        If FunzioniFormMDI.VerificaFormAperto("AddClienteRapido") = False Then
            AddClienteRapido.Location = Control.MousePosition
            AddClienteRapido.Show()
        Else
            AddClienteRapido.Close()
        End If
    End Sub

    Private Sub AnnullaButton_Click(sender As System.Object, e As System.EventArgs) Handles AnnullaButton.Click
        MyBase.Close()
    End Sub

    ''' <summary>
    ''' Handles SelectionChangeCommitted, which WinForms raises for user choices in the combo but
    ''' not for programmatic changes to the selection. Being Friend, other code can also call it
    ''' directly after setting the selection.
    ''' </summary>
    Friend Sub ComboBox2_SelectedIndexChanged() Handles ComboBox2.SelectionChangeCommitted
        Dim Trattamento As New Trattamento
        Trattamento.CaricaDati(ComboBox2.SelectedValue)
        ' Caches the loaded treatment so Button1_Click can name it in the shortfall prompt.
        TrattamentoInCombo = Trattamento
        LabelDurata.Text = Trattamento.Durata & _min

        'qui cambio in automatico la quantità di quarti d'ora necessari per completare il lavoro
        If Trattamento.Durata <= 15 Then
            QuantiQuarti = 1
        ElseIf Trattamento.Durata <= 30 Then
            QuantiQuarti = 2
        ElseIf Trattamento.Durata <= 45 Then
            QuantiQuarti = 3
        ElseIf Trattamento.Durata <= 60 Then
            QuantiQuarti = 4
        Else
            ' Example: 70 minutes gives 70 / 15 = 4.67, and Ceiling turns that into 5 quarters,
            ' two of which must come from the next hour.
            QuantiQuarti = CInt(Math.Ceiling(Trattamento.Durata / 15))
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
    End Sub

    Private Sub ModificaAppuntamento_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' Starts as an empty Trattamento and is replaced each time a treatment is committed in
    ''' ComboBox2.
    ''' </summary>
    Friend TrattamentoInCombo As New Trattamento 'lo uso per le funzioni della combobox trattamento (lo carico nell'evento della combobox)


    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' Same toggle pattern as AddClienteButton_Click, applied to the quick cabin form.
        If FunzioniFormMDI.VerificaFormAperto("AddCabinaRapido") = False Then
            AddCabinaRapido.Location = Control.MousePosition
            AddCabinaRapido.Show()
        Else
            AddCabinaRapido.Close()
        End If
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        ' Same toggle pattern, applied to the quick operator form.
        If FunzioniFormMDI.VerificaFormAperto("AddOperatoreRapido") = False Then
            AddOperatoreRapido.Location = Control.MousePosition
            AddOperatoreRapido.Show()
        Else
            AddOperatoreRapido.Close()
        End If
    End Sub

    ''' <summary>
    ''' Only a booking that reaches the end of the chosen hour may continue into the next one, so
    ''' Quarto4Check gates PostGroup.
    ''' </summary>
    Private Sub Quarto4Check_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Quarto4Check.CheckedChanged
        If Quarto4Check.Checked = True Then
            'se selezioni il quarto 4 e l'ora successiva è minore dello stesso orario non potrai selezionare neanche un post quarto
            If oraPostLabel.Text <> "" Then
                PostGroup.Enabled = True
            End If
        Else
            ' Unchecking the fourth quarter disables the group and clears all four next-hour
            ' boxes. This stops Button1_Click from counting next-hour quarters that are not
            ' contiguous with the chosen hour.
            PostGroup.Enabled = False
            PostQuarto1Check.Checked = False
            PostQuarto2Check.Checked = False
            PostQuarto3Check.Checked = False
            PostQuarto4Check.Checked = False
        End If
    End Sub
End Class
