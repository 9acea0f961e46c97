' Gathers a user's personal data and account category into a Utente, then moves the wizard on.
' When ControlloParziale passes, a category with access sends the same object to Wizard2 to set
' credentials. Without access, the user is saved at once and WizardFine opens. The modifica flag
' chooses between adding and editing, and CaricaInfo fills the controls from _nuovoutente for
' editing. Option Compare Text makes the string tests below ignore case.
Option Compare Text

Public Class Wizard1
    ''' <summary>
    ''' This instance goes to Wizard2 as UtenteParziale, so later steps work on the same object.
    ''' </summary>
    Friend _nuovoutente As New Utente
    Friend modifica As Boolean = False

    Private Sub AvantiButton_Click(sender As Object, e As EventArgs) Handles AvantiButton.Click
        'Inserisco i dati all'interno del nuovo oggetto
        Dim nuovosesso As String
        ' If M is not checked, the result is "F", even when neither option is checked.
        If Mradio.Checked = True Then
            nuovosesso = "M"
        Else
            nuovosesso = "F"
        End If
        With _nuovoutente
            .Nome = NomeText.Text
            .Cognome = CognomeText.Text
            .DataNascita = DateTimePicker1.Value
            .Sesso = nuovosesso
            .Cellulare = CellulareText.Text
            .Telefono = TelefonoText.Text
            .Email = EmailText.Text
            .Indirizzo = IndirizzoText.Text
            .Città = CittàText.Text
            .Provincia = ProvinciaText.Text
            .CAP = CapText.Text
            ' The centre code comes from the logged-in user, not from the form. If no account
            ' option is checked, CategoriaAccount keeps its previous value.
            .CodiceCentro = UtenteLoggato.CodiceCentro
            'Gestione categoria utente
            If TipoAccount1.Checked Then
                .CategoriaAccount = Utente.TipoDiAccount.OperatoreSenzaAccesso
            ElseIf TipoAccount2.Checked Then
                .CategoriaAccount = Utente.TipoDiAccount.OperatoreConAccesso
            ElseIf TipoAccount3.Checked Then
                .CategoriaAccount = Utente.TipoDiAccount.Amministratore
            End If
        End With

        'Fase di controllo
        If _nuovoutente.ControlloParziale Then
            'Procedo con l'apertura del form per inserire nome utente e password
            If Not _nuovoutente.CategoriaAccount = Utente.TipoDiAccount.OperatoreSenzaAccesso Then
                'Pre-condizioni per il form successivo
                Wizard2.UtenteParziale = _nuovoutente
                ' The flag is set before CaricaInfo so Wizard2 knows it is editing.
                Wizard2.modifica = modifica

                If modifica Then Wizard2.CaricaInfo()
                FunzioniFormMDI.ApriForm(Wizard2, Home)
                Me.Close()

                Exit Sub
            Else
                ' If ControlloParziale fails, none of this runs and the form stays open.
                If modifica = False Then
                    _nuovoutente.AggiungiUtenteDB(False)
                Else
                    _nuovoutente.ModUtente(_nuovoutente.ID, False)
                    ' WizardFine is flagged only on the edit path. Adding leaves its flag as it
                    ' was.
                    WizardFine.modifica = True
                End If

                FunzioniFormMDI.ApriForm(WizardFine, Home)
                Me.Close()
                Exit Sub
            End If

        End If

    End Sub

    Friend Sub CaricaInfo()
        With _nuovoutente
            Me.NomeText.Text = .Nome
            Me.CognomeText.Text = .Cognome
            Me.DateTimePicker1.Value = .DataNascita
            ' Because of Option Compare Text, "m" also checks Mradio. Any other value checks
            ' FRadio.
            If .Sesso = "M" Then
                Me.Mradio.Checked = True
            Else
                Me.FRadio.Checked = True
            End If
            Me.CellulareText.Text = .Cellulare
            Me.TelefonoText.Text = .Telefono
            Me.EmailText.Text = .Email
            Me.IndirizzoText.Text = .Indirizzo
            Me.CittàText.Text = .Città
            Me.ProvinciaText.Text = .Provincia
            Me.CapText.Text = .CAP
            If .CategoriaAccount = Utente.TipoDiAccount.OperatoreSenzaAccesso Then
                Me.TipoAccount1.Checked = True
            ElseIf .CategoriaAccount = Utente.TipoDiAccount.OperatoreConAccesso Then
                Me.TipoAccount2.Checked = True
            Else
                Me.TipoAccount3.Checked = True
            End If
        End With
    End Sub

    Private Sub Wizard1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'search admin
        If _nuovoutente.ID = 1 Then
            ' For the user with ID 1, GroupBox1 is locked. Label13 appears while both username and
            ' password equal "admin", in any case.
            Me.GroupBox1.Enabled = False
            If _nuovoutente.Password = "admin" And _nuovoutente.Username = "admin" Then
                Me.Label13.Visible = True
            End If
        End If
        ' Trial Version
        If GestioneTrial.variabiliTrial.trialActive Then
            ' In trial mode, once _counterLogin reaches 22, TipoAccount2 is disabled and Panel3 is
            ' shown.
            If _counterLogin >= 22 Then
                TipoAccount2.Enabled = False
                Panel3.Visible = True

            Else
                Panel3.Visible = False

            End If
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        msgTrial.ShowDialog()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Closes without saving.
        Me.Close()
    End Sub
End Class
