' Settings are checked and saved from this form's fields, and the centre fields behave like
' placeholders. Button1_Click runs its checks in a fixed order. Any failed check leaves the sub
' before anything is written. After that, a Centro built from the address fields must pass
' Controlla. Only then does it copy values into shared globals, save the settings of each licensed
' module through separate calls, and end by restarting the application or closing the form. The
' Enter/Leave handlers compare the text boxes with CentroUtente, so CaricaInfoCentro must have
' filled them first. With Option Compare Text, every string = and <> test here ignores case.
Option Compare Text

Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.IO
Imports FatturaElettronica
Imports System.Data.SqlServerCe
Imports IxneTo.ModuloImpostazioni
Imports System.Drawing

Partial Public Class Impostazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Save handler. It runs in two phases: checks that can leave early, then the writes gated by
    ''' Centro.Controlla. The writes run in sequence, and nothing rolls back earlier ones if a later
    ''' call throws.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        ' An empty stored PIVA skips this. A different value only warns and does not stop the
        ' save. Because of Option Compare Text, a change in letter case alone gives no warning.
        If PIVA <> String.Empty Then
            If PIVA <> PivaText.Text Then funzioni_pubbliche.MsgBox("Cambiando la partita iva eventuali moduli aggiuntivi non saranno più visibili. Inserire di nuovo la vecchia partita IVA per ripristinarli o contattare l'assistenza per generare i nuovi codici", MessageBoxIcon.Warning)
        End If

        ' A custom backup folder is required only when a backup module is licensed, backup is
        ' switched on and the custom-path radio is chosen.
        If LockPremium.Backup_USB Or LockPremium.moduloBackupCloud Then
            If BackupCheck.Checked = True And BackCustomPathRadio.Checked = True And Trim(BackupDirText.Text) = "" Then
                funzioni_pubbliche.MsgBox(My.Resources.impostazioni_22, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' RadioButton2 selects server mode. The server connection is tested before anything is
        ' written, and a failure leaves the sub.
        If RadioButton2.Checked = True Then
            Dim connessione As Boolean = False
            connessione = TestServerSQL()

            If connessione = False Then
                funzioni_pubbliche.MsgBox(My.Resources.impostazioni_23, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' This code is optional, but if it is filled it must be exactly 6 characters. The blank
        ' test uses trimmed text while Length counts spaces, so "12345 " passes.
        If Trim(RappText.Text) <> "" Then
            If RappText.Text.Length <> 6 Then
                funzioni_pubbliche.MsgBox(My.Resources.impostazioni_24, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If


        'controllo orario (Turni)
        If LockPremium.ModuloTurni Then

            ' With custom hours, closing must be strictly later than opening. For example, 9 and
            ' 9, or 10 and 9, are rejected.
            If CustomOrarioRadio.Checked = True Then
                If Orario2Spin.Value <= Orario1Spin.Value Then
                    funzioni_pubbliche.MsgBox("Intervallo orario apertura centro non valido!", MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If


            ' Each preset radio maps to a fixed pair of opening and closing hours, and otherwise
            ' the spin values are used. The same mapping is repeated for s1/s2 below, so a new
            ' preset must be added in both places.
            Dim oaStart As Integer
            Dim oaStop As Integer

            If RadioButton820.Checked = True Then
                oaStart = 08
                oaStop = 20
            ElseIf RadioButton821.Checked = True Then
                oaStart = 08
                oaStop = 21
            ElseIf RadioButton920.Checked = True Then
                oaStart = 09
                oaStop = 20
            ElseIf RadioButton921.Checked = True Then
                oaStart = 09
                oaStop = 21
            Else
                oaStart = Orario1Spin.Value
                oaStop = Orario2Spin.Value
            End If

            ' The chosen range is checked by ControlloOrariCentro_Turni, and a False result leaves
            ' the sub before anything is saved.
            If ControlloOrariCentro_Turni(oaStart, oaStop) = False Then
                funzioni_pubbliche.MsgBox(My.Resources.impostazioni_25, MessageBoxIcon.Warning)
                Exit Sub
            End If

        End If


        If LockPremium.moduloRivenditore = True Then
            'verifica se compilato
            'campi obbligatori: nome, telefono/email, indirizzo
            If Not (Trim(rivNameSwTextBox.Text) = "" AndAlso Trim(rivNumTextBox.Text) = "" AndAlso Trim(rivEmailTextBox.Text) = "") OrElse Trim(rivIndirizzoTextBox.Text) <> "" Then
                If Trim(rivNameSwTextBox.Text) = "" Or Trim(rivNumTextBox.Text) = "" Or Trim(rivEmailTextBox.Text) = "" Or Trim(rivIndirizzoTextBox.Text) = "" Then
                    funzioni_pubbliche.MsgBox("Compilare tutti i campi obbligatori della sezione rivenditore", MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
        End If

        'AGGIORNAMENTO CENTRO
        Dim AggiornaCentr As Centro
        ' In Italian the box holds the province and the country argument is empty. In other
        ' languages the same box goes into the last argument as the country and the province is
        ' empty. AggiornaCentro and CaricaInfoCentro use the same split.
        If LinguaSelezionata = LanguageEnum.it Then
            AggiornaCentr = New Centro(CodiceText.Text, IndirizzoText.Text, ProvinciaText.Text, CittàText.Text, CAPText.Text, CivicoText.Text, TelefonoText.Text, "", EmailText.Text, CentroUtente.ID, "")
        Else
            AggiornaCentr = New Centro(CodiceText.Text, IndirizzoText.Text, "", CittàText.Text, CAPText.Text, CivicoText.Text, TelefonoText.Text, "", EmailText.Text, CentroUtente.ID, ProvinciaText.Text)
        End If
        ' If Controlla returns False, the sub ends silently: nothing is saved and the form stays
        ' open.
        If AggiornaCentr.Controlla() = True Then

            'la variabili globali vengono sostituite dai valori inseriti prima di lanciare l'aggiornamento dell'impostazione
            If ComboBox1.SelectedIndex > -1 Then
                ' When nothing is selected, COM becomes an empty string rather than keeping its
                ' previous value.
                COM = ComboBox1.SelectedItem
            Else : COM = ""
            End If

            ModuloImpostazioni.AvvioRapido = AvvioRapidoCheck.Checked
            CarScarAutomatico = ScaricoCaricoCheck.Checked
            ' SkipIntro is the inverse of the checkbox, so a checked box means the intro is shown.
            SkipIntro = Not (IxneToBreveCheck.Checked)
            cattrattfilter = FiltroCatCheck.Checked
            visNews = NewsCheck.Checked
            'visualizzazione logo
            If LockPremium.Logo Then
                AccessLogo = AccessLogoCheckBox.Checked
                ' A non-numeric entry leaves the earlier LogoH/LogoW value unchanged instead of
                ' failing.
                If IsNumeric(LogoH.Text) Then ModuloImpostazioni.LogoH = LogoH.Text
                If IsNumeric(LogoW.Text) Then ModuloImpostazioni.LogoW = LogoW.Text

                ' VisualMode is 0, 1 or 2 for the first three radios, and 3 when none of them is
                ' checked.
                If RealiRadio.Checked = True Then
                    VisualMode = 0
                ElseIf TuttoSchermoRadio.Checked = True Then
                    VisualMode = 1
                ElseIf TuttoSchermoSenzaPropRadio.Checked = True Then
                    VisualMode = 2
                Else : VisualMode = 3
                End If
                LogoActive = LogoRadioActive.Checked
                _visLogoHome = visLogoHomeCheckBox.Checked

            End If

            ' This call gets a new connection built from Conn's connection string. Several later
            ' calls do the same, while others receive Conn itself.
            AggiornaImpostazioniMySettings(New SqlCeConnection(Conn.ConnectionString))


            Dim resColore As String = ""

            ' The colour picked on Panel2 is compared with the stored theme. If it differs,
            ' _warRiavv is added to the final confirmation message. The new colour is saved later
            ' by AggiornaImpostazioni as an ARGB integer.
            If Panel2.BackColor <> System.Drawing.Color.FromArgb(ColorTheme) Then
                resColore = vbNewLine & _warRiavv
            End If

            ' These hours are computed again because oaStart/oaStop exist only inside the shifts
            ' block. The defaults of 8 and 20 are overwritten in every branch.
            Dim s1 As Integer = 8
            Dim s2 As Integer = 20

            If RadioButton820.Checked = True Then
                s1 = 8
                s2 = 20
            ElseIf RadioButton920.Checked = True Then
                s1 = 9
                s2 = 20
            ElseIf RadioButton821.Checked = True Then
                s1 = 8
                s2 = 21
            ElseIf RadioButton921.Checked = True Then
                s1 = 9
                s2 = 21
            Else
                s1 = Orario1Spin.Value
                s2 = Orario2Spin.Value
            End If

            'inserimento logo
            If LockPremium.Logo Then
                ' After the logo is saved, the display is refreshed. If the Logo form is open and
                ' the logo is active and shown on the home screen, its click handler redraws it;
                ' in every other case the Home background is reloaded.
                AggiornaImpostazioniLogo(Conn, PictureBox1.Image)
                If VerificaFormAperto("Logo") Then
                    If LogoActive = True AndAlso _visLogoHome = True Then
                        Logo.PictureBox1_Click()
                    Else
                        Home.caricasfondo()
                    End If
                Else
                    Home.caricasfondo()
                End If
            End If

            'aggiornamento impostazioni SMS
            If LockPremium.SMS_Mail Or LockPremium.RiepilogoAppCl Or LockPremium.Marketing_cliente Or LockPremium.PromemoriaAppuntamenti Or LockPremium.moduloCoupon Or LockPremium.moduloMagazzAvanazato Or LockPremium.moduloRegali Or LockPremium.moduloNotificaMail Then
                ' mailSetAs is 1 unless BasicRadioButton is checked, in which case it is 2.
                Dim mailSetAs = 1
                If BasicRadioButton.Checked = True Then
                    mailSetAs = 2
                End If
                AggiornaImpostazioniSMSeEmail(Conn, MailText.Text, MailPassText.Text, SMTPText.Text, SMTPPortText.Text, SSLAttivoRadio.Checked, mailSetAs, String.Empty)

                'aggiornamento impostazioni gateway
                If LockPremium.moduloSmsGateway Then
                    ' The gateway is addressed by IP by default. In MAC mode, Home's worker is
                    ' started only when it is idle, because calling RunWorkerAsync on a busy
                    ' BackgroundWorker throws.
                    Dim ip_mac As ipOrMac = ipOrMac.ip
                    If macRadioButton.Checked = True Then
                        ip_mac = ipOrMac.mac
                    End If
                    AggiornaImpostazioniGatewaySms(New SqlCeConnection(Conn.ConnectionString), CellulareAziendaleRadio.Checked, Trim(IpGatewayText.Text), ip_mac)

                    If ip_mac = ipOrMac.mac Then
                        If Not Home.macAddBackgroundWorker.IsBusy Then Home.macAddBackgroundWorker.RunWorkerAsync()
                    End If

                End If

            End If


            'aggiornamento impostazioni backup
            If LockPremium.Backup_USB Or LockPremium.moduloBackupCloud Then
                ' The default-path radio is passed along with the typed folder, so the folder text
                ' is saved even when the default path is in use.
                AggiornaImpostazioniBackup(New SqlCeConnection(Conn.ConnectionString), BackupCheck.Checked, BackupData, BackupDirText.Text, BackPathDefaultRadio.Checked)
            End If

            If LockPremium.moduloBackupCloud Then
                AggiornaImpostazioniBackupCloud(New SqlCeConnection(Conn.ConnectionString), cloudCheckBox.Checked, avvisoScadenzaCheckBox.Checked)
            End If


            'aggiornamento opperatore switch
            If LockPremium.moduloFrienPay Then
                AggioraOperatoreSwitch(New SqlCeConnection(Conn.ConnectionString), opSwitchComboBox.SelectedValue)
            End If


            If LockPremium.moduloFattureAttive Then
                UpdateFatturePath(New SqlCeConnection(Conn.ConnectionString), Trim(destfattTextBox.Text), facsimileCheck.Checked, formatoFattComboBox.SelectedValue, initnNumeric.Value, regimeCheckBox.Checked, fontSizeNumUpDown.Value, marcaCentroRadioButton.Checked)
            End If

            'inverti cliente primario
            If LockPremium.moduloInvertiClienteCombo Then
                UpdateinvertiClienti(New SqlCeConnection(Conn.ConnectionString), invertiCheckBox.Checked)
            End If

            'set notifiche servizio
            If LockPremium.moduloNotificaMail Then
                UpdateNotifyService(New SqlCeConnection(Conn.ConnectionString), AccesoRadioButton.Checked)
            End If


            'impostazioni scontrino non fiscale
            If LockPremium.moduloScontrNonFisc Then
                UpdateScontrinoNonFiscale(New SqlCeConnection(Conn.ConnectionString), Trim(pivaPersTextBox.Text), Trim(piescontrinoTextBox.Text))
            End If

            'impostazioni fatture elettroniche
            If LockPremium.moduloFatturazioneElettronica Then
                updateFattEleSetting(New SqlCeConnection(Conn.ConnectionString), regimeComboBox.SelectedIndex, FattElePIVATextBox.Text, FattEleAttRadioButton.Checked, xmlPathTextBox.Text)
            End If

            'scarico cassa automatica
            If LockPremium.moduloCassaAutomatica Then
                UpdateCassaAutomaticaDir(New SqlCeConnection(Conn.ConnectionString), cassaAutomaticaDirTextBox.Text.Trim)
            End If

            'aggiornamento impostazioni server (modalità database distribuito) 
            Dim needrestart As Boolean = False
            ' Server settings are considered only when no alternative database is in use and the
            ' mode actually changed. Turning server mode on saves the connection fields, and
            ' turning it off deletes server.txt in the startup folder. Either change forces a
            ' restart.
            If LockPremium.moduloServer AndAlso alternativeDatabase = "" Then
                If serverMode <> RadioButton2.Checked Then
                    If RadioButton2.Checked = True Then
                        AggiornaImpostazioniServer(New SqlCeConnection(Conn.ConnectionString), IpText.Text, IstanceText.Text, DatabaseText.Text, UsernameText.Text, PasswordText.Text, RadioButton2.Checked)
                    Else
                        If IO.File.Exists(Application.StartupPath & "\server.txt") Then IO.File.Delete(Application.StartupPath & "\server.txt")
                    End If
                    needrestart = True
                End If
            End If

            ' The three subnet boxes are joined with dots; for example, 192, 168 and 1 give
            ' "192.168.1". A result different from the loaded _subnetSetting forces a restart.
            If _subnetSetting <> subnet1TextBox.Text & "." & subnet2TextBox.Text & "." & subnet3TextBox.Text Then needrestart = True
            ' The general settings saved here include the resolved hours s1/s2 and the panel
            ' colour.
            AggiornaImpostazioni(Conn, NomeText.Text, PivaText.Text, BackupCheck.Checked, Panel2.BackColor.ToArgb, s1, s2, NumericUpDown1.Value, ValutaComboBox.Text, DisStampFiscCheckBox.Checked, RappText.Text, cfTextBox.Text)
            AggiornaImpostazioniAvanzate(New SqlCeConnection(Conn.ConnectionString), maximizedCheckBox.Checked, subnet1TextBox.Text & "." & subnet2TextBox.Text & "." & subnet3TextBox.Text)

            ' This writes the centre again from the same fields and replaces CentroUtente, which
            ' the closing handler then shows in Home's status bar.
            AggiornaCentro()

            Dim linkwebsite As String = String.Empty
            Dim linkprezzi As String = String.Empty
            Dim linkfacebook As String = String.Empty

            ' The prefix is added to any non-empty text, and empty fields stay empty strings. The
            ' Facebook field is treated as a page name and appended to a fixed base.
            If rivSitoWebTextBox.Text <> String.Empty Then linkwebsite = "http://" & rivSitoWebTextBox.Text
            If rivListinoTextBox.Text <> String.Empty Then linkprezzi = "http://" & rivListinoTextBox.Text
            If rivFBLinkTextBox.Text <> String.Empty Then linkfacebook = "https://www.facebook.it/" & rivFBLinkTextBox.Text

            'impostazioni rivenditore
            If LockPremium.moduloRivenditore = True Then
                AggiornaImpostazioniRivenditore(New SqlCeConnection(Conn.ConnectionString),
                                                rivNameSwTextBox.Text, rivNumTextBox.Text,
                                                rivEmailTextBox.Text, linkwebsite,
                                                rivIndirizzoTextBox.Text,
                                                linkprezzi, linkfacebook, rivPswTextBox.Text)

            End If

            ' When the menu option is enabled, administrators always see the button and other
            ' users follow their incassi permission. When it is disabled, the button is hidden for
            ' everyone.
            If _showNuovoIncassoInMenu = True Then
                If UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
                    Home.nuovoIncToolStripButton.Visible = True
                Else
                    Home.nuovoIncToolStripButton.Visible = UtenteLoggato.Permessi.incassi
                End If
            Else
                Home.nuovoIncToolStripButton.Visible = False
            End If

            If _showNuovoClienteInMenu = True Then
                If UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
                    Home.AddClToolStripButton.Visible = True
                Else
                    Home.AddClToolStripButton.Visible = UtenteLoggato.Permessi.Clienti
                End If
            Else
                Home.AddClToolStripButton.Visible = False
            End If


            'Invio info registrazione rivenditore se internet disponibile
            If IsConnectionAvailable() = True Then
                If Trim(RappText.Text) <> "" Then
                    Dim DtReg As DataTable = WebService._WebS.LeggiRegistrazioniRapp.Tables(0)
                    Dim DrrReg() As DataRow
                    ' Single quotes are doubled so the text stays one literal inside the
                    ' DataTable.Select filter; for example, O'Neil becomes O''Neil.
                    DrrReg = DtReg.Select("piva='" & PivaText.Text.Replace("'", "''") & "'")
                    If DrrReg.Length = 0 Then
                        WebService._WebS.ScriviRegRapp(RappText.Text.Replace("'", "''"), NomeText.Text.Replace("'", "''"), PivaText.Text.Replace("'", "''"), IndirizzoText.Text.Replace("'", "''"), CittàText.Text.Replace("'", "''"), TelefonoText.Text.Replace("'", "''"), EmailText.Text.Replace("'", "''"))
                    Else
                        WebService._WebS.AggiornaRegRapp(RappText.Text.Replace("'", "''"), NomeText.Text.Replace("'", "''"), PivaText.Text.Replace("'", "''"), IndirizzoText.Text.Replace("'", "''"), CittàText.Text.Replace("'", "''"), TelefonoText.Text.Replace("'", "''"), EmailText.Text.Replace("'", "''"), DrrReg(0).Item("ID"))
                    End If
                End If
            End If

            ' A restart takes priority, so the colour-change note in resColore is shown only when
            ' no restart is needed.
            If needrestart = True Then
                funzioni_pubbliche.MsgBox(_riavvio, MessageBoxIcon.Information)
                Application.Restart()
            Else
                funzioni_pubbliche.MsgBox(_conf & resColore, MessageBoxIcon.Information)
                Me.Close()
            End If

        End If
    End Sub

    ''' <summary>
    ''' The dialog's result is not checked. On Cancel, Color keeps the value it was seeded with, so
    ''' the panel does not change.
    ''' </summary>
    Private Sub Panel2_Click() Handles Panel2.DoubleClick

        Dim c As New ColorDialog
        c.Color = Panel2.BackColor
        c.ShowDialog()
        Panel2.BackColor = c.Color

    End Sub

    ''' <summary>
    ''' Without a backup module, the click is undone at once and an explanation is shown.
    ''' </summary>
    Private Sub BackupCheck_Click() Handles BackupCheck.Click
        If LockPremium.Backup_USB = False And LockPremium.moduloBackupCloud = False Then
            funzioni_pubbliche.MsgBox(_contqsce, MessageBoxIcon.Information)
            BackupCheck.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' This fills the centre fields from CentroUtente. The Enter/Leave handlers below depend on
    ''' these values for their placeholder comparisons.
    ''' </summary>
    Private Sub CaricaInfoCentro()
        CodiceText.Text = CentroUtente.Codice
        IndirizzoText.Text = CentroUtente.Indirizzo
        CittàText.Text = CentroUtente.Città
        CAPText.Text = CentroUtente.CAP
        CivicoText.Text = CentroUtente.Civico
        TelefonoText.Text = CentroUtente.Telefono1
        EmailText.Text = CentroUtente.Email
        If LinguaSelezionata = LanguageEnum.it Then
            ProvinciaText.Text = CentroUtente.Provincia
        Else
            ' In other languages the box holds the country name, so its length limit is raised to
            ' 250.
            ProvinciaText.MaxLength = 250
            ProvinciaText.Text = CentroUtente.Paese
        End If
    End Sub

    Private Sub AggiornaCentro()
        Dim AggiornaCentr As Centro
        If LinguaSelezionata = LanguageEnum.it Then
            AggiornaCentr = New Centro(CodiceText.Text, IndirizzoText.Text, ProvinciaText.Text, CittàText.Text, CAPText.Text, CivicoText.Text, TelefonoText.Text, "", EmailText.Text, CentroUtente.ID, "")
        Else
            AggiornaCentr = New Centro(CodiceText.Text, IndirizzoText.Text, "", CittàText.Text, CAPText.Text, CivicoText.Text, TelefonoText.Text, "", EmailText.Text, CentroUtente.ID, ProvinciaText.Text)
        End If
        ' The Centro is rebuilt from the current field text and written with Modifica(False). The
        ' logged-in user's centre code is then set to its ID.
        AggiornaCentr.Modifica(False)
        If CentroUtente.ID = CentroUtente.ID Then
            CentroUtente = AggiornaCentr
            UtenteLoggato.CodiceCentro = CentroUtente.ID
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close: after a save, after Annulla, or from the window frame. CancelAsync only
    ''' asks BackgroundWorker1 to stop. Home's status label and title are then rebuilt from the
    ''' current centre, NomeCliente and PIVA.
    ''' </summary>
    Private Sub Refr() Handles Me.FormClosing
        If BackgroundWorker1.IsBusy Then BackgroundWorker1.CancelAsync()
        Home.ToolStripStatusLabel.Text = My.Resources.impostazioni_26 & " " & CentroUtente.ReturnStringaCentro()

        Home.Text = IxneTo.Update.SW.NomeSoft & " (v." & My.Application.Info.Version.ToString & " [" & NomeCliente & "] - " & My.Resources.impostazioni_27 & " [" & PIVA & "]"
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Entering clears the field only while it still shows the stored value, and leaving restores
    ''' that value if the field was left blank. The centre fields below follow the same pattern with
    ''' CentroUtente.
    ''' </summary>
    Private Sub NomeText_Enter(sender As Object, e As EventArgs) Handles NomeText.Enter
        If NomeText.Text = NomeCliente Then NomeText.Text = ""
    End Sub

    Private Sub NomeText_Leave(sender As Object, e As EventArgs) Handles NomeText.Leave
        If Trim(NomeText.Text) = "" Then NomeText.Text = NomeCliente

    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to Leave. It puts back the stored code when the
    ''' field is left blank.
    ''' </summary>
    Private Sub CodiceText_TextChanged(sender As Object, e As EventArgs) Handles CodiceText.Leave
        If Trim(CodiceText.Text) = "" Then CodiceText.Text = CentroUtente.Codice

    End Sub

    Private Sub CodiceText_Enter(sender As Object, e As EventArgs) Handles CodiceText.Enter
        If CodiceText.Text = CentroUtente.Codice Then CodiceText.Text = ""

    End Sub

    Private Sub IndirizzoText_Enter(sender As Object, e As EventArgs) Handles IndirizzoText.Enter
        If IndirizzoText.Text = CentroUtente.Indirizzo Then IndirizzoText.Text = ""

    End Sub

    Private Sub IndirizzoText_Leave(sender As Object, e As EventArgs) Handles IndirizzoText.Leave
        If Trim(IndirizzoText.Text) = "" Then IndirizzoText.Text = CentroUtente.Indirizzo

    End Sub

    Private Sub CittàText_Enter(sender As Object, e As EventArgs) Handles CittàText.Enter
        If CittàText.Text = CentroUtente.Città Then CittàText.Text = ""

    End Sub

    Private Sub CittàText_Leave(sender As Object, e As EventArgs) Handles CittàText.Leave
        If Trim(CittàText.Text) = "" Then CittàText.Text = CentroUtente.Città

    End Sub

    Private Sub CivicoText_Enter(sender As Object, e As EventArgs) Handles CivicoText.Enter
        If CivicoText.Text = CentroUtente.Civico Then CivicoText.Text = ""

    End Sub

    Private Sub CivicoText_Leave(sender As Object, e As EventArgs) Handles CivicoText.Leave
        If Trim(CivicoText.Text) = "" Then CivicoText.Text = CentroUtente.Civico

    End Sub

    Private Sub ProvinciaText_Enter(sender As Object, e As EventArgs) Handles ProvinciaText.Enter
        ' The stored value compared and restored depends on the language, matching the
        ' province/country split in CaricaInfoCentro.
        If ProvinciaText.Text = If(LinguaSelezionata = LanguageEnum.it, CentroUtente.Provincia, CentroUtente.Paese) Then ProvinciaText.Text = ""

    End Sub

    Private Sub ProvinciaText_Leave(sender As Object, e As EventArgs) Handles ProvinciaText.Leave
        If Trim(ProvinciaText.Text) = "" Then ProvinciaText.Text = If(LinguaSelezionata = LanguageEnum.it, CentroUtente.Provincia, CentroUtente.Paese)

    End Sub

    Private Sub CAPText_Enter(sender As Object, e As EventArgs) Handles CAPText.Enter
        If CAPText.Text = CentroUtente.CAP Then CAPText.Text = ""

    End Sub

    Private Sub CAPText_Leave(sender As Object, e As EventArgs) Handles CAPText.Leave
        If Trim(CAPText.Text) = "" Then CAPText.Text = CentroUtente.CAP

    End Sub

    Private Sub TelefonoText_Enter(sender As Object, e As EventArgs) Handles TelefonoText.Enter
        If TelefonoText.Text = CentroUtente.Telefono1 Then TelefonoText.Text = ""

    End Sub

    Private Sub TelefonoText_Leave(sender As Object, e As EventArgs) Handles TelefonoText.Leave
        If Trim(TelefonoText.Text) = "" Then TelefonoText.Text = CentroUtente.Telefono1

    End Sub

    Private Sub EmailText_Enter(sender As Object, e As EventArgs) Handles EmailText.Enter
        If EmailText.Text = CentroUtente.Email Then EmailText.Text = ""

    End Sub

    Private Sub EmailText_Leave(sender As Object, e As EventArgs) Handles EmailText.Leave
        If Trim(EmailText.Text) = "" Then EmailText.Text = CentroUtente.Email

    End Sub

    ''' <summary>
    ''' The spin boxes are editable only while custom hours are selected. The preset radios disable
    ''' them through this same event.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles CustomOrarioRadio.CheckedChanged
        If CustomOrarioRadio.Checked = True Then
            Orario1Spin.Enabled = True
            Orario2Spin.Enabled = True
        Else
            Orario1Spin.Enabled = False
            Orario2Spin.Enabled = False
        End If
    End Sub

    Private Sub SelImmagineButton_Click(sender As Object, e As EventArgs) Handles SelImmagineButton.Click

        Dim opf As New OpenFileDialog
        ' The filter also accepts .bmp, although its label names only png and jpg.
        opf.Filter = "Image file (*.png)(*.jpg)|*.png;*.jpg;*.bmp"
        opf.ShowDialog()
        ' FileName stays empty when the dialog is cancelled, so the current image is kept.
        If opf.FileName <> "" Then
            ' The bytes are read into a MemoryStream first, so the image does not keep the file
            ' open. The stream is left open because an image created from a stream needs that
            ' stream for its lifetime.
            PictureBox1.Image = Bitmap.FromStream(New MemoryStream(File.ReadAllBytes(opf.FileName)))
        End If
    End Sub

End Class
