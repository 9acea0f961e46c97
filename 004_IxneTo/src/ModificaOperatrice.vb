' Edits an existing user account. The caller fills the controls through riempicampi and must also
' set the fields x and id, because saving compares the new username with x.Username and saves
' under id. Load fills the centre list and trims the account types, while the Shown handlers
' enable or hide controls by licence flags and for account id 1. Saving builds a new Utente from
' the controls, validates it, checks the username only when it changed, and then calls ModUtente.
' Option Compare Text makes the string comparisons below case-insensitive.
Option Compare Text
Public Class ModificaOperatrice
    Friend x As New Utente
    Friend id As Integer

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Any state other than the M radio being checked is saved as "F".
        Dim Sesso As String = Nothing
        If Mradio.Checked Then
            Sesso = "M"
        Else
            Sesso = "F"
        End If

        Dim u As Utente = New Utente(NomeText.Text, CognomeText.Text, DateTimePicker1.Value, Sesso, CellulareText.Text,
                                        TelefonoText.Text, EmailText.Text, IndirizzoText.Text, CittàText.Text, ProvinciaText.Text,
                                        CapText.Text, UserText.Text, PasswordText.Text, NoteText.Text, TipoCombo.SelectedIndex,
                                        CStr(CentroCombo.SelectedValue), id)
        ' ControlloCampi returns False when validation fails; the form stays open so the user can
        ' correct the fields.
        If u.ControlloCampi = False Then
            Exit Sub
        End If
        ' The existence check runs only when the username differs from the loaded one, so keeping
        ' one's own name is not rejected as a duplicate. With Option Compare Text, a case-only
        ' change such as "Anna" to "anna" counts as unchanged.
        If (x.Username <> u.Username) Then
            If u.ControllaEsistenzaUtente = True Then
                MsgBox(My.Resources.wizard_01, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' The second argument is True only when the edited account is the logged-in one.
        If id = UtenteLoggato.ID Then
            u.ModUtente(id, True)
        Else
            u.ModUtente(id, False)
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' The parameter x shadows the field x, so filling the controls does not set the field that
    ''' Button1_Click compares against.
    ''' </summary>
    Sub riempicampi(x As Utente)

        NomeText.Text = x.Nome
        CognomeText.Text = x.Cognome
        DateTimePicker1.Value = x.DataNascita
        If x.Sesso = "M" Then
            Mradio.Checked = True
        Else
            FRadio.Checked = True
        End If
        CellulareText.Text = x.Cellulare
        TelefonoText.Text = x.Telefono
        EmailText.Text = x.Email
        IndirizzoText.Text = x.Indirizzo
        CittàText.Text = x.Città
        ProvinciaText.Text = x.Provincia
        CapText.Text = x.CAP
        UserText.Text = x.Username
        PasswordText.Text = x.Password
        NoteText.Text = x.Note
        ' The centre code is converted to Integer so it matches the type of the combo's values.
        ' Saving reads it back with CStr.
        CentroCombo.SelectedValue = CInt(x.CodiceCentro)
        TipoCombo.SelectedIndex = x.CategoriaAccount
        With x.Permessi
            PlannerCheck.Checked = .Planner
            Trattamenti.Checked = .Trattamenti
            ProdottiCheck.Checked = .Prodotti
        End With
    End Sub

    Private Sub CapText_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CapText.KeyPress
        ' Only the digits 0 to 9 and Backspace reach the box; every other key is swallowed.
        If (e.KeyChar >= "0" And e.KeyChar <= "9") Or e.KeyChar = Convert.ToChar(Keys.Back) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub ModificaOperatrice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaInComboBox.CaricaCentriInComboBox(Me.CentroCombo)
        If LockPremium.IxneTo_Cloud = False Then
            ' Removes the administrator, the third designer item, without a Cloud licence. The account
            ' type is saved as TipoCombo.SelectedIndex, so items 0 and 1 keep their meaning.
            TipoCombo.Items.RemoveAt(2)
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        PasswordText.UseSystemPasswordChar = Not CheckBox1.Checked
    End Sub
    Private Sub Closingform() Handles Me.FormClosing
        ' After closing, Cerca runs again only if the search form is open, so its list reflects
        ' the edit.
        If FunzioniFormMDI.VerificaFormAperto("RicercaOperatrice") = True Then RicercaOperatrice.Cerca()
    End Sub
    Private Sub ProtectAdmin() Handles Me.Shown
        If Me.id = 1 Then
            Me.Label16.Visible = False
            Me.TipoCombo.Visible = False
        End If
    End Sub
    Sub LockFunction() Handles MyBase.Shown
        ' Each option is enabled according to its licence flag, so unlicensed options stay visible
        ' but cannot be checked.
        FatturazioneCheck.Enabled = LockPremium.Fatturazione
        SituazioneCheck.Enabled = LockPremium.Incassi
        VistaMensileCheck.Enabled = LockPremium.Incassi
        ReminderCheck.Enabled = LockPremium.SMS_Mail
        Newsletter.Enabled = LockPremium.SMS_Mail
        StatisticheCheck.Enabled = LockPremium.Incassi
        CentroCombo.Visible = LockPremium.Backup_Cloud
        Label15.Visible = LockPremium.Backup_Cloud
        BloccaPermessiPerAdmin()
    End Sub
    Sub BloccaPermessiPerAdmin()
        ' For account id 1, these permission boxes keep whatever riempicampi loaded and cannot be
        ' changed.
        If Me.id = 1 Then
            PlannerCheck.Enabled = False
            ClientiCheck.Enabled = False
            FornitoriCheck.Enabled = False
            UtentiCheck.Enabled = False
            GestioneVenditeCheck.Enabled = False
            Trattamenti.Enabled = False
            ProdottiCheck.Enabled = False
            PromoCheck.Enabled = False
        End If
    End Sub
    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
