' Builds the partial-sales table for the SituazioneVendite form, handles clicks on its grid, and
' starts the two background loads that fill the form. VisualizzaVenditeParziali2 loads every
' purchase and keeps the parent rows (empty idAcq). It adds the linked payment rows' Versato to
' each parent, attaches the client name and first appointment, drops hidden rows and stores the
' result in dtVenditeParziali2. The grid handler opens a different form depending on the clicked
' column. Option Compare Text makes string comparisons such as the idAcq and "Prenotazioni" checks
' case-insensitive.
Option Compare Text

Imports System.ComponentModel

Partial Public Class SituazioneVendite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called from BackgroundWorker2_DoWork, so it runs off the UI thread and publishes its result
    ''' only through dtVenditeParziali2. The lazily loaded _dtClientiPublic cache is filled on first
    ''' use.
    ''' </summary>
    Friend Sub VisualizzaVenditeParziali2()
        Dim dAcq As DataTable = New Acq().ReturnDTClienteAcquistiAll(True, False, False, "")
        ' In the restricted view, Totale comes from returnSaldoFake. A payment row passes its
        ' parent's id, so all rows of one purchase share the same Totale, and Saldo is that total
        ' minus the row's own Versato.
        If LockPremium.moduloFrienPay And UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore And UtenteLoggato.visFriendPay = False And visAllCheck.Checked = False Then
            For Each rig As DataRow In dAcq.Rows
                Dim id As Integer = rig("ID")
                If rig("idAcq") <> "" Then
                    id = rig("idAcq")
                End If
                Dim tot = New Acq().returnSaldoFake(id)
                rig("Totale") = tot
                rig("Saldo") = tot - rig("Versato")
            Next
        End If
        ' Parent purchases are the rows with no idAcq; rows with an idAcq are payments linked to
        ' the parent whose ID they hold.
        Dim drArr() As DataRow = dAcq.Select("idAcq IS NULL or idAcq=''")
        ' Clone copies only the schema. In the added columns, hide marks rows to drop at the end,
        ' dad marks promo rows already handled, and the rest receive appointment and client data.
        Dim dv = dAcq.Clone
        dv.Columns.Add("hide", GetType(Boolean))
        dv.Columns.Add("idPromo", GetType(String))
        dv.Columns.Add("dad", GetType(Boolean))
        dv.Columns.Add("idApp")
        dv.Columns.Add("Trattamento")
        dv.Columns.Add("DataApp", GetType(DateTime))
        dv.Columns.Add("Cliente", GetType(String))
        For Each riga As DataRow In drArr
            If ImmediataCheck.Checked Then
                If riga("Provvisorio") = False Then
                    dv.ImportRow(riga)
                End If
            Else
                ' If ImmediataCheck is unchecked and at least one parent row exists, the method
                ' returns here and dtVenditeParziali2 keeps its previous value.
                Exit Sub
            End If
        Next
        If LockPremium.moduloFrienPay And UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore And UtenteLoggato.visFriendPay = False And visAllCheck.Checked = False Then
            For Each rig As DataRow In dv.Rows
                ' A zero Totale from returnSaldoFake hides the row outright.
                If rig("Totale") = 0 Then
                    rig("hide") = True
                    rig("dad") = False
                Else
                    Dim outvers As Decimal = 0
                    Dim outtot As Decimal = rig("Totale")
                    ' Versato is rebuilt from the parent's own row (same ID) and its linked rows
                    ' (idAcq = ID), skipping rows paid as "Prenotazioni". Example: Totale 100, own
                    ' Versato 30 and one linked payment of 20 give Versato 50 and Saldo 50.
                    For Each rdr As DataRow In dAcq.Rows
                        If rdr("Pagamento") = "Prenotazioni" Then
                            Continue For
                        End If
                        If rig("ID").ToString = rdr("idAcq") Or rig("ID") = rdr("ID") Then
                            outvers += rdr("Versato")
                            outtot -= rdr("Versato")
                        Else
                            Continue For
                        End If
                    Next
                    rig("Versato") = outvers
                    rig("Saldo") = outtot
                    rig("hide") = False
                    rig("dad") = False
                    rig("idPromo") = ""
                    ' The client table is loaded once and then shared; later calls reuse whatever
                    ' is cached.
                    If IsNothing(_dtClientiPublic) Then
                        _dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
                    End If
                    ' If no client matches ID_Cliente, Cliente stays DBNull.
                    Dim drCli() As DataRow = _dtClientiPublic.Select("ID=" & rig("ID_Cliente"))
                    If drCli.Length > 0 Then
                        rig("Cliente") = drCli(0)("Cognome") & " " & drCli(0)("Nome")
                    End If
                End If
            Next
        Else
            ' The parent's own Versato and Saldo are kept and the linked payments are added on
            ' top. Example: Versato 30 and Saldo 70 with linked payments of 10 and 20 become
            ' Versato 60 and Saldo 40.
            For Each rig As DataRow In dv.Rows
                For Each rdr As DataRow In dAcq.Rows
                    If rig("ID").ToString = rdr("idAcq") Then
                        rig("Versato") += rdr("Versato")
                        rig("Saldo") -= rdr("Versato")
                    End If
                Next
                rig("hide") = False
                rig("dad") = False
                rig("idPromo") = ""
                If IsNothing(_dtClientiPublic) Then
                    _dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
                End If
                Dim drCli() As DataRow = _dtClientiPublic.Select("ID=" & rig("ID_Cliente"))
                If drCli.Length > 0 Then
                    rig("Cliente") = drCli(0)("Cognome") & " " & drCli(0)("Nome")
                End If
            Next
        End If
        ' For IDs 5 and 7 this builds "( ID_Acq='5' OR  ID_Acq='7' OR ", trims the trailing "OR "
        ' and closes to "( ID_Acq='5' OR  ID_Acq='7' )". With no rows it stays "()", length 2.
        Dim where As String = "("
        For Each rig As DataRow In dv.Rows
            where &= " ID_Acq='" & rig("ID") & "' OR "
        Next
        If where.Length > 3 Then
            where = where.Substring(0, where.Length - 3)
        End If
        where &= ")"
        Dim dApp As DataTable
        ' Only an empty dv leaves where at "()", which takes the else branch and queries
        ' appointments without the ID_Acq filter.
        If where.Length > 3 Then
            dApp = New Appuntamento().AppuntamentiDT(" AND " & where & " AND idApp=ID")
        Else
            dApp = New Appuntamento().AppuntamentiDT(" AND idApp=ID")
        End If
        For Each rig As DataRow In dv.Rows
            ' Only the first appointment matching the purchase is used for the promo, treatment
            ' and date.
            Dim drApp As DataRow() = dApp.Select("ID_Acq=" & rig("ID") & " and idApp=ID")
            If drApp.Length = 0 Then
                Continue For
            End If

            ' A promo id of 0 is stored as an empty string, which the promo pass below reads as
            ' "no promo".
            If drApp(0)("idPromo") = 0 Then
                rig("idPromo") = ""
                rig("idApp") = drApp(0)("idApp")
                rig("Trattamento") = drApp(0)("Trattamento")
            Else
                rig("idPromo") = drApp(0)("idPromo")
                rig("idApp") = drApp(0)("idApp")
                rig("Trattamento") = drApp(0)("Trattamento")
            End If
            rig("DataApp") = drApp(0)("Data")

        Next
        For Each rowss As DataRow In dv.Rows
            If rowss("Provvisorio") = False Then
                Continue For
            End If
            If rowss("idPromo") <> "" And rowss("hide") = False And rowss("dad") = False Then
                rowss("dad") = True
                Dim dProdPackCol As DataTable = New Promo With {.Centro = CentroUtente}.ProdottiCollegati(rowss("idPromo"))
                For Each rigaProd As DataRow In dProdPackCol.Rows
                    If rigaProd("Prodotto") = True Then

                    Else
                        Dim qta As Integer = rigaProd("Qta") - 1
                        For i As Integer = 1 To qta
                            For Each rowss2 As DataRow In dv.Rows
                                If rowss2("ID_Cliente") <> rowss("ID_Cliente") Then
                                    Continue For
                                End If
                                If rowss2("Provvisorio") = False Then
                                    Continue For
                                End If
                                If rowss2("ID") = rowss("ID") Then
                                    Continue For
                                End If
                                If rowss2("idPromo") <> rowss("idPromo") Then
                                    Continue For
                                End If
                                If rowss2("hide") = True Then
                                    Continue For
                                End If
                                If rowss2("dad") = True Then
                                    Continue For
                                End If
                                Dim ACQC As Acquisto = New Acquisto
                                Dim dacqc As DataTable = ACQC.ReturnDTAcquistiDatoAcq(rowss2("ID"))
                                Dim rcc = dacqc.Rows(0)
                                If rigaProd("ID_Oggetto") = rcc("BLOG") Then
                                    rowss2("hide") = True
                                    rowss2("dad") = False
                                    Exit For
                                Else
                                    Continue For
                                End If
                            Next
                        Next
                    End If
                Next
            Else
                Continue For
            End If
        Next

        ' Rows whose appointment is after today, or whose balance is settled, are hidden.
        If ImmediataCheck.Checked Then
            For Each rig As DataRow In dv.Rows
                If IsDBNull(rig("DataApp")) = False Then
                    If CDate(rig("DataApp")).Date > Today.Date Then
                        rig("hide") = True
                    End If
                End If
                ' Rounding to 2 decimals treats a residue such as 0.001 from repeated subtraction
                ' as paid.
                If Math.Round(rig("Saldo"), 2) = 0 Then
                    rig("hide") = True
                End If
            Next
        End If
        ' Only rows not marked hide reach the final table.
        Dim dv2 As DataTable = dv.Clone()
        For Each rig As DataRow In dv.Rows
            If rig("hide") = False Then
                dv2.ImportRow(rig)
            End If
        Next
        ' A copy is passed, so the table InserisciAcquistiNelDT works on is separate from dv2 as
        ' built here.
        dv2 = InserisciAcquistiNelDT(dv2.Copy)
        dtVenditeParziali2 = dv2
    End Sub

    ''' <summary>
    ''' The action depends on which button column was clicked: MOD, stornaBtn, VIS or Storia.
    ''' </summary>
    Private Sub DataGridView3_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick
        If e.ColumnIndex = DataGridView3.Columns("MOD").Index Then

            ' A fully paid purchase opens the read-only details form instead of the edit form.
            If DataGridView3.Rows(e.RowIndex).Cells("Saldo").Value = 0 Then
                ApriForm(DettagliVendita, Home)
                DettagliVendita.versato = DataGridView3("Versato", e.RowIndex).Value
                DettagliVendita.AcqCaricato.LoadFromID(DataGridView3("ID", e.RowIndex).Value)
                DettagliVendita.loadinform()
            Else
                ' Rows whose Acquisto text contains the collection label are registered as a
                ' collection rather than edited.
                If CType(DataGridView3.Rows(e.RowIndex).Cells("Acquisto").FormattedValue, String).Contains(My.Resources.situazionevendite_19) Then 'incasso
                    RegistraIncasso(e)
                Else
                    ' The form is opened and its fields are filled before loadinform, so
                    ' loadinform sees the loaded purchase and the amounts.
                    ApriForm(ModificaAcquisto, Home)
                    ModificaAcquisto._Acquisto.LoadFromID(DataGridView3.Rows(e.RowIndex).Cells("ID").Value)
                    ModificaAcquisto.Versato = DataGridView3.Rows(e.RowIndex).Cells("Versato").Value
                    ModificaAcquisto.DaversareLabel.Text = My.Resources.situazionevendite_20 & " " & DataGridView3.Rows(e.RowIndex).Cells("Saldo").FormattedValue
                    ModificaAcquisto.VersatoLabel.Text = My.Resources.situazionevendite_21 & " " & DataGridView3.Rows(e.RowIndex).Cells("Versato").FormattedValue
                    ModificaAcquisto.TextBox1.Text = CType(DataGridView3.Rows(e.RowIndex).Cells("Acquisto").FormattedValue, String)
                    ModificaAcquisto.loadinform(False)
                End If
            End If

        ElseIf e.ColumnIndex = DataGridView3.Columns("stornaBtn").Index Then
            ' Style 48 is an exclamation message box; a reversal needs an outstanding balance.
            If DataGridView3.Rows(e.RowIndex).Cells("Saldo").Value = 0 Then
                MsgBox("Non è possibile eseguire lo storno di un acquisto completamente saldato", 48)
                Exit Sub
            End If
            ' A reversal also needs a positive deposit; without one the user is sent to delete the
            ' purchase in the collections form.
            If DataGridView3.Rows(e.RowIndex).Cells("Versato").Value <= 0 Then
                MsgBox("Attenzione: non è possibile eseguire lo storno in quanto non è stato rilevato nessun acconto per l'acquisto. Eseguire l'eliminazione dell'acquisto in gestione incassi.", MessageBoxButtons.OK)
            Else

                ' Style 36 is Yes/No with a question icon; any answer other than Yes cancels.
                Dim rispMSG As Object = MsgBox("Sei sicuro di voler procedere con lo storno?", 36)
                If rispMSG <> MsgBoxResult.Yes Then
                    Exit Sub
                Else
                    ProcediConLoStorno(DataGridView3.Rows(e.RowIndex).Cells("ID").Value, DataGridView3.Rows(e.RowIndex).Cells("Versato").Value)
                End If

            End If
        ElseIf e.ColumnIndex = DataGridView3.Columns("VIS").Index Then

            ' The detail form's clear flag is set to False before either path opens appointments.
            GiacenzaCliente.clear = False
            If CType(DataGridView3("Acquisto", e.RowIndex).FormattedValue, String).Contains(My.Resources.situazionevendite_19) Then
                ' A collection row without a treatment clears the shared appointment table and
                ' returns before the selection is cleared below.
                If IsDBNull(DataGridView3("Trattamento", e.RowIndex).Value) Then
                    _dtAppPublic = Nothing
                    MsgBox(My.Resources.situazionevendite_22, 48)
                    Exit Sub
                Else
                    ApriAppuntamentiDaIncassare(DataGridView3.Rows(e.RowIndex))
                End If
            Else
                If DataGridView3.RowCount = 0 Then
                    Exit Sub
                Else
                    ApriForm(GiacenzaCliente, Home)
                    SituazioneCliente.AppuntamentiAcquisto(GiacenzaCliente.DataGridView1, DataGridView3("ID", e.RowIndex).Value, False, False, False)
                End If
            End If
            GiacenzaCliente.DataGridView3.ClearSelection()
        ElseIf e.ColumnIndex = DataGridView3.Columns("Storia").Index Then
            ' The purchase table is loaded once and reused across clicks.
            If IsNothing(_DtAcqPublic) Then
                _DtAcqPublic = New Acq().ReturnDTTot("")
            End If
            Dim ddd As Integer = DataGridView3("ID", e.RowIndex).Value

            ' Matches non-deleted rows that are the purchase itself or its linked payments; the
            ' first one supplies the client.
            Dim dr As DataRow() = _DtAcqPublic.Select("DEL ='False' AND (ID='" & ddd & "' OR idAcq='" & ddd & "')")

            Dim cli As New Cliente
            cli.CaricaDati(dr(0)("ID_Cliente"))
            ApriForm(GestioneIncassi, Home)

            GestioneIncassi.CognomeText.Text = cli.Cognome
            GestioneIncassi.NomeText.Text = cli.Nome
            GestioneIncassi.RaggruppaRadio.Checked = True
            ' The client's name fields and the grouping option are set before the search runs for
            ' this purchase id.
            GestioneIncassi.cercaPerCliente(ddd)


        End If
    End Sub

    ''' <summary>
    ''' If either worker is still busy, nothing starts; calling RunWorkerAsync on a busy
    ''' BackgroundWorker would throw.
    ''' </summary>
    Friend Sub startProcessVenditeRadio()
        If Me.BackgroundWorker1.IsBusy Then
            Exit Sub
        End If
        If Me.BackgroundWorker2.IsBusy Then
            Exit Sub
        End If
        ProgressBar1.Visible = True
        ProgressBar2.Visible = True
        RicercaRadio.Enabled = False
        TuttiRadio.Enabled = False
        ' Both loads run at the same time: worker 1 builds the full sales table and worker 2
        ' builds the partial one.
        Me.BackgroundWorker1.RunWorkerAsync()
        Me.BackgroundWorker2.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Reports 100 only after VisualizzaVendite2 has returned.
        VisualizzaVendite2(0, 0)
        BackgroundWorker1.ReportProgress(100)
    End Sub

    Private Sub BackgroundWorker2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' Reports 100 once dtVenditeParziali2 has been rebuilt, or after an early return.
        VisualizzaVenditeParziali2()
        BackgroundWorker2.ReportProgress(100)
    End Sub
End Class
