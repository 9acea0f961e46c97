' Creates a new treatment record from this form. On load, two handlers show or hide the premium
' sections according to the LockPremium flags and fill the category, machine, cabin and operator
' lists. The save button first validates the price, the duration, the machine chosen for the
' selected usage mode and whether operators may be linked. It then stores the price net of VAT,
' inserts the Trattamento, and adds its time-slot rows and operator links under the ID returned by
' RecuparaIdentity. Finally it refreshes an open ListaTrattamenti form and either clears the
' fields for another entry or closes.
Option Compare Text
Imports System.Windows.Forms
Imports RicherTextBox

Public Class NuovoTrattamento
    ''' <summary>
    ''' Warning texts: war1 is shown when the price is empty and war2 when the duration is invalid.
    ''' </summary>
    Friend war1 As String = My.Resources.modificatratt_01
    Friend war2 As String = My.Resources.modificatratt_02

    ''' <summary>
    ''' Runs on Load together with NuovoTrattamento_Load; this one handles visibility of the premium
    ''' panels, the cabin list and the operator grid.
    ''' </summary>
    Private Sub SetStringLang() Handles Me.Load
        GroupBox3.Visible = LockPremium.moduloCabinaPredefinita
        mistoPanel.Visible = LockPremium.moduloPlusMacchinari
        RadioButton1.Visible = LockPremium.moduloPlusMacchinari

        If LockPremium.moduloCabinaPredefinita Then
            CaricaCabineInComboBox(cabinaComboBox, False, True, False)
        End If

        operatoriPanel.Visible = LockPremium.moduloAssociaTrattamentoAdOperatore
        If LockPremium.moduloAssociaTrattamentoAdOperatore Then ' load datagird operatori
            DataGridView2.Columns.Clear() ' lo svuoto altrimenti si creano ogni volta un sacco di enent lisner……e quindi duplicati !!!!!

            ' The hidden ID column is still read at save time to link each checked operator to the
            ' new treatment.
            DataGridView2.DataSource = New Utente().RestituisciDTPersone
            DataGridView2.Columns("ID").Visible = False
            DataGridView2.Columns("NAME").HeaderText = "Operatore"
            DataGridView2.Columns("NAME").ReadOnly = True

            ' This unbound checkbox column is added after binding, so each operator row gets a
            ' tick box named "Check", the name Button1_Click reads back.
            Dim check As New DataGridViewCheckBoxColumn With {
                .Name = "Check",
                .HeaderText = "",
                .FillWeight = 15
            }
            DataGridView2.Columns.Add(check)

        End If
    End Sub

    Private Sub subShwn() Handles Me.Shown
        ' Clears the row that the freshly bound grid selects by default when the form is shown.
        If LockPremium.moduloAssociaTrattamentoAdOperatore Then DataGridView2.ClearSelection()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim prezzo As Decimal

        If Trim(PrezzoText.Text) = "" Then
            MsgBox(war1, 48)
            Exit Sub
        Else
            ' Periods become commas before parsing, so "12.50" and "12,50" give the same value
            ' when the culture uses a comma as decimal separator. Text that still isn't numeric
            ' falls through to a price of 0 without a warning.
            If IsNumeric(Replace(PrezzoText.Text, ".", ",")) Then
                prezzo = CDec(Replace(PrezzoText.Text, ".", ","))
                If prezzo = 0 Then
                    prezzo = 0
                End If
            Else
                prezzo = 0
            End If
        End If

        ' The duration must be a positive multiple of 5: 25 passes, while 0 or 12 shows war2. This
        ' also guarantees the slot grid built from it has at least one row.
        If NumericUpDown1.Value Mod 5 <> 0 Or NumericUpDown1.Value = 0 Then
            MsgBox(war2, 48)
            Exit Sub
        End If

        ' For each usage mode, the matching combo box must hold more than one item and have a
        ' selected value above 0. In mixed mode the first slot (0-5) of DataGridView1 must also be
        ' ticked.
        If SenzaSuppRadio.Checked Then
            If SenzaSuppComboBox.Items.Count > 1 Then
                If SenzaSuppComboBox.SelectedValue <= 0 Then
                    MsgBox(My.Resources.modificatratt_03, 48)
                    Exit Sub
                End If
            Else
                MsgBox(My.Resources.modificatratt_04, 48)
                Exit Sub
            End If

        ElseIf ConSuppRadio.Checked Then
            If ConSuppComboBox.Items.Count > 1 Then
                If ConSuppComboBox.SelectedValue <= 0 Then
                    MsgBox(My.Resources.modificatratt_05, 48)
                    Exit Sub
                End If
            Else
                MsgBox(My.Resources.modificatratt_06, 48)
                Exit Sub
            End If

        ElseIf RadioButton1.Checked Then
            If mistoComboBox.Items.Count > 1 Then
                If mistoComboBox.SelectedValue <= 0 Then
                    MsgBox(My.Resources.modificatratt_07, 48)
                    Exit Sub
                ElseIf DataGridView1.Rows(0).Cells("check").Value = False Then
                    MsgBox(My.Resources.modificatratt_08, 48)
                    Exit Sub
                End If
            Else
                MsgBox(My.Resources.modificatratt_09, 48)
                Exit Sub
            End If

        End If

        ' Operators may be linked only when the machine is used with operator support or no
        ' machine is assigned. Any ticked operator together with the without-support or mixed mode
        ' aborts the save.
        If LockPremium.moduloAssociaTrattamentoAdOperatore Then
            Dim selected As Boolean = False
            For Each operatore As DataGridViewRow In DataGridView2.Rows
                If operatore.Cells("Check").Value = True Then
                    selected = True
                    Exit For
                End If
            Next
            If selected = True And (SenzaSuppRadio.Checked Or RadioButton1.Checked) Then
                MsgBox("Attenzione: non è possibile specificare l'operatore abilitato ad effettuare il trattamento se il trattamento dispone di un macchinario senza supporto operatore oppure ad uso misto", 48)
                Exit Sub
            End If
        End If

        ' The entered price includes VAT, so the VAT share from CalcolaIvaDaTotale is subtracted
        ' and the net is kept to 3 decimals. For example, 122 with a returned VAT of 22 is stored
        ' as 100.
        prezzo -= CalcoliPercentuali.CalcolaIvaDaTotale(prezzo, percIVA)
        prezzo = Math.Round(prezzo, 3)
        Dim idMacc As String = ""
        Dim idMaccNoSupp As String = ""
        Dim idMaccMisto As Integer = 0

        ' Without-support mode fills idMaccNoSupp. The with-support and mixed modes both pass
        ' their selected ID as the last constructor argument.
        If SenzaSuppRadio.Checked Then
            idMaccNoSupp = SenzaSuppComboBox.SelectedValue
        ElseIf ConSuppRadio.Checked Then
            idMaccMisto = ConSuppComboBox.SelectedValue
        ElseIf RadioButton1.Checked Then
            idMaccMisto = mistoComboBox.SelectedValue
        End If

        ' The with-support combo's value is always passed as the Macchinario ID. The radio
        ' handlers reset that combo to index 0 whenever another mode is checked.
        Dim Tr As New Trattamento(NomeText.Text, CategoriaText.SelectedValue, NumericUpDown1.Value, prezzo, 1, CentroUtente, SenzaSuppRadio.Checked, 0, New Macchinario() With {.ID = ConSuppComboBox.SelectedValue}, idMacc, idMaccNoSupp, idMaccMisto)
        If LockPremium.moduloColorByTipoTrattamento Then
            ' The colour type is stored as the combo's position, not its text.
            Tr.type = tipoComboBox.SelectedIndex
        End If

        ' Saving happens only if ControlloCampi accepts the fields and no matching treatment
        ' exists; otherwise this handler does nothing more.
        If Tr.ControlloCampi And Not Tr.TrattamentoExist Then
            ' The colour is stored as the ARGB integer written as a string.
            Tr.Colore = CStr(ColorePanel.BackColor.ToArgb)
            If LockPremium.moduloCabinaPredefinita Then
                ' Index 0 of the cabin list means no default cabin, which is saved as 0.
                If cabinaComboBox.SelectedIndex > 0 Then
                    Tr.cab = cabinaComboBox.SelectedValue
                Else
                    Tr.cab = 0
                End If
            End If

            Tr.AddNewTrattamento(True)

            If LockPremium.moduloPlusMacchinari Then
                ' RecuparaIdentity must run after AddNewTrattamento so that it returns the ID of
                ' the row just inserted.
                Dim idTr As Integer = RecuparaIdentity("Trattamento")
                Dim plMac As New plusMacchinari

                ' Each ticked slot is saved with its row index as the slot number (row 1 is
                ' "5-10") and its "Minuti" text; unticked rows are skipped.
                For Each row As DataGridViewRow In DataGridView1.Rows
                    If row.Cells("check").Value = False Then
                        Continue For
                    Else
                        plMac.addToDb(idTr, Tr.idMacc, row.Index, row.Cells("Minuti").Value)
                    End If
                Next
            End If

            If LockPremium.moduloAssociaTrattamentoAdOperatore Then
                ' The identity is read again for the same table; nothing is inserted into it
                ' between the two reads.
                Dim id As Integer = RecuparaIdentity("Trattamento")
                Dim trOp As New Tr_Op

                For Each row As DataGridViewRow In DataGridView2.Rows
                    If row.Cells("Check").Value = True Then
                        trOp.AddToDB(row.Cells("ID").Value, id)
                    End If
                Next

            End If

            If VerificaFormAperto("ListaTrattamenti") Then
                ' Reloads the list form's table for the user's centre, then reruns its search so
                ' the new treatment appears.
                ListaTrattamenti.dtTr = New Trattamento With {.Centro = CentroUtente}.RestituisciDataTableGestione(" minuti")
                ListaTrattamenti.cerca()
            End If

            ' These shared cached tables are discarded after the insert.
            _dtOpPublic = Nothing
            _DtTrattPublic = Nothing

            ' Style 36 is a Yes/No question. Yes clears the main fields for another entry, with
            ' duration back to 10 and colour to dark red; No closes the form.
            Dim fr = MsgBox(My.Resources.nuovotratt_01, 36)
            If fr = vbYes Then
                NomeText.Text = ""
                NumericUpDown1.Value = 10
                PrezzoText.Text = ""
                NonAssRadio.Checked = True
                ColorePanel.BackColor = Color.DarkRed
            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Sub NuovoTrattamento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows the currency symbol next to the price and fills the combo boxes.
        Label6.Text = SimboloValuta
        typePanel.Visible = LockPremium.moduloColorByTipoTrattamento
        If LockPremium.moduloColorByTipoTrattamento Then
            ' The initial colour type comes from Update.SW.Destination.
            tipoComboBox.SelectedIndex = Global.IxneTo.Update.SW.Destination
        End If

        CaricaCategorieInComboBox(CategoriaText, False, False, False)
        ' Usage codes 1, 2 and 3 load the without-support, with-support and mixed machine lists;
        ' the mixed list is loaded only with the extra-machines module.
        CaricaMacchinariInComboBox(SenzaSuppComboBox, 1, False, True, False)
        CaricaMacchinariInComboBox(ConSuppComboBox, 2, False, True, False)
        If LockPremium.moduloPlusMacchinari Then CaricaMacchinariInComboBox(mistoComboBox, 3, False, True, False)
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Private Sub AddClienteButton_Click(sender As Object, e As EventArgs) Handles AddClienteButton.Click
        ' The button acts as a toggle: it opens AddCategoria at the mouse position, or closes it
        ' if it is already open.
        If VerificaFormAperto("AddCategoria") = False Then
            AddCategoria.Location = MousePosition
            AddCategoria.Show()
        Else
            AddCategoria.Close()
        End If
    End Sub

    ''' <summary>
    ''' Live preview of the VAT share and the net amount, rounded to 2 decimals. Unlike the save
    ''' handler, the text is parsed as typed, without replacing periods; non-numeric text empties
    ''' both labels.
    ''' </summary>
    Private Sub PrezzoText_TextChanged(sender As Object, e As EventArgs) Handles PrezzoText.TextChanged
        If IsNumeric(PrezzoText.Text) = False Then
            IVA1Label.Text = ""
            Netto1Label.Text = ""
        Else
            Dim IVA As Decimal
            IVA = CalcolaIvaDaTotale(PrezzoText.Text, percIVA)
            IVA1Label.Text = FormatNumber(IVA, 2) & " " & SimboloValuta
            Netto1Label.Text = Math.Round(CDec(PrezzoText.Text) - IVA, 2, MidpointRounding.ToEven) & " " & SimboloValuta
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler runs on Click and opens a colour picker; Cancel keeps the
    ''' current colour.
    ''' </summary>
    Private Sub ColorePanel_Paint() Handles ColorePanel.Click
        Dim colore As New ColorDialog
        If colore.ShowDialog() = DialogResult.OK Then
            ColorePanel.BackColor = colore.Color
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck. Each mode handler resets the other modes'
    ''' combo boxes to index 0, so only one machine stays selected.
    ''' </summary>
    Private Sub SenzaSuppRadio_CheckedChanged(sender As Object, e As EventArgs) Handles SenzaSuppRadio.CheckedChanged
        'se inserisco macchiario sono in modalità senza suputo operatore
        If ConSuppComboBox.Items.Count > 0 Then ConSuppComboBox.SelectedIndex = 0
        If mistoComboBox.Items.Count > 0 Then mistoComboBox.SelectedIndex = 0
    End Sub
    Private Sub ConSuppRadio_CheckedChanged(sender As Object, e As EventArgs) Handles ConSuppRadio.CheckedChanged
        'se vado con supporto reimposto combobox macchinari senza supporto operatore
        If SenzaSuppComboBox.Items.Count > 0 Then SenzaSuppComboBox.SelectedIndex = 0
        If mistoComboBox.Items.Count > 0 Then mistoComboBox.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Mixed mode also builds the slot grid from the current duration; leaving the mode removes the
    ''' grid's columns.
    ''' </summary>
    Private Sub Radiobutton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If SenzaSuppComboBox.Items.Count > 0 Then SenzaSuppComboBox.SelectedIndex = 0
        If ConSuppComboBox.Items.Count > 0 Then ConSuppComboBox.SelectedIndex = 0

        If RadioButton1.Checked Then
            scriviGrigliaDurata(NumericUpDown1.Value, DataGridView1)
        Else
            DataGridView1.Columns.Clear()
        End If

    End Sub
    Private Sub NonAssRadio_CheckedChanged(sender As Object, e As EventArgs) Handles NonAssRadio.CheckedChanged
        If SenzaSuppComboBox.Items.Count > 0 Then SenzaSuppComboBox.SelectedIndex = 0
        If ConSuppComboBox.Items.Count > 0 Then ConSuppComboBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Each add-machine button toggles the same AddMaccRapido form, presetting it with the usage
    ''' type of its own list.
    ''' </summary>
    Private Sub Add1Button_Click(sender As Object, e As EventArgs) Handles Add1Button.Click
        If VerificaFormAperto("AddMaccRapido") = False Then
            AddMaccRapido.Location = MousePosition
            AddMaccRapido.tipoMacc = Macchinario.TipoUtilizzoMacchinario.SenzaSupportoOperatore
            AddMaccRapido.Show()
        Else
            AddMaccRapido.Close()
        End If
    End Sub

    Private Sub Add2Button_Click(sender As Object, e As EventArgs) Handles Add2Button.Click
        If VerificaFormAperto("AddMaccRapido") = False Then
            AddMaccRapido.Location = MousePosition
            AddMaccRapido.tipoMacc = Macchinario.TipoUtilizzoMacchinario.ConSupportoOperatore
            AddMaccRapido.Show()
        Else
            AddMaccRapido.Close()
        End If

    End Sub

    Private Sub Add3Button_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If VerificaFormAperto("AddMaccRapido") = False Then
            AddMaccRapido.Location = MousePosition
            AddMaccRapido.tipoMacc = Macchinario.TipoUtilizzoMacchinario.AdUsoMisto
            AddMaccRapido.Show()
        Else
            AddMaccRapido.Close()
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        ApriForm(Macchinari, Home)
    End Sub

    Private Sub PrezzoText_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PrezzoText.KeyPress
        ' VB's And binds tighter than Or, so the test accepts digits, Backspace, comma and period;
        ' any other key is swallowed.
        If e.KeyChar >= "0" And e.KeyChar <= "9" Or e.KeyChar = Convert.ToChar(Keys.Back) Or e.KeyChar = "," Or e.KeyChar = "." Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds one row per 5-minute slot from 0 to the duration, then adds a "check" tick box
    ''' column. For example, 20 gives "0-5", "5-10", "10-15" and "15-20". A duration of 12 gives
    ''' only two rows, and one under 5 gives none.
    ''' </summary>
    Friend Sub scriviGrigliaDurata(durata As Integer, ByRef dgv As DataGridView)
        ' Clearing the columns first drops the previous tick box column, so rebuilding never
        ' duplicates it.
        dgv.Columns.Clear()

        Dim dt As New DataTable
        dt.Columns.Add("Minuti")
        Dim arrotondamento As Integer = durata Mod 5

        ' The loop visits every minute up to durata - 5 and keeps only multiples of 5 as slot
        ' starts.
        For index = 0 To durata - 5
            If index Mod 5 <> 0 Then
                Continue For
            End If
            Dim tempo As String = index & "-" & index + 5
            dt.Rows.Add(tempo)
        Next

        dgv.DataSource = dt

        Dim check As New DataGridViewCheckBoxColumn With {
            .Name = "check",
            .HeaderText = "",
            .FillWeight = 30
        }
        dgv.Columns.Add(check)

    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged

        If RadioButton1.Checked Then 'Radiobutton rapp. supporto operatore…è in modalità misto
            ' Any change of duration rebuilds the grid, so ticks set earlier are lost.
            scriviGrigliaDurata(NumericUpDown1.Value, DataGridView1)
        Else
            DataGridView1.Columns.Clear()
        End If
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        If VerificaFormAperto("AddCabinaRapido") = False Then
            Me.TopMost = False
            ' While the cabin module is locked and the trial is active, adding a cabin is blocked
            ' once more than 45 visible appointments with a cabin exist.
            If Not LockPremium.moduloGestioneCabine And GestioneTrial.variabiliTrial.trialActive Then
                Dim appuntamentiPrenotatiForCabin As DataRow()
                ' Without the shared appointment table the count is queried directly; otherwise
                ' the cached table is filtered with the same condition.
                If IsNothing(_dtAppPublic) Then
                    appuntamentiPrenotatiForCabin = New Appuntamento().AppuntamentiDT(" AND (ID=idApp AND Hide='False' AND Cabina > 0 ) ").Select()
                Else
                    If IsNothing(_dtAppPublic) Then _dtAppPublic = New Appuntamento().AppuntamentiDT("")
                    appuntamentiPrenotatiForCabin = _dtAppPublic.Select("ID=idApp AND Hide='False' AND Cabina > 0 ")
                End If

                If appuntamentiPrenotatiForCabin.Length > 45 Then
                    msgTrial.ShowDialog()
                    Exit Sub
                End If
            End If

            ' The quick-add cabin form opens at the mouse position with focus on its name field;
            ' if it is already open, the button closes it instead.
            AddCabinaRapido.Location = MousePosition
            AddCabinaRapido.Show()
            AddCabinaRapido.NomeText.Focus()
        Else
            AddCabinaRapido.Close()
        End If

    End Sub
End Class
