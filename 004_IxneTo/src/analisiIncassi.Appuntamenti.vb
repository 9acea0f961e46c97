' Fills the Grid2 report of appointments between the two date pickers and works out the takings
' for the same range. returnDtDate drives the work. It reads the appointments and looks up
' operators, treatments, rooms, clients and animals in cached tables. It then writes one row per
' listed appointment and calls ReturnTotaleGiornata and ReturnTotaleSconti with a range from
' midnight of the first date to 23:59:59 of the last. ReturnTotaleGiornata fills the per-payment
' text boxes as well as returning the sum, and ReturnTotaleTeorico rebuilds the total at list
' price from the same sales. Option Compare Text makes the = and <> string comparisons here
' case-insensitive, including the payment names and the lunch-break check.
Option Compare Text

Imports System.Data.SqlServerCe

Partial Public Class analisiIncassi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds Grid2 from scratch and resets collectionCl, which then gets one client ID per
    ''' written row with a matched client, so a client with several appointments appears several
    ''' times. Layout stays suspended until rows, sorting and colouring are done.
    ''' </summary>
    Private Function returnDtDate() As DataTable
        collectionCl = New Collection()
        Grid2.SuspendLayout()
        Dim dt As DataTable

        'Impostazioni Giorno
        Dim dtConsensi As New DataTable
        Dim app As New Appuntamento
        Dim dataFine As Date = DateTimePicker2.Value.Date
        Dim dataInizio As Date = DateTimePicker1.Value.Date
        Dim customStr As String = ""
        dtConsensi = app.DataTableDayRange(dataInizio.Date, dataFine.Date, customStr)

        ' Keeps only rows whose idApp equals their own ID and whose idAppMacc is 0 or that same
        ' ID. The full dtConsensi is still passed to the Planner helpers below.
        Dim rosas As DataRow() = dtConsensi.Select("idApp=ID AND (" & "idAppMacc=0 OR idAppMacc=ID" & ")")

        'Impostazioni Riga
        Grid2.Redim(rosas.Count + 1, 9)

        ' One shared view serves all nine header cells. The header texts come from resources
        ' except ID, Data and idcliente.
        Dim cellCol As New SourceGrid.Cells.Views.Cell()
        cellCol.BackColor = Color.WhiteSmoke
        cellCol.ForeColor = Color.Black

        Grid2(0, 0) = New SourceGrid.Cells.ColumnHeader(My.Resources.planner_86)
        Grid2(0, 0).View = cellCol
        Grid2(0, 1) = New SourceGrid.Cells.ColumnHeader(My.Resources.planner_87)
        Grid2(0, 1).View = cellCol
        Grid2(0, 2) = New SourceGrid.Cells.ColumnHeader(My.Resources.planner_88)
        Grid2(0, 2).View = cellCol
        Grid2(0, 3) = New SourceGrid.Cells.ColumnHeader(My.Resources.planner_89)
        Grid2(0, 3).View = cellCol
        Grid2(0, 4) = New SourceGrid.Cells.ColumnHeader(My.Resources.planner_90)
        Grid2(0, 4).View = cellCol
        Grid2(0, 5) = New SourceGrid.Cells.ColumnHeader("ID")
        Grid2(0, 5).View = cellCol
        Grid2(0, 6) = New SourceGrid.Cells.ColumnHeader(My.Resources.planner_91)
        Grid2(0, 6).View = cellCol
        Grid2(0, 7) = New SourceGrid.Cells.ColumnHeader("Data")
        Grid2(0, 7).View = cellCol
        Grid2(0, 8) = New SourceGrid.Cells.ColumnHeader("idcliente")
        Grid2(0, 8).View = cellCol

        ' ID and idcliente stay in the grid as hidden columns. The colouring loop below tests the
        ' last column, idcliente, for each row.
        Grid2.Columns(5).Visible = False
        Grid2.Columns(8).Visible = False

        Grid2.FixedRows = 1

        Dim indexRosa As Integer = 0
        Dim indexRow As Integer = 1

        Dim cellBase As SourceGrid.Cells.Views.Cell
        Dim cellBase2 As SourceGrid.Cells.Views.Cell

        For Each rosa As DataRow In rosas

            ' With the module flag set, Planner.ScriviAppuntamentoFriendPay decides for each row
            ' whether the appointment is listed. A False result skips the row without advancing
            ' indexRow.
            If LockPremium.moduloFrienPay Then
                If Planner.ScriviAppuntamentoFriendPay(rosa, dtConsensi) = False Then
                    GoTo skiprosa
                End If
            End If

            ' Each lookup table is loaded only while its field is Nothing, so the first
            ' appointment runs the query and later rows reuse it. A lookup with no match gives an
            ' empty array, and the matching cell is left blank.
            If IsNothing(_dtOpPublic) Then _dtOpPublic = New Utente With {.CodiceCentro = UtenteLoggato.CodiceCentro}.RestituisciDTOperatriciAncheEliminate
            Dim rosaop As DataRow() = _dtOpPublic.Select("ID='" & rosa("Operatrice") & "'")

            If IsNothing(_DtTrattPublic) Then _DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
            Dim rosatr As DataRow() = _DtTrattPublic.Select("ID='" & rosa("Trattamento") & "'")

            If IsNothing(_dtCabinePublic) Then _dtCabinePublic = New Cabina().ReturnDT
            Dim rosaper As DataRow() = _dtCabinePublic.Select("ID='" & rosa("Cabina") & "'")

            If IsNothing(_dtClientiPublic) Then _dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
            Dim rosacli As DataRow() = _dtClientiPublic.Select("ID='" & rosa("Cliente") & "'")

            ' Treatments flagged Super are left out, except the one named Pausa pranzo in any
            ' letter case. An appointment whose treatment is not found is kept.
            If (rosatr.Count > 0 AndAlso (rosatr(0)("Super") And rosatr(0)("Nome") <> "Pausa pranzo")) Then
                GoTo skiprosa
            End If

            ' The hour is zero-padded, so 9 becomes "09". The minutes and the end time come from
            ' the Planner helpers, which also receive dtConsensi.
            Grid2(indexRow, 0) = New SourceGrid.Cells.Cell("Dalle " & CInt(rosa("Ora")).ToString("00") & ":" & Planner.BoolToMinInizio(rosa) & " alle " & Planner.ReturnFineApp(rosa, dtConsensi,
                    True))

            'solo toeletta 
            If IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Toilettatura Then
                ' For grooming installs, column 1 shows the animal name followed by the client in
                ' brackets. With no client match the cell is empty even if the animal is found;
                ' with no animal match the name part is empty.
                If IsNothing(_dtAnimaliPublic) Then _dtAnimaliPublic = New animale().returndt("")
                Dim rosaNimale As DataRow() = _dtAnimaliPublic.Select("ID='" & rosa("idanimale") & "'")
                Dim nomeveccio As String = ""
                If rosaNimale.Length > 0 Then nomeveccio = rosaNimale(0)("nome")
                If rosacli.Count > 0 Then
                    Grid2(indexRow, 1) = New SourceGrid.Cells.Cell(nomeveccio & " (" & rosacli(0)("Nome") & " " & rosacli(0)("Cognome") & ")")
                Else
                    Grid2(indexRow, 1) = New SourceGrid.Cells.Cell("")
                End If

            Else
                If rosacli.Count > 0 Then
                    Grid2(indexRow, 1) = New SourceGrid.Cells.Cell(rosacli(0)("Nome") & " " & rosacli(0)("Cognome"))
                Else
                    Grid2(indexRow, 1) = New SourceGrid.Cells.Cell("")
                End If
            End If


            If rosatr.Count > 0 Then
                Grid2(indexRow, 2) = New SourceGrid.Cells.Cell(rosatr(0)("Nome"))
            Else
                Grid2(indexRow, 2) = New SourceGrid.Cells.Cell("")
            End If

            If rosaop.Count > 0 Then
                Grid2(indexRow, 3) = New SourceGrid.Cells.Cell(rosaop(0)("Nome") & " " & rosaop(0)("Cognome"))
            Else
                Grid2(indexRow, 3) = New SourceGrid.Cells.Cell("")
            End If

            If rosaper.Count > 0 Then
                Grid2(indexRow, 4) = New SourceGrid.Cells.Cell(rosaper(0)("Nome"))
            Else
                Grid2(indexRow, 4) = New SourceGrid.Cells.Cell("")
            End If


            Grid2(indexRow, 5) = New SourceGrid.Cells.Cell(rosa("ID"))

            If IsDBNull(rosa("Note")) Then
                Grid2(indexRow, 6) = New SourceGrid.Cells.Cell("")
            Else
                Grid2(indexRow, 6) = New SourceGrid.Cells.Cell(rosa("Note"))
            End If

            'data
            Grid2(indexRow, 7) = New SourceGrid.Cells.Cell(CDate(rosa("Data")).ToShortDateString())

            'idcliente2
            If rosacli.Count > 0 Then
                ' Column 8 is filled, and the ID added to collectionCl, only when the client
                ' lookup matched.
                Grid2(indexRow, 8) = New SourceGrid.Cells.Cell(rosacli(0)("ID"))


                collectionCl.Add(rosacli(0)("ID"))
            End If


            ' The row index advances only for rows actually written. The grid is trimmed after
            ' the loop, so skipped appointments leave no empty rows.
            indexRow += 1
skiprosa:

        Next

        Grid2.Redim(indexRow, 9)

        ' Two views alternate by row index, light blue on even rows and white on odd ones. Both
        ' wrap words so the later row auto-size can make rows taller.
        cellBase = New SourceGrid.Cells.Views.Cell
        cellBase.BackColor = Color.LightBlue
        cellBase.ForeColor = Color.Black
        cellBase.WordWrap = True

        cellBase2 = New SourceGrid.Cells.Views.Cell
        cellBase2.BackColor = Color.White
        cellBase2.ForeColor = Color.Black
        cellBase2.WordWrap = True

        Dim buttonAppTomorrowManage As New SourceGrid.Cells.Views.Button
        buttonAppTomorrowManage.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter
        buttonAppTomorrowManage.WordWrap = True

        Dim i As Integer

        ' Sorting runs before colouring, so the stripes follow the sorted order. The key is only
        ' the text of column 0, so rows from different days are ordered by start time alone.
        CType(Grid2(0, 0), SourceGrid.Cells.ColumnHeader).Sort(True)

        For i = 1 To Grid2.RowsCount - 1
            ' Rows with no client ID are not coloured. This covers appointments whose client was
            ' not found.
            If IsNothing(Grid2(i, Grid2.Columns.Count - 1)) Then
                GoTo fineRos
            End If

            If i Mod 2 = 0 Then
                Dim j As Integer
                For j = 0 To Grid2.Columns.Count - 1
                    If Not IsNothing(Grid2(i, j)) Then
                        Grid2(i, j).View = cellBase
                    End If
                Next
            Else
                Dim j As Integer
                For j = 0 To Grid2.Columns.Count - 1
                    If Not IsNothing(Grid2(i, j)) Then
                        Grid2(i, j).View = cellBase2
                    End If
                Next
            End If
fineRos:
        Next

        ' Columns are stretched before rows are auto-sized, so wrapped heights are measured at the
        ' final widths.
        Grid2.Columns.StretchToFit()
        Grid2.Rows.AutoSize(True)

        Grid2.ResumeLayout()

        ' The end bound is 23:59:59 of the second date so that BETWEEN covers the whole last day.
        ' For example, picking the 1st and the 3rd queries from 00:00:00 on the 1st to 23:59:59 on
        ' the 3rd.
        Dim data As New DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)

        ' Besides returning the total, ReturnTotaleGiornata fills the four payment text boxes. On
        ' an error it returns 0.
        Dim totaleGiorno As Decimal = Math.Round(ReturnTotaleGiornata(DateTimePicker1.Value.Date, data), 2)
        TotaleRealeTextBox.Text = "€" & FormatNumber(totaleGiorno,)


        ' The discount total uses the same range bounds as the day total.
        TextBox2.Text = "€" & FormatNumber(ReturnTotaleSconti(DateTimePicker1.Value.Date, data),)

    End Function

    'ReturnTotaleGiornata
    Private Function ReturnTotaleGiornata(ByVal dateref As Date, dataref2 As Date) As Decimal
        Dim squery As New SQLQuery

        ' Counts only sales of the user's centre that are not deleted and not flagged SoloPN or
        ' Provvisorio. ReturnTotaleTeorico uses the identical filter.
        Dim str As String = "SELECT Acq.* FROM Acq WHERE Acq.Data BETWEEN @p1 AND @p2 AND DEL='False' and Acq.centro=@p3 AND SoloPN='False' AND Provvisorio='False' "

        Dim cString As SqlCeCommand = New SqlCeCommand(str, New SqlCeConnection(Conn.ConnectionString))
        cString.Parameters.AddWithValue("@p1", dateref.Date)
        cString.Parameters.AddWithValue("@p2", dataref2)
        cString.Parameters.AddWithValue("@p3", CStr(CentroUtente.ID))

        Dim dt As New DataTable
        Try
            dt = squery.RestituisciDataTable(cString)
            Dim contanti As String = "Contanti"
            Dim cartacredito As String = "Carta di credito"
            Dim bancomat As String = "Bancomat"
            Dim totcontanti As Decimal = 0
            Dim totbancomat As Decimal = 0
            Dim totcartacredito As Decimal = 0

            Dim totamicizie As Decimal = 0

            ' Each row's Versato goes to its payment bucket and its valueAmicizia to totamicizie.
            ' Prenotazioni rows put both amounts into totamicizie, and any other payment name is
            ' ignored. Example: a Bancomat row with Versato 50 and valueAmicizia 5 adds 50 to
            ' totbancomat and 5 to totamicizie, so 55 goes to the result.
            For Each dr As DataRow In dt.Rows
                If dr("Pagamento") = contanti Then
                    totcontanti = totcontanti + dr("Versato")
                    totamicizie = totamicizie + dr("valueAmicizia")
                ElseIf dr("Pagamento") = bancomat Then
                    totbancomat = totbancomat + dr("Versato")
                    totamicizie = totamicizie + dr("valueAmicizia")
                ElseIf dr("Pagamento") = cartacredito Then
                    totcartacredito = totcartacredito + dr("Versato")
                    totamicizie = totamicizie + dr("valueAmicizia")
                ElseIf dr("Pagamento") = "Prenotazioni" Then
                    totamicizie = totamicizie + dr("Versato")
                    totamicizie = totamicizie + dr("valueAmicizia")
                End If

            Next

            contantiTextBox.Text = "€" & FormatNumber(totcontanti, 2)
            amiciTextBox.Text = "€" & FormatNumber(totamicizie, 2)
            bancomatTextBox.Text = "€" & FormatNumber(totbancomat, 2)
            cartaTextBox.Text = "€" & FormatNumber(totcartacredito, 2)

            ' The result is the unrounded sum of the four buckets shown above.
            Return totcontanti + totbancomat + totcartacredito + totamicizie
        Catch ex As Exception
            ' After an error the function falls through and returns 0. The text boxes keep their
            ' old values if the failure came before they were set.
            CatchError(ex, Nothing, "")
        Finally
        End Try
    End Function

    ' ReturnTotaleTeorico
    Private Function ReturnTotaleTeorico(ByVal dateref As Date, dataref2 As Date) As Decimal
        Dim squery As New SQLQuery

        ' Uses the same filtered sales as ReturnTotaleGiornata, but rebuilds the total from their
        ' line items at list price instead of from the amounts paid.
        Dim str As String = "SELECT Acq.* FROM Acq WHERE Acq.Data BETWEEN @p1 AND @p2 AND DEL='False' and Acq.centro=@p3 AND SoloPN='False' AND Provvisorio='False' "

        Dim cString As SqlCeCommand = New SqlCeCommand(str, New SqlCeConnection(Conn.ConnectionString))
        cString.Parameters.AddWithValue("@p1", dateref.Date)
        cString.Parameters.AddWithValue("@p2", dataref2)
        cString.Parameters.AddWithValue("@p3", CStr(CentroUtente.ID))

        Dim dt As New DataTable

        Try
            dt = squery.RestituisciDataTable(cString)

            Dim totGenerale As Decimal = 0

            For Each dr As DataRow In dt.Rows

                ' The line-item table is loaded once, on the first sale, and filtered by ID_Acq
                ' for each sale. A sale with no lines adds nothing.
                If IsNothing(_DtAcquistiPublic) Then _DtAcquistiPublic = New Acquisto().ReturnDTTot("main")

                Dim rosAcq As DataRow() = _DtAcquistiPublic.Select("ID_Acq='" & dr("ID") & "'")
                For Each rACq As DataRow In rosAcq
                    ' Takes the line price plus its own VAT, rounded to cents. For example, Prezzo
                    ' 40 with percIva 22 gives 48.80.
                    Dim totArticolo As Decimal = Math.Round(rACq("Prezzo") * (1 + (rACq("percIva") / 100)), 2)

                    ' A discount is reversed to get the undiscounted price: with Sconto 20, 48.80
                    ' * 100 / 80 = 61.00. At 100 percent the formula would divide by zero, so the
                    ' VAT-inclusive line price is kept instead.
                    If rACq("Sconto") > 0 Then
                        If rACq("Sconto") <> 100 Then
                            totArticolo = Math.Round((totArticolo * 100) / (100 - rACq("Sconto")), 2)
                        End If
                    ElseIf rACq("ID_Promo") = 0 Then
                        If rACq("prodotto") = False Then
                            If IsNothing(_DtTrattPublic) Then _DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
                            Dim rSosa As DataRow() = _DtTrattPublic.Select("ID='" & rACq("BLOG") & "'")
                            If rSosa.Length > 0 Then totArticolo = Math.Round(rSosa(0)("Prezzo") * (1 + (PercIVA / 100)), 2)
                        Else
                            If IsNothing(_DtProdPublic) Then _DtProdPublic = New Prodotto With {.Centro = CentroUtente}.RestituisciDataSetAll().Tables(0)
                            Dim rDaf As DataRow() = _DtProdPublic.Select("ID='" & rACq("BLOG") & "'")
                            If rDaf.Length > 0 Then totArticolo = Math.Round(rDaf(0)("PrezzoVendita") * (1 + (rDaf(0)("aliquota") / 100)), 2)
                        End If
                    End If

                    totGenerale += totArticolo

                Next

            Next

            ' Returns the sum of every line of every matched sale. On an error CatchError runs and
            ' the function returns 0.
            Return totGenerale


        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
        End Try
    End Function

End Class
