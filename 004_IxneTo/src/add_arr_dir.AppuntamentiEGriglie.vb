' Prices and books the services chosen on the form. Services sit in two grids (DataGridView1 and
' DataGridView3); their checked rows are priced, rows of the same promo are kept in step, a
' client's fixed discount is applied, and the total is split into whole and cents text boxes.
' Choosing a client in ComboBox1 loads _cl, which the discount code reads, and fills DataGridView2
' with that client's items plus check, quantity and operator columns. inserisciAppuntamentoConAcq
' books a treatment starting now, rounded to five minutes, as one appointment row per block of
' twelve 5-minute slots, and links it to a purchase when one is found. With Option Compare Text,
' string comparisons here, such as the column-name tests, ignore case.
Option Compare Text
Imports System.Resources
Partial Public Class add_arr_dir
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Re-entry guard for DataGridView1's CellValueChanged handler; it is set while the handler
    ''' rewrites cells so those writes do not rerun its logic.
    ''' </summary>
    Dim varforstop1 As Boolean
    ''' <summary>
    ''' Same guard for DataGridView3's CellValueChanged handler, kept separate so each grid's
    ''' handler can still run when the other one writes into its grid.
    ''' </summary>
    Dim varforstop2 As Boolean
    ''' <summary>
    ''' Client chosen in ComboBox1, replaced by an empty Cliente when no client is selected; the
    ''' discount code reads its scontoType and scontoFisso.
    ''' </summary>
    Dim _cl As Cliente



    ''' <summary>
    ''' Returns the operator chosen in the "op" cell of the first row that matches both the
    ''' treatment ID and the promo ID, or 0 when nothing matches.
    ''' </summary>
    Function trovaidOPindgv(ByVal dgv As DataGridView, ByVal idtr As Integer, ByVal idpr As Integer) As Integer
        For Each row As DataGridViewRow In dgv.Rows
            ' All three tests must hold, so an unchecked row is skipped even if its IDs match.
            If row.Cells("Check").Value AndAlso row.Cells("ID").Value = idtr AndAlso row.Cells("idpromo").Value = idpr Then
                Return row.Cells("op").Value
            End If
        Next
        Return 0
    End Function


    ''' <summary>
    ''' Books treatment idTr for client idCl with operator idOp, starting at the current time. It
    ''' returns False after a message when no minute slot could be set on the first row, and True
    ''' once all rows are inserted and the shared caches are cleared.
    ''' </summary>
    Public Function inserisciAppuntamentoConAcq(ByVal idTr As Integer, ByVal idCl As Integer, ByVal idOp As Integer, ByVal idPr As Integer, ByVal idAcquisto As Integer, idAcqTr As Integer) As Boolean


        ' Stays 0 when idAcquisto is not positive or no cached row matches, and a 0 here skips all
        ' purchase linking further down.
        Dim idAcq As Integer = 0
        If idAcquisto > 0 Then
            ' Shared purchase table, loaded only when empty; the method clears it at the end, so
            ' the next call reloads fresh data.
            If IsNothing(dtPublic._DtAcquistiPublic) Then
                Dim acquisto As New Acquisto
                dtPublic._DtAcquistiPublic = acquisto.ReturnDTTot("main")
            End If


            ' Rows are matched on ID, and the row's id_Acq value is what gets linked to the
            ' appointment.
            Dim dr() As DataRow = dtPublic._DtAcquistiPublic.Select("ID='" & idAcquisto & "'")
            If dr.Length > 0 Then
                idAcq = dr(0)("id_Acq")
            End If

        End If


        'carichiamo il trattamento
        Dim tr As New Trattamento
        ' The treatment cache is loaded for the user's centre only, so a treatment from another
        ' centre is not found.
        If IsNothing(dtPublic._DtTrattPublic) Then
            Dim tratt As New Trattamento
            tratt.Centro = CentroUtente
            dtPublic._DtTrattPublic = tratt.ReturnDTAll("main")
        End If

        Dim drTr() As DataRow = dtPublic._DtTrattPublic.Select("ID='" & idTr & "'")
        ' When no row matches, tr stays a blank Trattamento, and its Durata alone decides how many
        ' slots are booked.
        If drTr.Length > 0 Then
            tr.CaricaDati(drTr(0), True)
        End If


        Dim minutiTr As Integer = tr.Durata

        ' One flag per 5-minute slot of the duration, filled from index 0. A partial slot counts
        ' as a whole one: 52 minutes loops at 52, 47, …, 2, giving 11 slots.
        Dim bTr(288) As Boolean
        Dim pos As Integer = 0
        Dim durataTr As Integer = minutiTr
        Do While durataTr > 0 'minutiTr = durata trattamento | primo valore nell'array sarà corrispondente vicino al minuto dispari che passiamo. esempio 00 sarà 5 nella funzione mininzioToNof OPPURE -2 SARà MIN NELLA FUNZ
            'questo viene fatto con la parte successiva
            bTr(pos) = True
            durataTr -= 5
            pos += 1
        Loop

        Dim cl As New Cliente
        cl.ID = idCl
        Dim ut As New Utente
        ut.ID = idOp

        ' The appointment always starts now, on today's date.
        Dim oraApp As Integer = Now.Hour
        Dim minApp As Integer = Now.Minute

        ' The row starts with the current hour only; its minute slots are filled later from bApp.
        Dim app As New Appuntamento(Now, cl, tr, Today.Date, "", oraApp, CentroUtente, ut, UtenteLoggato, False, 0, New Cabina With {.ID = 0}, False, 0)

        Dim arrotondamentoMin As Integer = 0
        ' Rounds the minute to the nearest multiple of five: remainders 3 and 4 go up, 1 and 2 go
        ' down. So 10:43 becomes 10:45, 10:41 becomes 10:40, and 10:58 becomes 11:00.
        If minApp Mod 5 > 0 Then
            If minApp Mod 5 > 2 Then
                'aggiungiamo minuti
                arrotondamentoMin = 5 - (minApp Mod 5)
            Else
                'togliamo minuti
                arrotondamentoMin = 0 - (minApp Mod 5)
            End If
            ' The date arithmetic carries the rounding into the hour (10:58 to 11:00), which is
            ' why the hour is read back from the result.
            Dim datainizio As DateTime = New DateTime(Today.Year, Today.Month, Today.Day, oraApp, minApp, 0)
            Dim DataAdd1 As DateTime = DateAdd(DateInterval.Minute, arrotondamentoMin, datainizio)
            ' Both are updated because every following row is placed at oraApp plus its block
            ' number.
            app.Ora = DataAdd1.Hour
            oraApp = DataAdd1.Hour
            minApp = DataAdd1.Minute
        End If

        ' Booking map of 5-minute slots. It is filled with one consecutive run, as long as the
        ' treatment's slot count, from the index given by the rounded minute.
        Dim bApp(288) As Boolean
        Dim posTr As Integer = 0
        Dim minutiRif As Integer = MinInizioToNofBool(minApp.ToString("00"))
        Do While bTr(posTr) 'per ogni true significa 5 in 5 minuti quindi ogni passaggio 5 minuti
            ' MinInizioToNofBool's result is used one-based, hence the minus one.
            bApp(minutiRif - 1) = True
            minutiRif += 1
            posTr += 1
        Loop

        'carichiamo i minuti sull'app l'app dovrebbe essere uguale alla donna alle 12.35. Quindi all'array 12.35 sarà true, quest'array sia quello che abbiamo calcolato prima ovver bApp
        app = SetMinToApp(bApp, app, 0)


        ' If none of the twelve flags of the first block is set, nothing is booked and the method
        ' stops before inserting.
        If app.Min1 = False And app.Min2 = False And app.Min3 = False And app.Min4 = False And app.Min5 = False And app.Min6 = False And app.Min7 = False And app.Min8 = False And app.Min9 = False And app.Min10 = False And app.Min11 = False And app.Min12 = False Then
            MsgBox(My.Resources.createapp_22, 16)
            Return False

        Else

            'inseriamo l'app e prendiamo l'id
            app.idPromo = idPr
            ' The identity must be read right after this insert, before any other insert on the
            ' table, or a different ID would be returned.
            app.InserisciAppuntamento(True)
            Dim idApp As Integer = RecuparaIdentity("Appuntamento")
            app.SetIDApp(idApp, True)

            ' The purchase link is made only when the purchase row was found at the top.
            If idAcq > 0 Then
                Dim acqtr As New AcqTr
                If IsNothing(dtPublic._dtAcqTrPublic) Then dtPublic._dtAcqTrPublic = New AcqTr().ReturnDt("main")
                Dim drTrAcq() As DataRow = dtPublic._dtAcqTrPublic.Select("ID='" & idAcqTr & "'")
                If drTrAcq.Length > 0 Then
                    acqtr.CaricaDati(drTrAcq(0), True)
                End If

                ' Only the ID is needed to point the purchased treatment at the new appointment.
                acqtr.AppuntamentoCollegato = New Appuntamento With {.ID = idApp}
                acqtr.edit(acqtr.ID, True)

                ' A linked appointment is no longer provisional and carries the purchase ID.
                app.Provvisorio = False
                app.ID_Acq = idAcq
                app.ID = idApp
                app.ModificaAppuntamento(app.ID, True)
            End If


            ' Index 12*n is the first slot of block n. Each further block whose first slot is
            ' booked gets its own row, one hour later and filled from that offset, so the loop
            ' stops at the first block the booking does not reach.
            Dim appDopo As Integer = 1
            Do While bApp(12 * appDopo) = True

                Dim app1h As New Appuntamento(Now, cl, tr, Today.Date, "", oraApp + appDopo, CentroUtente, ut, UtenteLoggato, False, 0, New Cabina With {.ID = 0}, False, 0)
                app1h = SetMinToApp(bApp, app1h, 12 * appDopo)

                If ModuloAccesso.LockPremium.moduloPlusMacchinari = True Then
                    app1h.idAppMacc = app.idAppMacc
                End If
                ' Continuation rows are inserted hidden under the main appointment's ID.
                app1h.InserisciAppuntamentoHide(idApp, True)
                ' They are provisional and copy the main row's ID_Acq, which is set only when a
                ' purchase was linked.
                app1h.Provvisorio = True
                app1h.ID_Acq = app.ID_Acq
                ' Again the identity is read straight after the insert it belongs to.
                app1h.ModificaAppuntamento(RecuparaIdentity("Appuntamento"), True)
                appDopo += 1
                minutiRif = minutiRif + 12
            Loop
            ' Clearing these shared tables makes the next reader reload them with the new
            ' appointments and links.
            dtPublic._dtAppPublic = Nothing
            dtPublic._DtAcqPublic = Nothing
            dtPublic._DtAcquistiPublic = Nothing
            dtPublic._dtAcqTrPublic = Nothing
            Return True

        End If

    End Function

    ''' <summary>
    ''' True as soon as any row of the given grid has its Check cell set.
    ''' </summary>
    Public Function almenoUnElementoCheckato(ByVal datagridview1 As DataGridView) As Boolean
        For Each row As DataGridViewRow In datagridview1.Rows
            If row.Cells("Check").Value = True Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Checks both service grids and feeds the enabling of GroupBox3.
    ''' </summary>
    Public Function almenoUnElementoCheckato() As Boolean
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells("Check").Value = True Then
                Return True
            End If
        Next
        For Each row As DataGridViewRow In DataGridView3.Rows
            If row.Cells("Check").Value = True Then
                Return True
            End If
        Next
        Return False
    End Function

#Region "load"

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' Index 0 and -1 both mean no client, which empties DataGridView2.
        If ComboBox1.SelectedIndex <= 0 Then
            DataGridView2.Columns.Clear()
            _cl = New Cliente
        Else

            ' Columns are cleared first so that the Check, qta and op columns added below are not
            ' duplicated when the client changes.
            DataGridView2.Columns.Clear()

            _cl.CaricaDati(ComboBox1.SelectedValue)

            ' This runs before DataGridView2 is rebound and only reprices DataGridView1 and
            ' DataGridView3 for the new client.
            If ModuloAccesso.LockPremium.moduloScontoFissoCliente Then
                refreshPrezziPerSconti()
            End If

            DataGridView2.DataSource = creaDtConsumabili(ComboBox1.SelectedValue)
            Dim bb As String = My.Resources.addpromo_05
            Dim trattamented As String = My.Resources.addpromo_06
            Dim prodottod As String = My.Resources.addpromo_07

            With DataGridView2

                Dim CheckColumn As New DataGridViewCheckBoxColumn()
                CheckColumn.Name = "Check"
                CheckColumn.FillWeight = 15
                CheckColumn.DisplayIndex = 0
                CheckColumn.HeaderText = ""
                CheckColumn.ReadOnly = False

                Dim CheckColumn2 As New DataGridViewTextBoxColumn()
                CheckColumn2.Name = "qta"
                CheckColumn2.FillWeight = 20
                CheckColumn2.DisplayIndex = 1
                CheckColumn2.HeaderText = bb
                CheckColumn2.ReadOnly = False

                Dim CheckColumnOp As New DataGridViewComboBoxColumn 'crea colonna scelta operatrice
                CheckColumnOp.Name = "op"
                CheckColumnOp.FillWeight = 50
                CheckColumnOp.HeaderText = "Operatore"
                CheckColumnOp.ReadOnly = False
                ' Operators come from CaricaOperatriciInComboBox_DGV with ID as a Long value,
                ' which is why each row's op cell is set to 0L rather than 0.
                CheckColumnOp.DataSource = CaricaOperatriciInComboBox_DGV()
                CheckColumnOp.DisplayMember = "NAME"
                CheckColumnOp.ValueMember = "ID"
                CheckColumnOp.ValueType = GetType(Long)

                .Columns("Trattamento").HeaderText = trattamented
                .Columns("idAcquisto").Visible = False
                .Columns("idAcqTr").Visible = False
                .Columns("ID").Visible = False
                .Columns("idpromo").Visible = False

                .Columns.Add(CheckColumn)
                .Columns.Add(CheckColumn2)
                .Columns.Add(CheckColumnOp)
                ' qta is hidden, yet each row still gets 1 below.
                .Columns("qta").Visible = False

            End With


            For Each c As DataGridViewColumn In DataGridView2.Columns
                ' Only the three columns added here stay editable; the bound data columns become
                ' read-only.
                If c.Name = "Check" = False And c.Name = "qta" = False And c.Name = "op" = False Then
                    c.ReadOnly = True
                End If
            Next

            ' Each row starts with quantity 1 and operator 0.
            For Each row As DataGridViewRow In DataGridView2.Rows
                row.Cells("qta").Value = 1
                Dim cc As DataGridViewComboBoxCell
                cc = row.Cells("op")
                cc.Value = 0L
            Next

        End If


    End Sub

#End Region

#Region "changed"

    ''' <summary>
    ''' Reapplies the selected client's fixed discount to both service grids. Each write raises that
    ''' grid's CellValueChanged handler, which recomputes costo once the form is loaded.
    ''' </summary>
    Private Sub refreshPrezziPerSconti()
        For Each row As DataGridViewRow In DataGridView1.Rows
            If ModuloAccesso.LockPremium.moduloScontoFissoCliente Then
                ' For scontoType 0 with a positive discount, checked rows take the discount and
                ' unchecked rows go back to their list price. Any other scontoType leaves the rows
                ' untouched.
                If _cl.scontoType = 0 AndAlso _cl.scontoFisso > 0 Then
                    If row.Cells("Check").Value Then
                        row.Cells("Sconto").Value = _cl.scontoFisso
                    Else
                        row.Cells("Sconto").Value = Nothing
                        row.Cells("costo").Value = row.Cells("Prezzo").Value
                    End If
                ElseIf _cl.scontoType = 0 AndAlso _cl.scontoFisso = 0 Then
                    row.Cells("Sconto").Value = Nothing
                    row.Cells("costo").Value = row.Cells("Prezzo").Value
                End If
            End If
        Next

        For Each row As DataGridViewRow In DataGridView3.Rows
            If ModuloAccesso.LockPremium.moduloScontoFissoCliente Then
                If _cl.scontoType = 0 AndAlso _cl.scontoFisso > 0 Then
                    If row.Cells("Check").Value Then
                        row.Cells("Sconto").Value = _cl.scontoFisso
                    Else
                        row.Cells("Sconto").Value = Nothing
                        row.Cells("costo").Value = row.Cells("Prezzo").Value
                    End If
                ElseIf _cl.scontoType = 0 AndAlso _cl.scontoFisso = 0 Then
                    row.Cells("Sconto").Value = Nothing
                    row.Cells("costo").Value = row.Cells("Prezzo").Value
                End If
            End If
        Next
    End Sub
#End Region

#Region "Servizi"
    ''' <summary>
    ''' Commits the edit at once, so ticking a checkbox raises CellValueChanged immediately instead
    ''' of only when the cell loses focus.
    ''' </summary>
    Private Sub dataGridViewSites_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>
    ''' Reprices DataGridView1 after any cell change, keeps promo rows in step across both grids,
    ''' then refreshes totals and the summary.
    ''' </summary>
    Private Sub dataGridViewSites_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

        ' The handler does nothing while the form is loading or while it is already running.
        If varFormLoaded = True And varforstop1 = False Then
            If IsNothing(e) Then Exit Sub
            If IsNothing(DataGridView1.Columns("Check")) Then Exit Sub
            ' Set before any cell is written, since each write below would raise this handler
            ' again.
            varforstop1 = True

            'sconto dopo totale prezzo
            If e.ColumnIndex = DataGridView1.Columns("Sconto").Index = True Or e.ColumnIndex = DataGridView1.Columns("costo").Index = True Or e.ColumnIndex = DataGridView1.Columns("Check").Index = True Then
                ' A row with a positive idpromo belongs to a promo, and its rows must share
                ' discount and cost.
                If DataGridView1("idpromo", e.RowIndex).Value > 0 Then

                    For Each row As DataGridViewRow In DataGridView1.Rows
                        If row.Cells("idpromo").Value = DataGridView1("idpromo", e.RowIndex).Value Then
                            ' The discount is copied only into rows that already have a positive
                            ' one, while costo is copied to every row of the promo.
                            If row.Cells("Sconto").Value > 0 Then
                                row.Cells("Sconto").Value = DataGridView1("Sconto", e.RowIndex).Value
                            End If
                            If row.Cells("costo").Value <> DataGridView1("costo", e.RowIndex).Value Then
                                row.Cells("costo").Value = DataGridView1("costo", e.RowIndex).Value
                            End If
                        End If
                    Next

                    ' Writes into DataGridView3 raise that grid's handler, which is guarded by
                    ' varforstop2, so it runs nested here.
                    For Each row As DataGridViewRow In DataGridView3.Rows
                        If row.Cells("idpromo").Value = DataGridView1("idpromo", e.RowIndex).Value Then
                            If row.Cells("Sconto").Value > 0 Then
                                row.Cells("Sconto").Value = DataGridView1("Sconto", e.RowIndex).Value
                            End If
                            If row.Cells("costo").Value <> DataGridView1("costo", e.RowIndex).Value Then
                                row.Cells("costo").Value = DataGridView1("costo", e.RowIndex).Value
                            End If
                        End If
                    Next
                End If
            End If

            'per lo sconto globale
            If ModuloAccesso.LockPremium.moduloScontoFissoCliente = True Then
                If IsNothing(e) = False Then
                    ' An edit to the Sconto column itself is skipped, so a discount typed by the
                    ' user is not overwritten by the fixed one.
                    If e.ColumnIndex <> DataGridView1.Columns("Sconto").Index Then
                        If _cl.scontoType = 0 AndAlso _cl.scontoFisso > 0 Then
                            If DataGridView1.Rows(e.RowIndex).Cells("Check").Value Then
                                DataGridView1.Rows(e.RowIndex).Cells("Sconto").Value = _cl.scontoFisso
                            Else
                                ' The blank string is not Nothing; the loop below clears unchecked
                                ' rows anyway.
                                DataGridView1.Rows(e.RowIndex).Cells("Sconto").Value = ""
                            End If
                        End If
                    End If
                End If
            End If



            'cerca se in sconto % o sconto in euro
            For Each row As DataGridViewRow In DataGridView1.Rows

                ' Recomputes costo for every row, not just the edited one.
                Dim v As Boolean = row.Cells("Check").Value
                If v = True Then
                    If IsNothing(row.Cells("Sconto").Value) = False Then
                        If IsNumeric(row.Cells("Sconto").Value) Then
                            ' With a numeric discount, costo comes from CalcolaSconto on the price
                            ' and discount, rounded to two decimals; a non-numeric discount falls
                            ' back to the price.
                            row.Cells("costo").Value = Math.Round(CalcoliPercentuali.CalcolaSconto(row.Cells("Prezzo").Value, row.Cells("Sconto").Value), 2)
                        Else
                            row.Cells("costo").Value = row.Cells("Prezzo").Value
                        End If
                    Else
                        ' Without a discount, a numeric costo typed by the user is kept; otherwise
                        ' it is reset to the price.
                        If IsNothing(row.Cells("costo").Value) OrElse IsNumeric(row.Cells("costo").Value) = False Then
                            row.Cells("costo").Value = row.Cells("Prezzo").Value
                        End If
                    End If
                Else
                    ' Unchecked rows lose both values, so they add nothing to the total.
                    row.Cells("costo").Value = Nothing
                    row.Cells("Sconto").Value = Nothing
                End If
            Next


            ' The booking amount is reset here and only taken off again by AggiornaTotali.
            importoPrenotazione = 0
            Dim totproM As Decimal = returnTotaleNuovoIncasso()
            ' Whole part and cents go to separate boxes with truncation: 123.456 gives "123" and
            ' "45", and 12.05 gives "12" and "5".
            TotaleText.Text = Int(totproM)
            EuroText.Text = Int((totproM - Int(totproM)) * 100)

            GroupBox3.Enabled = almenoUnElementoCheckato()

            WriteRiepilogo()
            ' Cleared only at the end, after all writes have fired their events.
            varforstop1 = False
        End If

    End Sub

    ''' <summary>
    ''' Same immediate commit for DataGridView3's checkboxes.
    ''' </summary>
    Private Sub dataGridViewSites_CellContentClick3(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick
        DataGridView3.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>
    ''' Mirror of DataGridView1's handler with DataGridView3 as the edited grid; promo values are
    ''' still pushed into both grids.
    ''' </summary>
    Private Sub dataGridViewSites_CellValueChanged3(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellValueChanged

        If varFormLoaded = True And varforstop2 = False Then
            If IsNothing(e) Then Exit Sub
            If IsNothing(DataGridView3.Columns("Check")) Then Exit Sub
            varforstop2 = True


            If e.ColumnIndex = DataGridView3.Columns("Sconto").Index = True Or e.ColumnIndex = DataGridView3.Columns("costo").Index = True Or e.ColumnIndex = DataGridView3.Columns("Check").Index = True Then
                If DataGridView3("idpromo", e.RowIndex).Value > 0 Then

                    ' Writes into DataGridView1 raise its handler, which is guarded by varforstop1
                    ' and so runs nested.
                    For Each row As DataGridViewRow In DataGridView1.Rows
                        If row.Cells("idpromo").Value = DataGridView3("idpromo", e.RowIndex).Value Then
                            If row.Cells("Sconto").Value > 0 Then
                                row.Cells("Sconto").Value = DataGridView3("Sconto", e.RowIndex).Value
                            End If
                            If row.Cells("costo").Value <> DataGridView3("costo", e.RowIndex).Value Then
                                row.Cells("costo").Value = DataGridView3("costo", e.RowIndex).Value
                            End If
                        End If
                    Next

                    For Each row As DataGridViewRow In DataGridView3.Rows
                        If row.Cells("idpromo").Value = DataGridView3("idpromo", e.RowIndex).Value Then
                            If row.Cells("Sconto").Value > 0 Then
                                row.Cells("Sconto").Value = DataGridView3("Sconto", e.RowIndex).Value
                            End If
                            If row.Cells("costo").Value <> DataGridView3("costo", e.RowIndex).Value Then
                                row.Cells("costo").Value = DataGridView3("costo", e.RowIndex).Value
                            End If
                        End If
                    Next
                End If
            End If

            If ModuloAccesso.LockPremium.moduloScontoFissoCliente = True Then
                If IsNothing(e) = False Then
                    If e.ColumnIndex <> DataGridView3.Columns("Sconto").Index Then
                        If _cl.scontoType = 0 AndAlso _cl.scontoFisso > 0 Then
                            If DataGridView3.Rows(e.RowIndex).Cells("Check").Value Then
                                DataGridView3.Rows(e.RowIndex).Cells("Sconto").Value = _cl.scontoFisso
                            Else
                                DataGridView3.Rows(e.RowIndex).Cells("Sconto").Value = ""
                            End If
                        End If
                    End If
                End If
            End If

            For Each row As DataGridViewRow In DataGridView3.Rows
                Dim v As Boolean = row.Cells("Check").Value
                If v = True Then
                    If IsNothing(row.Cells("Sconto").Value) = False Then
                        If IsNumeric(row.Cells("Sconto").Value) Then
                            row.Cells("costo").Value = Math.Round(CalcoliPercentuali.CalcolaSconto(row.Cells("Prezzo").Value, row.Cells("Sconto").Value), 2)
                        Else
                            row.Cells("costo").Value = row.Cells("Prezzo").Value
                        End If
                    Else
                        If IsNothing(row.Cells("costo").Value) OrElse IsNumeric(row.Cells("costo").Value) = False Then
                            row.Cells("costo").Value = row.Cells("Prezzo").Value
                        End If
                    End If
                Else
                    row.Cells("costo").Value = Nothing
                    row.Cells("Sconto").Value = Nothing
                End If
            Next

            importoPrenotazione = 0
            Dim totproM As Decimal = returnTotaleNuovoIncasso()
            TotaleText.Text = Int(totproM)
            EuroText.Text = Int((totproM - Int(totproM)) * 100)

            GroupBox3.Enabled = almenoUnElementoCheckato()
            WriteRiepilogo()

            varforstop2 = False
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the displayed total, taking off importoPrenotazione when the FrienPay module is
    ''' active and never going below zero.
    ''' </summary>
    Friend Sub AggiornaTotali()
        Dim totproM As Decimal = returnTotaleNuovoIncasso()
        ' The text boxes are read back as a number: "50" and "20" give 50.20.
        Dim saldoInEuro As Decimal = Math.Round(TotaleText.Text + (EuroText.Text * 0.01), 2)
        ' Whenever the two differ, the amount shown in the boxes wins over the computed one.
        If totproM <> saldoInEuro Then
            totproM = saldoInEuro
        End If

        If ModuloAccesso.LockPremium.moduloFrienPay Then


            ' Because it starts from the displayed amount, each call takes importoPrenotazione off
            ' again: 50.20 minus 10 shows "40" and "20".
            totproM = totproM - importoPrenotazione

        End If

        ' A booking amount larger than the total gives 0, not a negative amount.
        If totproM < 0 Then
            totproM = 0
        End If

        TotaleText.Text = Int(totproM)
        EuroText.Text = Int((totproM - Int(totproM)) * 100)
    End Sub

#End Region


End Class
