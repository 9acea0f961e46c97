Option Compare Text

Imports System.Data.SqlServerCe

''' <summary>
''' The main form at start, shown again by Home's logout and user switch. A login loads the user's
''' centre, its settings and the session values the program reads later, opens Home and closes this
''' form: with the AfterAllFormsClose shutdown mode Home then keeps the program running.
''' </summary>
Public Class Login

    Private Sub Login_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Settings of the current centre (centre 1 at start): remembered login and access logo.
        CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        ' Messages branch on the thread culture's name ("en", "es", "fr", "de"); Italian takes its
        ' specific culture, whose currency is the euro.
        loadLanguageVar()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(If(LinguaSelezionata = LanguageEnum.it, "it-IT", LinguaSelezionata.ToString()))
        Threading.Thread.CurrentThread.CurrentUICulture = Threading.Thread.CurrentThread.CurrentCulture

        If LockPremium.Logo AndAlso AccessLogo AndAlso ModuloImpostazioni.Logo IsNot Nothing Then
            LogoPictureBox.Image = ModuloImpostazioni.Logo
            If LogoW > 0 AndAlso LogoH > 0 Then LogoPictureBox.Size = New Size(LogoW, LogoH)
            LogoPictureBox.Visible = True
            ClientSize = New Size(ClientSize.Width + LogoPictureBox.Width, Math.Max(ClientSize.Height, LogoPictureBox.Height))
        End If
    End Sub

    Private Sub Login_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' At start nobody is logged in yet: remembered credentials log in without asking. Home's
        ' logout clears them.
        If UtenteLoggato.ID = 0 AndAlso remUser <> "" Then
            UsernameTextBox.Text = remUser
            PasswordTextBox.Text = remPass
            OK.PerformClick()
        End If
    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        If UsernameTextBox.Text = "" Or PasswordTextBox.Text = "" Then
            MsgBox("Inserire nome utente e password.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' A wrong user or password gets its message from Login, and the form stays.
        If Not UtenteLoggato.Login(UsernameTextBox.Text, PasswordTextBox.Text) Then Exit Sub

        CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))

        ' Trial while fewer modules than MinNumModuliAttivati are activated. Each login in trial is
        ' counted; Wizard1 reads the count.
        GestioneTrial.variabiliTrial.trialActive = GestioneTrial.variabiliTrial.nModuliAttiviReal() < GestioneTrial.variabiliTrial.MinNumModuliAttivati
        If GestioneTrial.variabiliTrial.trialActive Then
            UpdateLoginCounter(New SqlCeConnection(Conn.ConnectionString), CStr(_counterLogin + 1))
        End If

        ' An administrator's login keeps the two accounts the user switch moves between: his own
        ' and the operator chosen in the settings.
        If UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
            SwitchUtente.idAdmin = UtenteLoggato.ID
            SwitchUtente.u_admin = UsernameTextBox.Text
            SwitchUtente.p_admin = PasswordTextBox.Text
            If OpSwitch > 0 Then
                Dim op As New Utente(OpSwitch)
                SwitchUtente.u_switch = op.Username
                SwitchUtente.p_switch = op.Password
            End If
        End If

        If RicordaCheckBox.Checked Then
            remUser = UsernameTextBox.Text
            remPass = PasswordTextBox.Text
            AggiornaImpostazioniMySettings(New SqlCeConnection(Conn.ConnectionString))
        End If

        idPausaPranzo = New Ferie().ReturnIDPausaPranzo()
        idPermessoServizio = New Ferie().ReturnIDPermessoServizio()
        dtPublic._idCassaPublic = New Movimento().ReturnIDCassaBanca("Cassa")
        dtPublic._idBancaPublic = New Movimento().ReturnIDCassaBanca("Banca")

        ' Asked at every login until the centre's name and e-mail have been sent.
        If Not _credenzialiInviate Then CompilaAnagrafica.ShowDialog()

        Home.Show()
        ' The built-in administrator still on the default credentials is led to change them.
        If UtenteLoggato.ID = 1 AndAlso UtenteLoggato.Username = "admin" AndAlso UtenteLoggato.Password = "admin" Then
            Wizard1._nuovoutente = UtenteLoggato
            Wizard1.modifica = True
            Wizard1.CaricaInfo()
            FunzioniFormMDI.ApriForm(Wizard1, Home)
        End If
        Close()
    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Close()
    End Sub
End Class
