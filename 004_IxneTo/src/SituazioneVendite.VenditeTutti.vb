' Builds the sales summary for this form and formats its grids. VisualizzaVendite2 loads all
' purchases and keeps the provisional top-level ones. It recomputes their paid and balance amounts
' from linked child rows and adds client names and appointment data from two shared tables, each
' loaded on first use. It then hides the extra rows of packages and rows with future appointments,
' and stores the result in dtVendite2 after passing it through InserisciAcquistiNelDT. formatta
' hides internal columns, sets currency formats and headers and highlights unpaid rows, and the
' Sorted handler reapplies that highlight. Option Compare Text makes every string equality test
' here case-insensitive, including the payment-method, idPromo and grid-name checks.
Option Compare Text

Imports System.ComponentModel
Imports FatturaElettronica
Imports FatturaElettronica.Common
Imports FatturaElettronica.FatturaOrdinaria

Partial Public Class SituazioneVendite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The result is left in dtVendite2 rather than returned. Purchases are reloaded on every call,
    ''' while the client and appointment tables are loaded once into _dtClientiPublic and
    ''' _dtAppPublic and reused on later calls.
    ''' </summary>
    Friend Sub VisualizzaVendite2(Optional idTrFilter As Integer = 0, Optional idPrFilter As Integer = 0)
        ImmediataCheck.Checked = True
        Dim dtAcquisti As DataTable = New Acq().ReturnDTClienteAcquistiAll(True, False, False, "")
        ' The FriendPay restriction applies when the module is on, the user is not an
        ' administrator, visFriendPay is off and the show-all box is unchecked. In that case each
        ' row's Totale becomes returnSaldoFake of its top-level purchase and Saldo is rebuilt from
        ' it. The same condition later picks the recomputation branch.
        If LockPremium.moduloFrienPay = True And Not UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore And UtenteLoggato.visFriendPay = False And visAllCheck.Checked = False Then
            For Each row As DataRow In dtAcquisti.Rows
                Dim idAcq As Integer = row.Item("ID")
                ' A child row carries its parent's ID in idAcq, so the lookup uses the parent. An
                ' empty idAcq means the row is itself top-level.
                If row.Item("idAcq").ToString <> "" Then
                    idAcq = row.Item("idAcq")
                End If
                Dim saldoFake As Decimal
                saldoFake = New Acq().returnSaldoFake(idAcq)
                row.Item("Totale") = saldoFake
                row.Item("Saldo") = saldoFake - row.Item("Versato")
            Next
        End If
        ' Only top-level purchases (idAcq null or empty) become summary rows; child rows are used
        ' below only as sources of payments.
        Dim dtApp As DataRow() = dtAcquisti.Select("idAcq Is NULL Or idAcq=''")
        ' Clone copies the schema without rows. hide excludes a row from the result, dad marks the
        ' row kept to represent a package, and versatoBkp keeps the computed Versato.
        Dim dtST As DataTable = dtAcquisti.Clone
        dtST.Columns.Add("hide", GetType(Boolean))
        dtST.Columns.Add("idPromo", GetType(String))
        dtST.Columns.Add("dad", GetType(Boolean))
        dtST.Columns.Add("idApp")
        dtST.Columns.Add("Trattamento")
        dtST.Columns.Add("DataApp", GetType(Date))
        dtST.Columns.Add("Cliente", GetType(String))
        dtST.Columns.Add("versatoBkp", GetType(Decimal))

        For Each dr As DataRow In dtApp
            If dr.Item("Provvisorio") = True Then dtST.ImportRow(dr)

        Next

        If LockPremium.moduloFrienPay = True AndAlso UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore AndAlso UtenteLoggato.visFriendPay = False AndAlso visAllCheck.Checked = False Then
            For Each dr As DataRow In dtST.Rows
                ' Rows with a zero total are hidden at once, with no payment or client lookup.
                If dr.Item("Totale") = 0 Then
                    dr.Item("hide") = True
                    dr.Item("dad") = False
                    dr.Item("idPromo") = ""
                    Continue For
                End If
                Dim versatoFake As Decimal = 0
                Dim saldoFake As Decimal
                Dim totaleFake As Decimal = dr.Item("Totale")
                saldoFake = totaleFake
                ' Versato is rebuilt from zero: the row itself (same ID) and each child (idAcq
                ' equal to its ID) add their Versato, except rows paid with Prenotazioni. Example:
                ' Totale 100, own Versato 20, a child paying 30 and a child Prenotazioni of 10
                ' give Versato 50 and Saldo 50.
                For Each dra As DataRow In dtAcquisti.Rows
                    If dra.Item("Pagamento") = "Prenotazioni" Then Continue For
                    If dr.Item("ID").ToString = dra.Item("idAcq").ToString Or dr.Item("ID") = dra.Item("ID") Then
                        versatoFake = versatoFake + dra.Item("Versato")
                        saldoFake = saldoFake - dra.Item("Versato")

                    End If

                Next
                dr.Item("Versato") = versatoFake
                dr.Item("versatoBkp") = versatoFake
                dr.Item("Saldo") = saldoFake
                dr.Item("hide") = False
                dr.Item("dad") = False
                dr.Item("idPromo") = ""
                ' Clients, deleted ones included, are loaded once and cached in the field, so
                ' later calls reuse the same table.
                If IsNothing(_dtClientiPublic) Then
                    _dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
                End If
                ' If no client matches, Cliente stays empty.
                Dim drCli As DataRow() = _dtClientiPublic.Select("ID=" & dr.Item("ID_Cliente"))
                If drCli.Length > 0 Then
                    dr.Item("Cliente") = drCli(0).Item("Cognome") & " " & drCli(0).Item("Nome")
                End If
            Next
        Else
            ' Here the row keeps its own Versato and only children add to it, and Prenotazioni
            ' payments are not excluded. Example: Versato 20 and Saldo 80 with a child paying 30
            ' give 50 and 50.
            For Each dr As DataRow In dtST.Rows
                For Each drA As DataRow In dtAcquisti.Rows
                    If dr.Item("ID").ToString = drA.Item("idAcq").ToString Then
                        dr.Item("Versato") += drA.Item("Versato")
                        dr.Item("Saldo") -= drA.Item("Versato")
                    End If
                Next
                dr.Item("versatoBkp") = dr.Item("Versato")
                dr.Item("hide") = False
                dr.Item("dad") = False
                dr.Item("idPromo") = ""
                If IsNothing(_dtClientiPublic) Then
                    _dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
                End If
                Dim drCli As DataRow() = _dtClientiPublic.Select("ID=" & dr.Item("ID_Cliente"))
                If drCli.Length > 0 Then
                    dr.Item("Cliente") = drCli(0).Item("Cognome") & " " & drCli(0).Item("Nome")
                End If
            Next
        End If

        For Each dr As DataRow In dtST.Rows
            If IsNothing(_dtAppPublic) Then
                _dtAppPublic = New Appuntamento().AppuntamentiDT("")
            End If
            ' Only an appointment linked to this purchase whose idApp equals its own ID counts.
            ' With several matches the first is used, and with none the appointment columns stay
            ' empty.
            Dim drApp2 As DataRow() = _dtAppPublic.Select("ID_Acq=" & dr.Item("ID") & " and idApp=ID")
            If drApp2.Length = 0 Then
            Else ' modifia 2023


                ' idPromo 0 means no package and is stored as an empty string, which is the value
                ' the package pass tests for.
                If drApp2(0).Item("idPromo") = 0 Then
                    dr.Item("idPromo") = ""
                    dr.Item("idApp") = drApp2(0).Item("idApp")
                    dr.Item("Trattamento") = drApp2(0).Item("Trattamento")
                Else
                    dr.Item("idPromo") = drApp2(0).Item("idPromo")
                    dr.Item("idApp") = drApp2(0).Item("idApp")
                    dr.Item("Trattamento") = drApp2(0).Item("Trattamento")
                End If
                dr.Item("DataApp") = drApp2(0).Item("Data")
            End If
        Next

        '//SELEZIONE ACQUISTI DAL DATATABLE ACQUISTI E MODIFICA DEL DT FINO A OTTENERE UNA DT CON SOLO ACQUISTI SINGOLI(NO ACQUISTI CON IDPROMO) O UNITARI DEL PACCHETTO

        For Each dr As DataRow In dtST.Rows
            If dr.Item("Provvisorio") = False Then Continue For
            ' The first visible row of a package becomes its representative (dad), then hides
            ' sibling rows of the same client and idPromo. Because siblings must be neither hidden
            ' nor dad, a row is never hidden twice and a representative is never hidden.
            If dr.Item("idPromo") <> "" And dr.Item("hide") = False And dr.Item("dad") = False Then 'Se idPromo non è nullo e non è già stato nascosto
                dr.Item("dad") = True
                Dim dtOgg As DataTable = New Promo() With {.Centro = CentroUtente}.ProdottiCollegati(dr.Item("idPromo")) 'restituisce una Datatable con tutti i prodotti appartenenti al pacchetto
                For Each drO As DataRow In dtOgg.Rows 'Per ogni prodotto nel pacchetto
                    ' Only items not flagged as Prodotto are matched against the sibling's BLOG.
                    If drO.Item("Prodotto") = True Then Continue For 'se non è un blog 
                    ' The representative stands for one unit, so up to Qta - 1 siblings are hidden
                    ' per item. Qta 3 hides at most two rows, and Qta 1 or less runs no pass.
                    Dim lunghezza As Integer = drO.Item("Qta") - 1
                    For x As Integer = 1 To lunghezza 'da 1 a n-1 
                        For Each dra As DataRow In dtST.Rows
                            If dra.Item("ID_Cliente") <> dr.Item("ID_Cliente") Then Continue For
                            If dra.Item("Provvisorio") = False Then Continue For
                            If dra.Item("ID") = dr.Item("ID") Then Continue For
                            If dra.Item("idPromo") <> dr.Item("idPromo") Then Continue For
                            If dra.Item("hide") = True Then Continue For
                            If dra.Item("dad") = True Then Continue For
                            Dim acq As New Acquisto
                            ' Each candidate sibling costs one data call, and Rows(0) expects that
                            ' call to return at least one row.
                            Dim dtDato As DataTable = acq.ReturnDTAcquistiDatoAcq(dra.Item("ID")) 'Salva in una dt l'unica riga coincidente con l'ID della riga selezionata dalla dtPacchetto
                            Dim drDato As DataRow = dtDato.Rows(0) 'Salva in una row la riga restituita 
                            If drO.Item("ID_Oggetto") = drDato.Item("BLOG") Then
                                dra.Item("hide") = True
                                dra.Item("dad") = False
                                ' Exit For leaves only the sibling scan, so each pass of x hides
                                ' at most one row.
                                Exit For
                            End If
                        Next
                    Next
                Next
            End If
        Next
        ' ImmediataCheck was set at the top, so rows whose appointment falls after today are
        ' hidden. Rows without an appointment date stay.
        If ImmediataCheck.Checked Then
            For Each dr As DataRow In dtST.Rows
                If Not IsDBNull(dr.Item("DataApp")) Then
                    Dim DataApp As Date = dr.Item("DataApp")
                    If DataApp.Date > Today.Date Then
                        dr.Item("hide") = True
                    End If
                End If
            Next
        End If

        Dim dtVendite As DataTable = dtST.Clone


        For Each dr As DataRow In dtST.Rows

            If dr.Item("hide") = False Then
                dtVendite.ImportRow(dr)
            End If

        Next


        ' A copy is passed in, and the returned table replaces dtVendite before being published in
        ' dtVendite2.
        dtVendite = InserisciAcquistiNelDT(dtVendite.Copy)

        dtVendite2 = dtVendite


    End Sub

    ''' <summary>
    ''' One handler serves all three checkboxes and only clears the grid selection.
    ''' </summary>
    Private Sub NonSaldatiCheck_CheckedChanged() Handles SaldatiCheck.CheckedChanged, NonSaldatiCheck.CheckedChanged, ImmediataCheck.CheckedChanged
        DataGridView1.ClearSelection()
    End Sub


    ''' <summary>
    ''' The parameter has the same name as the form's DataGridView1 and shadows it, so every
    ''' reference here is to the grid passed in. A missing column throws, and the empty Catch then
    ''' skips the remaining formatting. Finally still clears the selection.
    ''' </summary>
    Private Sub formatta(ByRef datagridview1 As DataGridView)
        Try
            datagridview1.Columns("ID").Visible = False
            datagridview1.Columns("ID_Cliente").Visible = False
            datagridview1.Columns("Pagato").Visible = False
            datagridview1.Columns("Sconto").Visible = False
            datagridview1.Columns("Pagamento").Visible = False
            datagridview1.Columns("Note").Visible = False
            datagridview1.Columns("IVA").Visible = False
            datagridview1.Columns("Provvisorio").Visible = False
            datagridview1.Columns("idAcq").Visible = False
            datagridview1.Columns("Data").Visible = False
            datagridview1.Columns("idPromo").Visible = False
            datagridview1.Columns("hide").Visible = False
            datagridview1.Columns("dad").Visible = False
            datagridview1.Columns("idApp").Visible = False
            datagridview1.Columns("Trattamento").Visible = False
            datagridview1.Columns("DataApp").Visible = False
            datagridview1.Columns("Contenuto").Visible = False
            datagridview1.Columns("storno").Visible = False
            datagridview1.Columns("versatoBkp").Visible = False
            datagridview1.Columns("idBors").Visible = False
            ' The currency symbol is appended to the pattern, so 12.5 with SimboloValuta "€" shows
            ' as "12.50€".
            datagridview1.Columns("Totale").DefaultCellStyle.Format = "0.00" & SimboloValuta

            datagridview1.Columns("Versato").DefaultCellStyle.Format = "0.00" & SimboloValuta
            datagridview1.Columns("versatoBkp").DefaultCellStyle.Format = "0.00" & SimboloValuta

            datagridview1.Columns("Saldo").DefaultCellStyle.Format = "0.00" & SimboloValuta


            datagridview1.Columns("Data").DefaultCellStyle.Format = "d"
            datagridview1.Columns("Acquisto").DisplayIndex = 2
            datagridview1.Columns("Acquisto").FillWeight = 80
            datagridview1.Columns("Data").FillWeight = 50
            datagridview1.Columns("Totale").FillWeight = 50
            datagridview1.Columns("Versato").FillWeight = 50
            datagridview1.Columns("Saldo").FillWeight = 50
            datagridview1.Columns("Cliente").FillWeight = 60

            Dim dataP = My.Resources.situazionevendite_07 '"Data pagamento"
            Dim acqu = My.Resources.situazionevendite_08 ' "Acquisto"
            Dim tot = My.Resources.situazionevendite_09 '"Prezzo base"
            Dim vers = My.Resources.situazionevendite_10 '"Versato"
            Dim sal = My.Resources.situazionevendite_11 '"Saldo"

            datagridview1.Columns("Data").HeaderText = dataP
            datagridview1.Columns("Acquisto").HeaderText = acqu
            datagridview1.Columns("Totale").HeaderText = tot
            datagridview1.Columns("Versato").HeaderText = vers
            datagridview1.Columns("Saldo").HeaderText = sal

            ' The empty-grid warning label is driven only by the grid named DataGridView3.
            If datagridview1.Name = "DataGridView3" Then
                If datagridview1.RowCount = 0 Then

                    AvvisoIncLabel.Visible = True
                Else
                    AvvisoIncLabel.Visible = False
                End If


            End If


            datagridview1.Columns("Acquisto").DefaultCellStyle.WrapMode = DataGridViewTriState.True

            For Each dgvrow As DataGridViewRow In datagridview1.Rows

                ' Rows with a positive balance take DaPagareText's background colour as the unpaid
                ' marker. Other rows keep their current colour.
                If dgvrow.Cells("Saldo").Value > 0 Then
                    dgvrow.DefaultCellStyle.BackColor = Me.DaPagareText.BackColor
                End If
                If LockPremium.moduloBorsellinoX Then
                    ' The formatted payment text is compared case-insensitively, and a match sets
                    ' the row's Versato cell to 0.
                    If dgvrow.Cells("Pagamento").FormattedValue = "Borsellino virtuale" Then
                        dgvrow.Cells("Versato").Value = 0
                    End If
                End If
            Next
        Catch ex As Exception

        Finally
            datagridview1.ClearSelection()
        End Try
    End Sub
    ''' <summary>
    ''' After each sort of DataGridView1, only the unpaid highlight is reapplied; the Borsellino
    ''' change and the other formatting from formatta are not redone.
    ''' </summary>
    Sub datagridviewSorting() Handles DataGridView1.Sorted
        For Each dgvrow As DataGridViewRow In DataGridView1.Rows

            If dgvrow.Cells("Saldo").Value > 0 Then
                dgvrow.DefaultCellStyle.BackColor = Me.DaPagareText.BackColor
            End If

        Next
    End Sub

    Private Sub stopWorker() Handles Me.FormClosing
        ' CancelAsync only sets CancellationPending for the workers to observe, and closing does
        ' not wait for them. It throws InvalidOperationException if a worker's
        ' WorkerSupportsCancellation is false.
        BackgroundWorker1.CancelAsync()
        BackgroundWorker2.CancelAsync()
    End Sub

End Class
