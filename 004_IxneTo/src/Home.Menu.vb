' Sets up the main MDI window and routes its menus and toolbar to child forms. Home_Load applies
' visibility in three passes: license flags in PremiumLock, then account type in Lock, then
' per-user permissions in LockPermessiUser. Most of the last pass only hides what the earlier
' passes left visible, so the order matters. Most handlers open a child form through ApriForm with
' Me as parent. On Shown, notification and intro forms appear and BackgroundWorker6 checks the
' cloud backup subscription, passing its result to RunWorkerCompleted through the
' scadutoBackupCloud flag. Logout clears the remembered credentials and hands control back to
' Login.
Option Compare Text

Imports IxneTo.PrenotazioniViaInternet
Imports System.Data.SqlServerCe
Imports IxneTo.dbInterface

Imports System.Xml.XPath


Partial Public Class Home
    Inherits Form

    ''' <summary>
    ''' Runs PremiumLock before Lock and LockPermessiUser because Lock and the permission pass only
    ''' hide items. If the order were reversed, PremiumLock would show campagnaButton,
    ''' IncentiviOperatoriButton and the AnalisiIncassi items again for an OperatoreConAccesso
    ''' account, because it sets them straight from license flags.
    ''' </summary>
    Private Sub Home_Load() Handles MyBase.Load
        PremiumLock()
        Lock()
        ' Any account that is not Amministratore gets the permission pass, including
        ' OperatoreConAccesso, which Lock has already restricted.
        If Not UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then LockPermessiUser()
        ' Runs after the permission pass, so a moduloArriviDiretti license hides the planner
        ' button even when Permessi.Planner showed it.
        If LockPremium.moduloArriviDiretti Then _
            PlannerButton.Visible = False
        ' When the Logo module is licensed, caricasfondo may already open the Logo or AvvioRapido
        ' form before the quick-start checks below.
        caricasfondo()
        ' Without the Logo license, the quick-start form opens whenever the AvvioRapido setting is
        ' on. With the license, it opens here only when LogoActive is False.
        If Not LockPremium.Logo Then
            If ModuloImpostazioni.AvvioRapido Then
                ApriFormAvvioRapido()
            End If
        Else
            If Not LogoActive Then
                If ModuloImpostazioni.AvvioRapido Then
                    ApriFormAvvioRapido()
                End If
            End If
        End If
        ToolStripStatusLabel.Text = _centro & " " & CentroUtente.ReturnStringaCentro
        Dim testo As String
        ' Defaults to the admin label and switches to the operator label for every other account
        ' type.
        testo = _adm
        If Not UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
            testo = _oper
        End If
        UtentInfoLabel.Text = My.Resources.Resources.home_10 & UtenteLoggato.Username & " (" & testo & ")"
        ' Builds the window title from the software name, the running assembly version,
        ' NomeCliente and PIVA, each with its own label text.
        Me.Text = IxneTo.Update.SW.NomeSoft & " (v." & My.Application.Info.Version.ToString() & " [" & NomeCliente & "] - " & _piva & " [" & PIVA & "]"
        IxneToToolStripMenuItem.Text = IxneTo.Update.SW.NomeSoft
        ' An empty remUser means no remembered login, so the item that Logout handles gets the
        ' _str1 caption instead of its designer text.
        If remUser = "" Then
            RichiediPasswordAllaperturaDiIxneToToolStripMenuItem.Text = _str1
        End If
        ' Video help is offered only in Italian. For other languages the menu item is hidden and
        ' the toolbar label tooltips keep their designer values.
        If LinguaSelezionata = LanguageEnum.it Then
            VideoHelpToolStripMenuItem.Text = My.Resources.Resources.home_11
            ToolStripLabel4.ToolTipText = My.Resources.Resources.home_11
            ToolStripLabel2.ToolTipText = My.Resources.Resources.home_11
            ToolStripLabel5.ToolTipText = My.Resources.Resources.home_11
            ToolStripLabel6.ToolTipText = My.Resources.Resources.home_11
            ToolStripLabel1.ToolTipText = My.Resources.Resources.home_11
        Else
            VideoHelpToolStripMenuItem.Visible = False
        End If
        DeleteAppFerie()
        ' The daily SMS history item becomes visible if any one of these ten modules is licensed.
        ' Otherwise it keeps its designer visibility.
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
            StampaStoricoSmsGiornataToolStripMenuItem.Visible = True
        End If
        ' The MAC worker starts only when three conditions all hold: the SMS gateway module is
        ' licensed, the gateway is active, and identification is set to MAC rather than IP.
        If LockPremium.moduloSmsGateway AndAlso smsGatewayActive AndAlso _ipOrMac = ipOrMac.mac Then macAddBackgroundWorker.RunWorkerAsync()
        fixThd.Start()
        ' The reseller license removes the social links, the video help and the help label images.
        ' The website menu caption is replaced only when a reseller site is set.
        If LockPremium.moduloRivenditore Then
            socialToolStripLabel3.Visible = False
            socialCommunityTool.Visible = False
            socialToolStripSeparator1.Visible = False
            socialToolStripSeparator2.Visible = False
            SocialGalleryTool.Visible = False
            VideoHelpToolStripMenuItem.Visible = False
            ToolStripLabel4.Image = Nothing
            ToolStripLabel2.Image = Nothing
            ToolStripLabel5.Image = Nothing
            ToolStripLabel6.Image = Nothing
            ToolStripLabel1.Image = Nothing
            If Not _rivSitoWeb = String.Empty Then
                HttpwwwqscesoftwarecomnoispahtmlToolStripMenuItem.Text = _rivSitoWeb
            End If
            ComeFunzionaIxneToToolStripMenuItem1.Visible = False
        End If
        ' appEnabled is refreshed from the web service only when a VAT number exists, the server
        ' module is licensed and a connection is available. Otherwise it keeps its previous value.
        If Not PIVA = "" AndAlso LockPremium.moduloServer AndAlso IsConnectionAvailable() Then
            dtPublic.appEnabled = _WebS.isAppEnabled(PIVA)
        End If


    End Sub

    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChiudiIlProgrammaToolStripMenuItem.Click
        ' ExitThread ends the message loop of the UI thread, which closes every form that thread
        ' owns, not just Home.
        Application.ExitThread()
    End Sub

#Region "Menu"


    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click
        ' Copies the menu item's Checked state into both the toolbar and PictureBox1, so the two
        ' always appear and disappear together.
        ToolStrip.Visible = ToolBarToolStripMenuItem.Checked
        PictureBox1.Visible = ToolBarToolStripMenuItem.Checked
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        StatusStrip.Visible = StatusBarToolStripMenuItem.Checked
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Close all child forms of the parent.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Paints the MdiClient, the area behind the child forms, with the ARGB ColorTheme value. When
    ''' the Logo module is licensed, it then shows either the Logo or the quick-start form. The
    ''' other form is disposed first if open, so the two never overlap.
    ''' </summary>
    Sub caricasfondo()
        Dim ctl As System.Windows.Forms.Control
        For Each ctl In Me.Controls
            If TypeOf ctl Is System.Windows.Forms.MdiClient Then
                ctl.BackColor = Color.FromArgb(ColorTheme)
            End If
        Next ctl
        If LockPremium.Logo Then
            ' Logo is shown, filling the client area, only when it is both active and set to
            ' appear on Home. Otherwise the quick-start form takes its place.
            If LogoActive AndAlso _visLogoHome Then
                If VerificaFormAperto("AvvioRapido") Then
                    AvvioRapido.Dispose()
                End If
                ApriForm(Logo, Me)
                Logo.StartPosition = FormStartPosition.CenterScreen
                Logo.Dock = DockStyle.Fill
            Else
                If VerificaFormAperto("Logo") Then
                    Logo.Dispose()
                End If
                ApriFormAvvioRapido()
            End If
        End If

    End Sub

    Private Sub NewsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewsToolStrip.Click
        ApriForm(Newsletter, Me)
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Categ As New CategoriaTrattamento
        ' A treatment cannot be created with no categories, so a count of zero shows an
        ' exclamation box (style 48) instead of opening the form.
        If Categ.NCategorie = 0 Then
            MsgBox(_trattString, 48)
        Else
            ApriForm(NuovoTrattamento, Me)
        End If

    End Sub

    Private Sub RICERCAToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FornitoriToolStrip.Click
        ApriForm(RicercaFornitore, Me)
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaProdottiToolStrip.Click
        ApriForm(RicercaProdotto, Me)
    End Sub

    Private Sub MagazzinoToolStrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MagazzinoToolStrip.Click
        ApriForm(visMovimentiMagazzino, Me)
    End Sub

    Private Sub PlannerButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlannerButton.Click
        ' Holds the wait cursor while ApriForm loads the planner, which can take noticeable time,
        ' and then restores the default cursor.
        Me.Cursor = Cursors.WaitCursor
        ApriForm(Planner, Me)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CentriToolStrip.Click
        ApriForm(Centri, Me)
    End Sub

    Private Sub SituazioneGiornalieraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SituazioneGiornalieraToolStripMenuItem.Click
        ApriForm(ChiusuraCassa, Me)
    End Sub

    Private Sub ReportMensileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportMensileToolStripMenuItem.Click
        ApriForm(ReportChiusuraMensile, Me)
    End Sub

    Private Sub ScontrinoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ApriForm(NuovoScontrino, Me)
    End Sub
    Private Sub PulsantiPrincipToolStrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PulsantiPrincipToolStrip.Click

        ' Reads Checked after the click. Unchecked closes the quick-start form and checked reopens
        ' it. ViewMenu_Click syncs the box with the real form state before the menu is shown.
        If Not PulsantiPrincipToolStrip.Checked Then
            AvvioRapido.Close()
        Else
            ApriFormAvvioRapido()

        End If
    End Sub

    Private Sub FATTUREToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FatturazioneButton.Click
        ApriForm(RegistroFatture, Me)

    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click, ImpostazioniToolStripMenuItem1.Click
        ' Creates a new settings dialog each time and shows it modally, so Home waits until it
        ' closes. Both menu items share this handler.
        Dim objSettings As Impostazioni
        objSettings = New Impostazioni
        objSettings.ShowDialog()

    End Sub

    Private Sub SCONTRINIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ApriForm(RegistroScontrini, Me)
    End Sub

    Friend Sub AssistenzaToolStripMenuItem_Click() Handles AssistenzaToolStripMenuItem.Click, AssistenzaTecnicaToolStripMenuItem.Click
        ' Italian users get the Assistenza form and every other language gets AssistenzaMULTI.
        If LinguaSelezionata = LanguageEnum.it Then
            Assistenza.Show()
        Else : AssistenzaMULTI.Show()
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        About.Show()
    End Sub

    ''' <summary>
    ''' OperatoreConAccesso accounts lose access to centers, settings, users, operators, assistance,
    ''' incentives, analysis and campaigns. Amministratore only has statistics re-enabled. Any other
    ''' account type is left as PremiumLock set it.
    ''' </summary>
    Private Sub Lock()
        If UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.OperatoreConAccesso Then
            CentriToolStrip.Enabled = False
            ImpostazioniToolStripMenuItem1.Visible = False
            CabineButton.Visible = False
            UtenteToolStripMenuItem.Visible = False
            OperatoriLiena1.Visible = False
            OperatoriLiena2.Visible = False
            ToolStripLabel1.Visible = False
            AssistenzaToolStripMenuItem.Enabled = False
            OptionsToolStripMenuItem.Enabled = False
            IncentiviOperatoriButton.Visible = False
            AnalisiIncassiToolStripButton.Visible = False
            AnalisiVarieToolStripLabel.Visible = False
            AnalisiVarieToolStripSeparator1.Visible = False
            AnalisiVarieToolStripSeparator2.Visible = False
            campagnaButton.Visible = False
        ElseIf UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
            StatisticheToolStrip.Enabled = True
        End If

    End Sub


    Private Sub ChiusuraButton_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChiusuraButton.ButtonClick
        ' Clicking the main part of the split button opens the same drop-down as its arrow, so the
        ' button has no separate default action.
        Me.ChiusuraButton.ShowDropDown()
    End Sub


    Private Sub ApriAvvioRapidoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApriAvvioRapidoToolStripMenuItem.Click
        ApriFormAvvioRapido()

    End Sub
    ''' <summary>
    ''' LockPacchetti runs before any flag is read below, so the visibility here reflects the
    ''' packages it resolves.
    ''' </summary>
    Private Sub PremiumLock()

        Dim Premium As Premium = LockPremium
        LockPremium.LockPacchetti()

        ContattaciToolStripMenuItem.Visible = Premium.Logo
        VisualizzaIModuliAggiuntiviToolStripMenuItem1.Visible = Not LockPremium.NascondiModuliAggiuntivi
        ChiusuraButton.Visible = Premium.Incassi

        FatturazioneButton.Visible = Premium.Fatturazione
        StatisticheToolStrip.Visible = Premium.Incassi
        ' The centers button is touched only for admins holding the multi-center module. Otherwise
        ' it keeps its designer visibility.
        If UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore AndAlso Premium.moduloGestioneMultiCentro = True _
            Then CentriToolStrip.Visible = Premium.moduloGestioneMultiCentro
        ' PrimaNota shows the whole group including MovimentiButton. Quadratura alone shows the
        ' group without MovimentiButton. With neither flag, the items keep their designer
        ' visibility.
        If Premium.PrimaNota Then
            PrimaNota2Separator.Visible = Premium.PrimaNota
            PrimaNotaSeparator.Visible = Premium.PrimaNota
            MovimentiButton.Visible = Premium.PrimaNota
            QuadraturaButton.Visible = Premium.PrimaNota
            PrimaNotaLabel.Visible = Premium.PrimaNota
        ElseIf Premium.Quadratura Then
            PrimaNota2Separator.Visible = Premium.Quadratura
            PrimaNotaSeparator.Visible = Premium.Quadratura
            QuadraturaButton.Visible = Premium.Quadratura
            PrimaNotaLabel.Visible = Premium.Quadratura
        End If

        StampaAppButton.Visible = Premium.StampaAppuntamenti
        'Elimina alcuni elementi in base al livello di licenza

        If Premium.SMS_Mail Or
        Premium.Marketing_cliente Or
        Premium.PortaAmico Or
        Premium.Punti Or Premium.moduloPunti2 Or
        Premium.moduloCoupon Or
        Premium.moduloRegali Or
        Premium.moduloBorsellinoX Or
        Premium.moduloBorsellinoY Or
        Premium.moduloanalisiCampagna Or
        Premium.moduloIncentivi Or
        Premium.moduloAllertaImpegni Then
            ' The Crescita header and separators appear if any of the twelve listed growth modules
            ' is licensed. They are never hidden here, only shown.
            CrescitaLabel.Visible = True
            CrescitaSeparator1.Visible = True
            CrescitaSeparator2.Visible = True
        End If

        PresentaAmicoButton.Visible = Premium.PortaAmico
        MarketingButton.Visible = Premium.Marketing_cliente
        SMSCOMPBUTTON.Visible = Premium.SMS_Mail
        RiepilogoButton.Visible = Premium.RiepilogoAppCl



        ' Either points module is enough to show the points button.
        If LockPremium.Punti Or LockPremium.moduloPunti2 Then
            PuntiButton.Visible = True
        Else
            PuntiButton.Visible = False
        End If

        campagnaButton.Visible = Premium.moduloanalisiCampagna

        IncentiviOperatoriButton.Visible = Premium.moduloIncentivi

        PromemoriaAppButton.Visible = Premium.PromemoriaAppuntamenti
        CouponButton.Visible = Premium.moduloCoupon

        GestRegaliButton.Visible = Premium.moduloRegali
        impegniButton.Visible = Premium.moduloAllertaImpegni
        ' Either wallet module shows the wallet button. This line never hides it.
        If Premium.moduloBorsellinoY Or Premium.moduloBorsellinoX Then GestBorsellinoButton.Visible = True
        gestPrevButton.Visible = LockPremium.moduloPreventivi
        VistaSettButton.Visible = Premium.modulovistaSett
        PrenotazioniWebButton.Visible = Premium.moduloPrenotazioneOffline
        ArriviDirettiButton.Visible = Premium.moduloArriviDiretti
        fichesButton.Visible = Premium.moduloFiches
        ' Forces fiches visible when ArriviDiretti is licensed. For example, moduloFiches False
        ' with moduloArriviDiretti True still shows the button.
        If Premium.moduloArriviDiretti Then fichesButton.Visible = Premium.moduloArriviDiretti
        AnalisiIncassiToolStripButton.Visible = Premium.moduloAnalisiIncassi
        AnalisiVarieToolStripLabel.Visible = Premium.moduloAnalisiIncassi
        AnalisiVarieToolStripSeparator1.Visible = Premium.moduloAnalisiIncassi
        AnalisiVarieToolStripSeparator2.Visible = Premium.moduloAnalisiIncassi
        ' These three shortcuts follow user settings rather than license flags. LockPermessiUser
        ' narrows them further for non-admin accounts.
        nuovoIncToolStripButton.Visible = _showNuovoIncassoInMenu
        AddClToolStripButton.Visible = _showNuovoClienteInMenu
        addBorsStripButton.Visible = _showNuovoBorsellinoInMenu


        ' The switch item needs the FrienPay module, a positive OpSwitch and a positive
        ' SwitchUtente.idAdmin. Logout resets idAdmin to 0.
        If Premium.moduloFrienPay Then
            If OpSwitch > 0 Then
                If SwitchUtente.idAdmin > 0 Then
                    SwitchToolStripMenuItem.Visible = Premium.moduloFrienPay
                End If
            End If
        End If

    End Sub

    Private Sub ApriFormAvvioRapido()
        ' Setting MdiParent before Show makes the quick-start form open inside Home as a child
        ' rather than as a separate window.
        Dim FormDaAprire As Form = AvvioRapido
        With FormDaAprire
            .MdiParent = Me
            .StartPosition = FormStartPosition.CenterScreen
            .Show()
            .Anchor = AnchorStyles.Top
        End With
    End Sub

    Private Sub ViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewMenu.Click
        ' Runs when the View menu opens, so the toggle shows whether AvvioRapido is actually open,
        ' even if it was closed some other way.
        PulsantiPrincipToolStrip.Checked = VerificaFormAperto("AvvioRapido")

    End Sub

    Friend Sub Logout() Handles RichiediPasswordAllaperturaDiIxneToToolStripMenuItem.Click
        ' A remembered login is wiped and the change saved through a new connection. Without one,
        ' logout is refused when there are one or fewer users, since there would be no one else to
        ' switch to.
        If remUser <> "" Then
            remPass = ""
            remUser = ""
            AggiornaImpostazioniMySettings(New SqlCeConnection(Conn.ConnectionString))
        Else
            If UtenteLoggato.NUtenti <= 1 Then
                MsgBox(_utenteWarning, 48)
                Exit Sub
            End If
        End If
        ' Clears the session and the switch admin, sets noBackup, and shows Login before closing
        ' Home, so the application keeps an open form.
        UtenteLoggato.ClearUtentePrincipale()
        SwitchUtente.idAdmin = 0
        noBackup = True
        Login.Show()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Direct assignments replace what PremiumLock set, while the "If ... Visible Then" lines can
    ''' only hide. A license-hidden item therefore stays hidden whatever the permission says.
    ''' </summary>
    Private Sub LockPermessiUser()
        Dim Permessi As Permessi = UtenteLoggato.Permessi

        PlannerButton.Visible = Permessi.Planner
        CalendarioLinea2.Visible = Permessi.Planner
        CalendarioLinea1.Visible = Permessi.Planner
        ToolStripLabel2.Visible = Permessi.Planner

        NuovaVenditaButton.Visible = Permessi.incassi
        ' The new-sale shortcut needs both the menu setting and the incassi permission. If either
        ' is off, it is hidden.
        If _showNuovoIncassoInMenu Then
            nuovoIncToolStripButton.Visible = Permessi.incassi
        Else
            nuovoIncToolStripButton.Visible = False
        End If
        If _showNuovoClienteInMenu Then
            AddClToolStripButton.Visible = Permessi.Clienti
        Else
            AddClToolStripButton.Visible = False
        End If
        If fichesButton.Visible Then fichesButton.Visible = Permessi.Planner
        If ArriviDirettiButton.Visible Then ArriviDirettiButton.Visible = Permessi.Planner

        gestPrevButton.Visible = Permessi.preventivi
        If PromemoriaAppButton.Visible Then
            PromemoriaAppButton.Visible = Permessi.Planner
        End If

        TrattamentiToolStrip.Visible = Permessi.Trattamenti
        PromoToolStrip.Visible = Permessi.Trattamenti
        TrattamentiLinea2.Visible = Permessi.Trattamenti
        TrattamentiLinea1.Visible = Permessi.Trattamenti
        ToolStripLabel5.Visible = Permessi.Trattamenti
        ListaProdottiToolStrip.Visible = Permessi.Prodotti
        FornitoriToolStrip.Visible = Permessi.fornitori
        ProdottiLinea1.Visible = Permessi.Prodotti
        ProdottiLinea2.Visible = Permessi.Prodotti
        ToolStripLabel6.Visible = Permessi.Prodotti
        ListaAcquistiButton.Visible = Permessi.gestVenduto
        ListaPagamentiButton.Visible = Permessi.gestPagClienti
        ClientiToolStrip.Visible = Permessi.Clienti
        ' The sales header and its separators stay visible if any one of the three sales
        ' permissions is granted.
        If Permessi.gestPagClienti Or Permessi.gestVenduto Or Permessi.Clienti Then
            ToolStripLabel4.Visible = True
            GestioneVenditeLinea1.Visible = True
            GestioneVenditeLinea2.Visible = True

        Else
            ToolStripLabel4.Visible = False
            GestioneVenditeLinea1.Visible = False
            GestioneVenditeLinea2.Visible = False

        End If
        OperatoriLiena1.Visible = Permessi.risorse
        OperatoriLiena2.Visible = Permessi.risorse
        ToolStripLabel1.Visible = Permessi.risorse

        UtenteToolStripMenuItem.Visible = Permessi.risorse

        If PrimaNotaLabel.Visible Then PrimaNotaLabel.Visible = Permessi.primanota
        If PrimaNotaSeparator.Visible Then PrimaNotaSeparator.Visible = Permessi.primanota
        If QuadraturaButton.Visible Then QuadraturaButton.Visible = Permessi.primanota
        If MovimentiButton.Visible Then MovimentiButton.Visible = Permessi.primanota
        If PrimaNota2Separator.Visible Then PrimaNota2Separator.Visible = Permessi.primanota

        If CrescitaLabel.Visible Then CrescitaLabel.Visible = Permessi.crescita
        If CrescitaSeparator1.Visible Then CrescitaSeparator1.Visible = Permessi.crescita
        If SMSCOMPBUTTON.Visible Then SMSCOMPBUTTON.Visible = Permessi.crescita
        If MarketingButton.Visible Then MarketingButton.Visible = Permessi.crescita
        If PresentaAmicoButton.Visible Then PresentaAmicoButton.Visible = Permessi.crescita
        If PuntiButton.Visible Then PuntiButton.Visible = Permessi.crescita
        If CouponButton.Visible Then CouponButton.Visible = Permessi.crescita
        If GestRegaliButton.Visible Then GestRegaliButton.Visible = Permessi.crescita
        ' The add-wallet shortcut is changed only when the wallet button survived the license pass
        ' and the shortcut setting is on. Otherwise it keeps its earlier state.
        If GestBorsellinoButton.Visible Then
            If _showNuovoBorsellinoInMenu Then
                addBorsStripButton.Visible = Permessi.crescita
            End If
            GestBorsellinoButton.Visible = Permessi.crescita
        End If
        If CrescitaSeparator2.Visible Then CrescitaSeparator2.Visible = Permessi.crescita
        If AnalisiIncassiToolStripButton.Visible Then AnalisiIncassiToolStripButton.Visible = Permessi.crescita
        If AnalisiVarieToolStripLabel.Visible Then AnalisiVarieToolStripLabel.Visible = Permessi.crescita
        If AnalisiVarieToolStripSeparator1.Visible Then AnalisiVarieToolStripSeparator1.Visible = Permessi.crescita
        If AnalisiVarieToolStripSeparator2.Visible Then AnalisiVarieToolStripSeparator2.Visible = Permessi.crescita
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuovaVenditaButton.Click
        ApriForm(GestioneIncassi, Me)
    End Sub

    Private Sub GiacenzaClienteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaAcquistiButton.Click
        ApriForm(GiacenzaCliente, Me)
    End Sub

    Private Sub SituazioneClienteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaPagamentiButton.Click
        ApriForm(SituazioneVendite, Me)
    End Sub

    ''' <summary>
    ''' Finds provisional appointments linked to provisional purchases whose client differs from the
    ''' appointment's client, and rewrites each purchase to that client. For example, an appointment
    ''' for client 7 linked to a purchase of client 5 ends with the purchase saved under client 7.
    ''' </summary>
    Friend Sub AllineamentoAppProvvIncassi()
        Me.Cursor = Cursors.WaitCursor
        Dim myQuery As New SqlCeCommand("Select Appuntamento.* FROM Appuntamento INNER JOIN Acq ON Appuntamento.ID_Acq = Acq.ID WHERE Acq.ID_Cliente <> Appuntamento.Cliente AND Appuntamento.Provvisorio='True' AND Acq.Provvisorio='True'", _
                                        New SqlCeConnection(Conn.ConnectionString))
        Try
            Dim appProvv As New DataTable
            appProvv = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(myQuery)
            For Each riga As DataRow In appProvv.Rows
                Dim acquisto As New Acq()
                acquisto.LoadFromID(riga("ID_Acq"))

                ' Only the ID is set on the new Cliente, which is all Update receives for the
                ' client.
                acquisto.Cliente = New Cliente With {
                    .ID = riga("Cliente")
                }
                acquisto.Update(acquisto.ID, True)
            Next
        Catch ex As Exception
            ' Every exception is caught, so the cursor reset after the Try also runs when the
            ' query or an update fails.
            Stack.CatchError(ex, myQuery, "")
        Finally
            ' The command owns its own connection, so it is closed here if it was left open.
            If myQuery.Connection.State = ConnectionState.Open Then
                myQuery.Connection.Close()
            End If
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    Sub IntroIxneTo() Handles Me.Shown

        Try

            ' The news area is placed near the top right. With a client width of 1200, a form
            ' width of 300, a 3D border of 2 and a toolbar width of 80, X = 1200 - 304 - 80 - 10 =
            ' 806 and Y = 5.
            If Not LockPremium.moduloRivenditore AndAlso Not VerificaFormAperto("NotifyArea") And visNews Then
                NotifyArea.MdiParent = Me
                Dim X As Integer = (Me.ClientSize.Width - (NotifyArea.Width + SystemInformation.Border3DSize.Width * 2)) - ToolStrip.Size.Width - 10
                Dim Y As Integer = (5)
                NotifyArea.Location = New Point(X, Y)
                NotifyArea.Show()
            End If
            ' Each notification form is shown and then repositioned only when ShowNotifica reports
            ' something for its kind.
            If ShowNotifica(True) Then Notifica2.MdiParent = Me : Notifica2.Show() : spostaformnotifica()
            If ShowNotifica(False) Then Notifica.MdiParent = Me : Notifica.Show() : spostaformnotifica2()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        ' The intro is shown and brought in front of the child forms unless SkipIntro is set.
        If Not SkipIntro Then
            Intro.Show()
            Intro.BringToFront()
        End If
        ' Shows a notice when the points module is active with a period and today is after
        ' PerioAl. It only informs and changes nothing.
        If LockPremium.Punti Or LockPremium.moduloPunti2 Then
            If PuntiAttivo Then
                If Periodicità Then

                    If Today.Date > PerioAl.Date Then
                        MsgBox(My.Resources.Resources.home_16, 64)
                    End If
                End If

            End If
        End If

    End Sub

#Region "BackupCloud"
    Sub moduloBackupCloud() Handles Me.Shown
        Try

            'Se il modulo backup Cloud non disponibile,
            If Not LockPremium.moduloBackupCloud Then Exit Sub
            'OPPURE NON SIAMO IN CLOUD
            If LockPremium.moduloServer Then Exit Sub
            BackgroundWorker6.RunWorkerAsync()

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")

        End Try
    End Sub

    Private Sub BackgroundWorker6_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker6.DoWork

        ' Runs on a worker thread and needs a connection and a non-blank VAT number. It marks the
        ' backup as expired when the first row's activation date is more than 12 months back.
        If IsConnectionAvailable() And Not Trim(PIVA) = "" Then
            Dim Ds As DataSet = _WebS.restituisciServizioBak(PIVA, passOnline)
            If Ds.Tables.Count > 0 Then
                Dim Dt As DataTable = Ds.Tables(0)
                If Dt.Rows.Count > 0 Then
                    If Not IsDBNull(Dt.Rows(0)("dataAtt")) Then
                        Dim limite As Date
                        limite = CDate(Dt.Rows(0)("dataAtt"))
                        ' DateDiff with DateInterval.Month counts month boundaries crossed and
                        ' ignores the day. An activation on the last day of a month therefore
                        ' counts as 13 by the first day of the thirteenth following month, which
                        ' marks it expired.
                        If DateDiff(DateInterval.Month, limite, Today.Date) > 12 Then
                            scadutoBackupCloud = True
                            BackgroundWorker6.ReportProgress(100)
                        End If
                    End If
                End If
            End If
        End If


    End Sub

    Private Sub BackgroundWorker6_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker6.RunWorkerCompleted
        ' Runs back on the UI thread and reads the flag the worker set. The warning is skipped
        ' when the user chose not to see it.
        If scadutoBackupCloud Then
            If _nonMostrareAvvCloud = False Then
                Dim msgString As String = My.Resources.Resources.home_13
                ' For resellers, the contact details in the resource text are replaced with the
                ' reseller's own, each only when it is set.
                If LockPremium.moduloRivenditore Then
                    If Not _rivEmail = String.Empty Then msgString = msgString.Replace("info@vendor.example", _rivEmail)
                    If Not _rivTelefono = String.Empty Then msgString = msgString.Replace("012.3456789", _rivTelefono)
                End If
                MsgBox(msgString, 48)

            End If
        End If


    End Sub
#End Region

    ''' <summary>
    ''' Keeps Notifica2 in the bottom-right corner on every resize. With a client height of 800, a
    ''' form height of 200, a border of 2 and a status bar of 22, Y = 800 - 204 - 22 - 30 = 544.
    ''' </summary>
    Private Sub spostaformnotifica() Handles Me.Resize

        Dim X As Integer = (Me.ClientSize.Width - (Notifica2.Width + SystemInformation.Border3DSize.Width * 2)) - ToolStrip.Size.Width - 10
        Dim Y As Integer = (Me.ClientSize.Height - (Notifica2.Height + SystemInformation.Border3DSize.Height * 2)) - StatusStrip.Size.Height - 30
        Notifica2.Location = New Point(X, Y)

    End Sub


End Class
