' Builds the appointment and treatment history grid for one client. Each loader merges several
' sources into one 13-column DataTable: sold treatments, provisional appointments, gift
' appointments and, when the gift module is on, gifts received and given. It sorts the table
' through its DefaultView, binds it to the DataGridView it is given, adds the shared details
' button and calls FormattaDGV to hide helper columns and colour rows. The treatment and promo
' tables are loaded once per form, while the purchase, appointment and client tables are cached
' lazily in dtPublic and reused across calls. ClienteCaricato must be set before calling
' LoadAppuntamentiClienti or LoadAppuntamentiClientiAssociabili. Option Compare Text makes string
' comparisons with = case-insensitive, such as dataEffPren against the resource texts.
Option Compare Text
Public Class SituazioneCliente

    ''' <summary>
    ''' Client whose history is shown; its ID drives every query in LoadAppuntamentiClienti and
    ''' LoadAppuntamentiClientiAssociabili, while AppuntamentiAcquisto takes the client from the
    ''' purchase instead.
    ''' </summary>
    Friend ClienteCaricato As Cliente

    ''' <summary>
    ''' A single column instance is shared by all three loaders; each loader clears the grid's
    ''' columns before adding it again, so it appears once per load. DisplayIndex 0 keeps it as the
    ''' first visible column, and UseColumnTextForButtonValue shows the resource text on every row.
    ''' </summary>
    Dim DetailButton As New DataGridViewButtonColumn With {.Name = "Dettagli",
                                                            .Text = My.Resources.situazionecliente_01,
                                                            .UseColumnTextForButtonValue = True,
                                                            .FillWeight = 30,
                                                            .DisplayIndex = 0,
                                                            .HeaderText = ""}

    ''' <summary>
    ''' Treatments loaded once when the form is created; every loader maps a treatment ID to its
    ''' Nome, ID and Categoria here, so treatments added later are not seen by this instance.
    ''' </summary>
    Dim _dtTrattamenti As DataTable = New Trattamento().ReturnDTAll("main")
    ''' <summary>
    ''' Promos of the user's centre (first table of the returned DataSet), used only to append the
    ''' promo name to the Trattamento text of rows with a positive ID_Promo.
    ''' </summary>
    Dim _dtPromo As DataTable = New Promo With {.Centro = CentroUtente}.VisualizzaPromoInDS("main").Tables(0)

    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

    End Sub

    Sub FormattaDGV(DataGridView1 As DataGridView)

        Try

            With DataGridView1

                .Columns("ID_Promo").Visible = False
                .Columns("DataApp").Visible = False
                .Columns("ID_Acq").Visible = False
                .Columns("idApp").Visible = False
                .Columns("ID_AcqTr").Visible = False
                .Columns("sortDate").Visible = False
                .Columns("idTr").Visible = False
                .Columns("sort").Visible = False
                .Columns("catTratt").Visible = False

                ' The leading space in the header text is part of the displayed title.
                .Columns("EffPren").HeaderText = " " & My.Resources.situazionecliente_02
                .Columns("Trattamento").HeaderText = My.Resources.situazionecliente_03
                .Columns("DataVendita").HeaderText = My.Resources.situazionecliente_04

                .Columns("EffPren").FillWeight = 65
                .Columns("DataVendita").FillWeight = 35
                ' DisplayIndex 1 puts the sale date right after the details button, which holds
                ' index 0.
                .Columns("DataVendita").DisplayIndex = 1
                .Columns("note").FillWeight = 60
                .Columns("Trattamento").FillWeight = 70

                Dim drr As DataGridViewRow

                ' Colour depends only on how the EffPren text starts: _05 (set for appointments
                ' already past) takes EffettuatiPanel's colour, _06 (future appointments) takes
                ' PrenotatiPanel's, and anything else, such as the _10 text for treatments without
                ' an appointment, takes DisponibiliPanel's. The panels act as a legend, so
                ' changing a panel colour changes the matching rows.
                For Each drr In .Rows
                    If drr.Cells("EffPren").Value.ToString.StartsWith(My.Resources.situazionecliente_05) Then

                        drr.DefaultCellStyle.BackColor = EffettuatiPanel.BackColor

                    ElseIf drr.Cells("EffPren").Value.ToString.StartsWith(My.Resources.situazionecliente_06) Then

                        drr.DefaultCellStyle.BackColor = PrenotatiPanel.BackColor

                    Else

                        drr.DefaultCellStyle.BackColor = DisponibiliPanel.BackColor

                    End If

                Next


            End With

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Collects everything for ClienteCaricato, appends promo names, applies the treatment and
    ''' promo filters, then sorts and binds. filtroData is passed to the data methods and also drops
    ''' gifts older than eight months; filtroPrenotati, unless checkView is set, adds an SQL
    ''' fragment that excludes purchases paid as 'Prenotazioni'.
    ''' </summary>
    Friend Sub LoadAppuntamentiClienti(Dgv As DataGridView,
                                       Optional filtroData As Boolean = False,
                                       Optional filtroPrenotati As Boolean = False,
                                       Optional checkView As Boolean = False,
                                       Optional filtroCategoria As Integer = 0,
                                       Optional filtroTrattamento As Integer = 0,
                                       Optional filtroPromo As Integer = 0)

        ' While GiacenzaCliente.idAcq is positive the method returns at once and the grid keeps
        ' its previous content.
        If GiacenzaCliente.idAcq > 0 Then Exit Sub

        ' AppDT resolves an idApp to operator, note and booking time; the operator table includes
        ' deleted operators, so old appointments still show a name.
        Dim AppDT As DataTable = New Appuntamento().AppuntamentoCliente(ClienteCaricato.ID)
        Dim dtOperatrici As DataTable = New Utente().RestituisciDTOperatriciAncheEliminate
        Dim strfiltroPrenotati As String = ""

        ' The fragment is spliced into the queries of the three data methods below; checkView True
        ' disables it even when filtroPrenotati is True.
        If filtroPrenotati AndAlso Not checkView Then strfiltroPrenotati = " AND (Acq.Pagamento <> 'Prenotazioni') "

        Dgv.Columns.Clear()
        Dgv.SuspendLayout()
        Dgv.Columns.Clear()

        Dim dtFromAcqTratt As DataTable = New AcqTr().ReturnDtDatoCliente(ClienteCaricato.ID,
                                                                          False,
                                                                          filtroData,
                                                                          strfiltroPrenotati)

        Dim dtProvvisoriENonAnnullati As DataTable = New Appuntamento().AppuntamentiClienteProvvisoriENonHide(ClienteCaricato.ID, filtroData, strfiltroPrenotati)

        Dim dtAppRregalati As DataTable = New Appuntamento().AppuntamentiClienteRegalati(ClienteCaricato.ID, filtroData, strfiltroPrenotati)

        ' Rows.Add fills columns by position, so every Rows.Add in this class must pass values in
        ' this exact order, and r(0) below means Trattamento. The sort column holds 1 for no
        ' appointment, 2 for a future appointment and 3 for a past one.
        Dim dtApp As New DataTable

        With dtApp
            ' Columns without a type are strings, so Select filters and the view sort compare IDs
            ' as text; for example idTr "10" sorts before "9".
            .Columns.Add("Trattamento")
            .Columns.Add("EffPren")
            .Columns.Add("ID_Acq")
            .Columns.Add("idApp")
            .Columns.Add("ID_AcqTr")
            .Columns.Add("ID_Promo")
            ' Only the three date columns are typed DateTime; Nothing or DBNull.Value passed for
            ' them leaves the cell empty.
            .Columns.Add("DataApp", GetType(DateTime))
            .Columns.Add("DataVendita", GetType(DateTime))
            .Columns.Add("sortDate", GetType(DateTime))
            .Columns.Add("idTr")
            .Columns.Add("sort")
            .Columns.Add("catTratt")
            .Columns.Add("note")
        End With

        ' Each sold treatment row becomes one grid row, either with its appointment (idApp > 0) or
        ' as still available.
        For Each riga As DataRow In dtFromAcqTratt.Rows

            ' The lookup result is indexed at 0 without a length check, so the treatment must
            ' exist in _dtTrattamenti.
            Dim dtTratt As DataRow() = _dtTrattamenti.Select("ID='" & riga("idTr") & "'")

            Dim dtApps As DataRow() = AppDT.Select("ID='" & riga("idApp") & "'")

            ' Shared cache of all purchases, filled on first use; this method never reloads it
            ' once it is set.
            If IsNothing(dtPublic._DtAcqPublic) Then dtPublic._DtAcqPublic = New Acq().ReturnDTTot("")

            Dim dtAcq As DataRow() = dtPublic._DtAcqPublic.Select("ID='" & riga("ID_Acq") & "'")
            Dim dataVendita As Date
            ' If the purchase is missing, dataVendita keeps Date's default value (year 1), which
            ' then becomes both DataVendita and sortDate.
            If dtAcq.Length > 0 Then dataVendita = CType(dtAcq(0)("Data"), Date).Date

            If riga("idApp") > 0 Then

                ' The linked appointment is no longer among the client's appointments, so the link
                ' is treated as cancelled: the database row is reset to idApp '0' and the
                ' treatment is shown as available. Loading the grid therefore writes to the
                ' database.
                If dtApps.Length = 0 Then

                    'visualizza appuntamento annullato

                    'SETTA AppuntamentoID null su AcqTr
                    Dim SQLq As New SQLQuery

                    SQLq.EseguiNonQuery("update AcqTr SET idApp='0' WHERE ID='" & riga("ID") & "'")

                    ' Same shape as an available treatment: _10 text, idApp 0, no appointment
                    ' date, sort 1.
                    dtApp.Rows.Add(dtTratt(0)("Nome").ToString, My.Resources.situazionecliente_10, riga("ID_Acq"),
                                   0, riga("ID"), riga("idPr"), Nothing, dataVendita, dataVendita.Date, dtTratt(0)("ID"), 1,
                                   dtTratt(0)("Categoria"), String.Empty)
                    Continue For
                End If

                ' Start time is rebuilt from the appointment's day, its Ora hour and the minutes
                ' given by Planner.BoolToMinInizio; Ora 14 with 30 minutes gives 14:30 on that
                ' day.
                Dim minuti As Integer = Planner.BoolToMinInizio(dtApps(0))
                Dim dataApp As DateTime = dtApps(0)("Data")
                Dim datatimeAPP As New DateTime(dataApp.Year, dataApp.Month, dataApp.Day, dtApps(0)("Ora"), minuti, 0)

                Dim dataEffPren As String = My.Resources.situazionecliente_06

                ' Compared with the clock at load time, so a grid left open does not update labels
                ' or colours as appointments pass.
                If Now > datatimeAPP Then
                    dataEffPren = My.Resources.situazionecliente_05
                End If

                ' The status prefix must stay first in this text, because FormattaDGV colours rows
                ' by how EffPren starts.
                Dim dataString As String = dataEffPren & " " & My.Resources.situazionecliente_07 & " " & datatimeAPP.ToLongDateString & " " & My.Resources.situazionecliente_08 & " " & datatimeAPP.ToShortTimeString
                Dim strApp As String = String.Empty
                Dim strOper = ""

                Dim dtAP As DataRow() = AppDT.Select("ID='" & riga("idApp") & "'")

                If dtAP.Length > 0 Then
                    Dim oper As DataRow() = dtOperatrici.Select("ID='" & dtAP(0)("Operatrice") & "'")

                    If oper.Length > 0 Then strOper = " " & My.Resources.situazionecliente_09 & " " & oper(0)("Nome") & " " & oper(0)("Cognome")

                    strApp = " - App. prenotato il " & CDate(dtAP(0)("DataPrenotazione")).ToShortDateString & " alle " & CDate(dtAP(0)("DataPrenotazione")).ToShortTimeString
                End If

                ' Past appointments get 3 and future ones 2, matching the sort column's scheme.
                Dim sortnum As Integer = 3

                If dataEffPren = My.Resources.situazionecliente_06 Then sortnum = 2

                ' For sold treatments both DataVendita and sortDate are the sale day, so rows from
                ' the same sale group together in the view.
                dtApp.Rows.Add(dtTratt(0)("Nome").ToString, dataString & strOper & strApp, riga("ID_Acq"),
                               riga("idApp"), riga("ID"), riga("idPr"), datatimeAPP, dataVendita, dataVendita.Date,
                               dtTratt(0)("ID"), sortnum, dtTratt(0)("Categoria"), dtApps(0)("Note"))

            Else
                'visualizza prenotazione s.i.
                dtApp.Rows.Add(dtTratt(0)("Nome").ToString, My.Resources.situazionecliente_10, riga("ID_Acq"),
                               riga("idApp"), riga("ID"), riga("idPr"), Nothing, dataVendita, dataVendita.Date,
                               dtTratt(0)("ID"), 1, dtTratt(0)("Categoria"), String.Empty)
            End If

        Next

        ' Provisional appointments not tied to a sold treatment: the name gets suffix _11, the
        ' idApp column carries the appointment ID, ID_AcqTr is 0, DataVendita is empty and
        ' sortDate is the appointment day.
        For Each riga As DataRow In dtProvvisoriENonAnnullati.Rows

            Dim Dtr As DataRow() = _dtTrattamenti.Select("ID='" & riga("Trattamento") & "'")

            ' Appointments whose treatment is not in _dtTrattamenti are skipped.
            If Dtr.Length > 0 Then
                Dim minuti As Integer = Planner.BoolToMinInizio(riga)
                Dim dataApp As DateTime = riga("Data")
                Dim datatimeAPP As New DateTime(dataApp.Year, dataApp.Month, dataApp.Day, riga("Ora"), minuti, 0)
                Dim dataEffPren As String = My.Resources.situazionecliente_06

                If Now > datatimeAPP Then dataEffPren = My.Resources.situazionecliente_05


                Dim sortnum As Integer = 3

                If dataEffPren = My.Resources.situazionecliente_06 Then sortnum = 2

                Dim strOper = ""

                ' The operator, note and booking time are filled only when the appointment is in
                ' AppDT; otherwise they stay empty.
                Dim dtAP As DataRow() = AppDT.Select("ID='" & riga("idApp") & "'")
                Dim strNote As String = String.Empty
                Dim strApp As String = String.Empty

                If dtAP.Length > 0 Then
                    Dim oper As DataRow() = dtOperatrici.Select("ID='" & dtAP(0)("Operatrice") & "'")

                    If oper.Length > 0 Then strOper = " " & My.Resources.situazionecliente_09 & " " & oper(0)("Nome") & " " & oper(0)("Cognome")

                    strNote = dtAP(0)("Note")

                    strApp = " - App. prenotato il " & CDate(dtAP(0)("DataPrenotazione")).ToShortDateString & " alle " & CDate(dtAP(0)("DataPrenotazione")).ToShortTimeString
                End If

                dtApp.Rows.Add(Dtr(0)("Nome").ToString & " " & My.Resources.situazionecliente_11, dataEffPren & " " & My.Resources.situazionecliente_07 & " " & datatimeAPP.ToLongDateString & " " & My.Resources.situazionecliente_08 & " " & datatimeAPP.ToShortTimeString & strOper & strApp, riga("ID_Acq"), riga("ID"), 0, riga("idPromo"), datatimeAPP, DBNull.Value, datatimeAPP.Date, Dtr(0)("ID"), sortnum, Dtr(0)("Categoria"), strNote)
            End If

        Next

        ' This pass runs before the gift loops, so gift rows added below never get the promo
        ' suffix even if their idPromo is positive. Suffix _12 is always appended, and the promo
        ' name only when the promo is found.
        For Each r As DataRow In dtApp.Rows

            If r("ID_Promo") > 0 Then

                Dim drProm As DataRow() = _dtPromo.Select("ID='" & r("ID_Promo") & "'")
                r(0) &= " " & My.Resources.situazionecliente_12
                If drProm.Length > 0 Then r(0) &= ": " & drProm(0)("Nome")

            End If

        Next


        'CARICA GLI APPUNTAMENTI DA REGALO ID APJ OK ID_AcqTr NO
        For Each riga As DataRow In dtAppRregalati.Rows

            ' Gift appointments for this client: the name gets suffix _13, and the appointment is
            ' looked up by idApp when present, otherwise by the row's own ID.
            Dim Dtr As DataRow() = _dtTrattamenti.Select("ID='" & riga("Trattamento") & "'")

            If Dtr.Length > 0 Then
                Dim minuti As Integer = Planner.BoolToMinInizio(riga)
                Dim dataApp As DateTime = riga("Data")
                Dim datatimeAPP As New DateTime(dataApp.Year, dataApp.Month, dataApp.Day, riga("Ora"), minuti, 0)
                Dim dataEffPren As String = My.Resources.situazionecliente_06

                If Now > datatimeAPP Then dataEffPren = My.Resources.situazionecliente_05


                Dim sortnum As Integer = 3

                If dataEffPren = My.Resources.situazionecliente_06 Then sortnum = 2

                Dim strApp As String = ""
                Dim idAppRegalo As String = CStr(riga("ID"))
                Dim strNote As String = String.Empty

                ' A DBNull idApp keeps the row ID as the appointment key.
                If Not IsDBNull(riga("idApp")) Then idAppRegalo = CStr(riga("idApp"))

                Dim strAppPrenotato As String = String.Empty
                Dim dtAP As DataRow() = AppDT.Select("ID='" & idAppRegalo & "'")

                If dtAP.Length > 0 Then
                    Dim oper As DataRow() = dtOperatrici.Select("ID='" & dtAP(0)("Operatrice") & "'")

                    ' Here the operator name follows the literal " con " instead of the _09
                    ' resource used elsewhere.
                    If oper.Length > 0 Then strApp = " con " & oper(0)("Nome") & " " & oper(0)("Cognome")

                    strNote = dtAP(0)("Note")

                    strAppPrenotato = " - App. prenotato il " & CDate(dtAP(0)("DataPrenotazione")).ToShortDateString & " alle " & CDate(dtAP(0)("DataPrenotazione")).ToShortTimeString
                End If



                dtApp.Rows.Add(Dtr(0)("Nome").ToString & " " & My.Resources.situazionecliente_13 & " ", dataEffPren & " " & My.Resources.situazionecliente_07 & " " & datatimeAPP.ToLongDateString & " " & My.Resources.situazionecliente_08 & " " & datatimeAPP.ToShortTimeString & strApp & strAppPrenotato, riga("ID_Acq"), riga("ID"), 0, riga("idPromo"), datatimeAPP, DBNull.Value, datatimeAPP.Date, Dtr(0)("ID"), sortnum, Dtr(0)("Categoria"), strNote)
            End If

        Next

        ' Only with the gift module enabled, both gifts this client received and gifts this client
        ' gave are shown.
        If ModuloAccesso.LockPremium.moduloRegali Then
            'permette di visualizzare gli appuntamenti dei regalo sia nella direzione chi regala 
            ' e chi riceve i trattamenti nella situazione
            Dim dtRegalato As DataTable
            Dim dtRegala As DataTable

            dtRegalato = New regalo().returnDtCompletoClienteRiceve(ClienteCaricato.ID)

            dtRegala = New regalo().returnDtCompletoClienteRegala(ClienteCaricato.ID)

            'CARICA GLI APPUNTAMENTI DA REGALO ID APJ OK ID_AcqTr NO
            For Each riga As DataRow In dtRegalato.Rows

                'SE FILTRO DATA ESCI PER LE PROMO VECCHIE DI 8 MESI

                If filtroData Then
                    ' With filtroData, gifts dated before today minus eight months are skipped;
                    ' DateAdd clamps the day, so on the 31st with a 30-day target month the cutoff
                    ' is the 30th.
                    If CDate(riga("data")).Date < DateAdd(DateInterval.Month, -8, Today.Date) Then
                        Continue For
                    End If
                End If

                ' Gifts whose treatment is not in _dtTrattamenti are skipped.
                Dim Dtr As DataRow() = _dtTrattamenti.Select("ID='" & riga("tratt") & "'")

                If Dtr.Length > 0 Then

                    ' Positive idApp means the gift has been booked; otherwise the gift is shown
                    ' as available with its purchase date.
                    If riga("idApp") > 0 Then

                        Dim datatimeAPP As DateTime
                        Dim dataEffPren As String = My.Resources.situazionecliente_06
                        Dim strApp As String = ""
                        Dim sortnum As Integer = 3

                        ' Looks up the global appointment cache instead of AppDT, so the booked
                        ' appointment is found even when it is not among this client's own
                        ' appointments.
                        If IsNothing(dtPublic._dtAppPublic) Then _
                           dtPublic._dtAppPublic = New Appuntamento().AppuntamentiDT("")

                        Dim dtAP As DataRow() = dtPublic._dtAppPublic.Select("ID='" & riga("idApp") & "'")
                        Dim strCliente = ""
                        Dim strNote As String = String.Empty
                        Dim strAppPrenotato As String = String.Empty

                        ' When the appointment is missing, the row still appears, with error text
                        ' in place of the giver, datatimeAPP left at year 1, the _06 prefix and
                        ' sort 3.
                        If dtAP.Length = 0 Then
                            strCliente = "Errore nell'appuntamento"
                        Else


                            Dim minuti As Integer = Planner.BoolToMinInizio(dtAP(0))


                            Dim dataApp As DateTime = CDate(dtAP(0)("Data"))
                            datatimeAPP = New DateTime(dataApp.Year, dataApp.Month, dataApp.Day, dtAP(0)("Ora"), minuti, 0)


                            If Now > datatimeAPP Then
                                dataEffPren = My.Resources.situazionecliente_05
                            End If


                            If dataEffPren = My.Resources.situazionecliente_06 Then sortnum = 2
                            ' The gift appointment's own idApp links to the client's appointment
                            ' in AppDT, which supplies the operator, note and booking time.
                            Dim dtApps As DataRow() = AppDT.Select("ID='" & dtAP(0)("idApp") & "'")

                            If dtApps.Length > 0 Then
                                Dim oper As DataRow() = dtOperatrici.Select("ID='" & dtApps(0)("Operatrice") & "'")

                                If oper.Length > 0 Then strApp = " " & My.Resources.situazionecliente_09 & " " & oper(0)("Nome") & " " & oper(0)("Cognome")
                                strNote = dtApps(0)("Note")
                                strAppPrenotato = " - App. prenotato il " & CDate(dtApps(0)("DataPrenotazione")).ToShortDateString & " alle " & CDate(dtApps(0)("DataPrenotazione")).ToShortTimeString
                            End If


                            ' Client cache including deleted clients of the centre, used to name
                            ' the giver through idRegala.
                            If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")

                            Dim dtCliente As DataRow() = dtPublic._dtClientiPublic.Select("ID='" & riga("idRegala") & "'")

                            If dtCliente.Length > 0 Then strCliente = dtCliente(0)("Cognome") & " " & dtCliente(0)("Nome")

                        End If

                        ' Name gets _14, the giver and a closing parenthesis. ID_Promo is 0, so a
                        ' promo filter drops these rows. sortDate takes the full gift data
                        ' including its time, so same-day gifts order by time.
                        dtApp.Rows.Add(Dtr(0)("Nome").ToString & " " & My.Resources.situazionecliente_14 & " " & strCliente & ")", dataEffPren & " " & My.Resources.situazionecliente_07 & " " & datatimeAPP.ToLongDateString & " " & My.Resources.situazionecliente_08 & " " & datatimeAPP.ToShortTimeString & strApp & strAppPrenotato, riga("idAcq"), riga("ID"), 0, 0, datatimeAPP, CDate(riga("data")).Date, riga("data"), Dtr(0)("ID"), sortnum, Dtr(0)("Categoria"), strNote)

                    Else

                        'TROVA DATA DI VENDITA PER I REGALI PPT
                        If IsNothing(dtPublic._DtAcqPublic) Then dtPublic._DtAcqPublic = New Acq().ReturnDTTot("")

                        ' An unbooked gift is shown only if its purchase exists in the cache;
                        ' otherwise it is silently skipped.
                        Dim dtAcqREG As DataRow() = dtPublic._DtAcqPublic.Select("ID='" & riga("idAcq") & "'")

                        If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
                        Dim dtCliPPT As DataRow() = dtPublic._dtClientiPublic.Select("ID='" & riga("idRegala") & "'")
                        Dim cliPPTstring As String = ""

                        If dtCliPPT.Length > 0 Then cliPPTstring = dtCliPPT(0)("Cognome") & " " & dtCliPPT(0)("Nome")

                        If dtAcqREG.Length > 0 Then
                            Dim dataAcq As Date = dtAcqREG(0)("Data")
                            ' Only 12 values are passed, so the note column is left empty by
                            ' Rows.Add.
                            dtApp.Rows.Add(Dtr(0)("Nome").ToString & " " & My.Resources.situazionecliente_14 & " " & cliPPTstring & ")",
                                           My.Resources.situazionecliente_10, riga("idAcq"), riga("idApp"),
                                           riga("ID"), 0, Nothing, dataAcq.Date, dataAcq.Date, Dtr(0)("ID"), 1,
                                           Dtr(0)("Categoria"))
                        End If

                    End If

                End If

            Next


            ' Mirrors the received-gift loop for gifts this client gave, naming the receiver
            ' (idRiceve) with suffix _15.
            For Each riga As DataRow In dtRegala.Rows

                'SE FILTRO DATA ESCI PER LE PROMO VECCHIE DI 8 MESI

                If filtroData Then
                    If CDate(riga("data")).Date < DateAdd(DateInterval.Month, -8, Today.Date) Then
                        Continue For
                    End If
                End If

                Dim Dtr As DataRow() = _dtTrattamenti.Select("ID='" & riga("tratt") & "'")

                If Dtr.Length > 0 Then

                    If riga("idApp") > 0 Then

                        Dim dataEffPren As String = My.Resources.situazionecliente_06
                        Dim datatimeAPP As DateTime
                        Dim strApp As String = ""
                        Dim sortnum As Integer = 3

                        'per regali fatti
                        Dim strAppPrenotato As String = String.Empty

                        If IsNothing(dtPublic._dtAppPublic) Then dtPublic._dtAppPublic = New Appuntamento().AppuntamentiDT("")

                        Dim dtAP As DataRow() = dtPublic._dtAppPublic.Select("ID='" & riga("idApp") & "'")

                        ' Unlike received gifts, a given gift whose appointment is missing is
                        ' skipped entirely instead of showing error text.
                        If dtAP.Length = 0 Then Continue For

                        With dtAP(0)
                            Dim minuti As Integer = Planner.BoolToMinInizio(dtAP(0))


                            Dim dataApp As DateTime = CDate(dtAP(0)("Data"))
                            datatimeAPP = New DateTime(dataApp.Year, dataApp.Month, dataApp.Day, dtAP(0)("Ora"), minuti, 0)


                            If Now > datatimeAPP Then
                                dataEffPren = My.Resources.situazionecliente_05
                            End If

                            If dataEffPren = My.Resources.situazionecliente_06 Then sortnum = 2

                            Dim strNote As String = String.Empty
                            Dim dtApps As DataRow() = AppDT.Select("ID='" & dtAP(0)("idApp") & "'")

                            If dtApps.Length > 0 Then

                                Dim oper As DataRow() = dtOperatrici.Select("ID='" & dtApps(0)("Operatrice") & "'")

                                If oper.Length > 0 Then strApp = " " & My.Resources.situazionecliente_09 & " " & oper(0)("Nome") & " " & oper(0)("Cognome")
                                strNote = dtApps(0)("Note")
                                strAppPrenotato = " - App. prenotato il " & CDate(dtApps(0)("DataPrenotazione")).ToShortDateString & " alle " & CDate(dtApps(0)("DataPrenotazione")).ToShortTimeString
                            End If


                            If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")

                            Dim dtCliente As DataRow() = dtPublic._dtClientiPublic.Select("ID='" & riga("idRiceve") & "'")

                            Dim cliString = ""

                            If dtCliente.Length > 0 Then cliString = dtCliente(0)("Cognome") & " " & dtCliente(0)("Nome")

                            ' Same row shape as for received gifts, with ID_Promo 0 and sortDate
                            ' taking the full gift data.
                            dtApp.Rows.Add(Dtr(0)("Nome").ToString & " " & My.Resources.situazionecliente_15 & " " & cliString & ")", dataEffPren & " " & My.Resources.situazionecliente_07 & " " & datatimeAPP.ToLongDateString & " " & My.Resources.situazionecliente_08 & " " & datatimeAPP.ToShortTimeString & strApp & strAppPrenotato, riga("idAcq"), riga("ID"), 0, 0, datatimeAPP, CDate(riga("data")).Date, riga("data"), Dtr(0)("ID"), sortnum, Dtr(0)("Categoria"), strNote)

                        End With

                    Else

                        'TROVA DATA DI VENDITA PER REGALI PPT

                        If IsNothing(dtPublic._DtAcqPublic) Then dtPublic._DtAcqPublic = New Acq().ReturnDTTot("")
                        ' Unbooked given gifts appear only when their purchase is found in the
                        ' cache.
                        Dim dtAcqREG As DataRow() = dtPublic._DtAcqPublic.Select("ID='" & riga("idAcq") & "'")

                        If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
                        Dim dtcliREG As DataRow() = dtPublic._dtClientiPublic.Select("ID='" & riga("idRiceve") & "'")
                        Dim CliStrign As String = ""

                        If dtcliREG.Length > 0 Then CliStrign = dtcliREG(0)("Cognome") & " " & dtcliREG(0)("Nome")

                        If dtAcqREG.Length > 0 Then
                            Dim dataAcq As Date = dtAcqREG(0)("Data")
                            dtApp.Rows.Add(Dtr(0)("Nome").ToString & " " & My.Resources.situazionecliente_15 & " " & CliStrign & ")",
                                              My.Resources.situazionecliente_10, riga("idAcq"), riga("idApp"),
                                              riga("ID"), 0, Nothing, dataAcq.Date, dataAcq.Date, Dtr(0)("ID"), 1,
                                              Dtr(0)("Categoria"), String.Empty)
                        End If
                    End If


                End If

            Next

        End If
        ' Keeps only rows of that treatment from every source, gifts included; Clone copies the
        ' schema only and ImportRow copies each matching row. The match is textual, as in
        ' idTr='5'.
        If (filtroTrattamento > 0) Then
            Dim dtCopy As DataTable = dtApp.Clone

            Dim dataFromApp() As DataRow = dtApp.Select("idTr='" & filtroTrattamento & "'")

            For Each dtr As DataRow In dataFromApp

                dtCopy.ImportRow(dtr)

            Next

            dtApp = dtCopy

        End If

        ' Applied after the treatment filter, so both filters combine; received and given gift
        ' rows carry ID_Promo 0 and are always dropped here.
        If (filtroPromo > 0) Then
            Dim dtCopy As DataTable = dtApp.Clone

            Dim dataFromApp() As DataRow = dtApp.Select("ID_Promo='" & filtroPromo & "'")

            For Each dtr As DataRow In dataFromApp

                dtCopy.ImportRow(dtr)

            Next

            dtApp = dtCopy

        End If

        ' Newest sortDate first, then ID_Promo and DataApp descending, then idTr and sort
        ' ascending. ID_Promo is text, so "3" comes before "12". The grid shows the DefaultView,
        ' so this order drives display and FormattaDGV's row loop.
        dtApp.DefaultView.Sort = "sortDate DESC, ID_Promo DESC, DataApp DESC, idTr, sort"
        Dgv.DataSource = dtApp

        Dgv.Columns.Add(DetailButton)

        FormattaDGV(Dgv)

        Dgv.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Same table shape and formatting, limited to the treatments of purchase idAcq; the client
    ''' comes from the purchase, there is no GiacenzaCliente check, no gift rows are added, and
    ''' visPulsanteEl adds a delete button column.
    ''' </summary>
    Friend Sub AppuntamentiAcquisto(Dgv As DataGridView, idAcq As Integer, Optional filtroPrenotati As Boolean = False, Optional visPulsanteEl As Boolean = False, Optional checkView As Boolean = False)

        Dim AcquistoN As New Acq
        ' Loads the purchase so its Cliente.ID can drive the appointment and operator lookups.
        AcquistoN.LoadFromID(idAcq)

        Dim dtProvvisoriENonAnnullati As DataTable = New Appuntamento().AppuntamentiClienteProvvisoriENonHide(AcquistoN.Cliente.ID, False, "")
        Dim AppDT As DataTable = New Appuntamento().AppuntamentoCliente(AcquistoN.Cliente.ID)
        Dim dtOperatrici As DataTable = New Utente().RestituisciDTOperatriciAncheEliminate
        Dim strFiltroPrenotati As String

        strFiltroPrenotati = ""
        ' Same rule as in LoadAppuntamentiClienti: checkView True disables the 'Prenotazioni'
        ' exclusion.
        If filtroPrenotati AndAlso Not checkView Then strFiltroPrenotati = " AND (Acq.Pagamento <> 'Prenotazioni') "

        Dgv.Columns.Clear()
        Dgv.SuspendLayout()
        Dgv.Columns.Clear()

        Dim dtFromAcqTratt As DataTable = New AcqTr().ReturnDtDatoAcq(AcquistoN.ID, strFiltroPrenotati)

        Dim dtApp As New DataTable

        With dtApp
            .Columns.Add("Trattamento")
            .Columns.Add("EffPren")
            .Columns.Add("ID_Acq")
            .Columns.Add("idApp")
            .Columns.Add("ID_AcqTr")
            .Columns.Add("ID_Promo")
            .Columns.Add("DataApp", GetType(DateTime))
            .Columns.Add("DataVendita", GetType(DateTime))
            .Columns.Add("sortDate", GetType(DateTime))
            .Columns.Add("idTr")
            .Columns.Add("sort")
            .Columns.Add("catTratt")
            .Columns.Add("note")
        End With


        For Each riga As DataRow In dtFromAcqTratt.Rows

            Dim Dtr As DataRow() = _dtTrattamenti.Select("ID='" & riga("idTr") & "'")
            Dim dtApps As DataRow() = AppDT.Select("ID='" & riga("idApp") & "'")

            ' Falls back to the global appointment cache when the appointment is not among the
            ' client's own, loading the cache on first need.
            If dtApps.Length = 0 Then
                If IsNothing(dtPublic._dtAppPublic) Then dtPublic._dtAppPublic = New Appuntamento().AppuntamentiDT("")
                dtApps = dtPublic._dtAppPublic.Select("ID='" & riga("idApp") & "'")
            End If

            If IsNothing(dtPublic._DtAcqPublic) Then dtPublic._DtAcqPublic = New Acq().ReturnDTTot("")
            Dim dtAcq As DataRow() = dtPublic._DtAcqPublic.Select("ID='" & riga("ID_Acq") & "'")
            Dim dataVendita As Date
            If dtAcq.Length > 0 Then dataVendita = CType(dtAcq(0)("Data"), Date).Date

            Dim note As String = String.Empty

            ' The appointment is shown only when it is linked and found; otherwise the row appears
            ' as available with sort 1, and unlike LoadAppuntamentiClienti nothing is written to
            ' the database.
            If riga("idApp") > 0 AndAlso dtApps.Length > 0 Then
                Dim minuti As Integer = Planner.BoolToMinInizio(dtApps(0))
                Dim dataApp As DateTime = dtApps(0)("Data")
                Dim datatimeAPP As New DateTime(dataApp.Year, dataApp.Month, dataApp.Day, dtApps(0)("Ora"), minuti, 0)
                Dim dataEffPren As String = My.Resources.situazionecliente_06

                If Now > datatimeAPP Then dataEffPren = My.Resources.situazionecliente_05

                Dim dataString As String = dataEffPren & " " & My.Resources.situazionecliente_07 & " " & datatimeAPP.ToLongDateString & " " & My.Resources.situazionecliente_08 & " " & datatimeAPP.ToShortTimeString
                Dim stroper = ""

                ' The operator and note come only from AppDT, so an appointment found only in the
                ' global cache shows no operator and an empty note.
                Dim dtAP As DataRow() = AppDT.Select("ID=" & riga("idApp"))

                If dtAP.Length > 0 Then

                    Dim oper As DataRow() = dtOperatrici.Select("ID=" & dtAP(0)("Operatrice"))

                    If oper.Length > 0 Then stroper = " " & My.Resources.situazionecliente_09 & " " & oper(0)("Nome") & " " & oper(0)("Cognome")
                    note = dtAP(0)("Note")
                End If
                Dim sortnum As Integer = 3

                If dataEffPren = My.Resources.situazionecliente_06 Then sortnum = 2

                dtApp.Rows.Add(Dtr(0)("Nome").ToString, dataString & stroper, riga("ID_Acq"), riga("idApp"), riga("ID"), riga("idPr"), datatimeAPP, dataVendita, dataVendita.Date, Dtr(0)("ID"), sortnum, Dtr(0)("Categoria"), note)

            Else
                dtApp.Rows.Add(Dtr(0)("Nome").ToString, My.Resources.situazionecliente_10, riga("ID_Acq"), riga("idApp"), riga("ID"), riga("idPr"), Nothing, dataVendita, dataVendita.Date, Dtr(0)("ID"), 1, Dtr(0)("Categoria"), note)
            End If
        Next


        ' Appends the promo suffix and, when found, the promo name, as in the other loaders.
        For Each r As DataRow In dtApp.Rows
            If r("ID_Promo") > 0 Then

                Dim drProm As DataRow() = _dtPromo.Select("ID=" & r("ID_Promo"))
                r(0) &= " " & My.Resources.situazionecliente_12
                If drProm.Length > 0 Then r(0) &= ": " & drProm(0)("Nome")

            End If
        Next

        dtApp.DefaultView.Sort = "sortDate DESC, ID_Promo DESC, DataApp DESC,idTr, sort"
        Dgv.DataSource = dtApp

        ' Created on each call and added before DetailButton only when visPulsanteEl is True;
        ' handlers can recognise it by the Name "ELIMINA".
        Dim ELIMINABUTTON As New DataGridViewButtonColumn With {.Name = "ELIMINA",
        .Text = My.Resources.situazionecliente_16,
        .HeaderText = "",
        .FillWeight = 50,
        .UseColumnTextForButtonValue = True}

        If visPulsanteEl Then Dgv.Columns.Add(ELIMINABUTTON)

        Dgv.Columns.Add(DetailButton)

        FormattaDGV(Dgv)

        Dgv.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Lists only the client's provisional appointments for treatment idTr, using the same table
    ''' shape. With idPromo 0 only appointments without a promo are kept; with any other idPromo
    ''' every promo value passes. Like LoadAppuntamentiClienti it exits at once while
    ''' GiacenzaCliente.idAcq is positive.
    ''' </summary>
    Friend Sub LoadAppuntamentiClientiAssociabili(Dgv As DataGridView, idTr As Integer, Optional idPromo As Integer = 0, Optional filtroPrenotati As Boolean = False, Optional checkView As Boolean = False)

        If GiacenzaCliente.idAcq > 0 Then Exit Sub

        Dim strfiltroPrenotati As String = ""

        If filtroPrenotati AndAlso Not checkView Then strfiltroPrenotati = " AND (Acq.Pagamento <> 'Prenotazioni') "

        ' filtroData is passed as False, so these provisional appointments are not limited by
        ' date.
        Dim dtProvvisoriENonAnnullati As DataTable = New Appuntamento().AppuntamentiClienteProvvisoriENonHide(ClienteCaricato.ID, False, strfiltroPrenotati)
        Dim AppDT As DataTable = New Appuntamento().AppuntamentoCliente(ClienteCaricato.ID)
        Dim dtOperatrici As DataTable = New Utente().RestituisciDTOperatriciAncheEliminate
        Dim dtApp As New DataTable

        Dgv.Columns.Clear()
        Dgv.SuspendLayout()
        Dgv.Columns.Clear()

        With dtApp
            .Columns.Add("Trattamento")
            .Columns.Add("EffPren")
            .Columns.Add("ID_Acq")
            .Columns.Add("idApp")
            .Columns.Add("ID_AcqTr")
            .Columns.Add("ID_Promo")
            .Columns.Add("DataApp", GetType(DateTime))
            .Columns.Add("DataVendita", GetType(DateTime))
            .Columns.Add("sortDate", GetType(DateTime))
            .Columns.Add("idTr")
            .Columns.Add("sort")
            .Columns.Add("catTratt")
            .Columns.Add("note")
        End With

        For Each r As DataRow In dtProvvisoriENonAnnullati.Rows

            ' Skips appointments of other treatments; the comparison runs before Not.
            If Not r("Trattamento") = idTr Then Continue For

            If idPromo = 0 AndAlso Not r("idPromo") = 0 Then Continue For

            Dim Dtr As DataRow() = _dtTrattamenti.Select("ID='" & r("Trattamento") & "'")

            If Dtr.Length > 0 Then
                Dim minuti As Integer = Planner.BoolToMinInizio(r)
                Dim dataApp As DateTime = r("Data")
                Dim datatimeAPP As New DateTime(dataApp.Year, dataApp.Month, dataApp.Day, r("Ora"), minuti, 0)
                Dim dataEffPren As String = My.Resources.situazionecliente_06

                If Now > datatimeAPP Then dataEffPren = My.Resources.situazionecliente_05

                Dim stroper = ""
                Dim dtAP As DataRow() = AppDT.Select("ID='" & r("idApp") & "'")
                Dim note As String = String.Empty
                If dtAP.Length > 0 Then
                    Dim oper As DataRow() = dtOperatrici.Select("ID='" & dtAP(0)("Operatrice") & "'")

                    If oper.Length > 0 Then stroper = " " & My.Resources.situazionecliente_09 & " " & oper(0)("Nome") & " " & oper(0)("Cognome")
                    note = dtAP(0)("Note")
                End If

                Dim sortnum As Integer = 3

                If dataEffPren = My.Resources.situazionecliente_06 Then sortnum = 2

                ' Same row shape as provisional appointments in LoadAppuntamentiClienti: suffix
                ' _11, appointment ID in idApp, empty DataVendita and the appointment day as
                ' sortDate.
                dtApp.Rows.Add(Dtr(0)("Nome").ToString & " " & My.Resources.situazionecliente_11, dataEffPren & " " & My.Resources.situazionecliente_07 & " " & datatimeAPP.ToLongDateString & " " & My.Resources.situazionecliente_08 & " " & datatimeAPP.ToShortTimeString & stroper, r("ID_Acq"), r("ID"), 0, r("idPromo"), datatimeAPP, DBNull.Value, datatimeAPP.Date, Dtr(0)("ID"), sortnum, Dtr(0)("Categoria"), note)
            End If
        Next

        For Each r As DataRow In dtApp.Rows
            If r("ID_Promo") > 0 Then

                Dim drProm As DataRow() = _dtPromo.Select("ID='" & r("ID_Promo") & "'")
                r(0) &= " " & My.Resources.situazionecliente_12
                If drProm.Length > 0 Then r(0) &= ": " & drProm(0)("Nome")

            End If
        Next

        ' Same ordering as the other loaders, so the details button and FormattaDGV see the same
        ' column set.
        dtApp.DefaultView.Sort = "sortDate DESC, ID_Promo DESC, DataApp DESC,idTr, sort"
        Dgv.DataSource = dtApp
        Dgv.Columns.Add(DetailButton)

        FormattaDGV(Dgv)

        Dgv.ResumeLayout()
    End Sub

End Class
