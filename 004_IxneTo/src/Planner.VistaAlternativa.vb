' Fills the planner's alternative grid view with one day's appointments. For each primary
' appointment row it finds the grid cell for its start time and operator and stores the
' appointment ID there. Two columns to the left it writes a multi-line summary: pet, client,
' treatment, times, room, price, payment state and note. It then spans that summary down over the
' rows the appointment covers. Lookups use DataTables on dtPublic that are loaded on first use and
' shared across calls, so later calls filter in memory. Colours follow treatment flags, custom
' colours and premium modules, and tooltips and click handling are added only on request.
Option Compare Text
#Region "Option & Imports"
Option Strict Off
Option Explicit On

Imports System.Data.SqlServerCe
Imports IxneTo.app
Imports IxneTo.Prelievo
Imports IxneTo.Utente
Imports IxneTo.Preferiti
Imports IxneTo.Pers
Imports IxneTo.Software
Imports SourceGrid
#End Region

Partial Public Class Planner

#Region "Popolamento"

    ''' <summary>
    ''' _dtGG lets a caller pass the day's appointments already loaded; otherwise they are read for
    ''' _date. AssociaCursore adds the hand cursor, click handler, tooltip and popup menu, and
    ''' coloreAlt enables per-treatment colouring. Option Strict Off means the DataRow values below
    ''' are converted late, at run time, and Option Compare Text makes their string comparisons
    ''' case-insensitive.
    ''' </summary>
    Private Sub PopolaVistaAlternativa(_date As Date, ByRef Grid3 As Grid, Optional AssociaCursore As Boolean = False,
                                       Optional coloreAlt As Boolean = False, Optional ByRef _dtGG As DataTable = Nothing)
        Dim sw = Stopwatch.StartNew
        Try
            ' Layout stays suspended while many cells change and is resumed only after sizing at
            ' the end.
            Grid3.SuspendLayout()
            ' A single menu and tooltip controller are built once per call and attached to every
            ' summary cell that gets a tooltip.
            Dim menu As New PopupMenu

            Dim tt As New SourceGrid.Cells.Controllers.ToolTipText

            tt.ToolTipIcon = ToolTipIcon.Info
            tt.ToolTipTitle = "Info"
            tt.IsBalloon = True
            ' cellDarkRed and cellOrange are single view instances assigned to many cells. Any
            ' change to one cell's View object therefore reaches every cell sharing it.
            Dim cellDarkRed As New SourceGrid.Cells.Views.Cell
            With cellDarkRed
                .BackColor = Color.DarkRed
                .TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter
                .ForeColor = Color.White
                .WordWrap = True
            End With
            Dim cellOrange As New SourceGrid.Cells.Views.Cell
            With cellOrange
                .BackColor = Color.Orange
                .TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter
                .ForeColor = Color.White
                .WordWrap = True
            End With
            ' The table is used in two ways: its rows drive the loop, and it is passed to
            ' ReturnFineApp to work out end times.
            Dim dtGG As DataTable = If(IsNothing(_dtGG), Appuntamento.DataTableDay(_date.Date, ""), _dtGG)
            For Each App As DataRow In dtGG.Rows
                ' Only rows whose idApp equals their own ID are drawn. Other rows in dtGG are
                ' never drawn themselves.
                If App("idApp").ToString = App("ID").ToString Then
                    If LockPremium.moduloFrienPay = True Then
                        ' With that module active, a False result from ScriviAppuntamentoFriendPay
                        ' means this row is skipped completely.
                        If ScriviAppuntamentoFriendPay(App, dtGG) = False Then
                            Continue For
                        End If
                    End If
                    ' Default colour as an ARGB integer held in a string. The treatment's Color
                    ' value may replace it, and it is converted back with Color.FromArgb only in
                    ' the coloreAlt branch.
                    Dim coloreStr As String = Drawing.Color.DarkRed.ToArgb
                    ' Start time text, for example Ora 9 gives "09:" followed by the minutes from
                    ' BoolToMinInizio.
                    Dim OraApp = CInt(App("Ora")).ToString("00") & ":" & BoolToMinInizio(App)
                    ' When no cell matches this time and operator, the appointment is not shown.
                    Dim cella As SourceGrid.Cells.Cell = TrovaCellaAppConOrarioNascosto(OraApp, App("Operatrice"), Grid3)
                    If IsNothing(cella) Then Continue For

                    If IsNothing(dtPublic._DtTrattPublic) Then dtPublic._DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
                    Dim trattamenti As DataRow() = dtPublic._DtTrattPublic.Select("ID='" & App("Trattamento") & "'")
                    ' A treatment row is required from here on, because later code reads
                    ' trattamenti(0) without checking again.
                    If trattamenti.Length <= 0 Then Continue For
                    ' The summary text goes two columns left of the ID cell. That column is also
                    ' the one spanned and recoloured below.
                    Dim cella2 = Grid3.Item(cella.Row.Index, cella.Column.Index - 2)
                    If IsNothing(cella2) Then
                        MsgBox("Problemi nella visualizzazione dell'appuntamento (ID:" & App("ID").ToString & "). Verificare il problema nella schermata 'Visiona il dettaglio appuntamenti prenotati'", MsgBoxStyle.Exclamation)
                        Continue For
                    End If
                    ' Treatments flagged Super are shown in orange, all others in dark red.
                    If Not trattamenti(0)("Super") Then
                        cella2.View = cellDarkRed
                    Else
                        cella2.View = cellOrange
                    End If

                    Dim fastText = ""
                    Dim tooTipText = ""

                    If IxneTo.Update.SW.Destination = DestinatarioSoftware.Toilettatura Then
                        If IsNothing(dtPublic._dtAnimaliPublic) Then dtPublic._dtAnimaliPublic = New animale().returndt("")
                        Dim animali = dtPublic._dtAnimaliPublic.Select("ID='" & App("idanimale") & "'")
                        If animali.Length > 0 Then
                            fastText &= animali(0)("nome") & vbNewLine
                            tooTipText = "Animale: " & animali(0)("nome") & vbNewLine
                        End If
                    End If
                    Dim Cell1Description As String = ""
                    Dim ColorCliente As Object = Nothing
                    ' This table includes deleted clients, so appointments of removed clients
                    ' still show a name.
                    If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
                    Dim clienti = dtPublic._dtClientiPublic.Select("ID='" & App("Cliente") & "'")
                    If clienti.Length > 0 Then
                        fastText &=
                            clienti(0)("Cognome") & " " & clienti(0)("Nome") & vbNewLine
                        Cell1Description &=
                            clienti(0)("Cognome") & " " & clienti(0)("Nome") & vbNewLine _
                            & "Cell.: " & clienti(0)("Telefono")
                        If Not IsDBNull(clienti(0)("Telefono2")) Then If Trim(clienti(0)("Telefono2")) <> "" Then Cell1Description &= vbCr & "Tel. (2): " & clienti(0)("Telefono2")
                        ' An empty color field leaves ColorCliente as Nothing, so no client colour
                        ' is applied later.
                        If clienti(0)("color") <> "" Then ColorCliente = New ColorConverter().ConvertFrom(clienti(0)("color"))
                    End If
                    ' Appointments with an idRegalato greater than zero get an extra line naming
                    ' that second client.
                    If App("idRegalato") > 0 Then
                        If IsNothing(dtPublic._dtClientiPublic) Then dtPublic._dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
                        Dim RegalatoA = dtPublic._dtClientiPublic.Select("ID='" & App("idRegalato") & "'")
                        If RegalatoA.Length > 0 Then
                            Cell1Description &= vbNewLine & My.Resources.planner_07 & " " & RegalatoA(0)("Cognome") & " " & RegalatoA(0)("Nome")
                        End If
                    End If

                    Dim fastText2 As String = String.Empty

                    If trattamenti.Length > 0 Then
                        fastText2 = trattamenti(0)("Nome")
                        fastText &= fastText2 & vbNewLine
                        If Not IsDBNull(trattamenti(0)("Color")) Then coloreStr = trattamenti(0)("Color")

                    End If

                    ' Passing True returns the end time as display text for the summary and
                    ' tooltip. The False call below returns the value used to find the last row.
                    Dim OrarioFineStr As String = ReturnFineApp(App, dtGG, True)
                    fastText &= "ORARIO: " & OraApp & " - " & OrarioFineStr & vbNewLine
                    Dim Room As String = "Nessuna"
                    If IsNothing(dtPublic._dtCabinePublic) Then dtPublic._dtCabinePublic = New Cabina().ReturnDT
                    Dim Cabine = dtPublic._dtCabinePublic.Select("ID='" & App("Cabina") & "'")
                    If Cabine.Length > 0 Then
                        fastText &= Cabine(0)("Nome") & vbNewLine
                        Room = Cabine(0)("Nome")
                    End If

                    Dim TextDaPagare As String = ""
                    Dim saldoStr As String = ""
                    ' Three price cases follow. With no purchase and not provisional, the amount
                    ' shown is 0.00. Provisional appointments show the promo or treatment price
                    ' plus VAT. All others are priced and checked for payment through the linked
                    ' purchase.
                    If App("ID_Acq") = 0 AndAlso Not App("Provvisorio") Then
                        fastText &= "€: " & FormatNumber(0, 2) & vbNewLine
                        TextDaPagare = "€: " & FormatNumber(0, 2)
                        ' In every branch the custom-colour rule is the same. With
                        ' Pagati_NonPagati, customColor1 marks settled or zero cases and
                        ' customColor2 marks provisional or unpaid ones. With Tipo_trattamento,
                        ' type 0 gives customColor1, type 1 gives customColor2, and any other type
                        ' keeps the treatment colour.
                        If LockPremium.moduloColoreTrattamento OrElse LockPremium.moduloColorByTipoTrattamento Then
                            If customColorActive Then
                                If _typeCustomColor = TipoDiCustomColor.Pagati_NonPagati Then
                                    coloreStr = customColor1
                                ElseIf _typeCustomColor = TipoDiCustomColor.Tipo_trattamento Then
                                    If trattamenti(0)("type") = 0 Then
                                        coloreStr = customColor1
                                    ElseIf trattamenti(0)("type") = 1 Then
                                        coloreStr = customColor2
                                    End If
                                End If
                            End If

                        End If
                    Else
                        If CBool(App("Provvisorio")) Then
                            Dim promofind() As DataRow
                            If App("idPromo") > 0 Then
                                If IsNothing(dtPublic._DtPromoPublic) Then dtPublic._DtPromoPublic = New Promo With {.Centro = CentroUtente}.VisualizzaPromoInDS("main").Tables(0)
                                Dim promozioni() As DataRow = dtPublic._DtPromoPublic.Select("ID='" & App("idPromo") & "'")
                                If promozioni.Length > 0 Then
                                    ' Promo price plus VAT, rounded to cents. For example, Prezzo
                                    ' 50 with PercIVA 22 gives 50 + 11 = 61.00.
                                    Dim prezzoSc As Decimal = Math.Round(promozioni(0)("Prezzo") + ((promozioni(0)("Prezzo") * PercIVA) / 100), 2)
                                    fastText &= "€: " & FormatNumber(prezzoSc, 2) & " (Promo)" & vbNewLine
                                    TextDaPagare = "€: " & FormatNumber(prezzoSc, 2) & " (Promo)"
                                End If
                            Else
                                If trattamenti.Length > 0 Then
                                    fastText &= "€: " & FormatNumber(Math.Round(trattamenti(0)("Prezzo") + ((trattamenti(0)("Prezzo") * PercIVA) / 100), 2), 2) & vbNewLine
                                    TextDaPagare = "€: " & FormatNumber(Math.Round(trattamenti(0)("Prezzo") + ((trattamenti(0)("Prezzo") * PercIVA) / 100), 2), 2)
                                End If
                            End If
                            ' When the shared purchase table is not loaded, or lacks this ID, a
                            ' direct query is used. This way purchases missing from the cache are
                            ' still found.
                            If IsNothing(dtPublic._DtAcqPublic) Then
                                promofind = New Acq().ReturnDTTot("AND ID='" & App("ID_Acq") & "'").Select
                            Else
                                promofind = dtPublic._DtAcqPublic.Select("ID='" & App("ID_Acq") & "'")
                                If promofind.Length = 0 Then
                                    promofind = New Acq().ReturnDTTot("AND ID='" & App("ID_Acq") & "'").Select
                                End If
                            End If
                            ' The extra line is added only when a purchase record exists for
                            ' ID_Acq.
                            If promofind.Length > 0 Then
                                fastText &= My.Resources.planner_08 & vbNewLine
                                TextDaPagare &= vbNewLine & My.Resources.planner_08
                            End If
                            If LockPremium.moduloColoreTrattamento OrElse LockPremium.moduloColorByTipoTrattamento Then
                                If customColorActive Then
                                    If _typeCustomColor = TipoDiCustomColor.Pagati_NonPagati Then
                                        coloreStr = customColor2
                                    ElseIf _typeCustomColor = TipoDiCustomColor.Tipo_trattamento Then
                                        If trattamenti(0)("type") = 0 Then
                                            coloreStr = customColor1
                                        ElseIf trattamenti(0)("type") = 1 Then
                                            coloreStr = customColor2
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            If IsNothing(dtPublic._dtAcqTrPublic) Then dtPublic._dtAcqTrPublic = New AcqTr().ReturnDt("main")
                            ' The link from appointment to purchase goes through the AcqTr rows
                            ' keyed by idApp. Only the first linked row is used.
                            Dim righeAcqTr = dtPublic._dtAcqTrPublic.Select("idApp='" & App("ID") & "'")
                            If righeAcqTr.Length > 0 Then
                                If IsNothing(dtPublic._DtAcquistiPublic) Then dtPublic._DtAcquistiPublic = New Acquisto().ReturnDTTot("main")
                                Dim acquisti = dtPublic._DtAcquistiPublic.Select("ID='" & righeAcqTr(0)("idAcquisto") & "'")
                                If acquisti.Length > 0 Then
                                    If IsNothing(dtPublic._DtAcqPublic) Then dtPublic._DtAcqPublic = New Acq().ReturnDTTot("")
                                    Dim OverAcq As DataRow()
                                    If IsNothing(dtPublic._DtAcqPublic) Then
                                        OverAcq = New Acq().ReturnDTTot("AND DEL='False' AND (ID='" & CInt(acquisti(0)("ID_Acq")) & "' OR idAcq='" & acquisti(0)("ID_Acq") & "')").Select()
                                    Else
                                        ' This collects the purchase row itself and every
                                        ' non-deleted row whose idAcq points to it. All of them
                                        ' count toward the amount paid.
                                        OverAcq = dtPublic._DtAcqPublic.Select("DEL='False' AND (ID='" & CInt(acquisti(0)("ID_Acq")) & "' OR idAcq='" & acquisti(0)("ID_Acq") & "')")
                                    End If
                                    Dim Totale As Decimal = 0
                                    ' A single row gives the total with its own IVA. With several
                                    ' rows, the total comes from the first row whose idAcq is
                                    ' empty. If none is empty, Totale stays 0.
                                    If OverAcq.Length = 1 Then
                                        Totale = Math.Round(OverAcq(0)("Totale") + ((OverAcq(0)("Totale") * OverAcq(0)("IVA")) / 100), 2)
                                    ElseIf OverAcq.Length >= 1 Then
                                        For Each Item As DataRow In OverAcq
                                            If Item("idAcq") = "" Then
                                                Totale = Math.Round(Item("Totale") + ((Item("Totale") * Item("IVA")) / 100), 2)
                                                Exit For
                                            End If
                                        Next
                                    End If
                                    Dim Versato As Decimal = 0
                                    ' Example: a main row with Totale 100, IVA 22, Versato 50 and
                                    ' a child row with Versato 72 give Totale 122.00 and Versato
                                    ' 122. That counts as fully paid.
                                    For Each Item As DataRow In OverAcq
                                        Versato += Item("Versato")
                                    Next
                                    ' A promo on the purchase takes priority. Next comes the
                                    ' appointment's own Prezzo, which is shown as stored with no
                                    ' VAT added. Last comes the treatment price plus VAT.
                                    If acquisti(0)("ID_Promo") > 0 Then
                                        If IsNothing(dtPublic._DtPromoPublic) Then dtPublic._DtPromoPublic = New Promo With {.Centro = CentroUtente}.VisualizzaPromoInDS("main").Tables(0)
                                        Dim promozioni() As DataRow = dtPublic._DtPromoPublic.Select("ID=" & acquisti(0)("ID_Promo"))
                                        If promozioni.Length > 0 Then
                                            Dim prezzoSc As Decimal = Math.Round(promozioni(0)("Prezzo") + ((promozioni(0)("Prezzo") * PercIVA) / 100), 2)
                                            fastText &= "€: " & FormatNumber(prezzoSc, 2) & " (Promo)" & vbNewLine
                                            TextDaPagare = "€: " & FormatNumber(prezzoSc, 2) & " (Promo)"
                                        End If
                                    Else
                                        If Not IsDBNull(App("Prezzo")) AndAlso Not IsNothing(App("Prezzo")) Then
                                            fastText &= "€: " & FormatNumber(App("Prezzo"), 2) & vbNewLine
                                            TextDaPagare = "€: " & FormatNumber(App("Prezzo"), 2)
                                        Else
                                            If trattamenti.Length > 0 Then
                                                fastText &= "€: " & FormatNumber(Math.Round(trattamenti(0)("Prezzo") + ((trattamenti(0)("Prezzo") * PercIVA) / 100), 2), 2) & vbNewLine
                                                TextDaPagare = "€: " & FormatNumber(Math.Round(trattamenti(0)("Prezzo") + ((trattamenti(0)("Prezzo") * PercIVA) / 100), 2), 2)
                                            End If
                                        End If
                                    End If
                                    ' The paid test needs an exact match. Any difference,
                                    ' including overpayment, takes the unpaid branch.
                                    If Versato = Totale Then
                                        fastText &= My.Resources.planner_09 & vbNewLine
                                        saldoStr = My.Resources.planner_10
                                        If LockPremium.moduloColoreTrattamento Or LockPremium.moduloColorByTipoTrattamento Then

                                            If customColorActive Then
                                                If _typeCustomColor = TipoDiCustomColor.Pagati_NonPagati Then
                                                    coloreStr = customColor1
                                                ElseIf _typeCustomColor = TipoDiCustomColor.Tipo_trattamento Then
                                                    If trattamenti(0)("type") = 0 Then
                                                        coloreStr = customColor1
                                                    ElseIf trattamenti(0)("type") = 1 Then
                                                        coloreStr = customColor2
                                                    End If
                                                End If

                                            End If
                                        End If
                                    Else
                                        fastText &= My.Resources.planner_11 & vbNewLine
                                        saldoStr = My.Resources.planner_12
                                        If LockPremium.moduloColoreTrattamento OrElse LockPremium.moduloColorByTipoTrattamento Then
                                            If customColorActive Then
                                                If _typeCustomColor = TipoDiCustomColor.Pagati_NonPagati Then
                                                    coloreStr = customColor2
                                                ElseIf _typeCustomColor = TipoDiCustomColor.Tipo_trattamento Then
                                                    If trattamenti(0)("type") = 0 Then
                                                        coloreStr = customColor1
                                                    ElseIf trattamenti(0)("type") = 1 Then
                                                        coloreStr = customColor2
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If App("Note") <> "" Then fastText &= My.Resources.planner_13 & " " & App("Note")

                    cella2.Value = fastText
                    ' The ID cell keeps the appointment ID, while the visible text goes in cella2.
                    cella.Value = App("ID") ' ID appuntamento

                    Dim ultima = ReturnFineApp(App, dtGG, False)

                    Dim spanRow = 1
                    ' The column right of the ID cell holds a value compared with the end time.
                    ' While the rows below do not start with ultima, the summary column's cells
                    ' are removed so the span can cover them. Example: with ultima "10:45" and
                    ' rows reading 10:00, 10:15, 10:30, 10:45, three cells are cleared and spanRow
                    ' becomes 4.
                    If Not Grid3.Item(cella.Row.Index, cella.Column.Index + 1).Value.ToString.StartsWith(ultima) Then
                        Dim AppOraNascosto = cella.Row.Index
                        Do
                            AppOraNascosto += 1
                            ' The loop stops at the first row whose summary cell is already gone,
                            ' such as one claimed by an earlier appointment.
                            If IsNothing(Grid3.Item(AppOraNascosto, cella.Column.Index - 2)) Then
                                Exit Do
                            End If
                            If trattamenti(0)("Super") = False Then
                                Grid3.Item(AppOraNascosto, cella.Column.Index - 2).View = cellDarkRed
                            Else
                                Grid3.Item(AppOraNascosto, cella.Column.Index - 2).View = cellOrange
                            End If
                            Grid3.Item(AppOraNascosto, cella.Column.Index - 2) = Nothing
                            spanRow += 1

                        Loop While Not CStr(Grid3.Item(AppOraNascosto, cella.Column.Index + 1).Value).StartsWith(ultima)
                    End If
                    If AssociaCursore Then
                        Dim MouseIn As New SourceGrid.Cells.Controllers.MouseCursor(Cursors.Hand, True)

                        cella2.AddController(MouseIn)
                        Dim text As New SourceGrid.Cells.Controllers.Button
                        ' A click on the summary cell runs ModificaClick.
                        AddHandler text.Executed, AddressOf ModificaClick
                        cella2.AddController(text)
                        ' The tooltip is rebuilt from the start. Any pet line gathered earlier is
                        ' placed after the date, time and treatment, and the header of the summary
                        ' column in row 0 is added as another label.
                        tooTipText = "Data: " & CDate(App("Data")).ToShortDateString & vbNewLine &
                            "Orario: " & OraApp & " - " & OrarioFineStr & vbNewLine &
                        If(fastText2 <> String.Empty, "Trattamento: " & trattamenti(0)("Nome") & vbNewLine, String.Empty) &
                        tooTipText & My.Resources.planner_14 & " " &
                        Cell1Description & vbNewLine _
                        & My.Resources.planner_15 & " " & Grid3.Item(0, cella.Column.Index - 2).Value & vbNewLine _
                        & My.Resources.planner_16 & " " & Room

                        ' Same rule as the zero-price case above: a missing purchase on a
                        ' non-provisional appointment picks one message, and everything else picks
                        ' the other.
                        If App("ID_Acq") = 0 AndAlso App("Provvisorio") = False Then
                            tooTipText = tooTipText & vbNewLine & My.Resources.planner_17
                        Else
                            tooTipText = tooTipText & vbNewLine & My.Resources.planner_18
                        End If
                        tooTipText = tooTipText & vbNewLine & My.Resources.planner_19 & " " & TextDaPagare
                        Dim AcquistoA As DataRow()
                        If IsNothing(dtPublic._DtAcqPublic) Then AcquistoA = New Acq().ReturnDTTot(" AND ID='" & App("ID_Acq") & "'").Select Else AcquistoA = dtPublic._DtAcqPublic.Select("ID='" & App("ID_Acq") & "'")
                        If AcquistoA.Length > 0 Then
                            ' Purchase details (receipt ID and date) appear only for
                            ' non-provisional purchases.
                            If AcquistoA(0)("Provvisorio") = False Then
                                tooTipText = tooTipText & vbNewLine & My.Resources.planner_20 & " " & saldoStr & " " & My.Resources.planner_21 & " " & AcquistoA(0)("ID") & " " & My.Resources.planner_22 & " " & CDate(AcquistoA(0)("Data")).ToShortDateString
                            End If
                        End If
                        If Not IsDBNull(App("Note")) Then
                            If Trim(App("Note")) <> "" Then tooTipText = tooTipText & vbNewLine & My.Resources.planner_13 & " " & App("Note")
                        End If
                        ' Operators are loaded including deleted ones, so idOpLog still resolves
                        ' after an operator is removed.
                        If IsNothing(dtPublic._dtOpPublic) Then dtPublic._dtOpPublic = New Utente With {.CodiceCentro = UtenteLoggato.CodiceCentro}.RestituisciDTOperatriciAncheEliminate
                        Dim OperatriceLog = dtPublic._dtOpPublic.Select("ID='" & App("idOpLog") & "'")
                        If OperatriceLog.Length > 0 Then
                            tooTipText = tooTipText & vbNewLine & "App. preso da: " & OperatriceLog(0)("Cognome") & " " & OperatriceLog(0)("Nome")
                        End If
                        ' Empty cells get no tooltip or menu.
                        If cella2.Value <> "" Then
                            cella2.ToolTipText = tooTipText
                            cella2.AddController(tt)
                            cella2.AddController(menu)
                        End If
                    End If
                    ' A new view is built for each cell here, so these colours do not spread to
                    ' other cells. Super treatments keep the shared orange view.
                    If coloreAlt AndAlso trattamenti(0)("Super") = False Then
                        Dim cell As New SourceGrid.Cells.Views.Cell
                        With cell
                            .BackColor = Color.Orange
                            .TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter
                            .ForeColor = Color.White
                            .WordWrap = True
                        End With
                        Dim Colore As Color = Color.FromArgb(coloreStr)

                        cell.BackColor = Colore
                        Dim rr As Integer = Colore.R
                        Dim g As Integer = Colore.G
                        Dim b As Integer = Colore.B

                        ' Text contrast rule. DarkRed (139,0,0) sums to 139 with G 0, so the text
                        ' is white. Orange (255,165,0) sums to 420, so the text is black.
                        If rr + g + b < 350 AndAlso g < 200 Then
                            cell.ForeColor = Color.White
                        Else
                            cell.ForeColor = Color.Black
                        End If

                        cella2.View = cell
                    End If
                    ' Applied in every case. spanRow stays 1 when the start row already matches
                    ' the end value.
                    cella2.RowSpan = spanRow

                    ' Appointments with a non-empty note get an edit icon on the summary cell.
                    If App("Note") <> "" Then Dim immagine As Image = Image.FromHbitmap(My.Resources.if_edit_7709.GetHbitmap) : cella2.Image = immagine

                    If LockPremium.moduloColoreCliente Then
                        ' When the cell uses one of the shared views above, this client colour
                        ' becomes the text colour of every cell using that view.
                        If Not IsNothing(ColorCliente) Then cella2.View.ForeColor = ColorCliente
                    End If
                End If

            Next


            ' Columns are sized without changing layout. LeggiColonne and resizeRighe then adjust
            ' columns and rows before layout resumes.
            Grid3.Columns.AutoSize(False)
            LeggiColonne()

            resizeRighe()

            Grid3.ResumeLayout()
        Catch ex As Exception
            ' Any error during the fill goes to Stack.CatchError. The ResumeLayout above is then
            ' not reached.
            Stack.CatchError(ex, Nothing, "")
        Finally
            sw.Stop()
        End Try
    End Sub

#End Region


End Class
