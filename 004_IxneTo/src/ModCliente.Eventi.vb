Option Compare Text

Partial Public Class ModCliente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets a yes/no pair of radio buttons; checking one clears the other.
    ''' </summary>
    Private Shared Sub SiNo(si As RadioButton, no As RadioButton, valore As Boolean)
        ' A False value checks the "no" button, so after the call exactly one button of the pair
        ' is selected and never neither.
        If valore Then si.Checked = True Else no.Checked = True
    End Sub

    ''' <summary>
    ''' Runs on Load. It sets which panels, tabs and fields are visible from the licence flags and
    ''' the product destination, then fills the combo boxes, and calls CaricaDati last. CaricaDati
    ''' needs the combo items already loaded to select stored ids by value. It also reads
    ''' CapelloGroup.Visible, PresentatoComboBox.Visible and campagnaGroupBox.Visible, which are set
    ''' here.
    ''' </summary>
    Private Sub SetVisible() Handles MyBase.Load
        modColorPanel.Visible = ModuloAccesso.LockPremium.moduloColoreCliente
        ' Outside Italian, the tax code, VAT and postcode boxes accept up to 200 characters. In
        ' Italian they keep the limits set in the designer.
        If Not MultiLangModule.LinguaSelezionata = MultiLangModule.LINGUE.ITA Then
            CFText.MaxLength = 200
            pivaTextBox.MaxLength = 200
            CapText.MaxLength = 200
        End If
        colorPanel.Cursor = Cursors.Hand
        sendAppLinkPanel.Visible = dtPublic.appEnabled
        Panel2.Visible = ModuloAccesso.LockPremium.moduloSemaforo
        GroupBox6.Visible = ModuloAccesso.LockPremium.moduloFidelityCard
        Panel1.Visible = ModuloAccesso.LockPremium.moduloScontoFissoCliente
        PuntiText.Visible = ModuloAccesso.LockPremium.Punti
        PuntiLabel.Visible = ModuloAccesso.LockPremium.Punti
        campagnaGroupBox.Visible = ModuloAccesso.LockPremium.moduloanalisiCampagna
        If ModuloAccesso.LockPremium.moduloanalisiCampagna Then CaricaInComboBox.caricaCampagneinCombo(CampagnaComboBox)
        ' The referral choice appears only when the licence flag and the setting are both on.
        Dim portaAmico As Boolean = ModuloAccesso.LockPremium.PortaAmico AndAlso ModuloImpostazioni.PortaUnAmicoEnabled
        PresentatoComboBox.Visible = portaAmico
        PresentatoLabel.Visible = portaAmico
        ' Starts hidden; CaricaDati shows it only when the client already has a presenter.
        NomePresentatoLabel.Visible = False
        CaricaInComboBox.CaricaClientiCombo(PresentatoComboBox, True)
        ' The hair group is visible only for the hairdresser destination. The save writes hair
        ' fields under the same destination test, so loading and saving stay paired.
        CapelloGroup.Visible = IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Parrucchieri
        ' Index 0 is the placeholder. The save stores an empty string for fototipo and intestino
        ' when index 0 is selected.
        fototipoComboBox.SelectedIndex = 0
        celluliteComboBox.SelectedIndex = 0
        intestinoComboBox.SelectedIndex = 0
        ' Hairdressers lose tabs 2 and 5 and spa centres lose tab 4; any other destination keeps
        ' every tab.
        If IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Parrucchieri Then
            Call HideTabPage(TabControl1, TabPage2.Name)
            Call HideTabPage(TabControl1, TabPage5.Name)
        ElseIf IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.CentriEsteticiSpa Then
            Call HideTabPage(TabControl1, TabPage4.Name)
        End If
        ' CaricaProdottiConsigliati exits early under the same flag, so the hidden tab's grid is
        ' never filled.
        If Not ModuloAccesso.LockPremium.moduloProdottiConsigliati Then Call HideTabPage(TabControl1, TabPage3.Name)
        ' The colour and shade combos must be loaded before CaricaDati, or setting SelectedValue
        ' to a stored id finds no matching item.
        CaricaInComboBox.CaricaColoriInComboBox(colore1ComboBox, True)
        CaricaInComboBox.CaricaSfumaturaInComboBox(sfumatura1ComboBox, True)
        CaricaInComboBox.CaricaColoriInComboBox(colore2ComboBox, True)
        CaricaInComboBox.CaricaSfumaturaInComboBox(sfumatura2ComboBox, True)
        TipoCapCombo.SelectedIndex = 0
        SpessoreCapCombo.SelectedIndex = 0
        salvaApriButton.Visible = ModuloAccesso.LockPremium.gdprConFirma
        ' Must stay last, after every combo and visibility flag above is set.
        CaricaDati()
    End Sub

    ''' <summary>
    ''' Fills every control from the client id, the reverse of the save.
    ''' </summary>
    Private Sub CaricaDati()
        ' x is loaded from the database for id, and every control is filled from its properties.
        ' Button1_Click copies the same properties back from the controls.
        x.CaricaDati(id)
        NomeText.Text = x.Nome
        CognomeText.Text = x.Cognome
        ' A year of 1900 or earlier counts as no date. The save stores 1 Jan 1900 when the three
        ' boxes are blank, so such a record reopens with empty boxes.
        If x.DataNascita.Year > 1900 Then
            GiornoText.Text = x.DataNascita.Day
            MeseText.Text = x.DataNascita.Month
            AnnoText.Text = x.DataNascita.Year
        End If
        LuogoNascitaText.Text = x.LuogoNascita
        provNascitaTextBox.Text = x.provinciaNascita
        ' Any value other than "M", including an empty one, shows as female.
        If x.Sesso = "M" Then Mradio.Checked = True Else FRadio.Checked = True
        ' The company option is chosen when either the VAT number or the company name is present.
        ' The privato handler then enables or disables both boxes before their text is written
        ' below.
        SiNo(aziendaRadioButton, privatoRadioButton, x.PIVA <> "" OrElse x.RagioneSociale <> "")
        ragSocTextBox.Text = x.RagioneSociale
        pivaTextBox.Text = x.PIVA
        ' Checking this clears the tax code box through its handler. The stored tax code is
        ' written afterwards, so a foreign client still shows it in a disabled box.
        stranieroCheckBox.Checked = x.clienteStraniero
        CFText.Text = x.CF
        TelefonoText.Text = x.Telefono
        Telefono2Text.Text = x.Telefono2
        EmailText.Text = x.Email
        IndirizzoText.Text = x.Indirizzo
        civicoTextBox.Text = x.Civico
        CittàText.Text = x.Città
        ProvinciaText.Text = x.Provincia
        CapText.Text = x.CAP
        ProfessioneText.Text = x.Professione
        AllergieText.Text = x.Allergie
        NoteText.Text = x.Note
        PictureBox1.Image = x.pic
        PuntiText.Text = x.Punti
        ' The codes are 1 SMS, 2 email and 3 default; any other value selects none. The save maps
        ' the buttons back the same way.
        Select Case x.InvioDefault
            Case 1 : smsRadio.Checked = True
            Case 2 : emailRadio.Checked = True
            Case 3 : PredefinitoRadio.Checked = True
            Case Else : nothingRadio.Checked = True
        End Select
        ' A height of zero leaves the box empty instead of showing 0.
        If x.altezza > 0 Then altezzaTextBox.Text = x.altezza
        comeConosciutoTextBox.Text = x.comeConosciuto
        SiNo(RadioButton1, RadioButton2, x.fumatrice)
        operazioniTextBox.Text = x.operazioniRecenti
        farmaciTextBox.Text = x.farmaci
        disturbiTextBox.Text = x.disturbiGenerali
        SiNo(sportSi, sportNo, x.sport)
        diuresiTextBox.Text = x.diuresi
        qtaAcquaText.Text = x.diuresi_acquaGG
        SiNo(gravidanzaSi, gravidanzaNo, x.gravidanza)
        ' The value must lie within the control's Minimum and Maximum, or setting it throws.
        gravidanzaNumericUpDown.Value = x.mesiGravidanza
        SiNo(menopausaSi, menopausaNo, x.menopausa)
        SiNo(cicloIrregolaresi, cicloIrregolareNo, x.cicloIrregolare)
        SiNo(anticoncezionaliSi, anticoncezionaliNo, x.anticoncezionali)
        patologieTextBox.Text = x.patologie
        SiNo(SiespLampadeRadio, NoespLampadeRadio, x.lampade)
        ' A stored value that is not among the items leaves the placeholder at index 0.
        If fototipoComboBox.Items.Contains(x.fototipo) Then fototipoComboBox.SelectedItem = x.fototipo
        grassaCheckBox.Checked = x.pelle_grassa
        seccaCheckBox.Checked = x.pelle_secca
        lipidicaCheckBox.Checked = x.pelle_lipidica
        sensibileCheckBox.Checked = x.pelle_sensibile
        acneicaCheckBox.Checked = x.pelle_acneica
        mistaCheckBox.Checked = x.pelle_mista
        couperoseCheckBox.Checked = x.pelle_couperose
        rugosaCheckBox.Checked = x.pelle_rugosa
        discormiaCheckBox.Checked = x.pelle_discromia
        asfitticaCheckBox.Checked = x.pelle_asfittica
        inesVisoTextBox.Text = x.inestetismiViso
        inesCorpoTextBox.Text = x.inestetismiCorpo
        SiNo(regolareRadioButton, irregolareRadioButton, x.tipoAlimentazioneRegolare)
        noteAlimTextBox.Text = x.noteAlimentazione
        SiNo(siPianoAlimRadioButton, NoPianoAlimRadioButton, x.seguePianoAlimentare)
        daQuandoTextBox.Text = x.daQuandoPianoAlimentare
        assDrenantiTextBox.Text = x.assunzioneDrenanti
        assIntegratoriTextBox.Text = x.assunzioneIntegratori
        SiNo(celluliteSiRadioButton, celluliteNoRadioButton, x.celluliteBit)
        ' The cellulite text is applied only when the flag is set. Otherwise the "no" handler has
        ' already reset the combo to index 0.
        If x.celluliteBit Then celluliteComboBox.Text = x.celluliteStr
        SiNo(siCremaCorpoRadioButton, noCremaCorpoRadioButton, x.cremaCorpoBit)
        cremaCorpoTextBox.Text = x.cremaCorpoStr
        SiNo(siCremaVisoRadioButton, noCremaVisoRadioButton, x.cremaVisoBit)
        cremaVisoTextBox.Text = x.cremaVisoStr
        SiNo(RadioButton4, RadioButton3, x.esteticaAvanzata)
        adipeCheckBox.Checked = x.adipe
        relaxCheckBox.Checked = x.relax_cutaneo
        teleCheckBox.Checked = x.teleangectasia
        colorPanel.BackColor = x.color
        SiNo(siArtrosiRadio, noArtrosiRadio, x.artrosiBit)
        SiNo(siPlaccheRadio, noPlaccheRadio, x.placcheBit)
        placcheTextBox.Text = x.placcheText
        SiNo(siMalattieRadioButton, noMalattieRadioButton, x.malattieBit)
        malattieTextbox.Text = x.malattieText
        SiNo(siCovidRadioButton, noCovidRadioButton, x.vaccinatoCovid)
        ' An empty value keeps the placeholder at index 0.
        If x.intestino <> "" Then intestinoComboBox.Text = x.intestino
        If CapelloGroup.Visible Then
            TipoCapCombo.Text = x.tipoCapello
            AltroTipoCapText.Text = x.altrotipoCapello
            SpessoreCapCombo.Text = x.spessoreCapello
            AltroSpessCapText.Text = x.altrospessoreCapello
            ' SelectedValue matches the combo's value member, so an id with no loaded item leaves
            ' the selection unchanged.
            sfumatura1ComboBox.SelectedValue = x.idSfumatura
            sfumatura2ComboBox.SelectedValue = x.idSfumaturaOld
            colore1ComboBox.SelectedValue = x.idColore
            colore2ComboBox.SelectedValue = x.idColoreOld
            storicoColTextBox.Text = x.storicoColori
        End If
        NumericUpDown1.Value = x.scontoFisso
        ' An id of 0 means no campaign and leaves the combo's default selection.
        If campagnaGroupBox.Visible AndAlso x.idCampagna > 0 Then CampagnaComboBox.SelectedValue = x.idCampagna
        barcodeTextBox.Text = x.barcode
        ' 2 is yellow, 3 is red, and any other value, 1 included, shows green. The save writes
        ' back 1, 2 or 3.
        If x.semaforo = 2 Then gialloRadioButton.Checked = True Else If x.semaforo = 3 Then redRadioButton.Checked = True Else verdeRadioButton.Checked = True
        If PresentatoComboBox.Visible Then
            ' A client presented by another shows the presenter's name instead of the choice.
            Dim dtPre As DataTable = x.ReturnDTPortaUnAmicoConIDPortato(CStr(id))
            ' When a presenter exists, the combo is hidden. The save tests its visibility, so it
            ' adds no second referral for this client.
            If dtPre.Rows.Count > 0 Then
                NomePresentatoLabel.Text = dtPre.Rows(0)("Presentatore")
                NomePresentatoLabel.Visible = True
                PresentatoComboBox.Visible = False
            End If
        End If
        ' The products grid is filled last, after the client data.
        CaricaProdottiConsigliati()
    End Sub

    Private Sub CaricaProdottiConsigliati()
        If Not ModuloAccesso.LockPremium.moduloProdottiConsigliati Then Exit Sub
        ' Clearing before rebinding stops the Elimina button column from piling up. Adding a
        ' product and deleting a row both call this method again.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = New ProdottiConsigliati().returnDt(id)
        For Each nome As String In {"id", "idcliente", "idOp"}
            ' Each of these names must be a column of the returned table. For an unknown name,
            ' Columns() gives Nothing, and setting Visible on it throws.
            DataGridView1.Columns(nome).Visible = False
        Next
        ' Appended after binding, so it follows the data columns. DataGridView1_CellClick finds it
        ' by the name Elimina.
        DataGridView1.Columns.Add(New DataGridViewButtonColumn With {.Name = "Elimina", .HeaderText = "", .Text = "Elimina", .UseColumnTextForButtonValue = True})
    End Sub

    ''' <summary>
    ''' Runs on Shown, after SetVisible has already hidden Panel2 under the same flag.
    ''' </summary>
    Private Sub setModfyToForm() Handles Me.Shown
        ' Without the traffic-light panel, the picture box takes its place.
        If Not ModuloAccesso.LockPremium.moduloSemaforo Then GroupBox5.Location = Panel2.Location
    End Sub

    ''' <summary>
    ''' Same checks as NuovoCliente; the phone may repeat only on this client. salvaApriButton also
    ''' opens the signed privacy consent.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click, salvaApriButton.Click
        Dim datanascita As Date
        ' Date checks run only when at least one of the three boxes has text; all blank skips
        ' them.
        If Not (AnnoText.Text = "" And MeseText.Text = "" And GiornoText.Text = "") Then
            ' Once any box is filled, all three must be numeric. For example, day 12, month blank
            ' and year 1980 stops here, because an empty string is not numeric.
            If Not IsNumeric(AnnoText.Text) Or Not IsNumeric(MeseText.Text) Or Not IsNumeric(GiornoText.Text) Then
                MsgBox(wardata, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' This catches a month above 12 or a day above 31. Zero values and impossible dates
            ' such as 31 April pass here and are caught by the Date constructor below.
            If CInt(MeseText.Text) > 12 Or CInt(GiornoText.Text) > 31 Then
                MsgBox(wardata, MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf CInt(AnnoText.Text) <= 1900 Then
                MsgBox(war1900, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        ' And binds tighter than Or, so this reads as month blank Or (day blank And year blank).
        ' The checks above leave only two cases: all three blank or all three numeric. So this
        ' branch runs only when all three are blank.
        If MeseText.Text = "" Or GiornoText.Text = "" And AnnoText.Text = "" Then
            datanascita = New Date(1900, 1, 1, 0, 0, 0)
        Else
            Try
                ' An impossible date such as 30/2/1990 throws here and shows the same date
                ' warning.
                datanascita = New Date(CInt(AnnoText.Text), CInt(MeseText.Text), CInt(GiornoText.Text), 0, 0, 0)
            Catch ex As Exception
                MsgBox(wardata, MsgBoxStyle.Exclamation)
                Exit Sub
            End Try
        End If
        If aziendaRadioButton.Checked = True Then
            ' Trim makes a value of only spaces count as missing.
            If Trim(pivaTextBox.Text) = String.Empty OrElse Trim(ragSocTextBox.Text) = String.Empty Then
                MsgBox("Immettere p.iva e ragione sociale per continuare!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        ' From here the form is copied into x. Nothing reaches the database until modcliente, so
        ' any Exit Sub before that leaves the stored record unchanged.
        x.Nome = NomeText.Text
        x.Cognome = CognomeText.Text
        x.DataNascita = datanascita
        x.LuogoNascita = LuogoNascitaText.Text
        x.provinciaNascita = provNascitaTextBox.Text
        x.Sesso = If(Mradio.Checked, "M", "F")
        x.RagioneSociale = Trim(ragSocTextBox.Text)
        x.PIVA = Trim(pivaTextBox.Text)
        x.clienteStraniero = stranieroCheckBox.Checked
        x.CF = CFText.Text
        x.Telefono = TelefonoText.Text
        x.Telefono2 = Telefono2Text.Text
        x.Email = EmailText.Text
        x.Indirizzo = IndirizzoText.Text
        x.Civico = civicoTextBox.Text
        x.Città = CittàText.Text
        x.Provincia = ProvinciaText.Text
        x.CAP = CapText.Text
        x.Professione = ProfessioneText.Text
        x.Allergie = AllergieText.Text
        x.Note = NoteText.Text
        x.pic = PictureBox1.Image
        ' A box that is not numeric, such as an empty one, keeps the value loaded into x. The same
        ' holds for height below.
        If IsNumeric(PuntiText.Text) Then x.Punti = CDec(PuntiText.Text)
        x.InvioDefault = If(smsRadio.Checked, 1, If(emailRadio.Checked, 2, If(PredefinitoRadio.Checked, 3, 0)))
        If IsNumeric(altezzaTextBox.Text) = True Then x.altezza = CDec(Trim(altezzaTextBox.Text))
        x.comeConosciuto = Trim(comeConosciutoTextBox.Text)
        x.fumatrice = RadioButton1.Checked
        x.operazioniRecenti = operazioniTextBox.Text
        x.farmaci = farmaciTextBox.Text
        x.disturbiGenerali = disturbiTextBox.Text
        x.sport = sportSi.Checked
        x.diuresi = diuresiTextBox.Text
        x.diuresi_acquaGG = qtaAcquaText.Text
        x.gravidanza = gravidanzaSi.Checked
        x.mesiGravidanza = CInt(gravidanzaNumericUpDown.Value)
        x.menopausa = menopausaSi.Checked
        x.cicloIrregolare = cicloIrregolaresi.Checked
        x.anticoncezionali = anticoncezionaliSi.Checked
        x.patologie = patologieTextBox.Text
        x.lampade = SiespLampadeRadio.Checked
        ' Index 0 is the placeholder and is saved as an empty string.
        x.fototipo = If(fototipoComboBox.SelectedIndex > 0, CStr(fototipoComboBox.SelectedItem), "")
        x.pelle_grassa = grassaCheckBox.Checked
        x.pelle_secca = seccaCheckBox.Checked
        x.pelle_lipidica = lipidicaCheckBox.Checked
        x.pelle_sensibile = sensibileCheckBox.Checked
        x.pelle_acneica = acneicaCheckBox.Checked
        x.pelle_mista = mistaCheckBox.Checked
        x.pelle_couperose = couperoseCheckBox.Checked
        x.pelle_rugosa = rugosaCheckBox.Checked
        x.pelle_discromia = discormiaCheckBox.Checked
        x.pelle_asfittica = asfitticaCheckBox.Checked
        x.inestetismiViso = inesVisoTextBox.Text
        x.inestetismiCorpo = inesCorpoTextBox.Text
        x.tipoAlimentazioneRegolare = regolareRadioButton.Checked
        x.noteAlimentazione = noteAlimTextBox.Text
        x.seguePianoAlimentare = siPianoAlimRadioButton.Checked
        x.daQuandoPianoAlimentare = daQuandoTextBox.Text
        x.assunzioneDrenanti = assDrenantiTextBox.Text
        x.assunzioneIntegratori = assIntegratoriTextBox.Text
        x.celluliteBit = celluliteSiRadioButton.Checked
        ' The cellulite description is kept only when "yes" is selected.
        x.celluliteStr = If(x.celluliteBit, celluliteComboBox.Text, "")
        x.cremaCorpoBit = siCremaCorpoRadioButton.Checked
        x.cremaCorpoStr = cremaCorpoTextBox.Text
        x.cremaVisoBit = siCremaVisoRadioButton.Checked
        x.cremaVisoStr = cremaVisoTextBox.Text
        x.esteticaAvanzata = RadioButton4.Checked
        x.adipe = adipeCheckBox.Checked
        x.relax_cutaneo = relaxCheckBox.Checked
        x.teleangectasia = teleCheckBox.Checked
        x.color = colorPanel.BackColor
        x.artrosiBit = siArtrosiRadio.Checked
        x.placcheBit = siPlaccheRadio.Checked
        x.malattieBit = siMalattieRadioButton.Checked
        x.vaccinatoCovid = siCovidRadioButton.Checked
        x.placcheText = Trim(placcheTextBox.Text)
        x.malattieText = Trim(malattieTextbox.Text)
        x.intestino = If(intestinoComboBox.SelectedIndex > 0, intestinoComboBox.Text, "")
        ' The hair fields are written only for the hairdresser destination, the same test that
        ' makes CapelloGroup visible.
        If IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Parrucchieri Then
            x.tipoCapello = TipoCapCombo.Text
            x.altrotipoCapello = AltroTipoCapText.Text
            x.spessoreCapello = SpessoreCapCombo.Text
            x.altrospessoreCapello = AltroSpessCapText.Text
            x.idSfumatura = sfumatura1ComboBox.SelectedValue
            x.idSfumaturaOld = sfumatura2ComboBox.SelectedValue
            x.idColore = colore1ComboBox.SelectedValue
            x.idColoreOld = colore2ComboBox.SelectedValue
            x.storicoColori = Trim(storicoColTextBox.Text)
        End If
        ' Index 0 leaves the campaign loaded into x as it was.
        If ModuloAccesso.LockPremium.moduloanalisiCampagna AndAlso CampagnaComboBox.SelectedIndex > 0 Then x.idCampagna = CampagnaComboBox.SelectedValue
        If ModuloAccesso.LockPremium.moduloFidelityCard Then x.barcode = Trim(barcodeTextBox.Text)
        ' A False result from x's own field check stops the save before anything is written.
        If Not x.controllocampi(True) Then Exit Sub
        ' id is passed along with the phone number, and a non-blank result text is shown to the
        ' user. Answering No stops the save; Yes saves anyway.
        Dim telestr As String = x.NumClienteExist(TelefonoText.Text, id)
        If Not Trim(telestr) = "" Then
            If MsgBox(WarCliente1 & vbNewLine & telestr & WarCliente2, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        End If
        ' For the GDPR button, a loaded form image and a passing gdprDataCheck are both required.
        ' Both are checked before modcliente, so a refusal saves nothing.
        If sender Is salvaApriButton Then
            If IsNothing(gdprImage) Then
                Interaction.MsgBox("Non è stato caricato alcun modulo GDPR, procedere all'inserimento da Gestione clienti -> Modulistica e allegati -> Genera modulistica", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Not x.gdprDataCheck() Then Exit Sub
        End If
        ' The client record is written first. Traffic light, fixed discount and referral follow as
        ' separate calls for the same id.
        x.modcliente(id)
        ' Red is stored as 3, yellow as 2, and anything else as 1, the reverse of the mapping in
        ' CaricaDati.
        If ModuloAccesso.LockPremium.moduloSemaforo Then x.setSemaforo(If(redRadioButton.Checked, 3, If(gialloRadioButton.Checked, 2, 1)), id)
        ' The fixed discount is written only when scontoType is 0. Any other type is left as it
        ' stands.
        If ModuloAccesso.LockPremium.moduloScontoFissoCliente AndAlso x.scontoType = 0 Then x.setScontoCl(CInt(NumericUpDown1.Value), 0, id)
        ' A referral is added only when the combo is shown, meaning no presenter exists yet, and a
        ' real client past index 0 is chosen.
        If PresentatoComboBox.Visible AndAlso PresentatoComboBox.SelectedIndex > 0 Then x.AddPortaUnAmico(PresentatoComboBox.SelectedValue, id)
        ' Sets the shared client table in dtPublic to Nothing after the save, so it no longer
        ' carries the pre-edit values.
        dtPublic._dtClientiPublic = Nothing
        If sender Is salvaApriButton Then
            ' The consent form receives x with the values just saved.
            Dim privacy As New ConsensoInformato With {._cl = x}
            privacy.StartPosition = FormStartPosition.Manual
            ' The form is placed 100 pixels in from the top-left corner of the screen returned by
            ' trovaSecondoSchermo, then maximized there.
            privacy.Location = NuovoCliente.trovaSecondoSchermo().Bounds.Location + New System.Drawing.Point(100, 100)
            privacy.WindowState = FormWindowState.Maximized
            privacy.Show()
        End If
        ' Closing raises FormClosing, which refreshes any open client search.
        Close()
    End Sub

    ''' <summary>
    ''' An open client search shows the changes once this form closes.
    ''' </summary>
    Private Sub ModCliente_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' This runs on every close, including cancel, so an open search always reloads its data
        ' and runs the search again.
        If VerificaFormAperto("RicercaCliente") Then
            RicercaCliente.RefreshDT()
            RicercaCliente.Button1_Click()
        End If
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub

    Private Sub CapText_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CapText.KeyPress
        ' Setting Handled drops every other key, such as a letter or a space. Only digits 0 to 9
        ' and Backspace reach the box.
        e.Handled = Not (e.KeyChar >= "0" And e.KeyChar <= "9" Or e.KeyChar = Convert.ToChar(Keys.Back))
    End Sub

    Private Sub selIMGButton_Click(sender As Object, e As EventArgs) Handles selIMGButton.Click
        Dim otd As New OpenFileDialog
        ' The pattern after the bar accepts bmp, jpg and png files.
        otd.Filter = "Image file (*.png)(*.jpg)|*.bmp;*.jpg;*.png"
        otd.ShowDialog()
        ' Cancelling leaves FileName empty and keeps the current picture. Reading the bytes into a
        ' memory stream means the image does not hold the file open.
        If Not otd.FileName = "" Then PictureBox1.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(otd.FileName)))
    End Sub

    ''' <summary>
    ''' Any change to day, month or year recomputes the age label.
    ''' </summary>
    Private Sub GiornoText_TextChanged(sender As Object, e As EventArgs) Handles GiornoText.TextChanged, MeseText.TextChanged, AnnoText.TextChanged
        Try
            ' The trimmed strings are converted to integers. A blank or invalid part throws, and
            ' the handler below resets the label.
            Dim nascita As New Date(Trim(AnnoText.Text), Trim(MeseText.Text), Trim(GiornoText.Text))
            ' Age is the day difference divided by 365 and truncated by Int. For example, 7300
            ' days gives 20, while 7299 days gives 19.997 and shows 19.
            Dim diff As Decimal = DateDiff(DateInterval.Day, nascita.Date, Today.Date) / 365
            ' Only values from 0 up to below 150 are shown, so a future birth date leaves just
            ' "Età:".
            etàLabel.Text = If(diff < 150 And diff >= 0, "Età: " & Int(diff) & " anni", "Età:")
        Catch ex As Exception
            etàLabel.Text = "Età:"
        End Try
    End Sub

    ''' <summary>
    ''' The dialog gets this form as owner, so it can store the product for client id; the grid is
    ''' then read again.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim insProd As New insProdottiConsigliati
        ' ShowDialog blocks until the dialog closes, so the grid reload below sees any product it
        ' stored.
        insProd.ShowDialog(Me)
        CaricaProdottiConsigliati()
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Header clicks (row index -1) and clicks on any column other than the button column are
        ' ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex <> DataGridView1.Columns("Elimina").Index Then Exit Sub
        ' The row is deleted by the value of its hidden id column, and the grid is then read
        ' again.
        Call New ProdottiConsigliati().delete(DataGridView1("id", e.RowIndex).Value)
        CaricaProdottiConsigliati()
    End Sub

    Private Sub stampaButton_Click(sender As Object, e As EventArgs) Handles stampaButton.Click
        Dim sb As New System.Text.StringBuilder
        sb.AppendLine("Prodotti consigliati a " & x.Cognome & " " & x.Nome)
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' The columns data, prodotto, Operatore and note must exist in the table from
            ' returnDt. FormattedValue prints them as the grid displays them.
            sb.AppendLine(row.Cells("data").FormattedValue & " - " & row.Cells("prodotto").FormattedValue & " - " & row.Cells("Operatore").FormattedValue & " - " & row.Cells("note").FormattedValue)
        Next
        ' Appending ".txt" makes the shell print verb use the program associated with text files.
        Dim filePath = My.Computer.FileSystem.GetTempFileName & ".txt"
        System.IO.File.WriteAllText(filePath, sb.ToString)
        Dim p As New Process
        p.StartInfo.FileName = filePath
        p.StartInfo.Verb = "Print"
        p.StartInfo.CreateNoWindow = True
        p.Start()
    End Sub

    Private Sub colorPanel_Click(sender As Object, e As EventArgs) Handles colorPanel.Click
        Dim cd As New ColorDialog
        ' Cancelling keeps the current colour.
        If cd.ShowDialog() = DialogResult.OK Then colorPanel.BackColor = cd.Color
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Transparent stands for no colour and is saved as is into x.color.
        colorPanel.BackColor = Color.Transparent
    End Sub

    Private Sub privatoRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles privatoRadioButton.CheckedChanged
        ' The company fields are enabled only for a company. Switching to private clears them, so
        ' a later save stores both as empty and the client reopens as private.
        ragSocTextBox.Enabled = Not privatoRadioButton.Checked
        pivaTextBox.Enabled = Not privatoRadioButton.Checked
        If privatoRadioButton.Checked Then
            pivaTextBox.Text = ""
            ragSocTextBox.Text = ""
        End If
    End Sub

    Private Sub siPlaccheRadio_CheckedChanged(sender As Object, e As EventArgs) Handles siPlaccheRadio.CheckedChanged
        ' CheckedChanged also fires when "yes" is unchecked, so choosing "no" runs this handler
        ' and clears the text.
        placcheTextBox.Enabled = siPlaccheRadio.Checked
        If Not siPlaccheRadio.Checked Then placcheTextBox.Text = String.Empty
    End Sub

    Private Sub siMalattieRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles siMalattieRadioButton.CheckedChanged
        malattieTextbox.Enabled = siMalattieRadioButton.Checked
        If Not siMalattieRadioButton.Checked Then malattieTextbox.Text = String.Empty
    End Sub

    Private Sub gravidanzaSi_CheckedChanged(sender As Object, e As EventArgs) Handles gravidanzaSi.CheckedChanged
        gravidanzaNumericUpDown.Enabled = gravidanzaSi.Checked
        ' When the pair switches to "no", "yes" unchecks and fires this handler. The month count
        ' then resets to 0.
        If gravidanzaNo.Checked Then gravidanzaNumericUpDown.Value = 0
    End Sub

    Private Sub celluliteSiRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles celluliteSiRadioButton.CheckedChanged
        celluliteComboBox.Enabled = celluliteSiRadioButton.Checked
        ' Choosing "no" resets the cellulite combo to the placeholder, which the save stores as
        ' empty text.
        If Not celluliteSiRadioButton.Checked Then celluliteComboBox.SelectedIndex = 0
    End Sub

    Private Sub stranieroCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles stranieroCheckBox.CheckedChanged
        ' For a foreign client, the tax code is cleared and the box is disabled.
        If stranieroCheckBox.Checked Then CFText.Text = String.Empty
        CFText.Enabled = Not stranieroCheckBox.Checked
    End Sub

    Private Sub sendAppLinkButton_Click(sender As Object, e As EventArgs) Handles sendAppLinkAndroidButton.Click, sendAppLinkiPhoneButton.Click
        ' The clicked button is passed as sender, which separates the Android link from the iPhone
        ' link.
        Cliente.sendLinkApp(TelefonoText.Text, sender)
    End Sub

    ''' <summary>
    ''' Opens a WhatsApp chat with the client's phone: digits only, with 39 in front of a
    ''' ten-digit number.
    ''' </summary>
    Private Sub contattaWAButton_Click(sender As Object, e As EventArgs) Handles contattaWAButton.Click
        ' Only the digits are kept. For example, "+39 333 123 4567" becomes "393331234567", 12
        ' digits, and is left as is.
        Dim tel As String = New String(TelefonoText.Text.Where(Function(c) Char.IsDigit(c)).ToArray())
        If tel = "" Then
            ' 48 is the value of MsgBoxStyle.Exclamation.
            MsgBox("Inserire il numero di telefono!", 48)
            Exit Sub
        End If
        ' A 10-digit number such as "3331234567" becomes "393331234567"; any other length is sent
        ' unchanged.
        If tel.Length = 10 Then tel = "39" & tel
        ' Opens the URL with the system's default handler, with an empty message text.
        Process.Start("https://api.whatsapp.com/send?phone=" & tel & "&text=")
    End Sub

    Private Sub scontiButton_Click(sender As Object, e As EventArgs) Handles scontiButton.Click
        ' The dialog edits discounts for this client id directly.
        Dim sc As New gestioneSconti With {.idCliente = id}
        sc.ShowDialog()
        ' Reloading x overwrites its properties from the database. Unsaved edits in the form's
        ' controls survive, because the save copies every control into x again.
        x.CaricaDati(id)
        NumericUpDown1.Value = x.scontoFisso
    End Sub

    Private Sub StoricoButton_Click(sender As Object, e As EventArgs) Handles StoricoButton.Click
        Dim st As New StoricoInviiCliente
        ' The history is loaded for id before the dialog opens.
        st.CaricaDatatable(id)
        st.ShowDialog()
    End Sub

End Class
