''' <summary>
''' Form that collects a customer, a treatment, an operator and a set of quarter-hour slots for an
''' appointment that starts at the hour in OraScelta. On load, the texts switch to the current
''' culture, the combos are filled, and the eight slot check boxes are labelled for the chosen hour
''' and the one after it. Committing a treatment in ComboBox2 stores it and works out how many
''' quarters it needs. The confirm button then checks the selections against that count and against
''' the treatment's price. The next-hour slots open up only after the last quarter of the first hour
''' is checked.
''' </summary>
Public Class AggiungiAppuntamento
    ''' <summary>
    ''' The war texts are the Italian defaults for the validation warnings in Button1_Click.
    ''' SetLangString overwrites them only for the cultures it recognises.
    ''' </summary>
    Dim war1 As String = "E' necessario selezionare prima un cliente valido, se non è presente nella combo aggiungerlo tramite il pulsante '+' situato sotto di essa"
    Dim war2 As String = "E' necessario selezionare prima un trattamento"
    Dim war3 As String = "E' necessario selezionare prima l'operatrice"
    Dim war4 As String = "Selezionare prima i quarti d'ora necessari!"
    Dim war5 As String = "Attenzione: Orario non disponibile!"
    '
    Dim dialog1 As String = "Il trattamento "
    Dim dialog2 As String = " ha una durata di "
    Dim dialog3 As String = " minuti."
    Dim dialog4 As String = "Non hai selezionato i quarti d'ora necessari ad ultimare il trattamento, vuoi procedere comunque?"
    Dim dialog5 As String = "Per selezionare il trattamento: <<"
    Dim dialog6 As String = ">> è necessario che esso abbia prezzo e durata maggiore di zero. Indicarli ora?"
    Dim dialog7 As String = " è stato <<PRENOTATO E NON SALDATA>> DAL CLIENTE. Il giorno della prenotazione ossia il "
    Dim dialog8 As String = " alle ore "
    Dim dialog9 As String = " IxneTo avviserà con messaggio che il cliente dovrà saldare l'acquisto consentendo la <<registrazione del relativo incasso>>."
    '
    Dim _ok1 As String = "Appuntamento aggiunto con successo!"
    Dim _min As String = " minuti"
    ''' <summary>
    ''' This runs on form load and compares the whole culture name for an exact match. A name such
    ''' as "en-US" is not equal to "en", so that culture keeps the Italian defaults.
    ''' </summary>
    Private Sub SetLangString() Handles MyBase.Load
        If Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then

            'quindi sono su pc con la lingua inglese
            war1 = "you must first select a valid customer, if it is not in the combo to add it using the '+' button located below it"
            war2 = "you must first choose a treatment"
            war3 = "you must first select the operator"
            war4 = "First select the quarters needed!"
            war5 = "Warning: Schedules not available!"
            '
            dialog1 = "Treatment"
            dialog2 = " has a duration of "
            dialog3 = " minutes. "
            dialog4 = "You have selected the quarters of an hour needed to complete the treatment, you want to proceed anyway?"
            dialog5 = "To select the treatment: <<"
            dialog6 = ">> is necessary that it has greater than zero price and duration. point you now?"
            dialog7 = " was BOOKED AND WELDED BY CUSTOMER. On the day of booking ie "
            dialog8 = " at "
            dialog9 = " IxneTo alert you with the message that the customer will pay the purchase enabling the related cash register."
            '
            _ok1 = "Appointment added successfully!"
            _min = " minutes"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
            war1 = "Primero debe seleccionar un cliente válido, si no es en el combo para agregarlo utilizando el botón '+' situado debajo de ella"
            war2 = "Primero debe seleccionar un tratamiento"
            war3 = "primero se debe seleccionar el operador"
            war4 = "Primero, elige los trimestres necesarios!"
            war5 = "Advertencia: Horarios no disponible!"
            '
            dialog1 = "Tratamiento"
            dialog2 = " tiene una duración de "
            dialog3 = " minutos. "
            dialog4 = "Ha seleccionado los cuartos de hora necesaria para completar el tratamiento, que desea continuar de todos modos?"
            dialog5 = "Para seleccionar el tratamiento: <<"
            dialog6 = ">> es necesario que tenga mayor que cero precio y la duración. señalarle ahora?"
            dialog7 = " estaba lleno y soldado por el cliente. En el día de la reserva, es decir "
            dialog8 = " a "
            dialog9 = " IxneTo le avisará con el mensaje de que el cliente pagará la compra que permite la relacionada caja registradora."
            '
            _ok1 = "Designación añadido correctamente!"
            _min = " minutos"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            war1 = "vous devez d'abord sélectionner un client valide, si elle est pas dans la liste déroulante pour l'ajouter à l'aide du bouton '+' situé en dessous"
            war2 = "vous devez d'abord choisir un traitement"
            war3 = "vous devez d'abord sélectionner l'opérateur"
            war4 = "Sélectionnez d'abord les trimestres nécessaires!"
            war5 = "Avertissement: Les horaires ne sont pas disponibles!"
            '
            dialog1 = "Traitement"
            dialog2 = " a une durée de "
            dialog3 = " minutes."
            dialog4 = "Vous avez choisi les quarts d'heure nécessaire pour compléter le traitement, vous voulez quand même continuer?"
            dialog5 = "Pour sélectionner le traitement: <<"
            dialog6 = ">> est nécessaire qu'il a prix supérieur à zéro et la durée. vous pointez maintenant?"
            dialog7 = " a été réservé et SOUDÉ PAR LE CLIENT. Le jour de la réservation ie "
            dialog8 = " at "
            dialog9 = " IxneTo vous alerter avec le message que le client devra payer l'achat permettant la caisse enregistreuse connexe."
            '
            _ok1 = "Rendez-vous ajouté avec succès!"
            _min = " minutes"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
            war1 = "Sie müssen zuerst einen gültigen Kunden auswählen, wenn es nicht in der Combo ist hinzuzufügen es die Schaltfläche '+' darunter liegenden mit"
            war2 = "Sie müssen zuerst eine Behandlung zu wählen"
            war3 = "Sie müssen zuerst den Operator wählen Sie"
            war4 = "Zuerst das Quartier wählen nötig!"
            war5 = "Warnung: Termine nicht verfügbar!"
            '
            dialog1 = "Behandlung "
            dialog2 = " hat eine Dauer von "
            dialog3 = " Minuten"
            dialog4 = "Sie die viertel Stunde gewählt haben benötigt, um die Behandlung abgeschlossen ist, wollen Sie trotzdem fortfahren?"
            dialog5 = "um die Behandlung zu wählen: <<"
            dialog6 = ">> ist notwendig, dass sie größer als Null Preis und Dauer hat. Sie jetzt zeigen?"
            dialog7 = " war ausgebucht und geschweißter DURCH DEN KUNDEN. Am Tag der Buchung das heißt "
            dialog8 = " at "
            dialog9 = " IxneTo Sie mit der Meldung aufmerksam machen, dass der Kunde den Kauf zahlen die entsprechende Registrierkasse ermöglicht."
            '
            _ok1 = "Termin erfolgreich hinzugefügt!"
            _min = "Minuten"


        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the quarter-hour labels from the current value of OraScelta.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(sender As System.Object, e As System.EventArgs)
        FormattaCheckBox()
    End Sub
    ''' <summary>
    ''' These are set by the code that opens the form. OraScelta is the whole hour the first group
    ''' of quarters begins at.
    ''' </summary>
    Friend DataScelta As DateTime
    Friend OraScelta As Integer
    ''' <summary>
    ''' The labels are built by plain concatenation with no zero padding. For example, OraScelta 9
    ''' gives "9:00 - 9:15" through "9:45 - 10:00", and the post group runs from "10:00 - 10:15" to
    ''' "10:45 - 11:00".
    ''' </summary>
    Private Sub FormattaCheckBox()
        Me.Quarto1Check.Text = Me.OraScelta & ":00 - " & Me.OraScelta & ":15"
        Me.Quarto2Check.Text = Me.OraScelta & ":15 - " & Me.OraScelta & ":30"
        Me.Quarto3Check.Text = Me.OraScelta & ":30 - " & Me.OraScelta & ":45"
        Me.Quarto4Check.Text = Me.OraScelta & ":45 - " & Me.OraScelta + 1 & ":00"

        Me.PostQuarto1Check.Text = Me.OraScelta + 1 & ":00 - " & Me.OraScelta + 1 & ":15"
        Me.PostQuarto2Check.Text = Me.OraScelta + 1 & ":15 - " & Me.OraScelta + 1 & ":30"
        Me.PostQuarto3Check.Text = Me.OraScelta + 1 & ":30 - " & Me.OraScelta + 1 & ":45"
        Me.PostQuarto4Check.Text = Me.OraScelta + 1 & ":45 - " & Me.OraScelta + 2 & ":00"

    End Sub

    Private Sub AggiungiAppuntamento_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' These calls fill the customer, cabin, treatment and operator combos. The selected values
        ' of the customer, treatment and operator combos are read back as IDs in Button1_Click.
        CaricaInComboBox.CaricaClientiCombo(ComboBox1, False)
        CaricaInComboBox.CaricaCabineInComboBox(CabinaCombo, False, True, False)
        CaricaInComboBox.CaricaTrattamentiInComboBox(ComboBox2, False, True, False)
        CaricaInComboBox.CaricaOperatriciInComboBox_PLANNER(OperatriceCombo)

        FormattaCheckBox()

        ' The gift check box is shown only when the premium points flag is on.
        RegalaCheckBox.Visible = ModuloAccesso.LockPremium.Punti
    End Sub
    ''' <summary>
    ''' This is the number of quarters the committed treatment needs. It starts at 1, so before any
    ''' treatment is committed, a single checked quarter passes the count check.
    ''' </summary>
    Dim QuantiQuarti As Integer = 1
    ''' <summary>
    ''' This holds the treatment last committed in ComboBox2. The short-quarters prompt reads its
    ''' name and duration.
    ''' </summary>
    Friend TrattamentoInCombo As New Trattamento
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' At least one quarter of the first hour must be checked. Quarters of the following hour
        ' alone do not satisfy this check.
        If Quarto1Check.Checked = False And Quarto2Check.Checked = False And Quarto3Check.Checked = False And Quarto4Check.Checked = False Then
            MsgBox(war4, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If ComboBox1.SelectedIndex = -1 Then
            MsgBox(war1, MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf ComboBox2.SelectedIndex = -1 Or ComboBox2.SelectedIndex = 0 Then
            MsgBox(war2, MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf OperatriceCombo.SelectedIndex = -1 Then
            MsgBox(war3, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'conta quanti quarti sono checkati
        Dim nQuarti As Integer = 0
        If Quarto1Check.Checked = True Then nQuarti = nQuarti + 1
        If Quarto2Check.Checked = True Then nQuarti = nQuarti + 1
        If Quarto3Check.Checked = True Then nQuarti = nQuarti + 1
        If Quarto4Check.Checked = True Then nQuarti = nQuarti + 1
        '
        If PostQuarto1Check.Checked = True Then nQuarti = nQuarti + 1
        If PostQuarto2Check.Checked = True Then nQuarti = nQuarti + 1
        If PostQuarto3Check.Checked = True Then nQuarti = nQuarti + 1
        If PostQuarto4Check.Checked = True Then nQuarti = nQuarti + 1
        ' A count at or above the requirement goes straight on. With fewer quarters, the user is
        ' asked whether to continue, and No abandons the click. For example, a 40-minute treatment
        ' needs 3, so checking 2 triggers the prompt.
        If nQuarti >= QuantiQuarti Then
            'do nothing
        ElseIf MsgBox(dialog1 & TrattamentoInCombo.Nome & dialog2 & TrattamentoInCombo.Durata & dialog3 & vbCrLf & dialog4, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim Cli As New Cliente
        Cli.ID = ComboBox1.SelectedValue
        Dim Tratt As New Trattamento
        ' The treatment is reloaded by the selected ID rather than taken from TrattamentoInCombo,
        ' so the price check uses freshly loaded data.
        Tratt.CaricaDati(ComboBox2.SelectedValue)
        Dim Ut As New Utente
        Ut.ID = OperatriceCombo.SelectedValue

        ' A zero price offers to open the treatment editor inside Home, load this treatment into
        ' it and show its data. Declining exits the click.
        If Tratt.Prezzo = 0 Then
            If MsgBox(dialog5 & Tratt.Nome & dialog6, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                ApriForm(ModificaTrattamento, Home)
                ModificaTrattamento.TrattamentoLoad.CaricaDati(Tratt.ID)
                ModificaTrattamento.LoadInForm()
            Else
                Exit Sub
            End If
        End If

    End Sub


    ''' <summary>
    ''' This runs on a double-click despite its name. A colour chosen in the dialog becomes the
    ''' panel background, and cancelling leaves the colour unchanged.
    ''' </summary>
    Private Sub Panel1_Paint() Handles Panel1.DoubleClick

        Dim Cd As New ColorDialog
        If Cd.ShowDialog() = DialogResult.OK Then Panel1.BackColor = Cd.Color
    End Sub

    ''' <summary>
    ''' The button toggles the quick-add customer form. If VerificaFormAperto does not report that
    ''' form as open, it is shown at the mouse pointer; otherwise it is closed.
    ''' </summary>
    Private Sub AddClienteButton_Click(sender As System.Object, e As System.EventArgs) Handles AddClienteButton.Click
        If Not VerificaFormAperto("AddClienteRapido") Then
            AddClienteRapido.Location = MousePosition
            AddClienteRapido.Show()
        Else
            AddClienteRapido.Close()
        End If
    End Sub

    Private Sub AnnullaButton_Click(sender As System.Object, e As System.EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' This runs on SelectionChangeCommitted, so it fires on a user's choice and not on a selection
    ''' set from code. Being Friend, other code can also call it to refresh the stored treatment,
    ''' the duration label and the quarter count.
    ''' </summary>
    Friend Sub ComboBox2_SelectedIndexChanged() Handles ComboBox2.SelectionChangeCommitted
        Dim Tr As New Trattamento
        Tr.CaricaDati(ComboBox2.SelectedValue)
        TrattamentoInCombo = Tr
        LabelDurata.Text = Tr.Durata & _min
        ' Rounds the duration up to whole quarters. For example, 40 minutes gives 3 and 60 gives
        ' 4. A duration over 60 is rounded up to whole quarters the same way.
        If Tr.Durata <= 15 Then
            QuantiQuarti = 1
        ElseIf Tr.Durata <= 30 Then
            QuantiQuarti = 2
        ElseIf Tr.Durata <= 45 Then
            QuantiQuarti = 3
        ElseIf Tr.Durata <= 60 Then
            QuantiQuarti = 4
        Else
            QuantiQuarti = CInt(Math.Ceiling(Tr.Durata / 15))
        End If
    End Sub
    Private Sub AggiungiAppuntamento_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' Toggles the quick-add cabin form in the same way as the customer button.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        If Not VerificaFormAperto("AddCabinaRapido") Then
            AddCabinaRapido.Location = MousePosition
            AddCabinaRapido.Show()
        Else
            AddCabinaRapido.Close()
        End If
    End Sub

    ''' <summary>
    ''' Toggles the quick-add operator form in the same way as the customer button.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        If Not VerificaFormAperto("AddOperatoreRapido") Then
            AddOperatoreRapido.Location = MousePosition
            AddOperatoreRapido.Show()
        Else
            AddOperatoreRapido.Close()
        End If
    End Sub

    ''' <summary>
    ''' Next-hour quarters are allowed only as a continuation of a checked last quarter. The group
    ''' is enabled only while oraPostLabel has text. Unchecking the last quarter disables the group
    ''' and clears all four next-hour boxes, so Button1_Click cannot count next-hour quarters that
    ''' are not joined to the first hour.
    ''' </summary>
    Private Sub Quarto4Check_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Quarto4Check.CheckedChanged
        If Quarto4Check.Checked = True Then
            If Me.oraPostLabel.Text <> "" Then
                Me.PostGroup.Enabled = True
            End If
        Else
            Me.PostGroup.Enabled = False
            Me.PostQuarto1Check.Checked = False
            Me.PostQuarto2Check.Checked = False
            Me.PostQuarto3Check.Checked = False
            Me.PostQuarto4Check.Checked = False
        End If
    End Sub
End Class
