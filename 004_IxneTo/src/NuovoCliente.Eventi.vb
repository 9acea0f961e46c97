' Collects a new customer's personal, company, health, skin and hair data, checks it, and saves it
' as a Cliente. The two Load handlers hide or show panels, tabs and combos according to the
' premium-module flags and the software destination. Button1_Click validates the input, copies
' every field into the Cliente, and warns about duplicates by tax code and phone. It then inserts
' the customer and writes the recommended products, traffic-light level and referral against the
' new identity. The CheckedChanged handlers clear and disable dependent fields, so values that no
' longer apply are saved empty.
Option Compare Text

Partial Public Class NuovoCliente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The trailing space separates this prefix from the phone text that Button1_Click appends
    ''' after it in the duplicate warning.
    ''' </summary>
    Private WarCliente1 As String = My.Resources.nuovocliente_01 & " "
    Private WarCliente2 As String = My.Resources.nuovocliente_02
    Private wardata As String = My.Resources.nuovocliente_03
    Private war1900 As String = My.Resources.nuovocliente_04

    ''' <summary>
    ''' InitializeComponent must run first, because every handler below reads controls that the
    ''' designer code creates.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub SetLangString() Handles MyBase.Load
        ' When the language is not Italian, the length limits on the tax code, VAT and postal code
        ' boxes are raised to 200 characters.
        modColorPanel.Visible = ModuloAccesso.LockPremium.moduloColoreCliente
        If Not MultiLangModule.LinguaSelezionata = MultiLangModule.LINGUE.ITA Then
            CFText.MaxLength = 200
            pivaTextBox.MaxLength = 200
            CapText.MaxLength = 200
        End If
        colorPanel.Cursor = Cursors.Hand

        ' The panel with the app-link buttons appears only when the app is enabled.
        sendAppLinkPanel.Visible = dtPublic.appEnabled
    End Sub
    Private Sub SetVisible() Handles MyBase.Load

        ' The referral combo appears only when both the licence flag and the setting are on;
        ' inside the outer If the assigned value is always True.
        If ModuloAccesso.LockPremium.PortaAmico Then
            If ModuloImpostazioni.PortaUnAmicoEnabled Then
                PresentatoComboBox.Visible = ModuloAccesso.LockPremium.PortaAmico
                PresentatoLabel.Visible = ModuloAccesso.LockPremium.PortaAmico
            End If
        End If
        'verifica moduli
        Panel2.Visible = ModuloAccesso.LockPremium.moduloSemaforo
        GroupBox5.Visible = ModuloAccesso.LockPremium.moduloFidelityCard
        campagnaGroupBox.Visible = ModuloAccesso.LockPremium.moduloanalisiCampagna
        ' Campaigns are loaded into the combo only when the module is licensed; otherwise the
        ' group stays hidden and the combo stays empty.
        If ModuloAccesso.LockPremium.moduloanalisiCampagna Then
            CaricaInComboBox.caricaCampagneinCombo(CampagnaComboBox)
        End If
        ' The referral combo is filled even when it stays hidden; Button1_Click treats index 0 as
        ' no referrer.
        CaricaInComboBox.CaricaClientiCombo(PresentatoComboBox, True)

        If IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Parrucchieri Then
            capelloGroup.Visible = True
        End If
        ' Index 0 is the "no value" entry: on save, fototipo is set only for an index above 0, and
        ' intestino becomes an empty string at index 0.
        fototipoComboBox.SelectedIndex = 0
        celluliteComboBox.SelectedIndex = 0
        intestinoComboBox.SelectedIndex = 0
        ' Hairdressers lose TabPage2 and TabPage5, spas lose TabPage4, and TabPage3 is hidden for
        ' anyone without the recommended-products module.
        If IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Parrucchieri Then
            Call HideTabPage(TabControl1, TabPage2.Name)
            Call HideTabPage(TabControl1, TabPage5.Name)
        ElseIf IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.CentriEsteticiSpa Then
            Call HideTabPage(TabControl1, TabPage4.Name)
        End If
        If Not ModuloAccesso.LockPremium.moduloProdottiConsigliati Then
            Call HideTabPage(TabControl1, TabPage3.Name)
        End If
        ' Both colour and shade pairs are filled for everyone, but their SelectedValue is saved
        ' only for the hairdresser destination.
        CaricaInComboBox.CaricaColoriInComboBox(colore1ComboBox, True)
        CaricaInComboBox.CaricaSfumaturaInComboBox(sfumatura1ComboBox, True)
        CaricaInComboBox.CaricaColoriInComboBox(colore2ComboBox, True)
        CaricaInComboBox.CaricaSfumaturaInComboBox(sfumatura2ComboBox, True)

        TipoCapCombo.SelectedIndex = 0
        SpessoreCapCombo.SelectedIndex = 0
        ' This button shares Button1_Click, which recognises it by its text and adds the GDPR
        ' checks and the consent form.
        salvaApriButton.Visible = ModuloAccesso.LockPremium.gdprConFirma
    End Sub

    Private Sub setModfyToForm() Handles Me.Shown
        ' When fidelity is on but the traffic-light panel is hidden, the fidelity group takes that
        ' panel's place and leaves no gap; this runs on Shown, after the layout is final.
        If ModuloAccesso.LockPremium.moduloFidelityCard AndAlso Not ModuloAccesso.LockPremium.moduloSemaforo Then
            GroupBox5.Location = Panel2.Location
        End If
    End Sub
    ''' <summary>
    ''' Both save buttons share this handler; the sender's Text decides whether the consent form
    ''' opens after saving.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click, salvaApriButton.Click
        Dim sesso As String = Nothing
        Dim datanascita As Date
        ' Sex is "F" whenever the M radio is not checked.
        If Mradio.Checked = True Then
            sesso = "M"
        Else
            sesso = "F"
        End If

        ' Either all three date boxes are empty (no birth date) or all must be numeric, with month
        ' ≤ 12, day ≤ 31 and year > 1900. IsNumeric rejects an empty box, so a partly filled date
        ' stops here.
        If AnnoText.Text = "" And MeseText.Text = "" And GiornoText.Text = "" Then
        Else
            If Not IsNumeric(AnnoText.Text) Or Not IsNumeric(MeseText.Text) Or Not IsNumeric(GiornoText.Text) Then
                MsgBox(wardata, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If CInt(MeseText.Text) > 12 Or CInt(GiornoText.Text) > 31 Then
                MsgBox(wardata, MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf CInt(AnnoText.Text) <= 1900 Then
                MsgBox(war1900, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        ' And binds tighter than Or, but after the checks above the only way an empty box reaches
        ' this line is with all three empty. That case stores 1900-01-01, a date the year check
        ' keeps real input from producing.
        If MeseText.Text = "" Or GiornoText.Text = "" And AnnoText.Text = "" Then
            datanascita = New Date(1900, 1, 1, 0, 0, 0)
        Else
            ' The range checks above let through dates such as 31/02/1990; the Date constructor
            ' throws for them and the same warning is shown.
            Try
                datanascita = New Date(CInt(AnnoText.Text), CInt(MeseText.Text), CInt(GiornoText.Text), 0, 0, 0)
            Catch ex As Exception
                MsgBox(wardata, MsgBoxStyle.Exclamation)
                Exit Sub
            End Try
        End If
        ' A company needs both a VAT number and a company name; for a private customer these boxes
        ' are cleared and disabled.
        If aziendaRadioButton.Checked = True Then
            If Trim(pivaTextBox.Text) = String.Empty OrElse Trim(ragSocTextBox.Text) = String.Empty Then
                MsgBox("Immettere p.iva e ragione sociale per continuare!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        'HO EXTRA CAMPI CHE DEVONO ESSERE SALVATI
        Dim nc As New Cliente(NomeText.Text, CognomeText.Text, datanascita, LuogoNascitaText.Text, sesso,
                              Trim(ragSocTextBox.Text), CFText.Text, Trim(pivaTextBox.Text), TelefonoText.Text, Telefono2Text.Text, EmailText.Text, IndirizzoText.Text, CittàText.Text, ProvinciaText.Text, CapText.Text,
                              ProfessioneText.Text, AllergieText.Text, NoteText.Text, ModuloAccesso.CentroUtente, 0)
        ' The constructor fills the main fields; the following assignments copy the remaining tab
        ' fields one by one onto the object.
        nc.clienteStraniero = stranieroCheckBox.Checked
        nc.pic = PictureBox1.Image
        ' Height is stored only when the text is numeric, converted with CDec; otherwise the
        ' property keeps its default.
        If IsNumeric(altezzaTextBox.Text) = True Then nc.altezza = CDec(Trim(altezzaTextBox.Text))
        nc.comeConosciuto = Trim(comeConosciutoTextBox.Text)
        nc.fumatrice = RadioButton1.Checked
        nc.fumatrice = RadioButton1.Checked
        nc.operazioniRecenti = operazioniTextBox.Text
        nc.farmaci = farmaciTextBox.Text
        nc.disturbiGenerali = disturbiTextBox.Text
        nc.sport = sportSi.Checked
        nc.diuresi = diuresiTextBox.Text
        nc.diuresi_acquaGG = qtaAcquaText.Text
        nc.gravidanza = gravidanzaSi.Checked
        ' The spinner is set back to 0 whenever the No option gets checked, so a cleared pregnancy
        ' saves 0 months.
        nc.mesiGravidanza = CInt(gravidanzaNumericUpDown.Value)
        nc.menopausa = menopausaSi.Checked
        nc.cicloIrregolare = cicloIrregolaresi.Checked
        nc.anticoncezionali = anticoncezionaliSi.Checked
        nc.provinciaNascita = provNascitaTextBox.Text
        nc.patologie = patologieTextBox.Text
        nc.lampade = SiespLampadeRadio.Checked
        ' At index 0 (no choice) fototipo is not assigned at all.
        If fototipoComboBox.SelectedIndex > 0 Then
            nc.fototipo = CStr(fototipoComboBox.SelectedItem)
        End If
        nc.pelle_grassa = grassaCheckBox.Checked
        nc.pelle_secca = seccaCheckBox.Checked
        nc.pelle_lipidica = lipidicaCheckBox.Checked
        nc.pelle_sensibile = sensibileCheckBox.Checked
        nc.pelle_acneica = acneicaCheckBox.Checked
        nc.pelle_mista = mistaCheckBox.Checked
        nc.pelle_couperose = couperoseCheckBox.Checked
        nc.pelle_rugosa = rugosaCheckBox.Checked
        nc.pelle_discromia = discromiaCheckBox.Checked
        nc.pelle_asfittica = asfitticaCheckBox.Checked
        nc.Civico = civicoTextBox.Text
        nc.inestetismiViso = inesVisoTextBox.Text
        nc.inestetismiCorpo = inesCorpoTextBox.Text
        nc.tipoAlimentazioneRegolare = regolareRadioButton.Checked
        nc.noteAlimentazione = noteAlimTextBox.Text
        nc.seguePianoAlimentare = siPianoAlimRadioButton.Checked
        nc.daQuandoPianoAlimentare = daQuandoTextBox.Text
        nc.assunzioneDrenanti = assDrenantiTextBox.Text
        nc.assunzioneIntegratori = assIntegratoriTextBox.Text
        nc.celluliteBit = celluliteSiRadioButton.Checked
        ' The cellulite description is copied only when cellulite is marked yes.
        If nc.celluliteBit = True Then nc.celluliteStr = celluliteComboBox.Text
        nc.cremaCorpoBit = siCremaCorpoRadioButton.Checked
        nc.cremaCorpoStr = cremaCorpoTextBox.Text
        nc.cremaVisoBit = siCremaVisoRadioButton.Checked
        nc.cremaVisoStr = cremaVisoTextBox.Text
        nc.esteticaAvanzata = RadioButton4.Checked
        nc.adipe = adipeCheckBox.Checked
        nc.relax_cutaneo = relaxCheckBox.Checked
        nc.teleangectasia = teleCheckBox.Checked
        ' Transparent is the "no colour" value that Button3 sets.
        nc.color = colorPanel.BackColor

        nc.artrosiBit = siArtrosiRadio.Checked
        nc.placcheBit = siPlaccheRadio.Checked
        nc.malattieBit = siMalattieRadioButton.Checked
        nc.vaccinatoCovid = siCovidRadioButton.Checked

        nc.placcheText = Trim(placcheTextBox.Text)
        nc.malattieText = Trim(malattieTextbox.Text)

        If intestinoComboBox.SelectedIndex > 0 Then
            nc.intestino = intestinoComboBox.Text
        Else
            nc.intestino = ""
        End If
        'SOLO X PARRUCCHIERI: INSERISCO DATI CAPELLO
        If IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Parrucchieri Then
            ' Hair type, thickness, colours and colour history are saved only for hairdressers,
            ' matching the visibility of capelloGroup.
            nc.tipoCapello = TipoCapCombo.Text
            nc.altrotipoCapello = AltroTipoCapText.Text
            nc.spessoreCapello = SpessoreCapCombo.Text
            nc.altrospessoreCapello = AltroSpessCapText.Text
            nc.idSfumatura = sfumatura1ComboBox.SelectedValue
            nc.idSfumaturaOld = sfumatura2ComboBox.SelectedValue
            nc.idColore = colore1ComboBox.SelectedValue
            nc.idColoreOld = colore2ComboBox.SelectedValue
            nc.storicoColori = Trim(storicoColTextBox.Text)
        End If
        If ModuloAccesso.LockPremium.moduloScontoFissoCliente Then
            ' The fixed discount is copied only when the module is licensed; otherwise the field
            ' on nc is left untouched.
            nc.scontoFisso = CInt(NumericUpDown1.Value)
        End If
        'seleziona campagna
        If ModuloAccesso.LockPremium.moduloanalisiCampagna Then
            ' Index 0 means no campaign, so idCampagna stays unset.
            If CampagnaComboBox.SelectedIndex > 0 Then
                nc.idCampagna = CampagnaComboBox.SelectedValue
            End If
        End If
        If ModuloAccesso.LockPremium.moduloFidelityCard Then nc.barcode = Trim(barcodeTextBox.Text)
        ' When the field check fails, nothing is saved and the form stays open for corrections.
        If nc.controllocampi(True) = True Then
            'verifico  esistenza del cliente
            If Not Trim(CFText.Text) = "" Then
                If nc.clienteexist(False) = True Then
                    Dim cliAss As New Cliente
                    cliAss.CaricaDati(nc.Nome, nc.Cognome)
                    Dim nline = MsgBox(WarCliente1 & cliAss.Telefono & WarCliente2, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                    If nline = MsgBoxResult.No Then Exit Sub
                End If
            End If
            'rileva numero telefono
            Dim telestr As String = nc.NumClienteExist(TelefonoText.Text, 0)
            If Not Trim(telestr) = "" Then
                Dim numline = MsgBox(WarCliente1 & vbNewLine & telestr & WarCliente2, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                If numline = MsgBoxResult.No Then Exit Sub
            End If

            ' With Option Compare Text the text comparison ignores case. Both GDPR checks run
            ' before the insert, so failing either one saves nothing.
            If DirectCast(sender, Button).Text = "Salva e Apri Privacy" Then
                If IsNothing(gdprImage) Then
                    Interaction.MsgBox("Non è stato caricato alcun modulo GDPR, procedere all'inserimento da Gestione clienti -> Modulistica e allegati -> Genera modulistica", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                If Not nc.gdprDataCheck() Then Exit Sub
            End If
            'inserisco i nuovi dati
            nc.addnewcliente(True)
            ' The identity is read right after the insert, so nid refers to the new customer row.
            Dim nid = RecuparaIdentity("Cliente")
            'AGGIUNGO PROD. CONSIGLIATI SU DB
            If ModuloAccesso.LockPremium.moduloProdottiConsigliati Then
                ' Each grid row becomes one recommended-product record tied to the new customer,
                ' with cells read by column name and the date converted with CDate.
                For Each row As DataGridViewRow In DataGridView1.Rows
                    'creco oggetto prodotto
                    With New ProdottiConsigliati
                        .data = CDate(row.Cells("data").Value)
                        .idcliente = nid
                        .note = row.Cells("note").Value
                        .prodotto = row.Cells("prodotto").Value
                        .prodotto_acquistati = row.Cells("Prodotti_acq").Value
                        .prodotto_consegnati = row.Cells("Campioni_cons").Value
                        .operatore = row.Cells("idop").Value
                        .addTodb()
                    End With
                Next
            End If
            If ModuloAccesso.LockPremium.moduloSemaforo Then
                ' Level 1 is the default (green); yellow gives 2 and red gives 3, and since the
                ' radios exclude each other only one can apply.
                Dim selected As Integer = 1
                If gialloRadioButton.Checked Then selected = 2
                If redRadioButton.Checked Then selected = 3
                nc.setSemaforo(selected, RecuparaIdentity("Cliente"))
            End If
            If PresentatoComboBox.SelectedIndex > 0 Then
                nc.AddPortaUnAmico(PresentatoComboBox.SelectedValue, RecuparaIdentity("Cliente"))
            End If
            ' An open search form is refreshed and its search button is run again, so the list
            ' shows the new customer.
            If VerificaFormAperto("RicercaCliente") = True Then
                RicercaCliente.RefreshDT()
                RicercaCliente.Button1_Click()
            End If
            ' The shared customer table is set to Nothing after the insert.
            dtPublic._dtClientiPublic = Nothing
            If DirectCast(sender, Button).Text = "Salva e Apri Privacy" Then
                ' nc is reloaded from the database by its new id before it goes to the consent
                ' form.
                nc.CaricaDati(nid)
                Dim privacy As New ConsensoInformato With {._cl = nc}
                privacy.StartPosition = FormStartPosition.Manual
                ' A manual position inside the chosen screen's bounds, offset by 100,100, makes
                ' the maximised window open on that screen.
                privacy.Location = trovaSecondoSchermo().Bounds.Location + New System.Drawing.Point(100, 100)
                privacy.WindowState = FormWindowState.Maximized
                privacy.Show()

            End If
            ' The form closes after every successful save, whether or not the consent form was
            ' opened.
            Close()
        End If

    End Sub

    Private Sub CapText_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CapText.KeyPress
        ' Only digits and Backspace are accepted, since And binds tighter than Or; any other key
        ' is marked handled and dropped.
        If e.KeyChar >= "0" And e.KeyChar <= "9" Or e.KeyChar = Convert.ToChar(Keys.Back) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub

    Private Sub selIMGButton_Click(sender As Object, e As EventArgs) Handles selIMGButton.Click
        Dim otd As New OpenFileDialog
        ' The filter offers .bmp, .jpg and .png files.
        otd.Filter = "Image file (*.png)(*.jpg)|*.bmp;*.jpg;*.png"
        otd.ShowDialog()
        ' A cancelled dialog leaves FileName empty, so the current picture is kept.
        If Not otd.FileName = "" Then
            Dim oldImage As Image = PictureBox1.Image
            ' Loading from an in-memory copy of the bytes leaves the file unlocked, and the
            ' previous image is disposed only after the new one is in place.
            PictureBox1.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(otd.FileName)))
            If oldImage IsNot Nothing Then oldImage.Dispose()
        End If

    End Sub
    Private Sub GiornoText_TextChanged(sender As Object, e As EventArgs) Handles GiornoText.TextChanged, MeseText.TextChanged, AnnoText.TextChanged
        Try

            ' Runs on every keystroke in any of the three boxes. An empty or invalid part makes
            ' the constructor throw, and the catch resets the label.
            Dim nascita As New Date(Trim(AnnoText.Text), Trim(MeseText.Text), Trim(GiornoText.Text))
            Dim diff As Decimal = DateDiff(DateInterval.Day, nascita.Date, Today.Date)
            ' Age is whole days divided by 365. For example, 15/06/2000 to 15/06/2025 is 9131
            ' days, 9131 / 365 = 25.016, and Int gives 25.
            diff /= 365
            ' A future date (negative) or 150 or more years leaves the age blank.
            If diff < 150 And diff >= 0 Then
                etàLabel.Text = "Età: " & Int(diff) & " anni"
            Else
                etàLabel.Text = "Età:"
            End If


        Catch ex As Exception
            etàLabel.Text = "Età:"
        End Try

    End Sub
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Dim insProd As New insProdottiConsigliati
        insProd.ShowDialog()
    End Sub
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' RowIndex ≥ 0 excludes the header row. A removed row is simply not saved, because
        ' products go to the database only in Button1_Click.
        If e.ColumnIndex = DataGridView1.Columns("Elimina").Index AndAlso e.RowIndex >= 0 Then
            DataGridView1.Rows.RemoveAt(e.RowIndex)
        End If
    End Sub
    Private Sub celluliteSiRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles celluliteSiRadioButton.CheckedChanged
        ' Choosing "no" disables the combo and sets it back to index 0, so no stale grade stays
        ' selected.
        celluliteComboBox.Enabled = celluliteSiRadioButton.Checked
        If Not celluliteSiRadioButton.Checked Then
            celluliteComboBox.SelectedIndex = 0
        End If
    End Sub
    Private Sub colorPanel_Click(sender As Object, e As EventArgs) Handles colorPanel.Click
        Dim cd As New ColorDialog
        ' The colour changes only when the dialog is confirmed.
        If cd.ShowDialog() = DialogResult.OK Then colorPanel.BackColor = cd.Color
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        colorPanel.BackColor = Color.Transparent
    End Sub
    Private Sub privatoRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles privatoRadioButton.CheckedChanged
        ' Clearing the company boxes keeps a leftover VAT number or company name from being saved
        ' with a private customer.
        If privatoRadioButton.Checked Then
            ragSocTextBox.Enabled = False
            pivaTextBox.Enabled = False
            pivaTextBox.Text = ""
            ragSocTextBox.Text = ""
        Else
            ragSocTextBox.Enabled = True
            pivaTextBox.Enabled = True
        End If
    End Sub
    Private Sub siPlaccheRadio_CheckedChanged(sender As Object, e As EventArgs) Handles siPlaccheRadio.CheckedChanged
        ' Turning the option off empties the text, so placcheText is saved empty.
        If siPlaccheRadio.Checked Then
            placcheTextBox.Enabled = True
        Else
            placcheTextBox.Enabled = False
            placcheTextBox.Text = String.Empty
        End If
    End Sub
    Private Sub siMalattieRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles siMalattieRadioButton.CheckedChanged
        ' As with plaques, switching off clears the text, so malattieText is saved empty.
        If siMalattieRadioButton.Checked Then
            malattieTextbox.Enabled = True
        Else
            malattieTextbox.Enabled = False
            malattieTextbox.Text = String.Empty
        End If
    End Sub
    Private Sub gravidanzaSi_CheckedChanged(sender As Object, e As EventArgs) Handles gravidanzaSi.CheckedChanged
        ' The spinner can be edited only while "yes" is checked and goes back to 0 when "no" is
        ' checked.
        gravidanzaNumericUpDown.Enabled = gravidanzaSi.Checked
        If gravidanzaNo.Checked Then gravidanzaNumericUpDown.Value = 0
    End Sub
    Private Sub stranieroCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles stranieroCheckBox.CheckedChanged

        ' A foreign customer has no tax code, which also skips the tax-code duplicate check on
        ' save.
        If stranieroCheckBox.Checked Then
            CFText.Text = String.Empty
            CFText.Enabled = False
        Else
            CFText.Enabled = True
        End If
    End Sub
    Private Sub sendAppLinkButton_Click(sender As Object, e As EventArgs) Handles sendAppLinkAndroidButton.Click, sendAppLinkiPhoneButton.Click

        ' Both buttons share this handler, and the clicked button is passed on as the sender.
        Cliente.sendLinkApp(TelefonoText.Text, sender)
    End Sub

    ''' <summary>
    ''' The privacy form goes to the customer-facing monitor: the first screen that is not the
    ''' primary one, or the primary one when there is a single screen.
    ''' </summary>
    Friend Shared Function trovaSecondoSchermo() As Screen
        ' When there are several secondary monitors, the first non-primary one that
        ' Screen.AllScreens lists is used.
        For Each s As Screen In Screen.AllScreens
            If Not s.Primary Then Return s
        Next
        Return Screen.PrimaryScreen
    End Function

    ''' <summary>
    ''' The base Dispose sits in Finally, so it runs even if disposing the designer components
    ''' throws.
    ''' </summary>
    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
