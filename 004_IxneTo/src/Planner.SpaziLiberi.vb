' Highlights the planner grid's time slots where the treatment chosen in the combo box fits, and
' limits the visible operator columns to those allowed to perform it. SearchFreeSpaceForApp loads
' the treatment, using the shared cached table in dtPublic when it exists, and tests each slot
' cell against the day's appointments, or against machine intervals when the machines module is
' on. It paints fitting slots green and clears the cell next to each unfit one, then rewrites
' holidays, shifts and lunch breaks and filters the columns. The grid is read as groups of three
' columns per operator, starting at column 2, and the third column of each group holds the
' operator ID in header row 0. Option Compare Text makes every string comparison with = in this
' file case-insensitive.
Option Compare Text

Imports System.Data.SqlServerCe
Imports System.Drawing.Drawing2D
Imports SourceGrid.Extensions
Imports IxneTo.estensioni
Imports rtf = System.Text
Imports Google.Apis.Util.Store
Imports Google.Apis.Calendar.v3
Imports Google.Apis.Services

Partial Public Class Planner
    Inherits System.Windows.Forms.Form

#Region "Procedure"

    ''' <summary>
    ''' The steps run in a fixed order. Slots are painted first, then holiday, shift and lunch-break
    ''' marks are written over the grid, and only then are operator columns hidden. As a result, the
    ''' slot loop sees column visibility as it was when the method was entered.
    ''' </summary>
    Friend Sub SearchFreeSpaceForApp() Handles TrattamentoCombo.SelectionChangeCommitted


        ' Selection events raised while _fLoad is still False are ignored.
        If Not _fLoad Then Exit Sub

        ' Previous filtering is cleared before the zero check, so choosing the entry with value 0
        ' only clears the grid and returns.
        ResetFilteredCells()

        If TrattamentoCombo.SelectedValue = 0 Then Exit Sub


        Dim Trattamento As New Trattamento


        ' When the cached table exists but has no row for the selected ID, Trattamento stays as
        ' newly constructed, and the Durata check below is made on that unloaded object.
        If IsNothing(dtPublic._DtTrattPublic) Then

            Trattamento.CaricaDati(TrattamentoCombo.SelectedValue)

        Else
            ' The ID is quoted in the filter expression, so it is compared as text.
            Dim rwTratt() As DataRow = dtPublic._DtTrattPublic.Select("ID='" & TrattamentoCombo.SelectedValue & "'")

            If rwTratt.Length > 0 Then
                Trattamento.CaricaDati(rwTratt(0), True)
            End If

        End If


        ' A positive minCustom replaces the treatment's own length. For example, a minCustom of 45
        ' gives a Durata of 45 whatever the treatment stores.
        If minCustom > 0 Then Trattamento.Durata = minCustom

        ' A zero length cannot be placed, so the user is warned and the combo is moved back to
        ' index 0. Setting SelectedIndex in code does not raise SelectionChangeCommitted again.
        If Trattamento.Durata = 0 Then

            MsgBox(My.Resources.planner_28, MsgBoxStyle.Exclamation)

            TrattamentoCombo.SelectedIndex = 0

        Else

            With Grid1

                Try
                    Cursor = Cursors.WaitCursor

                    ' Layout is suspended during the many view changes. The Finally block resumes
                    ' layout, refreshes the grid and restores the cursor, even after an exception
                    ' has been passed to CatchError.
                    .SuspendLayout()

                    ' Despite its name, this view paints fitting slots light green. One instance
                    ' is shared by every cell marked during this call.
                    Dim ChmCellOrange As New SourceGrid.Cells.Views.Cell With {
                        .TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter,
                        .BackColor = Color.LightGreen
                    }


                    ' The appointments of the picked date are loaded once and passed to every
                    ' intersection check below.
                    Dim ELencoAppuntamenti As DataTable = Appuntamento.DataTableDay(DateTimePicker1.Value.Date, "")

                    ' The occupancy array for the treatment length is computed once and reused for
                    ' each slot that does not go through the machine path.
                    Dim timeGrid() As Boolean = UtilityLoading.ConvertAppToArray(Trattamento.Durata)

                    Dim dtMacc, dtPlusMacc As DataTable

                    ' dtMacc and dtPlusMacc are filled only when the machines module is enabled.
                    ' The machine branches below test the same flag before they use either table.
                    If ModuloAccesso.LockPremium.moduloPlusMacchinari Then

                        dtPlusMacc = New PlusMacchinari().returnDTOrderByMin(Trattamento.ID, Trattamento.idMacc)

                        dtMacc = New Macchinario().ReturnDT()

                    End If

                    Dim dtApp As Object = Nothing

                    ' Every column from 2 onward and every row below header row 0 is scanned. Only
                    ' cells in visible columns whose view is exactly the base Cell type count as
                    ' slot cells, because a subclass view has a different FullName.
                    For c As Integer = 2 To .ColumnsCount - 1
                        For r As Integer = 1 To .RowsCount - 1
                            If Not IsNothing(.Item(r, c)) AndAlso
                               (.Columns(c).Visible) AndAlso
                                .Item(r, c).View.GetType.FullName = "SourceGrid.Cells.Views.Cell" Then

                                ' The slot text begins with the start time before the "-". For
                                ' example, "09:30-10:15" gives oraApp 9 and minApp 30, so
                                ' dateTimeApp is 09:30 on the picked day.
                                Dim strApp As String = .Item(r, c).Value

                                Dim oraApp As Integer = strApp.Split("-")(0).Split(":")(0)
                                Dim minApp As Integer = strApp.Split("-")(0).Split(":")(1)

                                Dim dateTimeApp As New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, oraApp, minApp, 0)


                                ' With no appointment being moved, the check is made for a new
                                ' booking, so 0 and Nothing are passed where the moving branch
                                ' passes IDs.
                                If IsNothing(AppuntamentoDaSpostare) Then
                                    ' For a treatment linked to special machinery, each machine
                                    ' interval returned for this start time is checked with its
                                    ' own start and length instead of the plain treatment span.
                                    ' One conflicting interval is enough to reject the slot.
                                    If ModuloAccesso.LockPremium.moduloPlusMacchinari AndAlso Trattamento.VerificaCollegamentoAMacchinarioSpeciale(Trattamento, dtMacc) Then

                                        dtApp = New Macchinario().ReturnDTConIntervalliMacchinario(dateTimeApp, Trattamento.ID, Trattamento.idMacc, dtPlusMacc)

                                        Dim appValido As Boolean = True

                                        For Each rw As DataRow In CType(dtApp, DataTable).Rows

                                            Dim dateTimeAppMacch As Date = rw.Item("inizio")

                                            ' Each interval's length is taken in minutes and
                                            ' turned into an occupancy array. For example, inizio
                                            ' 10:00 and fine 10:40 give 40.
                                            Dim timeGridAppMacch() As Boolean = UtilityLoading.ConvertAppToArray(DateDiff(DateInterval.Minute, rw.Item("inizio"), rw.Item("fine")))

                                            ' The header text in row 0, two columns to the right
                                            ' of the slot cell, picks the operator whose schedule
                                            ' is tested.
                                            If Not UtilityPlanner.ControlloIntersezioneConAltriApp(dateTimeAppMacch, timeGridAppMacch,
                                                                                   Grid1(0, c + 2).DisplayText,
                                                                                   Trattamento.ID,
                                                                                   Trattamento.AssMacc,
                                                                                   ELencoAppuntamenti,
                                                                                   Trattamento, CabinaCombo.SelectedValue, 0, False, 0, Nothing, 0) Then

                                                appValido = False

                                                Exit For

                                            End If

                                        Next

                                        If appValido Then

                                            ' Cells that are already orange keep their view, and
                                            ' every other fitting cell gets the shared green view.
                                            If Not .Item(r, c).View.BackColor = Color.Orange Then
                                                .Item(r, c).View = ChmCellOrange
                                            End If

                                        Else

                                            ' A slot that does not fit empties the cell just to
                                            ' its right.
                                            .Item(r, c + 1) = Nothing

                                        End If

                                    Else
                                        ' In the plain case, the treatment's own span is tested
                                        ' from the slot's start time.
                                        If UtilityPlanner.ControlloIntersezioneConAltriApp(dateTimeApp, timeGrid,
                                                                           Grid1(0, c + 2).DisplayText,
                                                                           Trattamento.ID,
                                                                           Trattamento.AssMacc,
                                                                           ELencoAppuntamenti,
                                                                           Trattamento, CabinaCombo.SelectedValue, 0, False, 0, Nothing, 0) Then

                                            If Not .Item(r, c).View.BackColor = Color.Orange Then
                                                .Item(r, c).View = ChmCellOrange
                                            End If
                                        Else
                                            .Item(r, c + 1) = Nothing

                                        End If

                                    End If
                                Else

                                    '###################8-1####################
                                    If ModuloAccesso.LockPremium.moduloPlusMacchinari AndAlso Trattamento.VerificaCollegamentoAMacchinarioSpeciale(Trattamento, dtMacc) Then

                                        ' When an existing appointment is being moved, the same
                                        ' machine-interval check runs, but
                                        ' AppuntamentoDaSpostare.ID and collIDByp are passed to
                                        ' each check in place of 0 and Nothing.
                                        dtApp = New Macchinario().ReturnDTConIntervalliMacchinario(dateTimeApp, Trattamento.ID, Trattamento.idMacc, dtPlusMacc)

                                        Dim appValido As Boolean = True

                                        For Each rw As DataRow In CType(dtApp, DataTable).Rows

                                            Dim dateTimeAppMacch As Date = rw.Item("inizio")

                                            Dim timeGridAppMacch() As Boolean = UtilityLoading.ConvertAppToArray(DateDiff(DateInterval.Minute, rw.Item("inizio"), rw.Item("fine")))

                                            If Not UtilityPlanner.ControlloIntersezioneConAltriApp(dateTimeAppMacch, timeGridAppMacch,
                                                                                   Grid1(0, c + 2).DisplayText,
                                                                                   Trattamento.ID,
                                                                                   Trattamento.AssMacc,
                                                                                   ELencoAppuntamenti,
                                                                                   Trattamento, CabinaCombo.SelectedValue, 0, False, AppuntamentoDaSpostare.ID, collIDByp, 0) Then

                                                appValido = False

                                                Exit For

                                            End If

                                        Next

                                        If appValido Then

                                            If Not .Item(r, c).View.BackColor = Color.Orange Then
                                                .Item(r, c).View = ChmCellOrange
                                            End If
                                        Else
                                            ' After a failed check, the neighbouring cell is still
                                            ' cleared. In addition, a dark red cell is repainted
                                            ' white when the appointment ID in column c + 2 of
                                            ' this row is the one being moved, or one of its
                                            ' contiguous appointments.
                                            .Item(r, c + 1) = Nothing

                                            'qui se app contiguo

                                            Dim appSelezAppRimosso As Boolean = False

                                            If ModuloAccesso.LockPremium.moduloSpostaAppContigui Then

                                                ' The contiguous list is used only when the
                                                ' contiguous-move module is enabled and the table
                                                ' exists. IDs are matched as text.
                                                If Not IsNothing(dtAppuntamentiContiguiOrdinati) Then

                                                    For Each appRw As DataRow In dtAppuntamentiContiguiOrdinati.Rows

                                                        If appRw.Item("ID").ToString = Me.Grid1(r, c + 2).Value.ToString Then

                                                            appSelezAppRimosso = True

                                                            Exit For

                                                        End If

                                                    Next

                                                End If

                                            End If

                                            ' And and Or do not short-circuit, so both operands
                                            ' are always evaluated, including Grid1(r, c +
                                            ' 2).Value.ToString.
                                            If .Item(r, c).View.BackColor = Color.DarkRed And
                                               (Me.Grid1(r, c + 2).Value.ToString = AppuntamentoDaSpostare.ID.ToString Or appSelezAppRimosso) Then
                                                ' Each white view is created per cell, unlike the
                                                ' single shared green view.
                                                Dim ChmCellOrange1 As New SourceGrid.Cells.Views.Cell With {
                                                    .TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter,
                                                    .BackColor = Color.White
                                                }

                                                .Item(r, c).View = ChmCellOrange1

                                            End If

                                        End If
                                    Else
                                        ' This is the plain-span check for a moved appointment,
                                        ' passing the same excluded IDs as the machine branch
                                        ' above.
                                        If UtilityPlanner.ControlloIntersezioneConAltriApp(dateTimeApp, timeGrid,
                                                                           Grid1(0, c + 2).DisplayText,
                                                                           Trattamento.ID,
                                                                           Trattamento.AssMacc,
                                                                           ELencoAppuntamenti,
                                                                           Trattamento, CabinaCombo.SelectedValue, 0, False, AppuntamentoDaSpostare.ID, collIDByp, 0) Then

                                            If Not .Item(r, c).View.BackColor = Color.Orange Then
                                                .Item(r, c).View = ChmCellOrange
                                            End If
                                        Else
                                            ' The handling of failed slots repeats the machine
                                            ' branch: the neighbour is cleared, and dark red cells
                                            ' belonging to the moved or contiguous appointments
                                            ' turn white.
                                            .Item(r, c + 1) = Nothing

                                            'qui se app contiguo

                                            Dim appSelezAppRimosso As Boolean = False

                                            If ModuloAccesso.LockPremium.moduloSpostaAppContigui Then

                                                If Not IsNothing(dtAppuntamentiContiguiOrdinati) Then

                                                    For Each appRw As DataRow In dtAppuntamentiContiguiOrdinati.Rows

                                                        If appRw.Item("ID").ToString = Me.Grid1(r, c + 2).Value.ToString Then

                                                            appSelezAppRimosso = True

                                                            Exit For

                                                        End If

                                                    Next

                                                End If

                                            End If

                                            If .Item(r, c).View.BackColor = Color.DarkRed And
                                               (Me.Grid1(r, c + 2).Value.ToString = AppuntamentoDaSpostare.ID.ToString Or appSelezAppRimosso) Then
                                                Dim ChmCellOrange1 As New SourceGrid.Cells.Views.Cell With {
                                                    .TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter,
                                                    .BackColor = Color.White
                                                }

                                                .Item(r, c).View = ChmCellOrange1

                                            End If

                                        End If
                                    End If

                                    '###################Fine modifica####################

                                End If

                            End If
                        Next
                    Next

                    ' The operators table, including deleted operators, is loaded for the
                    ' logged-in user's centre and cached in dtPublic. The later null checks reuse
                    ' it.
                    If IsNothing(dtPublic._dtOpPublic) Then
                        dtPublic._dtOpPublic = New Utente With {.CodiceCentro = ModuloAccesso.UtenteLoggato.CodiceCentro}.RestituisciDTOperatriciAncheEliminate

                    End If

                    ' Deleted operators are skipped. For each remaining operator, the writers run
                    ' in the order holidays, shifts, lunch break, and a True result from
                    ' ScriviFerie or ScriviTurni skips the remaining writers for that operator.
                    For Each rw As DataRow In dtPublic._dtOpPublic.Rows

                        If rw.Item("DEL") = True Then Continue For
                        If ScriviFerie(Grid1, rw.Item("ID"), False, False) Then Continue For

                        If ScriviTurni(Grid1, rw.Item("ID"), False, False, False) Then Continue For

                        ScriviPausaPranzo(Grid1, rw.Item("ID"), False, False)

                    Next


                    ' For a treatment with an empty idUt, operators bound to a non-empty idUt are
                    ' hidden, and operators whose idUt is empty or null are shown.
                    If Trattamento.idUt = "" Then

                        For c As Integer = 2 To .ColumnsCount - 1 Step 3

                            If IsNothing(dtPublic._dtOpPublic) Then
                                dtPublic._dtOpPublic = New Utente With {.CodiceCentro = ModuloAccesso.UtenteLoggato.CodiceCentro}.RestituisciDTOperatriciAncheEliminate

                            End If

                            ' The operator ID is read from header row 0 of the group's third
                            ' column. Only columns c and c + 1 are toggled, and an operator
                            ' missing from the table keeps its current visibility.
                            Dim rwOp() As DataRow = dtPublic._dtOpPublic.Select("ID='" & Grid1(0, c + 2).Value & "'")

                            If rwOp.Length > 0 Then
                                If Not IsDBNull(rwOp(0).Item("idUt")) Then

                                    If Not rwOp(0).Item("idUt") = "" Then

                                        .Columns(c).Visible = False
                                        .Columns(c + 1).Visible = False

                                    Else
                                        .Columns(c).Visible = True
                                        .Columns(c + 1).Visible = True

                                    End If

                                Else

                                    .Columns(c).Visible = True
                                    .Columns(c + 1).Visible = True

                                End If

                            End If


                        Next

                    Else
                        ' For a treatment with an idUt, only operators with the same idUt stay
                        ' visible, and the match is case-insensitive under Option Compare Text. A
                        ' null idUt hides the operator.
                        For c As Integer = 2 To .ColumnsCount - 1 Step 3

                            If IsNothing(dtPublic._dtOpPublic) Then
                                dtPublic._dtOpPublic = New Utente With {.CodiceCentro = ModuloAccesso.UtenteLoggato.CodiceCentro}.RestituisciDTOperatriciAncheEliminate

                            End If

                            Dim rwOp() As DataRow = dtPublic._dtOpPublic.Select("ID='" & Grid1(0, c + 2).Value & "'")

                            If rwOp.Length > 0 Then
                                If Not IsDBNull(rwOp(0).Item("idUt")) Then

                                    If Not rwOp(0).Item("idUt") = Trattamento.idUt Then

                                        .Columns(c).Visible = False
                                        .Columns(c + 1).Visible = False

                                    Else
                                        .Columns(c).Visible = True
                                        .Columns(c + 1).Visible = True

                                    End If

                                Else

                                    .Columns(c).Visible = False
                                    .Columns(c + 1).Visible = False

                                End If

                            End If


                        Next

                    End If

                    ' Operator pairings only hide columns and never show them again. When the
                    ' treatment has at least one pairing, operators without a pairing for it are
                    ' hidden; a treatment with no pairings leaves the visibility set above
                    ' unchanged.
                    If ModuloAccesso.LockPremium.moduloAssociaTrattamentoAdOperatore Then

                        Dim dtTrOp As DataTable = New Tr_Op().ReturnDT

                        If dtTrOp.Select("idTr='" & Trattamento.ID & "'").Length > 0 Then

                            For c As Integer = 2 To .ColumnsCount - 1 Step 3

                                Dim idOp As String = Grid1(0, c + 2).Value

                                If dtTrOp.Select("idTr='" & Trattamento.ID & "' and idOp='" & Grid1(0, c + 2).Value & "'").Length = 0 Then

                                    .Columns(c).Visible = False
                                    .Columns(c + 1).Visible = False

                                End If

                            Next

                        End If

                    End If

                Catch ex As Exception
                    ' Exceptions are handed to CatchError and not rethrown, so the Finally block
                    ' still restores layout and cursor.
                    CatchError(ex, Nothing, "")

                Finally

                    .ResumeLayout()

                    .Refresh()

                    Cursor = Cursors.Default

                End Try

            End With

        End If

    End Sub

    ''' <summary>
    ''' Applies the idUt visibility rule of SearchFreeSpaceForApp, but compares against the given
    ''' trattID and toggles only columns c and c + 1 of each group. The ID filter is built without
    ''' quotes, so the header value is inserted into the expression as a number. Operators missing
    ''' from the table keep their current visibility, and a null idUt hides the operator.
    ''' </summary>
    Private Sub ResetVisibleColumn(ByVal trattID As Integer)

        With Grid1

            'Resetto le colonne operatrici

            For c As Integer = 2 To .ColumnsCount - 1 Step 3


                If IsNothing(dtPublic._dtOpPublic) Then
                    dtPublic._dtOpPublic = New Utente With {.CodiceCentro = ModuloAccesso.UtenteLoggato.CodiceCentro}.RestituisciDTOperatriciAncheEliminate

                End If

                Dim rwOp() As DataRow = dtPublic._dtOpPublic.Select("ID=" & Grid1(0, c + 2).Value)

                If rwOp.Length > 0 Then
                    If Not IsDBNull(rwOp(0).Item("idUt")) Then

                        If Not rwOp(0).Item("idUt") = trattID Then

                            .Columns(c).Visible = False
                            .Columns(c + 1).Visible = False

                        Else
                            .Columns(c).Visible = True
                            .Columns(c + 1).Visible = True

                        End If

                    Else

                        .Columns(c).Visible = False
                        .Columns(c + 1).Visible = False

                    End If

                End If


            Next

        End With

    End Sub

#End Region

    ''' <summary>
    ''' Clearing ActiveControl leaves no control on the form focused, so the combo box loses focus
    ''' without another control taking it.
    ''' </summary>
    Private Sub LostFocusCombo()
        Me.ActiveControl = Nothing

    End Sub


End Class
