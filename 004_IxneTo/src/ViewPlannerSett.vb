' Shows a grid of the booking planner over a chosen date range, with one column per day, and lets
' the user print it or export it to an HTML file. Each change to either date picker clears the
' grid and calls WriteApp. WriteApp writes the day headers and calls popolavistagiornata once per
' day. popolavistagiornata reads that day's appointments, adds free-time rows between them and
' before opening and closing time, and writes one cell per slot. Lookup tables for treatments,
' clients, operators, cabins, promos and purchases are kept in dtPublic; each one is loaded only
' while it is still Nothing and is then reused by every later call.
Option Compare Text

Imports System.IO
Imports SourceGrid
Imports SourceGrid.Cells

Public Class ViewPlannerSett


    Private Sub AnnullaButton_Click(sender As System.Object, e As System.EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stays False until the Load handler has set the first picker, so WriteApp ignores the
    ''' ValueChanged event that this first assignment raises.
    ''' </summary>
    Dim shownComplete As Boolean = False

    ''' <summary>
    ''' Rebuilds the grid from scratch: it clears every column, sizes the grid to one header row by
    ''' one column per day in the inclusive range, writes the headers, and then lets
    ''' popolavistagiornata add rows and fill each column.
    ''' </summary>
    Private Sub WriteApp(ByVal Dal As Date, ByVal Al As Date)
        If shownComplete = False Then Exit Sub

        Grid1.Columns.Clear()
        ' The count is inclusive, so Dal = 3rd and Al = 9th gives 6 + 1 = 7 columns; if Al is
        ' before Dal the count is zero or less and the grid is left empty.
        Dim giorni As Integer = DateDiff(DateInterval.Day, Dal.Date, Al.Date) + 1

        If giorni <= 0 Then Exit Sub
        If giorni > 31 Then
            MsgBox(My.Resources.viewplannersett_01, MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            ' Only row 0 exists at this point; popolavistagiornata grows the row count as each day
            ' needs more slots.
            Grid1.Redim(1, giorni)
        End If
        For i As Integer = 0 To giorni - 1
            Dim giornoc As Date = DateAdd(DateInterval.Day, i, Dal)

            Grid1.Item(0, i) = New SourceGrid.Cells.ColumnHeader(giornoc.ToLongDateString())
        Next

        For x As Integer = 0 To giorni - 1
            ' Rebuilds the start at midnight so that each day passed to popolavistagiornata has no
            ' time part.
            Dim Datastart As Date = New Date(Dal.Year, Dal.Month, Dal.Day, 0, 0, 0)
            Dim giornoc As Date = DateAdd(DateInterval.Day, x, Datastart)
            popolavistagiornata(x, giornoc)
        Next

        ' Sizing runs once, after every column is filled, so rows fit the tallest cell of any day.
        Grid1.Rows.AutoSizeView()
        Grid1.Columns.AutoSizeView()

    End Sub



    ''' <summary>
    ''' A change to either picker rebuilds the whole range, and the wait cursor is shown while that
    ''' runs.
    ''' </summary>
    Private Sub Date_ValueChanged() Handles DateTimePicker1.ValueChanged, DateTimePicker2.ValueChanged

        Me.Cursor = Cursors.WaitCursor

        WriteApp(DateTimePicker1.Value, DateTimePicker2.Value)
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Fills column col for a single day. It builds dtStampa2, a time-ordered list in which
    ''' imported appointment rows alternate with new rows whose ID is DBNull and which stand for
    ''' free slots. It then writes grid rows 1 onward from that list: white cells for free slots and
    ''' coloured, tooltipped cells for appointments. The grid only grows in height, so later days
    ''' reuse rows made by earlier ones.
    ''' </summary>
    Public Sub popolavistagiornata(ByVal col As Integer, ByVal _date As Date)

        Try

            Grid1.SuspendLayout()

            ' A single balloon tooltip controller is created per call and added to every
            ' appointment cell in this column.
            Dim ttacc As New SourceGrid.Cells.Controllers.ToolTipText()
            ttacc.ToolTipIcon = ToolTipIcon.Info
            ttacc.ToolTipTitle = My.Resources.viewplannersett_02
            ttacc.IsBalloon = True

            ' Fallback views for appointment cells: dark red when the treatment's Super flag is
            ' False, orange otherwise; coloreprecedente is the white view for free slots.
            Dim coloremerge As New SourceGrid.Cells.Views.Cell()
            coloremerge.BackColor = Color.DarkRed
            coloremerge.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter
            coloremerge.ForeColor = Color.White
            coloremerge.WordWrap = True

            Dim coloremerge2 As New SourceGrid.Cells.Views.Cell()
            coloremerge2.BackColor = Color.Orange
            coloremerge2.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter
            coloremerge2.ForeColor = Color.White
            coloremerge2.WordWrap = True
            Dim coloreprecedente As New SourceGrid.Cells.Views.Cell()
            coloreprecedente.BackColor = Color.White
            coloreprecedente.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter
            coloreprecedente.ForeColor = Color.Black
            coloreprecedente.WordWrap = True

            ' dataInizio and dataFine are added as text columns and filled below, because
            ' convertRtoDateTime reads times back from them.
            Dim dtstampa As DataTable = Appuntamento.DataTableDay(_date.Date, "")
            dtstampa.Columns.Add("dataInizio")
            dtstampa.Columns.Add("dataFine")
            'PRENDO la data e converto in dataInizio e dataFine
            For Each r As DataRow In dtstampa.Rows
                ' The start is the hour padded to two digits, then a colon, then the minute text
                ' from Planner.BoolToMinInizio; for example, Ora 9 gives "09:" followed by that
                ' text.
                r("dataInizio") = CInt(r("Ora")).ToString("00") & ":" & Planner.BoolToMinInizio(r)
                r("dataFine") = Planner.ReturnFineApp(r, dtstampa, True)
            Next

            ' z counts every source row, hidden ones included, so comparing it with the row count
            ' detects the last row of the day.
            Dim z As Integer = 0
            Dim finePrecedente As Date = Date.MinValue

            'COMPLETO 
            Dim dtStampa2 As DataTable = dtstampa.Clone
            For Each r As DataRow In dtstampa.Rows

                ' Rows flagged Hide are left out of the grid but still move z forward.
                If Not IsDBNull(r("Hide")) AndAlso r("Hide") Then

                    z += 1

                Else
                    Dim _dataCorr As Date = r("Data")
                    ' OrarioApertura and OrarioChiusura are used as hour values, so they must lie
                    ' in 0 to 23 for these constructors to succeed.
                    Dim OrarioAppAp As New Date(_dataCorr.Year, _dataCorr.Month, _dataCorr.Day, OrarioApertura, 0, 0)
                    Dim OrarioAppCh As New Date(_dataCorr.Year, _dataCorr.Month, _dataCorr.Day, OrarioChiusura, 0, 0)


                    dtStampa2.ImportRow(r)


                    ' For the first visible appointment, a free row from opening time to its start
                    ' is put in front of it when it starts after opening time.
                    If dtStampa2.Rows.Count = 1 Then

                        If convertRtoDateTime(r) > OrarioAppAp Then

                            Dim rciccio As DataRow = dtStampa2.NewRow
                            dtStampa2.Rows.InsertAt(rciccio, 0)
                            'qui setto rEmpty e lo devo mettere prima
                            finePrecedente = convertRtoDateTime(r, False)
                            dtStampa2.Rows(0)("dataInizio") = OrarioAppAp.ToShortTimeString
                            dtStampa2.Rows(0)("dataFine") = convertRtoDateTime(r).ToShortTimeString
                        Else
                            finePrecedente = convertRtoDateTime(r, False)
                        End If


                    ElseIf z = dtstampa.Rows.Count - 1 Then

                        ' When this appointment starts after the previous one ended, an empty row
                        ' is placed just before the row imported above, and it is filled with the
                        ' span of the gap.
                        If convertRtoDateTime(r) > finePrecedente Then
                            'ma quello precedente è prima
                            dtStampa2.Rows.InsertAt(dtStampa2.NewRow, dtStampa2.Rows.Count - 1)

                        End If

                        dtStampa2.Rows(dtStampa2.Rows.Count - 2)("dataInizio") = finePrecedente.ToShortTimeString
                        dtStampa2.Rows(dtStampa2.Rows.Count - 2)("dataFine") = convertRtoDateTime(r).ToShortTimeString
                        finePrecedente = convertRtoDateTime(r, False)

                    Else

                        ' Same gap handling as the branch above, used for every row that is
                        ' neither the first visible one nor the last source row.
                        If convertRtoDateTime(r) > finePrecedente Then
                            'ma quello precedente è prima
                            dtStampa2.Rows.InsertAt(dtStampa2.NewRow, dtStampa2.Rows.Count - 1)

                        End If

                        dtStampa2.Rows(dtStampa2.Rows.Count - 2)("dataInizio") = finePrecedente.ToShortTimeString
                        dtStampa2.Rows(dtStampa2.Rows.Count - 2)("dataFine") = convertRtoDateTime(r).ToShortTimeString
                        finePrecedente = convertRtoDateTime(r, False)

                    End If

                    z += 1
                End If
            Next

            ' The closing-time slot follows the end of the last visible booking.
            If dtStampa2.Rows.Count > 0 Then
                ' The closing slot is added only when at least one appointment is visible, so a
                ' day whose rows are all hidden shows no slots at all.
                Dim OrarioFineGiorno As New Date(_date.Year, _date.Month, _date.Day, OrarioChiusura, 0, 0)
                If finePrecedente < OrarioFineGiorno Then
                    dtStampa2.Rows.InsertAt(dtStampa2.NewRow, dtStampa2.Rows.Count)

                    dtStampa2.Rows(dtStampa2.Rows.Count - 1)("dataInizio") = finePrecedente.ToShortTimeString
                    dtStampa2.Rows(dtStampa2.Rows.Count - 1)("dataFine") = OrarioFineGiorno.ToShortTimeString
                End If
            End If

            ' Adds one for the header row; the column count is kept, so earlier days' cells
            ' remain.
            If Grid1.RowsCount < (dtStampa2.Rows.Count + 1) Then
                Grid1.Redim(dtStampa2.Rows.Count + 1, Grid1.Columns.Count)

            End If
            ' rigac is the grid row being written; it is incremented before each write, so the
            ' first slot lands in row 1 below the header.
            Dim rigac As Integer = 0
            For Each r As DataRow In dtStampa2.Rows

                ' A DBNull ID marks a free-slot row that was created above, shown as its start and
                ' end time between blank lines.
                If IsDBNull(r("ID")) Then


                    rigac += 1

                    If IsNothing(Grid1.Item(rigac, col)) Then
                        Grid1.Item(rigac, col) = New SourceGrid.Cells.Cell("")
                    End If

                    Grid1.Item(rigac, col).View = coloreprecedente

                    Grid1.Item(rigac, col).Value = vbCrLf & r("dataInizio") & " - " & r("dataFine") & vbCrLf

                Else
                    'CONTROLLO CHE L'APPUNTAMENTO NON SIA NELLA CABINA E RICHIEDO ORARIO INIZIO E FINE
                    '-------------------------------------------
                    If r("idApp") = r("ID") Then
                        ' Only rows whose idApp equals their own ID get a cell of their own; other
                        ' rows move the row cursor as described further down.
                        rigac += 1

                        If IsNothing(Grid1.Item(rigac, col)) Then
                            Grid1.Item(rigac, col) = New SourceGrid.Cells.Cell("")
                        End If
                        ' Holds the default ARGB value as text until the treatment's Color value
                        ' replaces it; the text is turned back into a colour when the view is
                        ' built.
                        Dim c2ID As String = Drawing.Color.DarkRed.ToArgb

                        'implemento la colorazione di sfondo, a seconda del tipo.

                        Dim ora As String = CInt(r("Ora")).ToString("00") & ":" & Planner.BoolToMinInizio(r)

                        Dim cella As SourceGrid.Cells.Cell
                        cella = DirectCast(Grid1.Item(rigac, col), SourceGrid.Cells.Cell)
                        ' The treatment table is filled on first use and then shared with later
                        ' calls and days.
                        If IsNothing(dtPublic._DtTrattPublic) Then
                            dtPublic._DtTrattPublic = New Trattamento With {.Centro = ModuloAccesso.CentroUtente}.ReturnDTAll("main")
                        End If
                        Dim dr() As DataRow = dtPublic._DtTrattPublic.Select("ID=" & r("Trattamento"))
                        ' When the treatment is not found, nothing is written, and the cell keeps
                        ' the empty text it was created with.
                        If dr.Length > 0 Then


                            If dr(0)("Super") = False Then
                                cella.View = coloremerge
                            Else
                                cella.View = coloremerge2
                            End If

                            Dim queryApp As String = ""

                            Dim q As String = ""
                            If IsNothing(dtPublic._dtClientiPublic) Then
                                dtPublic._dtClientiPublic = New Cliente With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDTconEliminati("main")
                            End If

                            Dim rwCl2() As DataRow = dtPublic._dtClientiPublic.Select("ID=" & r("Cliente"))
                            If rwCl2.Length > 0 Then
                                ' queryApp is the text shown in the cell, and q is the client part
                                ' of the tooltip, with the phone numbers added.
                                queryApp &= rwCl2(0)("Cognome") & " " & rwCl2(0)("Nome") & vbCrLf
                                q = rwCl2(0)("Cognome") & " " & rwCl2(0)("Nome") & vbCrLf & "Cell.: " & rwCl2(0)("Telefono")
                                If Not IsDBNull(rwCl2(0)("Telefono2")) Then
                                    If Trim(rwCl2(0)("Telefono2")) <> "" Then
                                        q &= vbCr & "Tel. (2): " & rwCl2(0)("Telefono2")
                                    End If
                                End If

                            End If


                            ' When the appointment was given by another client, that client's name
                            ' is added to the tooltip.
                            If r("idRegalato") > 0 Then
                                If IsNothing(dtPublic._dtClientiPublic) Then
                                    dtPublic._dtClientiPublic = New Cliente With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDTconEliminati("main")
                                End If
                                Dim idReg() As DataRow = dtPublic._dtClientiPublic.Select("ID=" & r("idRegalato"))
                                If idReg.Length > 0 Then
                                    q &= vbCrLf & My.Resources.viewplannersett_03 & " " & idReg(0)("Cognome") & " " & idReg(0)("Nome")
                                End If
                            End If


                            If IsNothing(dtPublic._dtOpPublic) Then
                                dtPublic._dtOpPublic = New Utente With {.CodiceCentro = UtenteLoggato.CodiceCentro}.RestituisciDTOperatriciAncheEliminate
                            End If

                            Dim dr2() As DataRow = dtPublic._dtOpPublic.Select("ID=" & r("Operatrice"))
                            If dr2.Length > 0 Then
                                queryApp &= My.Resources.viewplannersett_04 & " " & dr2(0)("Nome") & " " & dr2(0)("Cognome") & vbCrLf
                            End If

                            If dr.Length > 0 Then
                                queryApp &= dr(0)("Nome") & vbCrLf
                                If Not IsDBNull(dr(0)("Color")) Then
                                    c2ID = dr(0)("Color")
                                End If

                            End If

                            ' Passes the whole day table, so the end time can be worked out with
                            ' the other appointments of the day.
                            Dim fineApp As String = Planner.ReturnFineApp(r, dtstampa, True)
                            queryApp &= My.Resources.viewplannersett_05 & " " & ora & " - " & fineApp & vbCrLf


                            ' The cabin name replaces this resource text in the tooltip when the
                            ' cabin is found.
                            Dim PuTrBreve As String = My.Resources.viewplannersett_06
                            If IsNothing(dtPublic._dtCabinePublic) Then
                                dtPublic._dtCabinePublic = New Cabina().ReturnDT()
                            End If

                            Dim rwCabina() As DataRow = dtPublic._dtCabinePublic.Select("ID=" & r("Cabina"))
                            If rwCabina.Length > 0 Then
                                queryApp &= rwCabina(0)("Nome") & vbCrLf
                                PuTrBreve = rwCabina(0)("Nome")
                            End If

                            'COSTO APPUNTAMENTO
                            Dim prezzo As String = ""
                            ' Price rules: with no purchase and not provisional the price is zero.
                            ' A provisional booking uses the promo price when idPromo is above
                            ' zero and the treatment price otherwise. In every other case the
                            ' price is read through the purchase that is linked to the
                            ' appointment.
                            If r("ID_Acq") = 0 And r("Provvisorio") = False Then
                                queryApp &= SimboloValuta & ": " & FormatNumber(0, 2) & vbCrLf
                                prezzo = SimboloValuta & ": " & FormatNumber(0, 2)

                            Else


                                If r("Provvisorio") = True Then

                                    If r("idPromo") > 0 Then
                                        'qui è promo
                                        If IsNothing(dtPublic._DtPromoPublic) Then

                                            dtPublic._DtPromoPublic = New Promo With {.Centro = ModuloAccesso.CentroUtente}.VisualizzaPromoInDS("main").Tables(0)
                                        End If
                                        Dim tdb() As DataRow = dtPublic._DtPromoPublic.Select("ID=" & r("idPromo"))
                                        If tdb.Length > 0 Then


                                            ' VAT is added to the net price and the sum is rounded
                                            ' to two decimals; for example, a price of 100 with
                                            ' PercIVA 22 gives 100 + 2200 / 100 = 122.00.
                                            Dim prezzoPromo As Decimal = Math.Round(tdb(0)("Prezzo") + ((tdb(0)("Prezzo") * PercIVA) / 100), 2)
                                            queryApp &= SimboloValuta & ": " & FormatNumber(prezzoPromo, 2) & " (Promo)" & vbCrLf
                                            prezzo = SimboloValuta & ": " & FormatNumber(prezzoPromo, 2) & " (Promo)"

                                        End If
                                    Else

                                        If dr.Length > 0 Then
                                            queryApp &= SimboloValuta & ": " & FormatNumber(Math.Round(dr(0)("Prezzo") + ((dr(0)("Prezzo") * PercIVA) / 100), 2), 2) & vbCrLf
                                            prezzo = SimboloValuta & ": " & FormatNumber(Math.Round(dr(0)("Prezzo") + ((dr(0)("Prezzo") * PercIVA) / 100), 2), 2)
                                        End If

                                    End If

                                Else
                                    If IsNothing(dtPublic._dtAcqTrPublic) Then dtPublic._dtAcqTrPublic = New AcqTr().ReturnDt("main")
                                    ' Looks up the link row by appointment ID, then the purchase
                                    ' it points to, then either that purchase's promo or the
                                    ' treatment price.
                                    Dim drAcqTr() As DataRow = dtPublic._dtAcqTrPublic.Select("idApp=" & r("ID"))
                                    If drAcqTr.Length > 0 Then
                                        If IsNothing(dtPublic._DtAcquistiPublic) Then
                                            dtPublic._DtAcquistiPublic = New Acquisto().ReturnDTTot("main")
                                        End If
                                        Dim qa() As DataRow = dtPublic._DtAcquistiPublic.Select("ID=" & drAcqTr(0)("idAcquisto"))
                                        If qa.Length > 0 Then
                                            If qa(0)("ID_Promo") > 0 Then
                                                'qui è promo
                                                If IsNothing(dtPublic._DtPromoPublic) Then

                                                    dtPublic._DtPromoPublic = New Promo With {.Centro = ModuloAccesso.CentroUtente}.VisualizzaPromoInDS("main").Tables(0)
                                                End If
                                                Dim tdb() As DataRow = dtPublic._DtPromoPublic.Select("ID=" & qa(0)("ID_Promo"))
                                                If tdb.Length > 0 Then

                                                    Dim prezzoPromo As Decimal = Math.Round(tdb(0)("Prezzo") + ((tdb(0)("Prezzo") * PercIVA) / 100), 2)
                                                    queryApp &= SimboloValuta & ": " & FormatNumber(prezzoPromo, 2) & " (Promo)" & vbCrLf
                                                    prezzo = SimboloValuta & ": " & FormatNumber(prezzoPromo, 2) & " (Promo)"
                                                End If

                                            Else

                                                If dr.Length > 0 Then

                                                    queryApp &= SimboloValuta & ": " & FormatNumber(Math.Round(dr(0)("Prezzo") + ((dr(0)("Prezzo") * PercIVA) / 100), 2), 2) & vbCrLf
                                                    prezzo = SimboloValuta & ": " & FormatNumber(Math.Round(dr(0)("Prezzo") + ((dr(0)("Prezzo") * PercIVA) / 100), 2), 2)
                                                End If
                                                'qui è cliente non promo
                                            End If
                                        End If
                                    End If

                                    'qui è acquisizione
                                End If

                            End If

                            If Not IsDBNull(r("Note")) AndAlso r("Note") <> "" Then
                                queryApp &= My.Resources.viewplannersett_07 & ": " & r("Note")
                            End If

                            cella.Value = queryApp


                            Dim orarioFin As String = Planner.ReturnFineApp(r, dtstampa, False)

                            ' The tooltip collects the client details, a label that ends in the
                            ' fixed text " op", and the cabin name or the default label.
                            Dim qcomp As String = My.Resources.viewplannersett_08 & " " & q & vbCrLf & My.Resources.viewplannersett_09 & " op" & vbCrLf & My.Resources.viewplannersett_10 & " " & PuTrBreve


                            ' Uses the same test as the price branch above, so the status line and
                            ' a zero price go together.
                            If r("ID_Acq") = 0 And r("Provvisorio") = False Then
                                qcomp &= vbCrLf & My.Resources.viewplannersett_11
                            Else
                                qcomp &= vbCrLf & My.Resources.viewplannersett_12
                            End If
                            qcomp &= vbCrLf & My.Resources.viewplannersett_13 & " " & prezzo

                            'qui aggiungo ID_ACQ

                            If IsNothing(dtPublic._DtAcqPublic) Then dtPublic._DtAcqPublic = New Acq().ReturnDTTot("")
                            ' Adds the purchase number and date only when the purchase record
                            ' exists and is not provisional.
                            Dim dresult() As DataRow = dtPublic._DtAcqPublic.Select("ID=" & r("ID_Acq"))
                            If dresult.Length > 0 Then
                                If dresult(0)("Provvisorio") = False Then qcomp &= vbCrLf & My.Resources.viewplannersett_14 & " " & dresult(0)("ID") & " " & My.Resources.viewplannersett_15 & " " & CDate(dresult(0)("Data")).ToShortDateString
                            End If
                            If Not IsDBNull(r("Note")) Then
                                If Trim(r("Note")) <> "" Then
                                    qcomp &= vbCrLf & My.Resources.viewplannersett_07 & ": " & r("Note")
                                End If
                            End If
                            ' The tooltip and the colour view are applied only to cells that
                            ' actually received text.
                            If cella.Value <> "" Then
                                cella.ToolTipText = qcomp

                                cella.AddController(ttacc)

                                Dim colore2 As New SourceGrid.Cells.Views.Cell
                                colore2.BackColor = System.Drawing.Color.Orange
                                colore2.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter
                                colore2.ForeColor = Drawing.Color.White
                                colore2.WordWrap = True

                                ' c2ID is parsed as a signed ARGB integer, either the DarkRed
                                ' default or the treatment's stored colour.
                                Dim lcolore As Drawing.Color = System.Drawing.Color.FromArgb(CInt(c2ID))
                                colore2.BackColor = lcolore
                                Dim R_ As Integer = lcolore.R
                                Dim G_ As Integer = lcolore.G
                                Dim B_ As Integer = lcolore.B

                                Dim tot As Integer = R_ + G_ + B_

                                ' Text is white on darker fills and black otherwise; DarkRed (139,
                                ' 0, 0) sums to 139 and has green 0, so it gets white, while
                                ' yellow (255, 255, 0) sums to 510 and gets black.
                                If tot < 350 And G_ < 200 Then
                                    colore2.ForeColor = System.Drawing.Color.White
                                Else
                                    colore2.ForeColor = System.Drawing.Color.Black
                                End If
                                Grid1.Item(cella.Row.Index, cella.Column.Index).View = colore2

                            End If
                        Else
                            ' No cell was written for this row, yet the cursor still moves back
                            ' one, so the next slot is written one row higher.
                            rigac -= 1
                        End If

                    End If
                End If


            Next
            ' Layout was suspended at the start of this method so that the many cell writes do not
            ' each cause a redraw.
            Grid1.ResumeLayout()


        Catch ex As Exception
            ' Any failure while reading or filling the day ends this column and is passed to
            ' Stack.CatchError.
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Sub

    ''' <summary>
    ''' Presets the range to the current week, from Monday to Sunday.
    ''' </summary>
    Private Sub ViewPlannerSett_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        ' With Monday as the first day, Weekday returns 1 to 7; on a Wednesday day is 3, so the
        ' start is today minus 2 days and the end is today plus 4 days.
        Dim day As Integer = Weekday(Today, FirstDayOfWeek.Monday)
        DateTimePicker1.Value = DateAdd(DateInterval.Day, -(day - 1), Today.Date)
        ' Set between the two assignments, so only the change to the second picker builds the
        ' grid, and the first range is drawn once.
        shownComplete = True
        DateTimePicker2.Value = DateAdd(DateInterval.Day, 7 - day, Today.Date)

    End Sub

    ''' <summary>
    ''' Prints every row and column of the grid in landscape, after the user confirms the print
    ''' dialog.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Grid1.Rows.Count <= 0 Then
            MsgBox("Non risulta nulla da stampare in griglia", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim printDialog As PrintDialog = New PrintDialog()
        Dim printDocument As SourceGrid.Exporter.GridPrintDocument = New SourceGrid.Exporter.GridPrintDocument(Grid1)


        printDocument.DefaultPageSettings.Landscape = True


        printDocument.RangeToPrint = New SourceGrid.Range(0, 0, Grid1.Rows.Count - 1, Grid1.Columns.Count - 1)
        printDocument.PageHeaderText = "Stampato il " & Now.ToShortDateString & " alle " & Now.ToShortTimeString
        ' The tab starts the footer text, and the bracketed tokens are there for page numbering.
        printDocument.PageFooterText = vbTab & "Pagina [PageNo] di [PageCount]"

        printDocument.DefaultPageSettings.PaperSource.RawKind = System.Drawing.Printing.PaperSourceKind.SmallFormat

        printDocument.DefaultPageSettings.Landscape = True

        printDialog.UseEXDialog = True
        printDialog.Document = printDocument
        If Windows.Forms.DialogResult.OK = printDialog.ShowDialog() Then
            ' Print errors are shown to the user instead of being passed on.
            Try
                printDocument.Print()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Exports the grid to a user-chosen .htm file and then opens that file with the shell.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            'scegli nome file
            Dim ddd As New SaveFileDialog
            ddd.Filter = ".htm File | *.htm"
            ddd.ShowDialog()

            ' A cancelled dialog leaves FileName empty, so nothing is written.
            If ddd.FileName = "" Then Exit Sub

            ' With a single argument Path.Combine returns that path unchanged.
            Dim temp As String = System.IO.Path.Combine(ddd.FileName)
            '1) Crea stream
            Using stream As FileStream = New FileStream(temp, FileMode.Create, FileAccess.Write)
                '2) Crea objHtmlExporter
                Dim objHtmlExporter As New SourceGrid.Exporter.HTML(CType(63, SourceGrid.Exporter.ExportHTMLMode), System.IO.Path.GetTempPath(), "", stream)

                '3) Esporta grid
                objHtmlExporter.Export(Grid1)

                ' The stream is closed before the file is opened below, so the complete export is
                ' on disk by then.
                stream.Close()

            End Using


            '4) Apri il file
            DevAge.Shell.Utilities.OpenFile(temp)

        Catch err As System.Exception
            DevAge.Windows.Forms.ErrorDialog.Show(Me, err, "HTML Export Error")
        End Try
    End Sub

    ''' <summary>
    ''' Joins the row's Data date with the hour and minute from its dataInizio text, or from
    ''' dataFine when oraInizio is False; for example, "14:30" gives 14:30:00 on that day.
    ''' </summary>
    Function convertRtoDateTime(ByVal r As DataRow, Optional ByVal oraInizio As Boolean = True) As Date
        Try
            Dim d As Date = r("Data")

            If oraInizio = True Then
                Dim hh As String() = CStr(r("dataInizio")).Split(":"c)
                ' The split parts are strings and are converted to integers on this call.
                Return New Date(d.Year, d.Month, d.Day, hh(0), hh(1), 0)
            Else
                Dim hh As String() = CStr(r("dataFine")).Split(":"c)
                Return New Date(d.Year, d.Month, d.Day, hh(0), hh(1), 0)
            End If


        Catch ex As System.Exception
            ' After an error the function ends without Return, so it gives the default Date, 1
            ' January of year 1, and gap comparisons then treat that value as earlier than any
            ' real time.
            Stack.CatchError(ex, Nothing, "")
        End Try

    End Function

End Class
