' Lets the user edit an existing treatment: name, category, duration, gross price, colour, type,
' default cabin, linked machine, linked operators and maximum discount, with each optional part
' shown only when its licence flag in LockPremium is on. The Load handlers fill the lists and
' build the operator grid. LoadInForm copies TrattamentoLoad into the controls, and the Shown
' handler ticks its linked operators. Button1_Click validates the input, rewrites the treatment
' and its related rows, refreshes any open list or invoice, and closes the form. Option Compare
' Text makes the string comparisons here ignore case.
Option Compare Text

Public Class ModificaTrattamento

    ''' <summary>
    ''' The treatment being edited; its ID keys every write in Button1_Click, and LoadInForm reads
    ''' its fields into the controls.
    ''' </summary>
    Friend TrattamentoLoad As New Trattamento
    ''' <summary>
    ''' Row of the invoice grid in NuovaFattura that receives the edited treatment after saving.
    ''' </summary>
    Friend row As Integer
    ''' <summary>
    ''' When True, the save writes into the invoice row even if ScegliTrattamento is not open.
    ''' </summary>
    Friend updateincasso As Boolean = False
    Friend Utenti As DataTable = New Utente With {.CodiceCentro = CentroUtente.ID}.RestituisciDTall()
    ''' <summary>
    ''' Warning shown when the price box is blank.
    ''' </summary>
    Friend war1 As String = My.Resources.modificatratt_01
    ''' <summary>
    ''' Warning shown when the duration is zero or not a multiple of 5.
    ''' </summary>
    Friend war2 As String = My.Resources.modificatratt_02

    Private Sub SetStringLang() Handles Me.Load
        ' Each optional group is shown or hidden from its licence flag, so its controls are used
        ' later only under the same flag.
        Me.GroupBox3.Visible = LockPremium.moduloCabinaPredefinita
        If LockPremium.moduloCabinaPredefinita = True Then
            Call CaricaInComboBox.CaricaCabineInComboBox(Me.cabinaComboBox, False, True, False)
        End If
        Me.mistoPanel.Visible = LockPremium.moduloPlusMacchinari
        Me.RadioButton1.Visible = LockPremium.moduloPlusMacchinari
        If UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
            Me.GroupBox4.Visible = LockPremium.moduloScontoMax
            If LockPremium.moduloScontoMax AndAlso LockPremium.moduloCabinaPredefinita = False Then
                ' When the cabin group is hidden, the discount group moves into its place so no
                ' empty gap is left.
                Me.GroupBox4.Location = Me.GroupBox3.Location
            End If
        End If
        Me.typePanel.Visible = LockPremium.moduloColorByTipoTrattamento
        Me.operatoriPanel.Visible = LockPremium.moduloAssociaTrattamentoAdOperatore
        If LockPremium.moduloAssociaTrattamentoAdOperatore Then
            ' The operator grid is rebuilt from scratch: ID is kept as a hidden key for saving,
            ' and an added Check column marks the operators linked to this treatment.
            Me.DataGridView2.Columns.Clear()
            Me.DataGridView2.DataSource = New Utente().RestituisciDTPersone
            Me.DataGridView2.Columns("ID").Visible = False
            Me.DataGridView2.Columns("NAME").HeaderText = "Operatore"
            Me.DataGridView2.Columns("NAME").ReadOnly = True
            Dim colCheck As New DataGridViewCheckBoxColumn With {
                .Name = "Check",
                .HeaderText = "",
                .FillWeight = 15
            }
            Me.DataGridView2.Columns.Add(colCheck)
        End If
    End Sub

    Private Sub subShwn() Handles Me.Shown
        If LockPremium.moduloAssociaTrattamentoAdOperatore Then
            Me.DataGridView2.ClearSelection()
            ' Runs after the form is shown, so the operator rows already exist; each row is ticked
            ' only if a link row has this treatment's ID and that operator's ID.
            Dim dtTrOp As DataTable = New Tr_Op().ReturnDT()
            For Each row As DataGridViewRow In Me.DataGridView2.Rows
                If dtTrOp.Select("idTr='" & Me.TrattamentoLoad.ID & "' and idOp='" & row.Cells("ID").FormattedValue & "'").Length > 0 Then
                    row.Cells("Check").Value = True
                Else
                    row.Cells("Check").Value = False
                End If
            Next row
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        ' A blank price stops the save; text that is not blank but not numeric falls through to a
        ' price of zero below.
        If Trim(Me.PrezzoText.Text) = "" Then
            Call MsgBox(Me.war1, vbExclamation)
            Exit Sub
        End If

        Dim PrezzoT As Decimal
        ' Dots are turned into commas before the numeric test and the conversion, so "12.50" and
        ' "12,50" give the same value where a comma is the decimal separator.
        If IsNumeric(Replace(Me.PrezzoText.Text, ".", ",")) Then
            PrezzoT = CType(Replace(Me.PrezzoText.Text, ".", ","), Decimal)
            If PrezzoT = 0 Then
                PrezzoT = 0
            End If
        Else
            PrezzoT = 0
        End If

        ' Duration must be a positive multiple of 5: 45 passes, while 47 or 0 is refused.
        If (Me.NumericUpDown1.Value Mod 5) <> 0 Or Me.NumericUpDown1.Value = 0 Then
            Call MsgBox(Me.war2, vbExclamation)
            Exit Sub
        End If
        ' For each link type, a list with one entry or fewer counts as having no machine to pick,
        ' and a selected value of zero or less counts as no choice made.
        If Me.SenzaSuppRadio.Checked Then
            If Not Me.SenzaSuppComboBox.Items.Count <= 1 Then
                If Me.SenzaSuppComboBox.SelectedValue <= 0 Then
                    Call MsgBox(My.Resources.modificatratt_03, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Else
                Call MsgBox(My.Resources.modificatratt_04, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        ElseIf Me.ConSuppRadio.Checked Then
            If Not Me.ConSuppCombo.Items.Count <= 1 Then
                If Me.ConSuppCombo.SelectedValue <= 0 Then
                    Call MsgBox(My.Resources.modificatratt_05, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Else
                Call MsgBox(My.Resources.modificatratt_06, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        ElseIf Me.RadioButton1.Checked Then
            If Not Me.mistoComboBox.Items.Count <= 1 Then
                If Me.mistoComboBox.SelectedValue <= 0 Then
                    Call MsgBox(My.Resources.modificatratt_07, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' For mixed use, the first row of the duration grid must be ticked.
                If Me.DataGridView1.Rows(0).Cells("check").Value = False Then
                    Call MsgBox(My.Resources.modificatratt_08, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

            Else
                Call MsgBox(My.Resources.modificatratt_09, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        If LockPremium.moduloAssociaTrattamentoAdOperatore Then
            Dim opChecked As Boolean = False
            ' Stops at the first ticked operator.
            For Each row As DataGridViewRow In Me.DataGridView2.Rows
                If row.Cells("Check").Value = True Then
                    opChecked = True
                    Exit For
                End If
            Next
            ' Operator links are refused for a machine without operator support and for a
            ' mixed-use machine; only a machine with support or no machine can have operators.
            If opChecked AndAlso (Me.SenzaSuppRadio.Checked Or Me.RadioButton1.Checked) Then
                Call MsgBox("Attenzione: non è possibile specificare l'operatore abilitato ad effettuare il trattamento se il trattamento dispone di un macchinario senza supporto operatore oppure ad uso misto", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' The price is typed gross of VAT; the VAT part is removed so the net price is stored,
        ' then kept to three decimals.
        PrezzoT = PrezzoT - CalcoliPercentuali.CalcolaIvaDaTotale(PrezzoT, PercIVA)

        PrezzoT = Math.Round(PrezzoT, 3)

        'CREO IL NUOVO TRATTAMENTO
        Dim MacchinarioTr As String = ""
        Dim Tratt As New Trattamento(Me.NomeText.Text, Me.CategoriaText.SelectedValue, CInt(Me.NumericUpDown1.Value), PrezzoT, 1, CentroUtente, Me.SenzaSuppRadio.Checked, 0, New Macchinario() With {.ID = 0}, MacchinarioTr, "", 0)
        ' Colour is stored as an ARGB integer, which LoadInForm turns back into a colour with
        ' Color.FromArgb.
        Tratt.Colore = Me.ColorePanel.BackColor.ToArgb
        If LockPremium.moduloColorByTipoTrattamento Then
            ' The combo index is cast straight to the enum, and LoadInForm sets the index back
            ' from the stored type, so the order of the combo items must match the enum order.
            Tratt.type = CType(Me.tipoComboBox.SelectedIndex, Software.DestinatarioSoftware)
        End If

        If Me.SenzaSuppRadio.Checked Then
            ' The no-support machine is kept in idUt, and an empty idUt means none; LoadInForm
            ' relies on this to choose the radio button.
            Tratt.idUt = Me.SenzaSuppComboBox.SelectedValue
        Else
            Tratt.idUt = ""
        End If

        If Me.ConSuppRadio.Checked Then
            ' Machines with support and mixed-use machines both go in idMacc; 0 means no such
            ' machine.
            Tratt.idMacc = Me.ConSuppCombo.SelectedValue
        ElseIf Me.RadioButton1.Checked Then
            Tratt.idMacc = Me.mistoComboBox.SelectedValue
        Else
            Tratt.idMacc = 0
        End If
        If LockPremium.moduloCabinaPredefinita Then
            ' Index 0 of the cabin list is taken as "no cabin" and stored as 0.
            If cabinaComboBox.SelectedIndex > 0 Then
                Tratt.cab = CInt(cabinaComboBox.SelectedValue)
            Else
                Tratt.cab = 0
            End If
        End If


        ' If the field check fails, nothing is saved and the form stays open.
        If Tratt.ControlloCampi Then

            ' A new name or centre is checked against the other treatments; a name already used
            ' stops the save.
            If Tratt.Nome <> TrattamentoLoad.Nome Or Tratt.Centro.ID <> TrattamentoLoad.Centro.ID Then
                ' Because of Option Compare Text, changing only the letter case of the name does
                ' not count as a new name here.
                If Tratt.TrattamentoExist Then
                    Exit Sub
                End If
            End If
            ' The main record is updated first; the linked tables below are then cleared for this
            ' ID and refilled, so old links never survive next to new ones.
            Tratt.EditTrattamento(Me.TrattamentoLoad.ID)
            If LockPremium.moduloPlusMacchinari Then
                Dim pm As New plusMacchinari

                ' Old duration slots are deleted even when the new link is not mixed use, so only
                ' the slots ticked now are kept.
                pm.delete(Me.TrattamentoLoad.ID)
                Dim idTr As Integer = Me.TrattamentoLoad.ID

                For Each dr As DataGridViewRow In Me.DataGridView1.Rows
                    If dr.Cells("check").Value = False Then
                        Continue For
                    End If
                    ' The grid row index is saved as the slot number; LoadInForm matches the
                    ' stored minute value against the same row index.
                    Dim idMac As Integer = dr.Index
                    pm.addToDb(idTr, Tratt.idMacc, idMac, dr.Cells("Minuti").Value)
                Next

            End If

            If LockPremium.moduloAssociaTrattamentoAdOperatore Then
                Dim TrOp As New Tr_Op
                ' All operator links of this treatment are deleted, and then one link is added for
                ' each ticked row.
                TrOp.Delete(Me.TrattamentoLoad.ID)
                For Each row As DataGridViewRow In Me.DataGridView2.Rows
                    If row.Cells("Check").Value = True Then
                        TrOp.AddToDB(CInt(row.Cells("ID").Value), Me.TrattamentoLoad.ID)
                    End If
                Next
            End If


            If LockPremium.moduloScontoMax AndAlso UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore Then
                ' Only an administrator with the discount module can change the maximum discount;
                ' for anyone else the stored value is left as it was.
                Tratt.UpdateScontoMax(CInt(Me.scontoMaxNumeric.Value), Me.TrattamentoLoad.ID)
            End If

            'AGGIORNO ELENCO TRATTAMENTI DA GESTIONE TRATTAMENTI
            If VerificaFormAperto("ListaTrattamenti") = True Then
                ' Reloads the management list so it shows the edited values.
                ListaTrattamenti.dtTr = New Trattamento With {.Centro = CentroUtente}.RestituisciDataTableGestione(" minuti")
                ListaTrattamenti.cerca()
            End If
            'svuoto datatable trattamenti pubblico perchè modificato
            _dtOpPublic = Nothing
            ' The edited treatment is written into invoice row Me.row. If that row has neither
            ' price nor description, a row is added before writing.
            If VerificaFormAperto("ScegliTrattamento") = True Or Me.updateincasso Then
                ScegliTrattamento.Close()
                Dim DataGridView1 As DataGridView = NuovaFattura.DataGridView1
                If (DataGridView1("Prezzo", Me.row).Value = Nothing And DataGridView1("Descrizione", Me.row).Value = Nothing) Then
                    DataGridView1.Rows.Add()
                End If
                DataGridView1("Descrizione", Me.row).Value = Tratt.Nome
                ' The invoice shows the gross price rebuilt from the net: a net of 100 at 22%
                ' becomes 100 + 22 = 122.
                DataGridView1("Prezzo", Me.row).Value = Tratt.Prezzo + ((Tratt.Prezzo * PercIVA) / 100)
                DataGridView1("PrezzoTot", Me.row).Value = Tratt.Prezzo + ((Tratt.Prezzo * PercIVA) / 100)
                DataGridView1("Prod", Me.row).Value = False
                DataGridView1("Promo", Me.row).Value = False
                DataGridView1("Trattamento", Me.row).Value = True
                DataGridView1("ID", Me.row).Value = Me.TrattamentoLoad.ID
                ' Only clears the local reference; the invoice grid itself is untouched.
                DataGridView1 = Nothing
                NuovaFattura.AggiornaTotali(False)

                Dim testopagab As String = My.Resources.modificatratt_10
                Dim testoPagadeb As String = My.Resources.modificatratt_11
                ' The row's button cell gets its own text instead of the column's text.
                Dim buttonCell As DataGridViewButtonCell = CType(NuovaFattura.DataGridView1.Rows(Me.row).Cells("SEL"), DataGridViewButtonCell)
                buttonCell.UseColumnTextForButtonValue = False
                buttonCell.Value = testopagab

                ' If the edited row is the last one, an empty row is added so the invoice always
                ' ends with a blank row.
                If Me.row = NuovaFattura.DataGridView1.RowCount - 1 Then
                    NuovaFattura.DataGridView1.Rows.Add()
                End If
            End If

            'svuoto dt pubblico dei trattamenti perchè modificati magari nel prezzo oppure 
            _DtTrattPublic = Nothing

            ' Closing fires FormClosing and FormClosed, which refresh the treatment list and the
            ' appointment form if they are open.
            Call Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The SelectedValue assignments only pick an entry once the combo boxes hold their lists,
    ''' which the Load handlers fill.
    ''' </summary>
    Friend Sub LoadInForm()
        Me.NomeText.Text = TrattamentoLoad.Nome
        Me.CategoriaText.SelectedValue = CInt(TrattamentoLoad.Categoria)
        Me.NumericUpDown1.Value = TrattamentoLoad.Durata
        ' The stored net price is shown gross, rounded to two decimals: a net of 100 at 22% shows
        ' 122.
        Me.PrezzoText.Text = Math.Round(TrattamentoLoad.Prezzo * (1 + (PercIVA / 100)), 2)
        Me.scontoMaxNumeric.Value = TrattamentoLoad.scontoMax
        ' A non-empty idUt marks a machine without support. Otherwise the type of the machine in
        ' idMacc chooses between the with-support and mixed-use options, and with neither set no
        ' radio is changed here.
        If TrattamentoLoad.idUt <> "" Then
            Me.SenzaSuppRadio.Checked = True
            Me.SenzaSuppComboBox.SelectedValue = CInt(TrattamentoLoad.idUt)
        ElseIf TrattamentoLoad.idMacc > 0 Then
            Dim Mac As New Macchinario
            Mac.CaricaDati(TrattamentoLoad.idMacc)
            If Mac.tipo = Macchinario.TipoUtilizzoMacchinario.ConSupportoOperatore Then
                Me.ConSuppRadio.Checked = True
                Me.ConSuppCombo.SelectedValue = TrattamentoLoad.idMacc
            ElseIf Mac.tipo = Macchinario.TipoUtilizzoMacchinario.AdUsoMisto Then
                Me.RadioButton1.Checked = True
                Me.mistoComboBox.SelectedValue = TrattamentoLoad.idMacc
                If LockPremium.moduloPlusMacchinari Then
                    Dim dtPm As DataTable = New plusMacchinari().returnDT(TrattamentoLoad.ID, TrattamentoLoad.idMacc)
                    If dtPm.Rows.Count > 0 Then
                        For Each dr As DataGridViewRow In Me.DataGridView1.Rows
                            ' Each grid row is ticked when a stored slot has a minute value equal
                            ' to its row index, which is the same pairing the save writes.
                            If dtPm.Select("min='" & dr.Index & "'").Length > 0 Then
                                dr.Cells("check").Value = True
                            Else
                                dr.Cells("check").Value = False
                            End If
                        Next
                    End If
                End If
            End If
        End If
        If LockPremium.moduloCabinaPredefinita Then
            If TrattamentoLoad.cab > 0 Then
                ' The shared cabin table is loaded on first use and then reused.
                If IsNothing(_dtCabineAllPublic) Then _dtCabineAllPublic = New Cabina().ReturnDTall
                Dim dr As DataRow() = _dtCabineAllPublic.Select("ID='" & TrattamentoLoad.cab & "'")
                If dr.Length > 0 Then
                    ' A deleted cabin is not selected, so the combo keeps its default entry.
                    If dr(0)("DEL") = False Then
                        Me.cabinaComboBox.SelectedValue = dr(0)("ID")
                    End If
                End If
            End If
        End If
        If LockPremium.moduloColorByTipoTrattamento Then
            Me.tipoComboBox.SelectedIndex = TrattamentoLoad.type
        End If
        Me.ColorePanel.BackColor = Color.FromArgb(TrattamentoLoad.Colore)
    End Sub
    Private Sub Closingform() Handles Me.FormClosing
        ' Reruns the open list's search so it shows the saved changes.
        If VerificaFormAperto("ListaTrattamenti") Then
            ListaTrattamenti.cerca()
        End If
    End Sub

    Private Sub ModificaTrattamento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Shows the currency symbol beside the price.
        Label6.Text = SimboloValuta

        'CARICO COMBOBOX CON PERSONE E MACCHINE
        CaricaInComboBox.CaricaMacchinariInComboBox(Me.SenzaSuppComboBox, 1, False, True, False)

        CaricaInComboBox.CaricaMacchinariInComboBox(Me.ConSuppCombo, 2, False, True, False)
        If LockPremium.moduloPlusMacchinari Then
            CaricaInComboBox.CaricaMacchinariInComboBox(Me.mistoComboBox, 3, False, True, False)
        End If

        'CARICO COMBOBOX CATEGORIA
        CaricaInComboBox.CaricaCategorieInComboBox(Me.CategoriaText, False, False, False)
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

  
    Private Sub AddClienteButton_Click(sender As Object, e As EventArgs) Handles AddClienteButton.Click
        If Not VerificaFormAperto("AddCategoria") Then
            AddCategoria.Location = MousePosition
            AddCategoria.Show()
        Else
            AddCategoria.Close()
        End If
    End Sub

    Private Sub PrezzoText_TextChanged(sender As Object, e As EventArgs) Handles PrezzoText.TextChanged
        ' Live preview of VAT and net amount; non-numeric text clears both labels instead of
        ' raising an error.
        If Not IsNumeric(Me.PrezzoText.Text) Then
            Me.IVA1Label.Text = ""
            Me.Netto1Label.Text = ""
            Exit Sub
        End If

        Dim iva As Decimal = CalcoliPercentuali.CalcolaIvaDaTotale(CType(Me.PrezzoText.Text, Decimal), PercIVA)
        Me.IVA1Label.Text = FormatNumber(iva, 2) & " " & SimboloValuta
        ' Net equals gross minus VAT, rounded to two decimals with banker's rounding.
        Me.Netto1Label.Text = Math.Round(CType(Me.PrezzoText.Text, Decimal) - iva, 2, MidpointRounding.ToEven) & " " & SimboloValuta
    End Sub

    Private Sub ref() Handles Me.FormClosed
        ' Refreshes an open appointment form so it sees the edited treatment.
        If VerificaFormAperto("CreateApp") Then
            CreateApp.ComboBox2_SelectedIndexChanged()
        End If
    End Sub

    Private Sub ColorePanel_Paint() Handles ColorePanel.Click
        Dim cl As New ColorDialog
        ' The colour changes only when the dialog is confirmed.
        If cl.ShowDialog() = DialogResult.OK Then Me.ColorePanel.BackColor = cl.Color
    End Sub

    Private Sub ConSuppRadio_CheckedChanged(sender As Object, e As EventArgs) Handles ConSuppRadio.CheckedChanged
        ' Switching link type resets the other machine lists to their first entry, so a choice
        ' made under another option is not carried along.
        If Me.SenzaSuppComboBox.Items.Count > 0 Then
            Me.SenzaSuppComboBox.SelectedIndex = 0
        End If
        If Me.mistoComboBox.Items.Count > 0 Then
            Me.mistoComboBox.SelectedIndex = 0
        End If
    End Sub

    Private Sub Radiobutton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If Me.SenzaSuppComboBox.Items.Count > 0 Then
            Me.SenzaSuppComboBox.SelectedIndex = 0
        End If
        If Me.ConSuppCombo.Items.Count > 0 Then
            Me.ConSuppCombo.SelectedIndex = 0
        End If
        ' The slot grid exists only for mixed use; under the other options its columns are
        ' cleared.
        If Me.RadioButton1.Checked Then
            NuovoTrattamento.scriviGrigliaDurata(CInt(Me.NumericUpDown1.Value), Me.DataGridView1)
        Else
            Me.DataGridView1.Columns.Clear()
        End If
    End Sub

    Private Sub NonAssRadio_CheckedChanged(sender As Object, e As EventArgs) Handles NonAssRadio.CheckedChanged
        If Me.SenzaSuppComboBox.Items.Count > 0 Then
            Me.SenzaSuppComboBox.SelectedIndex = 0
        End If
        If Me.ConSuppCombo.Items.Count > 0 Then
            Me.ConSuppCombo.SelectedIndex = 0
        End If
    End Sub

    Private Sub Add1Button_Click(sender As Object, e As EventArgs) Handles Add1Button.Click
        ' A second click closes an open quick-add form instead of opening another; the machine
        ' type is set before Show so the new machine gets the right type.
        If Not VerificaFormAperto("AddMaccRapido") Then
            AddMaccRapido.Location = MousePosition
            AddMaccRapido.tipoMacc = Macchinario.TipoUtilizzoMacchinario.SenzaSupportoOperatore
            AddMaccRapido.Show()
        Else
            AddMaccRapido.Close()
        End If
    End Sub

    Private Sub Add2Button_Click(sender As Object, e As EventArgs) Handles Add2Button.Click
        If Not VerificaFormAperto("AddMaccRapido") Then
            AddMaccRapido.Location = MousePosition

            AddMaccRapido.tipoMacc = Macchinario.TipoUtilizzoMacchinario.ConSupportoOperatore
            AddMaccRapido.Show()
        Else
            AddMaccRapido.Close()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        ApriForm(Macchinari, Home)
    End Sub

    Private Sub PrezzoText_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PrezzoText.KeyPress
        ' Character 8 (backspace) is let through so the user can delete.
        If (e.KeyChar >= "0" And e.KeyChar <= "9") Or e.KeyChar = Convert.ToChar(8) Or e.KeyChar <= "," Or e.KeyChar <= "." Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        ' For mixed use, the slot grid is rebuilt whenever the duration changes, so it stays sized
        ' to the new duration.
        If Me.RadioButton1.Checked Then
            NuovoTrattamento.scriviGrigliaDurata(CInt(Me.NumericUpDown1.Value), Me.DataGridView1)
        Else
            Me.DataGridView1.Columns.Clear()
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If Not VerificaFormAperto("AddMaccRapido") Then
            AddMaccRapido.Location = MousePosition
            AddMaccRapido.tipoMacc = Macchinario.TipoUtilizzoMacchinario.AdUsoMisto
            AddMaccRapido.Show()
        Else
            AddMaccRapido.Close()
        End If
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        If Not VerificaFormAperto("AddCabinaRapido") Then
            ' The form stops staying on top, so the cabin popup can appear over it.
            Me.TopMost = False
            ' With the cabin module unlicensed and the trial active, adding a cabin is blocked
            ' once more than 45 visible appointments use a cabin. Without the shared appointment
            ' table the database is queried with the filter; otherwise the shared table is
            ' filtered in memory.
            If Not LockPremium.moduloGestioneCabine And GestioneTrial.variabiliTrial.trialActive Then
                Dim dtApp As DataRow()
                If IsNothing(_dtAppPublic) Then
                    dtApp = New Appuntamento().AppuntamentiDT(" AND (ID=idApp AND Hide='False' AND Cabina > 0 ) ").Select()
                Else
                    If IsNothing(_dtAppPublic) Then
                        _dtAppPublic = New Appuntamento().AppuntamentiDT("")
                    End If
                    dtApp = _dtAppPublic.Select("ID=idApp AND Hide='False' AND Cabina > 0 ")
                End If
                If dtApp.Length > 45 Then
                    msgTrial.ShowDialog()
                    Exit Sub
                End If
            End If

            AddCabinaRapido.Location = MousePosition
            AddCabinaRapido.Show()
            AddCabinaRapido.NomeText.Focus()
        Else
            AddCabinaRapido.Close()
        End If
    End Sub
End Class
