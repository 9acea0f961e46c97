' Fills the settings form from stored settings when it loads. Each tab, group box and control is
' shown, hidden, enabled or filled according to which LockPremium modules are on, and takes its
' value from the shared settings fields. The Load handler first lists the serial ports through
' CaricaPorteCOM. It then walks the environment page, centre info, invoices, opening hours, logo,
' server, reseller, mail/SMS, e-invoicing and data-cleaning sections in that order. Option Compare
' Text makes every string "=" comparison in this file case-insensitive. logDetailsButton opens the
' SMS send-log file.
Option Compare Text

Partial Public Class Impostazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CaricaPorteCOM must run first, because the saved COM port is later matched against
    ''' ComboBox1's items and would find nothing in an empty list.
    ''' </summary>
    Private Sub Impostazioni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If MultiLangModule.LinguaSelezionata <> MultiLangModule.lingua.italiano Then
            ' Outside Italian the VAT box accepts up to 100 characters; in Italian it keeps
            ' whatever MaxLength the form already has.
            PivaText.MaxLength = 100
        End If
        CaricaPorteCOM()

        'pagina ambiente

        IxneToBreveCheck.Checked = Not SkipIntro

        NewsCheck.Checked = visNews
        maximizedCheckBox.Checked = _maximizeFormEnabled

        ' The operator switch group only appears with the moduloFrienPay module. A stored OpSwitch
        ' of zero or less leaves the combo's default selection untouched.
        GroupBox18.Visible = LockPremium.moduloFrienPay
        If LockPremium.moduloFrienPay Then
            CaricaOperatriciInComboBox_Impostazioni(opSwitchComboBox)
            If OpSwitch > 0 Then
                opSwitchComboBox.SelectedValue = OpSwitch
            End If
        End If

        cassaAutomaticaGroupBox.Visible = LockPremium.moduloCassaAutomatica
        cassaAutomaticaDirTextBox.Text = _directoryCassaAutomatica

        ' In reseller mode GroupBox1 and the start options are hidden. When a reseller email is
        ' stored, the default support address in Label15 is swapped for it.
        If LockPremium.moduloRivenditore Then
            GroupBox1.Visible = False
            startOptionPanel.Visible = False

            If Not _rivEmail = String.Empty Then
                Me.Label15.Text = Me.Label15.Text.Replace("info@centroassistenza.example", _rivEmail)
            End If

            With LockPremium
                If PIVA <> String.Empty Then


                    ' The trial-modules checkbox is locked on only when all five of these modules
                    ' are already active. With an empty PIVA both checkboxes are disabled instead.
                    If .moduloValoreDelVenduto AndAlso
                        .moduloPagamentiCliente AndAlso
                        .moduloGestioneCabine AndAlso
                        .moduloGestioneMultiUtenza AndAlso
                        .moduloGestioneMagazzino Then
                        attModuliTrialCheck.Enabled = False
                        Label81.Enabled = False
                        attModuliTrialCheck.Checked = True

                    End If


                    If .Backup_USB Then
                        attbkpCheckBox.Enabled = False
                        attbkpCheckBox.Checked = True
                    End If

                Else
                    attbkpCheckBox.Enabled = False
                    attModuliTrialCheck.Enabled = False
                End If


                ' With no demo treatments left, the delete option is forced on and greyed out,
                ' since there is nothing to remove.
                If Not TrattamentiDemoPresenti() Then
                    delTrattCheckBox.Enabled = False
                    delTrattCheckBox.Checked = True
                End If


            End With

        End If



        ' This only selects something if COM matches one of the port names added by
        ' CaricaPorteCOM.
        If Not COM = "" Then ComboBox1.SelectedItem = COM
        FiltroCatCheck.Checked = cattrattfilter
        ScaricoCaricoCheck.Checked = CarScarAutomatico

        AvvioRapidoCheck.Checked = ModuloImpostazioni.AvvioRapido

        GroupBox13.Visible = LockPremium.StampaScontrinoFiscale

        fattureGroupBox.Visible = LockPremium.moduloFattureAttive

        CellulareAziendaleRadio.Enabled = LockPremium.moduloSmsGateway

        visLogoHomeCheckBox.Checked = _visLogoHome

        notifyGroupBox.Visible = LockPremium.moduloNotificaMail
        If LockPremium.moduloNotificaMail Then
            AccesoRadioButton.Checked = _notifyService
        End If

        If LockPremium.moduloInvertiClienteCombo Then
            invertiCheckBox.Visible = LockPremium.moduloInvertiClienteCombo
            invertiCheckBox.Checked = _invertiComboClienteSetting
        End If

        ' Any one of the three backup flags is enough to unlock backup settings and hide the
        ' Label15 notice. An empty BackupPath only shows the desktop folder in the box; the stored
        ' path is not changed here.
        If LockPremium.Backup_Cloud Or LockPremium.Backup_USB Or LockPremium.moduloBackupCloud Then
            Label15.Visible = False
            BackupCheck.Enabled = True
            If Not BackupPathDefault Then
                BackCustomPathRadio.Checked = True
            End If
            BackupCheck.Checked = BackupEnabled
            If BackupPath = "" Then
                BackupDirText.Text = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            Else
                BackupDirText.Text = BackupPath
            End If

            If LockPremium.moduloBackupCloud Then

                cloudCheckBox.Enabled = LockPremium.moduloBackupCloud
                avvisoScadenzaCheckBox.Enabled = LockPremium.moduloBackupCloud

                cloudCheckBox.Checked = _bakCloud
                avvisoScadenzaCheckBox.Checked = _nonMostrareAvvCloud

                ' cloudCheckBox ends up disabled in every failing branch: no connection, a blank
                ' or whitespace-only PIVA, no returned table, no row, or a null dataAtt.
                If IsConnectionAvailable() And Not Trim(PIVA) = "" Then
                    Dim dss As DataSet = WebService._WebS.restituisciServizioBak(PIVA, "<BACKUP_SERVICE_PASSWORD>")
                    If dss.Tables.Count > 0 Then
                        Dim dt As DataTable = dss.Tables(0)
                        If dt.Rows.Count > 0 Then
                            If Not IsDBNull(dt.Rows(0).Item("dataAtt")) Then
                                Dim dta As Date = dt.Rows(0).Item("dataAtt")
                                ' DateDiff by month counts month boundaries crossed, not elapsed
                                ' days. Activation in month 1 and today in month 2 of the next
                                ' year gives 13, so the service is treated as expired, while
                                ' exactly 12 still counts as valid.
                                Dim difMesi As Long = DateDiff(DateInterval.Month, dta, Today.Date)
                                If difMesi > 12 Then
                                    cloudCheckBox.Enabled = False
                                    ' When expired, the label is shown with the text it already
                                    ' has and cloud backup cannot be switched on.
                                    backupScadLabel.Visible = True
                                Else
                                    backupScadLabel.Visible = True
                                    ' The expiry shown is the activation date plus one year,
                                    ' followed by the notice about how many backups are kept.
                                    backupScadLabel.Text =
                                    My.Resources.impostazioni_10 & " " & DateAdd(DateInterval.Year, 1, dta.Date).ToShortDateString & vbCrLf & "Verranno conservati gli ultimi 15 backup"
                                End If

                            Else
                                cloudCheckBox.Enabled = False

                            End If

                        Else
                            cloudCheckBox.Enabled = False
                        End If

                    Else
                        cloudCheckBox.Enabled = False
                    End If
                Else
                    cloudCheckBox.Enabled = False
                End If

            End If
        End If


        'end pagina ambiente
        CaricaInfoCentro()

        ' ColorTheme holds a packed ARGB integer that is turned back into a colour for the header
        ' panel.
        Panel1.BackColor = Color.FromArgb(ColorTheme)

        ' The placeholder prompts are not copied into the boxes, so the boxes stay empty. The
        ' comparison ignores case and surrounding spaces.
        If Not Trim(NomeCliente) = "Inserisci il nome dalle impostazioni" Then
            NomeText.Text = NomeCliente
        End If

        If Not Trim(PIVA) = "Inserisci la p.iva dalle impostazioni" Then
            PivaText.Text = PIVA
        End If

        cfTextBox.Text = _cf

        RappText.Text = codiceRappresentante

        destfattTextBox.Text = pathFatture

        facsimileCheck.Checked = _facsimilefatture

        If LockPremium.moduloFattureAttive Then

            ' The combo binds to a table whose "name" column is displayed and whose "enum" column
            ' is the value. CInt makes _formatoFatt match that value's type so the selection can
            ' take effect.
            formatoFattComboBox.DataSource = returnDTFormatiStampa()
            formatoFattComboBox.DisplayMember = "name"
            formatoFattComboBox.ValueMember = "enum"

            formatoFattComboBox.SelectedValue = CInt(_formatoFatt)

            ' NumericUpDown.Value throws if the stored number lies outside the control's Minimum
            ' and Maximum, so stored values must stay within those ranges.
            initnNumeric.Value = _nInitialFatt
            regimeCheckBox.Checked = _regimeForfettario

            fontSizeNumUpDown.Value = _fontSizeFattura

            If _marcaDaBolloaCarico Then
                marcaCentroRadioButton.Checked = True
            Else
                marcaClienteRadioButton.Checked = True
            End If

        End If

        Panel2.BackColor = Color.FromArgb(ColorTheme)

        NumericUpDown1.Value = PercIVA
        ValutaComboBox.Text = SimboloValuta
        If LockPremium.StampaScontrinoFiscale Then DisStampFiscCheckBox.Checked = DisattivaPermanentementeStampanteFiscale

        ' Only these four opening/closing pairs map to preset buttons. Any other pair, for example
        ' 7 and 19, enables the custom option and loads both spinners.
        If OrarioApertura = 8 And OrarioChiusura = 20 Then
            RadioButton820.Checked = True
        ElseIf OrarioApertura = 9 And OrarioChiusura = 20 Then
            RadioButton920.Checked = True
        ElseIf OrarioApertura = 8 And OrarioChiusura = 21 Then
            RadioButton821.Checked = True
        ElseIf OrarioApertura = 9 And OrarioChiusura = 21 Then
            RadioButton921.Checked = True
        Else
            CustomOrarioRadio.Enabled = True
            CustomOrarioRadio.Checked = True
            Orario1Spin.Value = OrarioApertura
            Orario2Spin.Value = OrarioChiusura
        End If

        If LockPremium.Logo Then

            PictureBox1.Image = ModuloImpostazioni.Logo

            AccessLogoCheckBox.Checked = AccessLogo

            LogoH.Text = ModuloImpostazioni.LogoH
            LogoW.Text = ModuloImpostazioni.LogoW
            LogoRadioActive.Checked = LogoActive

            ' VisualMode 0, 1 and 2 select the three named modes; any other value falls back to
            ' the fixed mode.
            If VisualMode = 0 Then
                RealiRadio.Checked = True
            ElseIf VisualMode = 1 Then
                TuttoSchermoRadio.Checked = True
            ElseIf VisualMode = 2 Then
                TuttoSchermoSenzaPropRadio.Checked = True
            Else
                FixedRadio.Checked = True
            End If

        Else
            ' Without the logo module the whole background tab is removed rather than just
            ' disabled.
            ExtensionTabControl.HideTabPage(TabControl1, "SfondoTabPage")
        End If

        ' Server connection fields are filled only with the server module; otherwise their tab is
        ' hidden.
        If Not LockPremium.moduloServer Then
            ExtensionTabControl.HideTabPage(TabControl1, "DatiPage")
        Else
            IpText.Text = serverIP
            IstanceText.Text = serverIstance
            DatabaseText.Text = serverDbName
            UsernameText.Text = serverUser
            PasswordText.Text = serverPass
            RadioButton2.Checked = serverMode
        End If


        If LockPremium.moduloRivenditore Then
            rivNameSwTextBox.Text = ModuloImpostazioni._rivNome
            rivNumTextBox.Text = ModuloImpostazioni._rivTelefono
            rivEmailTextBox.Text = ModuloImpostazioni._rivEmail
            ' Replace strips the scheme or page prefix so the box shows only the rest of the
            ' address. It removes every occurrence of the prefix, not only a leading one.
            rivSitoWebTextBox.Text = ModuloImpostazioni._rivSitoWeb.Replace("http://", String.Empty)
            rivIndirizzoTextBox.Text = ModuloImpostazioni._rivIndirizzo
            rivListinoTextBox.Text = ModuloImpostazioni._rivListino.Replace("http://", String.Empty)
            rivFBLinkTextBox.Text = ModuloImpostazioni._rivFbPage.Replace("https://www.facebook.it/", String.Empty)
            rivPswTextBox.Text = ModuloImpostazioni._rivPsw
            ' A stored reseller password makes rivPassPanel fill the tab and cover its fields; an
            ' empty one keeps the panel hidden.
            If Not ModuloImpostazioni._rivPsw = String.Empty Then
                rivPassPanel.Visible = True
                rivPassPanel.Dock = DockStyle.Fill
            Else
                rivPassPanel.Visible = False
            End If
        Else
            ExtensionTabControl.HideTabPage(TabControl1, "rivenditoreTabPage")
        End If

        ' The subnet boxes show the saved subnet in either mode, so that a save keeps it.
        macRadioButton_CheckedChanged(Nothing, Nothing)

        ' Any single one of these modules is enough to show the mail/SMS tab, because they all
        ' send through the same mail settings.
        If LockPremium.SMS_Mail Or
            LockPremium.RiepilogoAppCl Or
            LockPremium.Marketing_cliente Or
            LockPremium.Punti Or
            LockPremium.PromemoriaAppuntamenti Or
            LockPremium.moduloCoupon Or
            LockPremium.moduloMagazzAvanazato Or
            LockPremium.moduloRegali Or
            LockPremium.moduloValutazioneOperatore Or
            LockPremium.moduloNotificaMail Then
            MailText.Text = MailComp
            MailPassText.Text = PassComp
            SMTPPortText.Text = SMTPPortComp
            SMTPText.Text = SMTPServerComp
            If SSLComp Then SSLAttivoRadio.Checked = True

            ' TipoSMS 2 selects Basic; every other value, including 0, selects Classic.
            If TipoSMS = 2 Then
                BasicRadioButton.Checked = True
            Else
                ClassicRadioButton.Checked = True
            End If

            If LockPremium.moduloSmsGateway Then

                If smsGatewayActive Then

                    CellulareAziendaleRadio.Checked = True
                    IpGatewayText.Text = ModuloImpostazioni.GatewaySmsIP

                    ' In MAC mode the gateway box is overwritten with macBackup, so it shows the
                    ' MAC address instead of the IP.
                    If _ipOrMac = ipOrMac.ip Then
                        ipRadioButton.Checked = True
                    Else
                        macRadioButton.Checked = True
                        IpGatewayText.Text = ModuloImpostazioni.macBackup

                    End If

                End If
            End If

            ' Clearing the columns lets the grid regenerate them from dtIn on each load.
            DataGridView2.Columns.Clear()
            Dim dtIn As DataTable = New LogInvii().dtInvii
            ' This extra column holds the localized module name. Modules not matched below keep a
            ' null there and show as empty cells.
            dtIn.Columns.Add("ModuloString", GetType(String))

            For Each row As DataRow In dtIn.Rows
                ' The stored module code is read back as the LogInvii enum so it can be compared
                ' with the named members.
                Dim lm As LogInvii.ModuloLogInvii = row("modulo")
                If lm = LogInvii.ModuloLogInvii.Compleanno Then

                    row("ModuloString") = My.Resources.impostazioni_11

                ElseIf lm = LogInvii.ModuloLogInvii.coupon Then

                    row("ModuloString") = My.Resources.impostazioni_12

                ElseIf lm = LogInvii.ModuloLogInvii.fornitore Then

                    row("ModuloString") = My.Resources.impostazioni_13

                ElseIf lm = LogInvii.ModuloLogInvii.Generale Then

                    row("ModuloString") = My.Resources.impostazioni_14

                ElseIf lm = LogInvii.ModuloLogInvii.Marketing Then

                    row("ModuloString") = My.Resources.impostazioni_15

                ElseIf lm = LogInvii.ModuloLogInvii.ModuloPunti Then

                    row("ModuloString") = My.Resources.impostazioni_16

                ElseIf lm = LogInvii.ModuloLogInvii.regali Then

                    row("ModuloString") = My.Resources.impostazioni_17

                ElseIf lm = LogInvii.ModuloLogInvii.ReminderApp Then

                    row("ModuloString") = My.Resources.impostazioni_18

                ElseIf lm = LogInvii.ModuloLogInvii.RiepilogoApp Then

                    row("ModuloString") = My.Resources.impostazioni_19

                End If
            Next


            DataGridView2.DataSource = dtIn
            If Not IsNothing(DataGridView2.DataSource) Then
                DataGridView2.Columns("ID").Visible = False
                DataGridView2.Columns("modulo").Visible = False
                DataGridView2.Columns("ModuloString").HeaderText = My.Resources.impostazioni_20
                ' This places the readable module name fourth from the last column, replacing the
                ' hidden numeric one.
                DataGridView2.Columns("ModuloString").DisplayIndex = DataGridView2.ColumnCount - 4
            End If

            ' ControlloCreditoResiduo runs only when the mail/SMS tab is shown.
            ControlloCreditoResiduo()

        Else
            ExtensionTabControl.HideTabPage(TabControl1, "SmsMailTabPage")
        End If

        ' The e-invoicing tab is hidden without its module; otherwise the regime, VAT number,
        ' activation state and XML path are loaded.
        If Not LockPremium.moduloFatturazioneElettronica Then
            ExtensionTabControl.HideTabPage(TabControl1, "fattEleTabPage")
        Else

            regimeComboBox.SelectedIndex = 0
            regimeComboBox.SelectedIndex = _fattEleRegime

            FattElePIVATextBox.Text = _fattElePiva
            FattEleAttRadioButton.Checked = _fattEleState
            xmlPathTextBox.Text = _fattElePath

        End If

        'scontrini non fiscali
        If LockPremium.moduloScontrNonFisc Then
            ' The non-fiscal receipt group is shown only with its module, together with its VAT
            ' line and footer text.
            scontrinoNonFiscaleGroupBox.Visible = True
            pivaPersTextBox.Text = _pivapersScontrino
            piescontrinoTextBox.Text = _piedipaginascontrino
        End If

        ' Column 0 is hidden and column 1 is narrowed with FillWeight 15 and relabelled; the guard
        ' skips this when the returned table has no columns.
        DataGridView1.DataSource = LockPremium.returnDtForView
        If DataGridView1.Columns.Count > 0 Then
            DataGridView1.Columns(0).Visible = False
            DataGridView1.Columns(1).FillWeight = 15
            DataGridView1.Columns(1).HeaderText = My.Resources.impostazioni_21
        End If
        If Not LockPremium.moduloPuliziaDati Then
            ExtensionTabControl.HideTabPage(TabControl1, "puliziaTabPage")
        End If
        ' Without this the first module row would appear selected when the form opens.
        DataGridView1.ClearSelection()

    End Sub

    ''' <summary>
    ''' Adds one item per serial port name reported by the machine. With no ports the list stays
    ''' empty, and a stored COM cannot be selected.
    ''' </summary>
    Private Sub CaricaPorteCOM()
        For Each port As String In My.Computer.Ports.SerialPortNames
            ComboBox1.Items.Add(port)
        Next
    End Sub

    Private Sub logDetailsButton_Click(sender As Object, e As EventArgs) Handles logDetailsButton.Click
        ' Process.Start on a file path opens it with the program the system associates with that
        ' file type.
        Process.Start(GatewaySMS.LogInviiTxt._path)
    End Sub
End Class
