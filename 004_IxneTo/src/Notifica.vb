' Builds and shows the list of today's clients who still owe money, loading the data off the UI
' thread. When the form is shown, a BackgroundWorker runs CaricaNotificheInDT. That method takes
' the unpaid clients returned by ControllaClientiDaNotificare24H, totals each one's outstanding
' balance from the shared purchase cache in dtPublic, and fills _dtDaRestituire.
' RunWorkerCompleted then binds that table to the grid as a single link column, and clicking a
' link opens the client's sales situation. The ControllaClientiDaNotificare functions and
' loadClientiNotifica2 share one pattern: fill the dtPublic caches lazily, walk the appointments,
' and add each client at most once by scanning the output rows. Option Compare Text makes every
' string = comparison in this file case-insensitive.
Option Compare Text

Imports System.ComponentModel

Public Class Notifica
    ''' <summary>
    ''' Result table, filled by CaricaNotificheInDT on the worker thread and read in
    ''' RunWorkerCompleted only after the worker finishes; loadClientiNotifica2 replaces it with a
    ''' table of different columns.
    ''' </summary>
    Private _dtDaRestituire As DataTable
    ''' <summary>
    ''' Runs on every Shown. Clearing the columns first drops the link column added by a previous
    ''' run, and RunWorkerAsync throws if the worker is still busy.
    ''' </summary>
    Public Sub CaricaNotifiche() Handles Me.Shown
        DataGridView1.Columns.Clear()
        ProgressBar1.Visible = True
        BackgroundWorker1.RunWorkerAsync()

    End Sub
    ''' <summary>
    ''' Runs inside DoWork, so it touches no controls and only builds _dtDaRestituire for the
    ''' completion handler to bind.
    ''' </summary>
    Public Sub CaricaNotificheInDT()
        ' False asks for clients with unpaid non-provisional purchases. The 24H variant keeps
        ' appointments earlier today instead of dropping them.
        Dim tt = ControllaClientiDaNotificare24H(False)
        ' Each shared cache is loaded only while it is still Nothing; after that the copy already
        ' in dtPublic is reused, and nothing here reloads it.
        If IsNothing(dtPublic._dtClientiPublic) Then
            Dim Cliente As New Cliente
            Cliente.Centro = ModuloAccesso.CentroUtente
            dtPublic._dtClientiPublic = Cliente.RestituisciDTconEliminati("main")
        End If
        Dim dtCl = dtPublic._dtClientiPublic

        If IsNothing(dtPublic._dtAppPublic) Then
            Dim IstanzaApp As New Appuntamento
            dtPublic._dtAppPublic = IstanzaApp.AppuntamentiDT("")
        End If
        Dim dtApp As DataTable = dtPublic._dtAppPublic

        If IsNothing(dtPublic._DtAcquistiPublic) Then
            Dim IstanzaAcquisto As New Acquisto
            dtPublic._DtAcquistiPublic = IstanzaAcquisto.ReturnDTTot("main")
        End If
        Dim dtAcq As DataTable = dtPublic._DtAcquistiPublic

        If IsNothing(dtPublic._DtAcqPublic) Then
            Dim Istanza As New Acq
            dtPublic._DtAcqPublic = Istanza.ReturnDTTot("")
        End If
        Dim dtAcl = dtPublic._DtAcqPublic

        ' Columns added without a type hold strings, so for example Provvisorio is stored as
        ' "True" or "False".
        _dtDaRestituire = New DataTable
        _dtDaRestituire.Columns.Add("ID")
        _dtDaRestituire.Columns.Add("Cliente")
        _dtDaRestituire.Columns.Add("Orario")
        _dtDaRestituire.Columns.Add("Provvisorio")
        _dtDaRestituire.Columns.Add("Trattamento")
        _dtDaRestituire.Columns.Add("DataApp")
        _dtDaRestituire.Columns.Add("IDVendita")
        _dtDaRestituire.Columns.Add("IDApp")
        _dtDaRestituire.Columns.Add("Data")
        _dtDaRestituire.Columns.Add("OrarioP")

        For Each r As DataRow In tt.Rows

            Dim InstCliente As Cliente
            Dim IDPadre As Integer = 0
            Dim TotaleDaSaldare As Decimal = 0
            Dim Provvisorio As Boolean = False
            Dim DataApp As Date = Nothing
            Dim DataApp1 As Date = Nothing
            Dim IDVendita As Integer = 0
            Dim IDApp As Integer = 0
            Dim OraPresentazione As Integer = 0
            Dim minPresentazione As String = "00"

            TotaleDaSaldare = 0
            Provvisorio = False
            ' Parent rows only: non-deleted, non-provisional purchases of this client that are not
            ' linked to another row through idAcq. r(0) is the client ID, inserted unquoted.
            Dim tAcl As DataRow() = dtAcl.Select("DEL='" & False & "' AND ID_Cliente=" & r(0) & " AND Provvisorio ='" & False & "' AND (idAcq IS NULL or idAcq='') ")
            ' The rows are copied into a separate table, so the Versato/Saldo adjustments below
            ' change only these copies and not the shared cache.
            Dim Appsel As New DataTable

            For Each c As DataColumn In dtAcl.Columns
                Appsel.Columns.Add(c.ColumnName, c.DataType)
            Next
            For Each y As DataRow In tAcl
                Appsel.ImportRow(y)
            Next
            ' Every non-deleted row of the client, provisional or not, is a candidate child that
            ' may point to a parent through idAcq.
            Dim tPag As DataRow() = dtAcl.Select("DEL='" & False & "' AND ID_Cliente=" & r(0))
            For Each rr As DataRow In Appsel.Rows
                For Each row As DataRow In tPag


                    ' Each child's Versato is added to its parent and taken off the parent's
                    ' Saldo. Example: a parent with Saldo 100 and two children with Versato 30 and
                    ' 20 ends with Versato raised by 50 and Saldo 50.
                    If rr("ID").ToString = row("idAcq").ToString Then
                        rr("Versato") += row("Versato")
                        rr("Saldo") -= row("Versato")
                    End If
                Next
            Next
            ' The amount due is the sum of the adjusted Saldo values over the parent rows; with no
            ' parent rows it stays 0.
            For Each row As DataRow In Appsel.Rows
                TotaleDaSaldare += row("Saldo")
                ' For a provisional parent, the client's provisional appointment whose ID_Acq
                ' equals the parent ID supplies the appointment ID, dates and presentation time;
                ' if several match, the last one wins.
                If row("Provvisorio") = True Then
                    Provvisorio = True
                    IDPadre = CInt(row("ID"))
                    Dim y As DataRow() = dtApp.Select("Provvisorio='" & True & "' AND Cliente=" & row("ID_Cliente"))
                    For Each rowe As DataRow In y
                        If rowe("Cliente") = row("ID_Cliente") And rowe("Provvisorio") = True And rowe("ID_Acq") = row("ID") Then

                            minPresentazione = Planner.BoolToMinInizio(rowe)
                            IDApp = CInt(rowe("ID"))
                            DataApp = rowe("DataPrenotazione")
                            DataApp1 = rowe("Data")
                            OraPresentazione = rowe("Ora")
                        End If
                    Next
                    ' If the client has no provisional appointment at all, the provisional flag
                    ' and the parent ID are reset.
                    If y.Count = 0 Then Provvisorio = False : IDPadre = 0
                End If
            Next



            'LINK CLIENTE
            InstCliente = New Cliente
            ' Client details are loaded from the ID in r(0), not from the cached client table.
            InstCliente.CaricaDati(r(0))


            If IDPadre <> 0 Then
                'Controllo se ho già dei blog
                Dim trow() As DataRow = dtAcq.Select("ID_Acq=" & IDPadre)
                ' IDVendita is taken from the BLOG column of the first purchase row whose ID_Acq
                ' is the provisional parent.
                IDVendita = CInt(trow(0)("BLOG"))
            End If

            ' The minute text shown after the hour is derived from the min1..min12 columns of the
            ' appointment row copied into tt.
            Dim MinInizio As String = Planner.BoolToMinInizio(r)
            Dim strDaSaldare As String = "Da saldare:"
            ' Only an exact neutral culture name matches (case-insensitively under Option Compare
            ' Text); any other culture, including a specific one such as en-US, keeps the Italian
            ' text.
            If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
                strDaSaldare = "To be paid:"
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
                strDaSaldare = "A pagar:"

            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
                strDaSaldare = "à payer:"
            ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
                strDaSaldare = "Gebührenpflichtig:"
            End If
            ' Values are matched to columns by position: IDVendita lands in Trattamento, IDPadre
            ' in IDVendita and DataApp1 in Data. Example label: Ora 9, minute "30", owing 45.5
            ' gives "09:30 - Cognome Nome ( Da saldare: symbol 45.50 )", with separators from the
            ' current culture.
            _dtDaRestituire.Rows.Add(InstCliente.ID, CInt(r("Ora")).ToString("00") & ":" & MinInizio & " - " & InstCliente.Cognome & " " & InstCliente.Nome & " ( " & strDaSaldare & " " & SimboloValuta & " " & FormatNumber(TotaleDaSaldare, 2) & " )", r("Ora") & MinInizio, Provvisorio, IDVendita, DataApp, IDPadre, IDApp, DataApp1, CStr(OraPresentazione) & minPresentazione)


        Next
        BackgroundWorker1.ReportProgress(100)

    End Sub
    ''' <summary>
    ''' True when the user's centre has at least one non-cancelled appointment today; both callers
    ''' then run the same query again to get the rows.
    ''' </summary>
    Friend Function PresenzaAppuntamenti() As Boolean
        Dim Output As Boolean

        Dim Istanza As New Appuntamento
        Dim dt As DataTable = Istanza.AppuntamentiGiornoNonAnnullati(Today, ModuloAccesso.CentroUtente.ID, 0, False)
        If dt.Rows.Count > 0 Then
            Output = True
        Else
            Output = False
        End If


        Return Output
    End Function
    ''' <summary>
    ''' Collects, once per client, today's still-upcoming non-cancelled appointments of clients with
    ''' an unpaid purchase of the requested kind. Provisional or not is chosen by the flag, and name
    ''' and phone come from the client cache.
    ''' </summary>
    Friend Function ControllaClientiDaNotificare(Provvisorio As Boolean) As DataTable
        Dim dtOutput As New DataTable
        dtOutput.Columns.Add("ID_Cliente")
        dtOutput.Columns.Add("Ora")
        dtOutput.Columns.Add("min1")
        dtOutput.Columns.Add("min2")
        dtOutput.Columns.Add("min3")
        dtOutput.Columns.Add("min4")
        dtOutput.Columns.Add("min5")
        dtOutput.Columns.Add("min6")
        dtOutput.Columns.Add("min7")
        dtOutput.Columns.Add("min8")
        dtOutput.Columns.Add("min9")
        dtOutput.Columns.Add("min10")
        dtOutput.Columns.Add("min11")
        dtOutput.Columns.Add("min12")
        dtOutput.Columns.Add("DataApp")
        dtOutput.Columns.Add("Nome")
        dtOutput.Columns.Add("Telefono")

        'Se non ci sono clienti non provvisori non deve notificare nulla
        If PresenzaAppuntamenti() = True Then
            Dim Istanza As New Appuntamento
            Dim dt1 As DataTable = Istanza.AppuntamentiGiornoNonAnnullati(Today, ModuloAccesso.CentroUtente.ID, 0, False)
            ' Past rows are gathered first and removed after the loop, because removing rows from
            ' dt1.Rows while enumerating it would break the For Each.
            Dim dtAp1 As New Microsoft.VisualBasic.Collection
            For Each row As DataRow In dt1.Rows
                Dim Min As Integer = Planner.BoolToMinInizio(row)
                ' Example: Ora 9 with minute 30 gives today at 09:30; if it is already 10:00, that
                ' appointment is removed.
                Dim DataApp As New Date(Today.Year, Today.Month, Today.Day, row("Ora"), Min, 0)

                If DataApp < Now Then
                    dtAp1.Add(row)
                End If
            Next
            For Each rrr As DataRow In dtAp1
                dt1.Rows.Remove(rrr)
            Next

            For Each row As DataRow In dt1.Rows
                Dim dtc As DataTable
                If Provvisorio = False Then
                    dtc = New Acq().ReturnDTClienteNonProvvisorio(row("Cliente"))
                Else
                    dtc = New Acq().ReturnDTClienteProvvisorio(row("Cliente"))
                End If
                For Each rowdtc As DataRow In dtc.Rows
                    ' Only unpaid purchases count; a client whose purchases are all paid is never
                    ' added.
                    If rowdtc("Pagato") = False Then


                        Dim FlagPresenza As Boolean = False
                        ' A linear scan of the first column keeps each client once, so the
                        ' client's first remaining appointment in dt1 order is the one recorded.
                        For Each rowoutput As DataRow In dtOutput.Rows
                            If CStr(rowoutput(0)) = CStr(rowdtc("ID_Cliente")) Then
                                FlagPresenza = True
                                Exit For
                            End If
                        Next


                        If FlagPresenza = False Then
                            Dim InstCliente As New Cliente


                            If IsNothing(dtPublic._dtClientiPublic) Then
                                Dim Cliente As New Cliente
                                Cliente.Centro = ModuloAccesso.CentroUtente
                                dtPublic._dtClientiPublic = Cliente.RestituisciDTconEliminati("main")
                            End If
                            Dim ClientePublic As DataTable = dtPublic._dtClientiPublic
                            ' A client missing from the cache is still added, with the name and
                            ' phone of an unloaded Cliente.
                            Dim rowselcliente() As DataRow = ClientePublic.Select("ID=" & rowdtc("ID_Cliente"))
                            If rowselcliente.Length > 0 Then
                                InstCliente.CaricaDati(rowselcliente(0))
                            End If
                            ' The name is written Nome then Cognome here, the reverse of the order
                            ' in the grid label.
                            dtOutput.Rows.Add(rowdtc("ID_Cliente"), row("Ora"), row("min1"), row("min2"), row("min3"), row("min4"), row("min5"), row("min6"), row("min7"), row("min8"), row("min9"), row("min10"), row("min11"), row("min12"), row("DataPrenotazione"), InstCliente.Nome & " " & InstCliente.Cognome, InstCliente.Telefono)
                        End If
                    End If
                Next

            Next

        End If
        Return dtOutput
    End Function

    ''' <summary>
    ''' No return type is declared and dtOutput is typed Object, so the calls on it are late-bound
    ''' and the caller receives an Object; loadClientiNotifica2 assigns it to a DataTable.
    ''' </summary>
    Friend Function ControllaClientiDaNotificareProvvisori()

        Dim dtOutput As Object = New DataTable
        dtOutput.Columns.Add("ID_Cliente")
        dtOutput.Columns.Add("Ora")
        dtOutput.Columns.Add("min1")
        dtOutput.Columns.Add("min2")
        dtOutput.Columns.Add("min3")
        dtOutput.Columns.Add("min4")
        dtOutput.Columns.Add("min5")
        dtOutput.Columns.Add("min6")
        dtOutput.Columns.Add("min7")
        dtOutput.Columns.Add("min8")
        dtOutput.Columns.Add("min9")
        dtOutput.Columns.Add("min10")
        dtOutput.Columns.Add("min11")
        dtOutput.Columns.Add("min12")
        dtOutput.Columns.Add("DataApp")
        dtOutput.Columns.Add("Nome")
        dtOutput.Columns.Add("Telefono")
        Dim Istanza As New Appuntamento
        Dim dtAppProvvisori As DataTable = Istanza.AppuntamentiMinoriUgualiGiornoNonAnnullatiEProv(Today, ModuloAccesso.CentroUtente.ID)

        For Each rowdtc0 As DataRow In dtAppProvvisori.Rows
            Dim Min As Integer = Planner.BoolToMinInizio(rowdtc0)
        Next


        If IsNothing(dtPublic._DtAcqPublic) Then
            Dim Istanza0 As New Acq
            dtPublic._DtAcqPublic = Istanza0.ReturnDTTot("")
        End If
        Dim dtAcl = dtPublic._DtAcqPublic
        For Each rowapp As DataRow In dtAppProvvisori.Rows

            If IsNothing(dtPublic._dtClientiPublic) Then
                Dim Cliente As New Cliente
                Cliente.Centro = ModuloAccesso.CentroUtente
                dtPublic._dtClientiPublic = Cliente.RestituisciDTconEliminati("main")
            End If


            ' Clients flagged DEL in the cache are skipped, while a client not found in the cache
            ' is still processed.
            Dim rowselcliente() As DataRow = dtPublic._dtClientiPublic.Select("ID='" & rowapp("Cliente") & "'")
            If rowselcliente.Length > 0 Then
                If rowselcliente(0)("DEL") = True Then
                    Continue For
                End If

            End If
            ' Only non-deleted provisional purchases of this client are considered, read from the
            ' shared cache rather than queried per appointment.
            Dim tAcl As DataRow() = dtAcl.Select("DEL='" & False & "' AND ID_Cliente='" & rowapp("Cliente") & "' AND Provvisorio ='" & True & "'")

            For Each row As DataRow In tAcl
                If row("Pagato") = False Then

                    Dim FlagPresenza As Boolean = False
                    ' Same once-per-client rule: the first appointment that brings an unpaid
                    ' provisional purchase decides the row.
                    For Each rowoutput As DataRow In dtOutput.Rows
                        If CStr(rowoutput(0)) = CStr(row("ID_Cliente")) Then
                            FlagPresenza = True
                            Exit For
                        End If
                    Next


                    If FlagPresenza = False Then
                        Dim InstCliente As New Cliente

                        If IsNothing(dtPublic._dtClientiPublic) Then
                            Dim Cliente As New Cliente
                            Cliente.Centro = ModuloAccesso.CentroUtente
                            dtPublic._dtClientiPublic = Cliente.RestituisciDTconEliminati("main")
                        End If

                        Dim xxx As DataRow() = dtPublic._dtClientiPublic.Select("ID='" & row("ID_Cliente") & "'")
                        If xxx.Length > 0 Then
                            InstCliente.CaricaDati(xxx(0))

                        End If
                        ' Values are passed as an array and follow the column order declared
                        ' above.
                        dtOutput.Rows.Add({row("ID_Cliente"), rowapp("Ora"), rowapp("min1"), rowapp("min2"), rowapp("min3"), rowapp("min4"), rowapp("min5"), rowapp("min6"), rowapp("min7"), rowapp("min8"), rowapp("min9"), rowapp("min10"), rowapp("min11"), rowapp("min12"), rowapp("DataPrenotazione"), InstCliente.Nome & " " & InstCliente.Cognome, InstCliente.Telefono})
                    End If
                End If
            Next
        Next

        Return dtOutput

    End Function
    ''' <summary>
    ''' Works like ControllaClientiDaNotificare but keeps appointments earlier today, so every
    ''' non-cancelled appointment of today can bring in its client.
    ''' </summary>
    Friend Function ControllaClientiDaNotificare24H(Provvisorio As Boolean) As DataTable
        Dim dtOutput As New DataTable
        dtOutput.Columns.Add("ID_Cliente")
        dtOutput.Columns.Add("Ora")
        dtOutput.Columns.Add("min1")
        dtOutput.Columns.Add("min2")
        dtOutput.Columns.Add("min3")
        dtOutput.Columns.Add("min4")
        dtOutput.Columns.Add("min5")
        dtOutput.Columns.Add("min6")
        dtOutput.Columns.Add("min7")
        dtOutput.Columns.Add("min8")
        dtOutput.Columns.Add("min9")
        dtOutput.Columns.Add("min10")
        dtOutput.Columns.Add("min11")
        dtOutput.Columns.Add("min12")
        dtOutput.Columns.Add("DataApp")
        dtOutput.Columns.Add("Nome")
        dtOutput.Columns.Add("Telefono")

        'Se non ci sono clienti non provvisori non deve notificare nulla
        If PresenzaAppuntamenti() = True Then
            Dim Istanza As New Appuntamento
            Dim dt1 As DataTable = Istanza.AppuntamentiGiornoNonAnnullati(Today, ModuloAccesso.CentroUtente.ID, 0, False)
            For Each row As DataRow In dt1.Rows
                Dim Min As Integer = Planner.BoolToMinInizio(row)
                Dim DataApp As New Date(Today.Year, Today.Month, Today.Day, row("Ora"), Min, 0)

            Next


            For Each row As DataRow In dt1.Rows
                Dim dtc As DataTable
                If Provvisorio = False Then
                    dtc = New Acq().ReturnDTClienteNonProvvisorio(row("Cliente"))
                Else
                    dtc = New Acq().ReturnDTClienteProvvisorio(row("Cliente"))
                End If
                For Each rowdtc As DataRow In dtc.Rows
                    If rowdtc("Pagato") = False Then


                        Dim FlagPresenza As Boolean = False
                        ' The client is added once, with the first appointment in dt1 that has an
                        ' unpaid purchase.
                        For Each rowoutput As DataRow In dtOutput.Rows
                            If CStr(rowoutput(0)) = CStr(rowdtc("ID_Cliente")) Then
                                FlagPresenza = True
                                Exit For
                            End If
                        Next


                        If FlagPresenza = False Then
                            Dim InstCliente As New Cliente


                            If IsNothing(dtPublic._dtClientiPublic) Then
                                Dim Cliente As New Cliente
                                Cliente.Centro = ModuloAccesso.CentroUtente
                                dtPublic._dtClientiPublic = Cliente.RestituisciDTconEliminati("main")
                            End If
                            Dim ClientePublic As DataTable = dtPublic._dtClientiPublic
                            Dim rowselcliente() As DataRow = ClientePublic.Select("ID=" & rowdtc("ID_Cliente"))
                            If rowselcliente.Length > 0 Then
                                InstCliente.CaricaDati(rowselcliente(0))
                            End If
                            dtOutput.Rows.Add(rowdtc("ID_Cliente"), row("Ora"), row("min1"), row("min2"), row("min3"), row("min4"), row("min5"), row("min6"), row("min7"), row("min8"), row("min9"), row("min10"), row("min11"), row("min12"), row("DataPrenotazione"), InstCliente.Nome & " " & InstCliente.Cognome, InstCliente.Telefono)
                        End If
                    End If
                Next

            Next

        End If
        Return dtOutput
    End Function
    ''' <summary>
    ''' Bound to CellContentClick, so it fires when the link text is clicked; column 0 holds the
    ''' client ID.
    ''' </summary>
    Private Sub dataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        SituazioneVendite._ClienteCaricato = New Cliente With {.ID = DataGridView1.Item(0, e.RowIndex).Value}
        SituazioneVendite._ClienteCaricato.CaricaDati(DataGridView1.Item(0, e.RowIndex).Value)
        SituazioneVendite.clSel = False
        ' Provvisorio holds the string "True" or "False", which VB converts for this comparison;
        ' for provisional clients nothing is opened.
        If DataGridView1.Item("Provvisorio", e.RowIndex).Value = False Then


            ' The sales form is opened first, then searched by surname and filled with sales, and
            ' finally the DataGridView2 row whose ID equals the client ID is selected.
            ApriForm(SituazioneVendite, Home)

            SituazioneVendite.RicercaRadio.Checked = True
            SituazioneVendite.NomeText.Text = SituazioneVendite._ClienteCaricato.Cognome
            SituazioneVendite.search()
            SituazioneVendite.VisualizzaVendite(0, 0, False, 0)
            For Each row As DataGridViewRow In SituazioneVendite.DataGridView2.Rows

                If row.Cells("ID").Value = DataGridView1.Item(0, e.RowIndex).Value Then
                    row.Selected = True
                    Exit For
                End If
            Next
        End If
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        CaricaNotificheInDT()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' On failure the grid stays empty and the form remains open, showing only the message.
        If e.Error IsNot Nothing Then
            ProgressBar1.Visible = False
            MessageBox.Show(e.Error.Message)
            Exit Sub
        End If
        DataGridView1.SuspendLayout()
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = _dtDaRestituire
        ' Every bound column is hidden, so the only visible column is the unbound link column
        ' added next, whose text is copied from column 1, the composed Cliente label.
        For Each column As DataGridViewColumn In DataGridView1.Columns
            column.Visible = False
        Next
        Dim linkColumnAbsent As New DataGridViewLinkColumn() With {.Name = "link", .HeaderText = ""}
        DataGridView1.Columns.Add(linkColumnAbsent)


        For Each row As DataGridViewRow In DataGridView1.Rows
            DataGridView1("link", row.Index).Value = DataGridView1(1, row.Index).Value
        Next
        DataGridView1.ResumeLayout()
        ' The $$$ placeholder is replaced only on the first run, since later runs no longer find
        ' it.
        Label1.Text = Label1.Text.Replace("$$$", Today.ToShortDateString)
        ' With nothing to show, the form closes itself.
        If DataGridView1.RowCount = 0 Then Me.Close()
        ProgressBar1.Visible = False
    End Sub

    ''' <summary>
    ''' Builds a table with one row per client (ID, full name, phone, surname, name). It covers
    ''' clients from ControllaClientiDaNotificareProvvisori whose linked provisional appointment is
    ''' dated today or earlier, overwrites _dtDaRestituire and returns it.
    ''' </summary>
    Friend Function loadClientiNotifica2() As DataTable

        Dim dtApprov As DataTable = ControllaClientiDaNotificareProvvisori()
        If IsNothing(dtPublic._dtClientiPublic) Then
            Dim Cliente As New Cliente
            Cliente.Centro = ModuloAccesso.CentroUtente
            dtPublic._dtClientiPublic = Cliente.RestituisciDTconEliminati("main")
        End If
        Dim dtCl = dtPublic._dtClientiPublic

        If IsNothing(dtPublic._dtAppPublic) Then
            Dim IstanzaApp As New Appuntamento
            dtPublic._dtAppPublic = IstanzaApp.AppuntamentiDT("")
        End If
        Dim dtApp As DataTable = dtPublic._dtAppPublic

        If IsNothing(dtPublic._DtAcquistiPublic) Then
            Dim IstanzaAcquisto As New Acquisto
            dtPublic._DtAcquistiPublic = IstanzaAcquisto.ReturnDTTot("main")
        End If
        Dim dtAcq As DataTable = dtPublic._DtAcquistiPublic

        If IsNothing(dtPublic._DtAcqPublic) Then
            Dim Istanza As New Acq
            dtPublic._DtAcqPublic = Istanza.ReturnDTTot("")
        End If
        Dim dtAcl = dtPublic._DtAcqPublic

        _dtDaRestituire = New DataTable
        _dtDaRestituire.Columns.Add("ID")
        _dtDaRestituire.Columns.Add("Cliente")
        _dtDaRestituire.Columns.Add("Telefono")
        _dtDaRestituire.Columns.Add("Cognome")
        _dtDaRestituire.Columns.Add("Nome")

        For Each r As DataRow In dtApprov.Rows

            Dim InstCliente As Cliente
            Dim TotaleDaSaldare As Decimal = 0
            Dim Saldato As Boolean = True


            ' Filter without quotes, for example DEL=False AND ID_Cliente=5 AND Provvisorio =True,
            ' applied to the shared purchase cache.
            Dim tAcl As DataRow() = dtAcl.Select("DEL=" & False & " AND ID_Cliente=" & r(0) & " AND Provvisorio =" & True & " ")
            Dim IDPadre As Integer = 0
            Dim IDApp As Integer = 0
            Dim DataApp As Date = Nothing
            Dim Blog As Integer = 0
            For Each rowappp As DataRow In tAcl
                TotaleDaSaldare = rowappp("Saldo")
                IDPadre = CInt(rowappp("ID"))
                Dim y As DataRow() = dtApp.Select("Provvisorio='" & True & "' AND Cliente=" & rowappp("ID_Cliente"))
                For Each rowe As DataRow In y
                    ' Only the appointment whose idApp equals its own ID and whose ID_Acq points
                    ' at this purchase is taken. IDApp and DataApp live outside the purchase loop,
                    ' so a value found for one purchase carries over to the next.
                    If rowe("Cliente") = rowappp("ID_Cliente") And rowe("Provvisorio") = True And rowe("ID_Acq") = rowappp("ID") And rowe("idApp") = rowe("ID") Then
                        IDApp = CInt(rowe("ID"))
                        DataApp = rowe("Data")

                    End If
                Next

                'LINK CLIENTE
                InstCliente = New Cliente
                Dim row1 As DataRow() = dtCl.Select("ID=" & r(0))
                If row1.Length > 0 Then InstCliente.CaricaDati(row1(0))

                Dim flagAd As Boolean = False
                ' DateDiff counts days from today to DataApp: yesterday gives -1 and today 0, both
                ' accepted, while tomorrow gives 1 and is skipped. IDApp > 0 excludes purchases
                ' where no matching appointment was found.
                If DateDiff(DateInterval.Day, Today, DataApp) <= 0 And IDApp > 0 Then
                    For Each r1 As DataRow In _dtDaRestituire.Rows
                        If r1("ID") = InstCliente.ID Then
                            flagAd = True
                            Exit For
                        End If
                    Next
                    If flagAd = False Then
                        _dtDaRestituire.Rows.Add(InstCliente.ID, InstCliente.Cognome & " " & InstCliente.Nome, InstCliente.Telefono, InstCliente.Cognome, InstCliente.Nome)

                    End If
                End If
            Next
        Next


        Return _dtDaRestituire
    End Function
    Private Sub Notifica2_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Maximizing is undone at once by restoring Normal, so the form never stays maximized.
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub
End Class
