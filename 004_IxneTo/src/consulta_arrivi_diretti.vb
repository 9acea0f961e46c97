' Lists the appointments of the date chosen in DateTimePicker1 in Grid2 and shows the day's
' collected total and the amount still outstanding. Showing the form or changing the date calls
' DateTimePicker1_ValueChanged, which clears the grid and hands off to returnDtDate. That method
' fills the grid from the day's appointments, resolving operator, treatment, cabin, customer and
' animal IDs through shared tables loaded on first use, then computes both totals. Both totals
' read the same non-deleted, non-provisional purchases of that day and centre. Option Compare Text
' makes the string = and <> comparisons below case-insensitive, including the payment-type and
' treatment-name checks.
Option Compare Text
Imports DevAge.Drawing
Imports DevAge.ComponentModel.Validator
Imports SourceGrid
Public Class consulta_arrivi_diretti


    Private Sub closeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Friend and parameterless so the Shown handler can force a refresh; clearing rows and columns
    ''' first means every rebuild starts from an empty grid.
    ''' </summary>
    Friend Sub DateTimePicker1_ValueChanged() Handles DateTimePicker1.ValueChanged
        Grid2.Rows.Clear()
        Grid2.Columns.Clear()
        returnDtDate()
    End Sub
    Private Function returnDtDate() As DataTable

        ' Layout stays suspended until ResumeLayout at the end, so the grid is not re-laid out for
        ' every cell written.
        Grid2.SuspendLayout()


        Dim dtApp As DataTable = Appuntamento.DataTableDay(DateTimePicker1.Value.Date, "")

        ' Keeps rows whose idApp equals their own ID and whose idAppMacc is either 0 or their own
        ' ID; the day's other rows never reach the grid.
        Dim selRow() As DataRow = dtApp.Select("idApp=ID AND (idAppMacc=0 OR idAppMacc=ID)")
        ' Row 0 is the header, so selected rows start at 1. Rows skipped below are never filled
        ' and are trimmed from the end after the loop.
        Grid2.Redim(selRow.Count + 1, 8)

        Dim COLHEADER As New SourceGrid.Cells.Views.Cell
        COLHEADER.BackColor = Color.WhiteSmoke
        COLHEADER.ForeColor = Color.Black

        Grid2(0, 0) = New SourceGrid.Cells.ColumnHeader(My.Resources.planner_86)
        Grid2(0, 0).View = COLHEADER

        Grid2(0, 1) = New SourceGrid.Cells.ColumnHeader(My.Resources.planner_87)
        Grid2(0, 1).View = COLHEADER

        Grid2(0, 2) = New SourceGrid.Cells.ColumnHeader(My.Resources.planner_88)
        Grid2(0, 2).View = COLHEADER

        Grid2(0, 3) = New SourceGrid.Cells.ColumnHeader(My.Resources.planner_89)
        Grid2(0, 3).View = COLHEADER

        Grid2(0, 4) = New SourceGrid.Cells.ColumnHeader(My.Resources.planner_90)
        Grid2(0, 4).View = COLHEADER

        Grid2(0, 5) = New SourceGrid.Cells.ColumnHeader("ID")
        Grid2(0, 5).View = COLHEADER

        Grid2(0, 6) = New SourceGrid.Cells.ColumnHeader(My.Resources.planner_91)
        Grid2(0, 6).View = COLHEADER
        ' Column 5 carries the appointment ID but is hidden; column 7 gets no header and no cells
        ' here.
        Grid2.Columns.Item(5).Visible = False

        Grid2.FixedRows = 1
        Dim currentrowgrid As Integer = 1

        For Each row As DataRow In selRow

            ' With the FriendPay module active, appointments rejected by
            ' ScriviAppuntamentoFriendPay are skipped and leave no grid row.
            If LockPremium.moduloFrienPay Then
                If Planner.ScriviAppuntamentoFriendPay(row, dtApp) = False Then
                    Continue For
                End If
            End If
            ' The lookup tables are shared fields loaded only while still Nothing, so the first
            ' refresh loads them and later refreshes reuse the same data; IDs are matched as
            ' quoted strings.
            If IsNothing(_dtOpPublic) Then
                _dtOpPublic = New Utente() With {.CodiceCentro = UtenteLoggato.CodiceCentro}.RestituisciDTOperatriciAncheEliminate()
            End If
            Dim selRowOperatrice() As DataRow = _dtOpPublic.Select("ID='" & row("Operatrice") & "'")
            If IsNothing(_DtTrattPublic) Then
                _DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
            End If
            Dim selTratt() As DataRow = _DtTrattPublic.Select("ID='" & row("Trattamento") & "'")
            If IsNothing(_dtCabinePublic) Then
                _dtCabinePublic = New Cabina().ReturnDT()
            End If
            Dim selCabina() As DataRow = _dtCabinePublic.Select("ID='" & row("Cabina") & "'")
            If IsNothing(_dtClientiPublic) Then
                _dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
            End If
            Dim selCust() As DataRow = _dtClientiPublic.Select("ID='" & row("Cliente") & "'")
            ' Treatments flagged Super are hidden unless named "Pausa pranzo"; an appointment
            ' whose treatment is not found is still shown, with an empty treatment cell.
            If selTratt.Count > 0 Then
                If selTratt(0)("Super") And selTratt(0)("Nome") <> "Pausa pranzo" Then
                    Continue For
                End If
            End If
            ' The hour is padded to two digits, e.g. Ora 9 gives "Dalle 09:" followed by the start
            ' minutes and the end time worked out by Planner.
            Grid2(currentrowgrid, 0) = New SourceGrid.Cells.Cell("Dalle " & CType(row("Ora"), Integer).ToString("00") & ":" & Planner.BoolToMinInizio(row) & " alle " & Planner.ReturnFineApp(row, dtApp, True))
            ' For the grooming destination the client cell shows the animal name with the owner in
            ' parentheses; if the customer is not found the cell is empty even when the animal is
            ' known.
            If IxneTo.Update.SW.Destination = Software.DestinatarioSoftware.Toilettatura Then
                If IsNothing(_dtAnimaliPublic) Then
                    _dtAnimaliPublic = New animale().returndt("")
                End If
                Dim selAnim() As DataRow = _dtAnimaliPublic.Select("ID='" & row("idanimale") & "'")
                Dim nomeani As String = ""
                If selAnim.Length > 0 Then
                    nomeani = selAnim(0)("nome")
                End If
                If selCust.Count > 0 Then

                    Grid2(currentrowgrid, 1) = New SourceGrid.Cells.Cell(nomeani & " (" & selCust(0)("Nome") & " " & selCust(0)("Cognome") & ")")
                Else
                    Grid2(currentrowgrid, 1) = New SourceGrid.Cells.Cell("")
                End If
            Else
                If selCust.Count > 0 Then
                    Grid2(currentrowgrid, 1) = New SourceGrid.Cells.Cell(selCust(0)("Nome") & " " & selCust(0)("Cognome"))
                Else
                    Grid2(currentrowgrid, 1) = New SourceGrid.Cells.Cell("")
                End If
            End If
            If selTratt.Count > 0 Then
                Grid2(currentrowgrid, 2) = New SourceGrid.Cells.Cell(selTratt(0)("Nome"))
            Else
                Grid2(currentrowgrid, 2) = New SourceGrid.Cells.Cell("")
            End If
            If selRowOperatrice.Count > 0 Then
                Grid2(currentrowgrid, 3) = New SourceGrid.Cells.Cell(selRowOperatrice(0)("Nome") & " " & selRowOperatrice(0)("Cognome"))
            Else
                Grid2(currentrowgrid, 3) = New SourceGrid.Cells.Cell("")
            End If
            If selCabina.Count > 0 Then
                Grid2(currentrowgrid, 4) = New SourceGrid.Cells.Cell(selCabina(0)("Nome"))
            Else
                Grid2(currentrowgrid, 4) = New SourceGrid.Cells.Cell("")
            End If
            Grid2(currentrowgrid, 5) = New SourceGrid.Cells.Cell(row("ID"))
            ' DBNull notes become an empty cell, so column 6 is set for every filled row, which
            ' the striping loop checks.
            If IsDBNull(row("Note")) Then
                Grid2(currentrowgrid, 6) = New SourceGrid.Cells.Cell("")
            Else
                Grid2(currentrowgrid, 6) = New SourceGrid.Cells.Cell(row("Note"))
            End If
            currentrowgrid += 1
        Next
        ' Trims the rows left unused by skipped appointments; e.g. 10 selected rows with 3 skipped
        ' end at 8 rows, header plus 7.
        Grid2.Redim(currentrowgrid, 8)
        Dim gridview As New Cells.Views.Cell
        gridview.BackColor = Color.LightBlue
        gridview.ForeColor = Color.Black
        gridview.WordWrap = True
        Dim gridview2 As New Cells.Views.Cell
        gridview2.BackColor = Color.White
        gridview2.ForeColor = Color.Black
        gridview2.WordWrap = True

        Dim ViewButton As New SourceGrid.Cells.Views.Button
        ViewButton.TextAlignment = ContentAlignment.MiddleCenter
        ViewButton.WordWrap = True
        ' Sorts ascending by the time text in column 0 before striping, so the stripes follow the
        ' displayed order.
        DirectCast(Grid2(0, 0), SourceGrid.Cells.ColumnHeader).Sort(True)
        ' Alternates colours on the sorted rows, light blue for even indexes and white for odd; a
        ' row without a cell in column 6 is left unstyled, and the inner loops cover columns 0 to
        ' 6.
        For i As Integer = 1 To Grid2.RowsCount - 1
            If IsNothing(Grid2(i, Grid2.Columns.Count - 2)) Then
                Continue For
            End If
            If i Mod 2 = 0 Then
                For ic As Integer = 0 To Grid2.Columns.Count - 2
                    If Not IsNothing(Grid2(i, ic)) Then
                        Grid2(i, ic).View = gridview
                    End If
                Next
            Else
                For ic As Integer = 0 To Grid2.Columns.Count - 2
                    If Not IsNothing(Grid2(i, ic)) Then
                        Grid2(i, ic).View = gridview2
                    End If
                Next
            End If

        Next

        Grid2.Columns.StretchToFit()
        Grid2.Rows.AutoSize(True)
        Grid2.ResumeLayout()

        ' The collected total is rounded to cents before it is shown and subtracted; TextBox2 gets
        ' theoretical minus collected, e.g. 150 - 110 shows 40.
        Dim _totIncassato As Decimal = Math.Round(ReturnTotaleGiornata(DateTimePicker1.Value.Date), 2)
        TotaleRealeTextBox.Text = "€" & FormatNumber(_totIncassato)
        TextBox2.Text = "€" & FormatNumber(ReturnTotaleTeorico(DateTimePicker1.Value.Date) - _totIncassato)
    End Function
    ''' <summary>
    ''' Returns what was actually collected on dateref for the user's centre, from the payment type
    ''' and amounts of each purchase.
    ''' </summary>
    Private Function ReturnTotaleGiornata(dateref As Date) As Decimal
        Dim dt As DataTable
        Dim objSQL As New SQLQuery()
        ' DATEADD over DATEDIFF in days truncates both sides to midnight, so any time on the same
        ' day matches; deleted, SoloPN and provisional purchases are excluded.
        Dim _strSQL = "SELECT Acq.* FROM Acq " &
            "WHERE DATEADD(dd, 0, DATEDIFF(dd, 0, Acq.Data)) = DATEADD(dd, 0, DATEDIFF(dd, 0, @p1))" &
            " AND DEL='False' and " &
            "Acq.centro=@p2 " &
            "AND SoloPN='False' AND Provvisorio='False' "

        Dim myCmd As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand(_strSQL, New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        myCmd.Parameters.AddWithValue("@p1", dateref)
        myCmd.Parameters.AddWithValue("@p2", CStr(CentroUtente.ID))

        dt = New DataTable
        Try
            dt = objSQL.RestituisciDataTable(myCmd)
            Dim ContantiS As String = "Contanti"
            Dim CCS As String = "Carta di credito"
            Dim BanS As String = "Bancomat"
            Dim _Contanti As Decimal = 0
            Dim _CC As Decimal = 0
            Dim _Prenota As Decimal = 0
            ' Cash, credit-card and Bancomat rows add Versato plus valueAmicizia, "Prenotazioni"
            ' rows add only Versato, and any other payment type is ignored; e.g. cash 50 + 10,
            ' card 30 + 0 and Prenotazioni 20 give 110.
            For Each row As DataRow In dt.Rows
                If row("Pagamento") = ContantiS Then
                    _Contanti += row("Versato")
                    _Prenota += row("valueAmicizia")
                ElseIf row("Pagamento") = CCS Or row("Pagamento") = BanS Then
                    _CC += row("Versato")
                    _Prenota += row("valueAmicizia")
                ElseIf row("Pagamento") = "Prenotazioni" Then
                    _Prenota += row("Versato")
                End If
            Next
            Return _Contanti + _CC + _Prenota
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
            Return 0
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns the list-price total of the same purchases ReturnTotaleGiornata reads, built from
    ''' their line items rather than from the amounts paid.
    ''' </summary>
    Private Function ReturnTotaleTeorico(dateref As Date) As Decimal
        Dim dt As DataTable
        Dim objSQL As New SQLQuery()
        Dim _strSQL = "SELECT Acq.* FROM Acq " &
            "WHERE DATEADD(dd, 0, DATEDIFF(dd, 0, Acq.Data)) = DATEADD(dd, 0, DATEDIFF(dd, 0, @p1))" &
            " AND DEL='False' and " &
            "Acq.centro=@p2 " &
            "AND SoloPN='False' AND Provvisorio='False' "

        Dim myCmd As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand(_strSQL, New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        myCmd.Parameters.AddWithValue("@p1", dateref)
        myCmd.Parameters.AddWithValue("@p2", CStr(CentroUtente.ID))

        dt = New DataTable
        Try
            dt = objSQL.RestituisciDataTable(myCmd)
            Dim totTeorico As Decimal = 0
            For Each row As DataRow In dt.Rows
                ' The line-item table is loaded into a shared field on the first purchase and then
                ' filtered by ID_Acq for each one; with no purchases that day it is never loaded
                ' here.
                If IsNothing(_DtAcquistiPublic) Then
                    _DtAcquistiPublic = New Acquisto().ReturnDTTot("main")
                End If
                Dim selTrOp() As DataRow = _DtAcquistiPublic.Select("ID_Acq='" & row("ID") & "'")
                For Each r In selTrOp
                    ' Each line is grossed up by its VAT percentage and rounded to cents on its
                    ' own, e.g. Prezzo 40 at percIva 22 gives 48.80.
                    totTeorico += Math.Round(r("Prezzo") * (1 + (r("percIva") / 100)), 2)
                Next
            Next
            Return totTeorico
        Catch ex As Exception
            ' A failure here returns 0, so the outstanding figure shown becomes minus the
            ' collected total.
            Stack.CatchError(ex, Nothing, "")
            Return 0
        Finally
        End Try
    End Function

    Private Sub addButton_Click(sender As Object, e As EventArgs) Handles addButton.Click
        ' Opens the add form through ApriForm with Home; nothing here refreshes the grid
        ' afterwards.
        ApriForm(add_arr_dir, Home)
    End Sub

    ''' <summary>
    ''' Bound to Shown rather than Load, so the grid is built once the form first appears; Panel1 is
    ''' hidden for every non-administrator account before that.
    ''' </summary>
    Private Sub consulta_arrivi_diretti_Load(sender As Object, e As EventArgs) Handles MyBase.Shown
        If UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore Then
            Panel1.Visible = False
        End If
        DateTimePicker1_ValueChanged()
    End Sub

End Class
