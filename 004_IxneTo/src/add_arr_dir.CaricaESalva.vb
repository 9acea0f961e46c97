' Form code that shows treatments, products and already-bought items in three grids and records
' the ones the user checks. formattadgv adds the editable Check, qta, costo, Sconto and op columns
' to DataGridView1 and DataGridView3, and the other methods read cells by those names, so it has
' to have run first. The Shown handler then resets operators and quantities. On confirm,
' Button2_Click validates the input, creates a purchase, books an appointment for each matching
' purchase line and each checked row of DataGridView2, updates stock and can print a fiscal
' receipt. Option Compare Text makes string tests such as the payment-method check
' case-insensitive.
Option Compare Text

Imports System.Windows.Forms.DataVisualization

Partial Public Class add_arr_dir
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When above zero, the save links the new purchase to this record, refreshes gestFiches if it
    ''' is open and reopens GestioneIncassi.
    ''' </summary>
    Friend idFiches As Integer
    ''' <summary>
    ''' Set to True only at the end of the Shown handler, after the grid cells are initialised.
    ''' </summary>
    Private varFormLoaded As Boolean

    ''' <summary>
    ''' Partial amount already booked with the "Prenotazioni" method; when above zero, the save
    ''' refuses that payment method.
    ''' </summary>
    Friend importoPrenotazione As Decimal

    ''' <summary>
    ''' Runs once the form is shown, when the grid rows exist: fills empty operators with 0, locks
    ''' quantity on promo rows, then puts 1 in every quantity cell of grids 1 and 3.
    ''' </summary>
    Private Sub frmshwn() Handles Me.Shown

        'Formattazione e settaggio colonne datagrid
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' Only empty operator cells are reset in grid 1, so operators already set on a row are
            ' kept.
            If IsNothing(row.Cells("op").Value) Then
                Dim combo As DataGridViewComboBoxCell
                combo = row.Cells("op")
                ' 0L is a Long, matching the op column's ValueType; 0 stands for no operator, and
                ' ControlloOpeartori rejects it on a checked row.
                combo.Value = 0L
            End If

            ' A positive idpromo marks a row sold inside a promo, whose quantity the user may not
            ' edit.
            If row.Cells("idpromo").Value > 0 Then
                row.Cells("qta").ReadOnly = True
            End If
        Next

        ' Unlike grid 1, every operator in grid 2 is set to 0, whatever it held.
        For Each row As DataGridViewRow In DataGridView2.Rows
            Dim combo As DataGridViewComboBoxCell
            combo = row.Cells("op")
            combo.Value = 0L
        Next

        For Each row As DataGridViewRow In DataGridView3.Rows
            Dim combo As DataGridViewComboBoxCell
            combo = row.Cells("op")
            combo.Value = 0L
        Next

        For Each row As DataGridViewRow In DataGridView3.Rows
            If row.Cells("idpromo").Value > 0 Then
                row.Cells("qta").ReadOnly = True
            End If
        Next

        ' Programmatic assignment ignores ReadOnly, so promo rows get quantity 1 too.
        For Each row As DataGridViewRow In DataGridView1.Rows
            row.Cells("qta").Value = 1
        Next

        For Each row As DataGridViewRow In DataGridView3.Rows
            row.Cells("qta").Value = 1
        Next

        varFormLoaded = True

    End Sub

    ''' <summary>
    ''' Loads the record's items and, for each item of tipo 0 or 1, checks the first grid-1 row with
    ''' the same ID and promo, copying its quantity and operator; items with no matching row are
    ''' skipped.
    ''' </summary>
    Friend Sub FillDataGridFromFiches(ByVal idFiches As Integer)
        Dim dt As DataTable = (New fiches_ogg).returnDT(idFiches)

        For Each item As DataRow In dt.Rows
            If item("tipo") <> 0 And item("tipo") <> 1 Then  'se è 0 è consumabile altrimenti è trattamento
                Continue For
            End If

            For Each row As DataGridViewRow In DataGridView1.Rows
                ' Matching on both ID and idpromo tells a treatment sold alone apart from the same
                ' treatment inside a promo.
                If row.Cells("ID").Value = item("idOgg") AndAlso row.Cells("idpromo").Value = item("idPromo") Then
                    DirectCast(row.Cells("Check"), DataGridViewCheckBoxCell).Value = True
                    row.Cells("qta").Value = item("qta")
                    ' CLng makes the value a Long, the type the op column expects.
                    DirectCast(row.Cells("op"), DataGridViewComboBoxCell).Value = CLng(item("idOp"))

                    ' Commits and redraws the edit so the values just set are the ones the grid
                    ' shows.
                    DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
                    DataGridView1.RefreshEdit()
                    ' Stops at the first matching row, so each item fills at most one row.
                    Exit For
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Builds a table of the client's purchase lines, resolving each treatment's name, plus the
    ''' promo name when there is one, from cached tables loaded on first use. Its column names are
    ''' the ones the save later reads from DataGridView2.
    ''' </summary>
    Public Function creaDtConsumabili(ByVal idCliente As Integer) As DataTable
        Dim dtRitorno As DataTable = New DataTable
        dtRitorno.Columns.Add("ID", GetType(Integer))
        dtRitorno.Columns.Add("Trattamento", GetType(String))
        dtRitorno.Columns.Add("idpromo", GetType(Integer))
        dtRitorno.Columns.Add("idAcquisto", GetType(Integer))
        dtRitorno.Columns.Add("idAcqTr", GetType(Integer))

        Dim dt As DataTable = (New AcqTr).ReturnDtDatoCliente(idCliente, True, False, "")

        For Each row As DataRow In dt.Rows
            ' The treatment cache is loaded only when empty and then reused for every row and
            ' later call.
            If IsNothing(dtPublic._DtTrattPublic) Then
                dtPublic._DtTrattPublic = (New Trattamento With {.Centro = CentroUtente}).ReturnDTAll("main")
            End If
            Dim riga_Tratt As DataRow() = dtPublic._DtTrattPublic.Select("ID='" & row("idTr") & "'")

            ' Kept when the treatment id is not in the cache; the promo is then not looked up.
            Dim nome As String = "Trattamento non trovato"

            If riga_Tratt.Length > 0 Then
                nome = riga_Tratt(0).Item("Nome")
                If row("idPr") > 0 Then
                    If IsNothing(dtPublic._DtPromoPublic) Then
                        dtPublic._DtPromoPublic = (New Promo With {.Centro = CentroUtente}).VisualizzaPromoInDS("main").Tables(0)
                    End If
                    Dim r As DataRow() = dtPublic._DtPromoPublic.Select("ID='" & row("idPr") & "'")

                    If r.Length > 0 Then
                        ' A treatment "Massage" in promo "Spring" becomes "Massage - Spring".
                        nome &= " - " & r(0).Item("Nome")
                    End If
                End If
            End If
            ' Maps idTr to ID, idPr to idpromo and the purchase line's own ID to idAcqTr.
            dtRitorno.Rows.Add(row("idtr"), nome, row("idPr"), row("idAcquisto"), row("ID"))
        Next
        Return dtRitorno

    End Function

    ''' <summary>
    ''' Adds the user-editable columns to grids 1 and 3, hides the id and price columns, makes every
    ''' other column read-only and sets each quantity to 1.
    ''' </summary>
    Public Sub formattadgv()
        Dim d = My.Resources.addpromo_05
        Dim dd = My.Resources.addpromo_06
        Dim ddd = My.Resources.addpromo_07

        With DataGridView1

            'Nuove Colonne
            Dim t As New DataGridViewCheckBoxColumn
            t.Name = "Check"
            t.FillWeight = 15
            ' DisplayIndex 0 and 1 place the checkbox and quantity first.
            t.DisplayIndex = 0
            t.HeaderText = ""
            t.ReadOnly = False

            Dim col1 As New DataGridViewTextBoxColumn
            col1.Name = "qta"
            col1.FillWeight = 20
            col1.DisplayIndex = 1
            col1.HeaderText = d
            col1.ReadOnly = False

            Dim col2 As New DataGridViewTextBoxColumn
            col2.Name = "costo"
            col2.FillWeight = 30
            col2.HeaderText = "Costo"
            col2.ReadOnly = False
            ' "C2" shows the value as currency with two decimals in the current culture.
            col2.DefaultCellStyle.Format = "C2"

            Dim col21 As New DataGridViewTextBoxColumn
            col21.Name = "Sconto"
            col21.FillWeight = 25
            col21.HeaderText = "Sconto (%)"
            col21.ReadOnly = False

            Dim col3 As New DataGridViewComboBoxColumn
            col3.Name = "op"
            col3.FillWeight = 50
            col3.HeaderText = "Operatore"
            col3.ReadOnly = False
            ' Operators are listed by NAME and stored by ID as a Long; the save passes that value
            ' to each appointment.
            col3.DataSource = CaricaOperatriciInComboBox_DGV()
            col3.DisplayMember = "NAME"
            col3.ValueMember = "ID"
            col3.ValueType = GetType(Long)

            'Imposta colonne invisibili
            .Columns("Trattamento").HeaderText = dd

            ' Hidden columns stay readable by code; ID and idpromo are used to match rows to
            ' purchase lines.
            .Columns("Prezzo").Visible = False
            .Columns("ID").Visible = False
            .Columns("idpromo").Visible = False

            'Aggiunge le colonne
            .Columns.Add(t)
            .Columns.Add(col1)
            .Columns.Add(col2)
            .Columns.Add(col21)
            .Columns.Add(col3)

        End With

        'Imposta sola lettura tutto tranne le colonne sottoelencate
        For Each df As DataGridViewColumn In DataGridView1.Columns
            ' Each term parses as (df.Name = "X") = False, so only a column named none of the five
            ' becomes read-only.
            If df.Name = "Check" = False And df.Name = "costo" = False And df.Name = "qta" = False And df.Name = "Sconto" = False And df.Name = "op" = False Then
                df.ReadOnly = True
            End If
        Next

        'quantita pari ad 1 per tutti gli item del datagrid
        For Each row As DataGridViewRow In DataGridView1.Rows
            row.Cells("qta").Value = 1
        Next

        With DataGridView3

            'Nuove Colonne
            Dim t As New DataGridViewCheckBoxColumn
            t.Name = "Check"
            t.FillWeight = 15
            t.DisplayIndex = 0
            t.HeaderText = ""
            t.ReadOnly = False

            Dim col1 As New DataGridViewTextBoxColumn
            col1.Name = "qta"
            col1.FillWeight = 20
            col1.DisplayIndex = 1
            col1.HeaderText = d
            col1.ReadOnly = False

            Dim col11 As New DataGridViewTextBoxColumn
            col11.Name = "Sconto"
            col11.FillWeight = 25
            col11.HeaderText = "Sconto (%)"
            col11.ReadOnly = False

            Dim col2 As New DataGridViewTextBoxColumn
            col2.Name = "costo"
            col2.FillWeight = 30
            col2.HeaderText = "Costo"
            col2.ReadOnly = False
            col2.DefaultCellStyle.Format = "C2"

            Dim col3 As New DataGridViewComboBoxColumn
            col3.Name = "op"
            col3.FillWeight = 50
            col3.HeaderText = "Operatore"
            col3.ReadOnly = False
            col3.DataSource = CaricaOperatriciInComboBox_DGV()
            col3.DisplayMember = "NAME"
            col3.ValueMember = "ID"
            col3.ValueType = GetType(Long)

            'Imposta colonne invisibili
            .Columns("Prodotto").HeaderText = "Prodotto"

            .Columns("Prezzo").Visible = False
            .Columns("ID").Visible = False
            .Columns("idpromo").Visible = False
            ' percivacol exists only in the product grid, so only grid 3 hides it.
            .Columns("percivacol").Visible = False

            'Aggiunge le colonne
            .Columns.Add(t)
            .Columns.Add(col1)
            .Columns.Add(col2)
            .Columns.Add(col11)
            .Columns.Add(col3)

        End With

        'Imposta sola lettura tutto tranne le colonne sottoelencate
        For Each df As DataGridViewColumn In DataGridView3.Columns
            If df.Name = "Check" = False And df.Name = "costo" = False And df.Name = "qta" = False And df.Name = "Sconto" = False And df.Name = "op" = False Then
                df.ReadOnly = True
            End If
        Next

        'quantita pari ad 1 per tutti gli item del datagrid
        For Each row As DataGridViewRow In DataGridView3.Rows
            row.Cells("qta").Value = 1
        Next

    End Sub

    ''' <summary>
    ''' Closes without saving anything.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns False at the first checked row in grid 1 or 2 whose operator is missing or not
    ''' positive, including the 0 placeholder. Rows of grid 3 are not checked.
    ''' </summary>
    Private Function ControlloOpeartori()

        For Each row As DataGridViewRow In DataGridView1.Rows
            ' An unset checkbox converts to False, so untouched rows are skipped.
            If row.Cells("Check").Value Then
                If IsNothing(row.Cells("op").Value) Then Return False
                If row.Cells("op").Value <= 0 Then Return False
            End If
        Next

        For Each row As DataGridViewRow In DataGridView2.Rows
            If row.Cells("Check").Value Then
                If IsNothing(row.Cells("op").Value) Then Return False
                If row.Cells("op").Value <= 0 Then Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Validates the input, then saves: purchase and appointments for grids 1 and 3, appointments
    ''' on existing purchase lines for grid 2, then stock update, optional receipt and form
    ''' refreshes. Each early exit leaves the form open with nothing saved.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Both -1 and the first list entry count as no client selected.
        If ComboBox1.SelectedIndex <= 0 Then
            MsgBox("Selezionare il cliente", vbExclamation)
            Exit Sub
        End If

        If ControlloOpeartori() = False Then
            MsgBox("Selezionare l'operatore per ogni elemento selezionato", vbExclamation)
            Exit Sub
        End If

        If Not almenoUnElementoCheckato(DataGridView1) AndAlso Not almenoUnElementoCheckato(DataGridView2) AndAlso Not almenoUnElementoCheckato(DataGridView3) Then
            MsgBox("Selezionare almeno un trattamento", vbExclamation)
            Exit Sub
        End If

        ' The fiscal printer is checked only when the licence flag and the checkbox are both set.
        If LockPremium.StampaScontrinoFiscale And StampaFiscaleCheck.Checked Then
            If Not ControlliStampanteFiscale() Then Exit Sub
        End If

        If importoPrenotazione > 0 And PagamentoCombo.SelectedItem = "Prenotazioni" Then
            MsgBox("Attenzione: non è possibile indicare Prenotazioni come metodo di pagamento quando è già stato inserito un parziale con la stessa modalità", vbExclamation)
            Exit Sub
        End If

        ' Every exit below this point resets the cursor before leaving.
        Cursor = Cursors.WaitCursor

        If almenoUnElementoCheckato(DataGridView1) Or almenoUnElementoCheckato(DataGridView3) Then

            ' The total must be numeric; the euro field may be empty but otherwise must be
            ' numeric.
            If Not IsNumeric(TotaleText.Text) Or (EuroText.Text <> "" AndAlso Not IsNumeric(EuroText.Text)) Then
                MsgBox(My.Resources.nuovafattura_25, vbExclamation + vbOKOnly)
                Cursor = Cursors.Default
                Exit Sub
            End If

            If TotaleText.Text = "" Then
                MsgBox(My.Resources.nuovafattura_25, vbExclamation + vbOKOnly)
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' Empty fields become 0 so the conversions below don't fail.
            If EuroText.Text = "" Then EuroText.Text = 0
            If AccontoText.Text = "" Then AccontoText.Text = 0

            If PagamentoCombo.SelectedItem = "Prenotazioni" And importoPrenotazione > 0 Then
                MsgBox("Non è possibile usare la prenotazione parziale se come tipo di pagamento si è selezionato la prenotazione totale", vbExclamation)
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' EuroText holds cents: total 45 and euro 50 give 45 + 50 × 0.01 = 45.50.
            Dim totFattura As Decimal = Math.Round(CDbl(TotaleText.Text) + CDbl(EuroText.Text) * 0.01, 2)

            'CONTROLLO SE L'ACCONTO INSERITO NON è SUPERIORE AL TOTALE
            If SaldatoRadio.Checked = False AndAlso CDec(AccontoText.Text.Replace(".", ",")) > totFattura Then
                MsgBox(My.Resources.nuovafattura_08, vbExclamation + vbOKOnly)
                Cursor = Cursors.Default
                Exit Sub
            ElseIf SaldatoRadio.Checked = False AndAlso CDec(AccontoText.Text.Replace(".", ",")) = totFattura Then
                SaldatoRadio.Checked = True
            End If

            ' The id returned here is used to find the new purchase's rows.
            Dim idAcq As Integer = CreaAcq(ComboBox1.SelectedValue)

            If idFiches > 0 Then
                Dim fichesclass = New fiches()

                fichesclass.updateidAcq(idAcq, idFiches)
                If VerificaFormAperto("gestFiches") = True Then gestFiches.ComboBox1_SelectedIndexChanged()
            End If

            'creo il datatable filtrato sull'id dell'acquisto appena inserito
            If IsNothing(dtPublic._DtAcquistiPublic) Then
                dtPublic._DtAcquistiPublic = (New Acquisto).ReturnDTTot("main")
            End If
            ' Finds the new purchase's rows, then for each one its purchase lines, to book one
            ' appointment per line.
            Dim r As DataRow() = dtPublic._DtAcquistiPublic.Select("ID_Acq='" & idAcq & "'")
            For Each row In r
                If IsNothing(dtPublic._dtAcqTrPublic) Then
                    dtPublic._dtAcqTrPublic = (New AcqTr).ReturnDt("main")
                End If
                Dim riga As DataRow() = dtPublic._dtAcqTrPublic.Select("idAcquisto='" & row("ID") & "'")

                ' Holds "idTr/idPr" keys already booked, so promo 7 with treatment 3 on two lines
                ' gives key "3/7" and only one appointment.
                Dim collection As Collection = New Collection()

                For Each r1 In riga
                    ' A promo line is booked only if a checked grid-1 row has the same promo and
                    ' treatment; the operator comes from that row.
                    If r1("idPr") > 0 Then
                        For Each row1 As DataGridViewRow In DataGridView1.Rows
                            If row1.Cells("idpromo").Value = r1("idPr") AndAlso row1.Cells("ID").Value = r1("idTr") AndAlso row1.Cells("Check").Value AndAlso StampaAppuntamenti.IsInCollection(collection, r1("idTr") & "/" & r1("idPr")) = False Then
                                inserisciAppuntamentoConAcq(r1("idTr"), ComboBox1.SelectedValue, row1.Cells("op").Value, r1("idPr"), r1("idAcquisto"), r1("ID"))
                                collection.Add(r1("idTr") & "/" & r1("idPr"), Nothing, Nothing, Nothing)
                                Exit For
                            End If
                        Next
                    Else
                        ' Every line without a promo is booked, with the operator looked up in
                        ' grid 1 by treatment and promo.
                        inserisciAppuntamentoConAcq(r1("idTr"), ComboBox1.SelectedValue, trovaidOPindgv(DataGridView1, r1("idTr"), r1("idPr")), r1("idPr"), r1("idAcquisto"), r1("ID"))
                    End If
                Next
            Next
        End If

        'aggiorno la tabella che contiene i consumabili associandoli al cliente
        For Each row As DataGridViewRow In DataGridView2.Rows
            If row.Cells("check").Value = False Then Continue For
            inserisciAppuntamentoConAcq(row.Cells("ID").Value, ComboBox1.SelectedValue, row.Cells("op").Value, row.Cells("idpromo").Value, row.Cells("idAcquisto").Value, row.Cells("idAcqTr").Value)
        Next

        ' Runs after appointments are booked, whichever grids had checked rows.
        OperazioneMagazzino()

        If LockPremium.StampaScontrinoFiscale And StampaFiscaleCheck.Checked Then
            StampaScontrinoSuStampanteFiscale()
        End If

        Cursor = Cursors.Default

        MsgBox("Operazione effettuata con successo!", vbOKOnly + vbInformation)

        ' Refreshes the arrivals list if that form is open, so the new entries appear.
        If VerificaFormAperto("consulta_arrivi_diretti") Then consulta_arrivi_diretti.DateTimePicker1_ValueChanged()

        'Dopo l'inserimento del promemoria, ritorno ad incasso se la funzione é chiamata dal menu dell'incasso
        If idFiches > 0 Then
            ApriForm(GestioneIncassi, Home)
        End If

        Me.Close()

    End Sub

End Class
