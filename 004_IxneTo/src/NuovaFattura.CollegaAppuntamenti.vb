' Builds Grid1, the list of appointments returned for the customer picked in ClienteCombo, and
' marks which of them the rows of DataGridView1 will be linked to.
' ClienteCombo_SelectedIndexChanged rebuilds the grid whenever the customer, the gift choice or
' the rows of DataGridView1 change, and then calls AssociaTrattamentoAdApp. That method first lets
' FixIdPartenzaIsInGrid clear idDiPartenzaImmediata when its row is gone, then flips matching
' appointments from _nonAss to _ass. ValidaAppuntamentiCollegati later turns the _ass rows into
' links on a saved purchase, and CellButton_Click opens one appointment in EditApp with most
' fields locked. Throughout, column 0 of Grid1 is read as the appointment ID and column 3 as the
' treatment ID, and Option Compare Text makes the string checks against _ass and _nonAss ignore
' case.
Option Compare Text

Imports EncryptionDB
Imports SourceGrid.Cells
Imports SourceGrid.Cells.Views

Partial Public Class NuovaFattura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on Shown, on both combo changes and on row removal from DataGridView1, so the grid and
    ''' its association marks are recomputed after each of these events; it also records that the
    ''' form has been shown.
    ''' </summary>
    Friend Sub ClienteCombo_SelectedIndexChanged() Handles Me.Shown, ClienteCombo.SelectedIndexChanged, DataGridView1.RowsRemoved, RegalatoCombo.SelectedIndexChanged
        formShownComplete = True

        ' Index 0 counts as no customer: the grid is emptied and the group box hidden in the Else
        ' branch.
        If ClienteCombo.SelectedIndex > 0 Then
            If ModuloAccesso.LockPremium.moduloRegali Then
                ' With the gift module active and a gift entry chosen, no appointments are offered
                ' for linking at all.
                If RegalatoCombo.SelectedIndex > 0 Then
                    If Grid1.Rows.Count > 0 Then
                        Grid1.Rows.Clear()
                    End If
                    GroupBox1.Visible = False
                    Exit Sub
                End If
            End If

            Dim cellView As New SourceGrid.Cells.Views.Cell

            cellView.ForeColor = Color.Red
            cellView.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter

            Dim cellG4 As New SourceGrid.Cells.Views.Cell
            cellG4.ForeColor = Color.Green
            cellG4.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter

            Dim cellViewWordWrap As New Views.Cell
            cellViewWordWrap.WordWrap = True

            Grid1.SuspendLayout()

            ' Columns and rows are cleared before Redim so no cell or button controller from the
            ' previous customer survives.
            Grid1.Columns.Clear()
            Grid1.Rows.Clear()

            Dim nuovoApp As New Appuntamento
            Dim idCliente As Integer = ClienteCombo.SelectedValue
            Dim dtServizi As DataTable = app.AppuntamentiClienteProvvisoriENonHide(idCliente, False, "")

            ' One header row plus one row per appointment, and six extra columns after the source
            ' ones; for example, 4 appointments with 10 source columns give a 5 x 16 grid.
            Grid1.Redim(dtServizi.Rows.Count + 1, dtServizi.Columns.Count + 6)
            If dtServizi.Rows.Count > 0 Then

                GroupBox1.Visible = True

                For i As Integer = 0 To dtServizi.Columns.Count - 1
                    Grid1(0, i) = New SourceGrid.Cells.ColumnHeader(dtServizi.Columns(i).ColumnName)
                Next

                ' The six extra columns, in order, are the date/time text, the treatment name, the
                ' association state, the edit button, the appointment ID and the promo ID.
                ' CellButton_Click depends on "ID" being the second-to-last column.
                Grid1(0, dtServizi.Columns.Count) = New SourceGrid.Cells.ColumnHeader(My.Resources.nuovafattura_45)
                Grid1(0, dtServizi.Columns.Count + 1) = New SourceGrid.Cells.ColumnHeader(My.Resources.nuovafattura_44)
                Grid1(0, dtServizi.Columns.Count + 2) = New SourceGrid.Cells.ColumnHeader(My.Resources.nuovafattura_46)
                Grid1(0, dtServizi.Columns.Count + 3) = New SourceGrid.Cells.ColumnHeader("")
                Grid1(0, dtServizi.Columns.Count + 4) = New SourceGrid.Cells.ColumnHeader("ID")
                Grid1(0, dtServizi.Columns.Count + 5) = New SourceGrid.Cells.ColumnHeader("idPromo")

                For i As Integer = 0 To dtServizi.Rows.Count - 1
                    For i2 As Integer = 0 To dtServizi.Columns.Count - 1
                        Grid1(i + 1, i2) = New SourceGrid.Cells.Cell(dtServizi.Rows(i).Item(i2))
                    Next
                    ' Every row starts as _nonAss in red; only AssociaTrattamentoAdApp turns it to
                    ' _ass.
                    Grid1(i + 1, dtServizi.Columns.Count + 2) = New SourceGrid.Cells.Cell(_nonAss)
                    Grid1(i + 1, dtServizi.Columns.Count + 2).View = cellView

                    Dim textPromo As String = ""
                    If dtServizi.Rows(i).Item("idPromo") > 0 Then
                        textPromo = " " & My.Resources.nuovafattura_30
                    End If

                    Dim dr As DataRow()

                    ' Looks up the treatment by the ID in source column 3; if no treatment
                    ' matches, dr is empty and dr(0) below throws.
                    dr = _dtTrattamenti.Select("ID = " & Grid1(i + 1, 3).Value)

                    ' Builds text such as the short date, then "09" for an hour of 9, then ":" and
                    ' the minutes returned by Planner.BoolToMinInizio for this row.
                    Grid1(i + 1, dtServizi.Columns.Count) = New SourceGrid.Cells.Cell(CDate(dtServizi.Rows(i).Item("Data")).ToShortDateString & " " & CInt(dtServizi.Rows(i).Item("Ora")).ToString("00") & ":" & Planner.BoolToMinInizio(dtServizi.Rows(i)))
                    Grid1(i + 1, dtServizi.Columns.Count + 1) = New SourceGrid.Cells.Cell(dr(0).Item("Nome") & textPromo)
                    Grid1(i + 1, dtServizi.Columns.Count + 3) = New SourceGrid.Cells.Button(My.Resources.nuovafattura_47)
                    Grid1(i + 1, dtServizi.Columns.Count + 4) = New SourceGrid.Cells.Cell(dtServizi.Rows(i).Item("ID"))
                    Grid1(i + 1, dtServizi.Columns.Count + 5) = New SourceGrid.Cells.Cell(dtServizi.Rows(i).Item("idPromo"))
                    Grid1(i + 1, dtServizi.Columns.Count + 1).View = cellViewWordWrap

                    Dim btnUpdate As New SourceGrid.Cells.Controllers.Button
                    ' Each button gets its own controller, and CellButton_Click finds the row
                    ' through the grid's active position, not through the sender.
                    AddHandler btnUpdate.Executed, AddressOf CellButton_Click
                    Grid1(i + 1, dtServizi.Columns.Count + 3).AddController(btnUpdate)
                Next

                ' Only the date, treatment name, association state, button and "Check" columns
                ' stay visible. The ID columns are hidden but still read by the other methods.
                For i As Integer = 0 To Grid1.Columns.Count - 1
                    If i = TrovaIndexColumnSourceGrid(Grid1, "") Or
                        i = TrovaIndexColumnSourceGrid(Grid1, My.Resources.nuovafattura_46) Or
                        i = TrovaIndexColumnSourceGrid(Grid1, My.Resources.nuovafattura_44) Or
                        i = TrovaIndexColumnSourceGrid(Grid1, My.Resources.nuovafattura_45) Or
                        i = TrovaIndexColumnSourceGrid(Grid1, "Check") Then
                        Grid1.Columns(i).Visible = True
                    Else
                        Grid1.Columns(i).Visible = False
                    End If
                Next
            Else
                GroupBox1.Visible = False
            End If
            Grid1.ResumeLayout()
            ' Marks are computed after the grid is rebuilt, so every recomputation starts from all
            ' rows being _nonAss.
            AssociaTrattamentoAdApp()

        Else
            If Grid1.Rows.Count > 0 Then
                Grid1.Rows.Clear()
            End If
            GroupBox1.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Keeps idDiPartenzaImmediata only while a row of DataGridView1 still carries that appointment
    ''' in its idApp cell. Otherwise the value is moved to idDiPartenzaImmediataBackup and zeroed,
    ''' so AssociaTrattamentoAdApp stops restricting matches to it.
    ''' </summary>
    Private Sub FixIdPartenzaIsInGrid()
        Try
            ' Without grouping and with no promo on app, there is no starting appointment to
            ' track, so the backup is dropped.
            If Not accorpa AndAlso app.idPromo = 0 Then
                idDiPartenzaImmediataBackup = 0
                Exit Sub
            End If

            Dim itFound As Boolean = False
            For Each r As DataGridViewRow In DataGridView1.Rows
                ' Empty or non-numeric idApp cells are skipped or read as 0, so they can only
                ' match a zero starting ID.
                If IsNothing(r.Cells.Item("idApp").Value) OrElse r.Cells.Item("idApp").Value.ToString = "" Then Continue For
                Dim idAppInGrid As Integer = If(IsNumeric(r.Cells.Item("idApp").Value), r.Cells.Item("idApp").Value, 0)
                If idAppInGrid = idDiPartenzaImmediata Then
                    itFound = True
                    Exit For
                End If
            Next

            If Not itFound Then
                idDiPartenzaImmediataBackup = idDiPartenzaImmediata
                idDiPartenzaImmediata = 0
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    ''' <summary>
    ''' True when no starting appointment is set, either current or backed up, or when its row in
    ''' Grid1 is marked _ass. The backup takes precedence so that a start cleared by
    ''' FixIdPartenzaIsInGrid is still checked.
    ''' </summary>
    Private Function idStartIsLinked() As Boolean
        Dim retVar As Boolean = False
        Dim idStart As Integer = If(idDiPartenzaImmediataBackup = 0, idDiPartenzaImmediata, idDiPartenzaImmediataBackup)

        If idStart = 0 Then Return True

        Dim indexAssocio As Integer = TrovaIndexColumnSourceGrid(Grid1, My.Resources.nuovafattura_46)
        For i As Integer = 1 To Grid1.RowsCount - 1
            If Grid1.Item(i, 0).Value = idStart Then
                If Grid1.Item(i, indexAssocio).Value = _ass Then
                    retVar = True
                    Exit For
                End If
            End If
        Next

        Return retVar
    End Function

    ''' <summary>
    ''' Each eligible row of DataGridView1 claims at most one unclaimed Grid1 row with the same
    ''' treatment, because of the Exit For after each mark. This branch only turns _nonAss into
    ''' _ass; with one row or fewer in DataGridView1, every mark is reset to _nonAss instead.
    ''' </summary>
    Friend Sub AssociaTrattamentoAdApp()
        Dim cellViewAss As New SourceGrid.Cells.Views.Cell
        cellViewAss.ForeColor = Color.Green
        cellViewAss.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter

        Dim cellViewNonAss As New SourceGrid.Cells.Views.Cell
        cellViewNonAss.ForeColor = Color.Red
        cellViewNonAss.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter
        Dim indexAssocio As Integer = TrovaIndexColumnSourceGrid(Grid1, My.Resources.nuovafattura_46)
        FixIdPartenzaIsInGrid()


        If Grid1.RowsCount > 1 Then
            If DataGridView1.RowCount > 1 Then
                For Each _s As DataGridViewRow In DataGridView1.Rows
                    ' Only rows flagged assInc take part, and product rows are ignored; promo rows
                    ' are expanded into their single treatments in the Else branch.
                    If Not _s.Cells.Item("assInc").Value Then Continue For
                    If Not _s.Cells.Item("Prod").Value Then
                        If Not _s.Cells.Item("Promo").Value Then

                            For i As Integer = 1 To Grid1.RowsCount - 1

                                If DataGridView1.Item("ID", _s.Index).Value = Grid1.Item(i, 3).Value Then
                                    If Grid1.Item(i, indexAssocio).Value = _nonAss Then
                                        ' With no starting appointment, the first unclaimed row
                                        ' with the same treatment is taken.
                                        If idDiPartenzaImmediata = 0 Then

                                            Grid1.Item(i, indexAssocio).Value = _ass
                                            Grid1.Item(i, indexAssocio).View = cellViewAss
                                            Exit For
                                        Else
                                            ' The row of DataGridView1 for the starting
                                            ' appointment may only claim that exact appointment,
                                            ' while every other row may claim any appointment
                                            ' except it, so the start is never taken by the wrong
                                            ' row.
                                            If DataGridView1.Item("idApp", _s.Index).FormattedValue = idDiPartenzaImmediata.ToString Then

                                                If Grid1.Item(i, 0).Value = idDiPartenzaImmediata Then
                                                    Grid1.Item(i, indexAssocio).Value = _ass
                                                    Grid1.Item(i, indexAssocio).View = cellViewAss
                                                    Exit For
                                                End If
                                            Else
                                                If Grid1.Item(i, 0).Value <> idDiPartenzaImmediata Then
                                                    Grid1.Item(i, indexAssocio).Value = _ass
                                                    Grid1.Item(i, indexAssocio).View = cellViewAss
                                                    Exit For
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next

                        Else
                            ' The promo is split into one element per unit of quantity; for
                            ' example, a treatment with Qta 3 yields three elements, each able to
                            ' claim one appointment.
                            If CBool(_s.Cells.Item("Promo").Value) Then
                                Dim goNext As Boolean = False
                                Dim usedId As New Promo
                                Dim dtP As DataTable = usedId.ProdottiCollegati(_s.Cells.Item("ID").Value)
                                dtP = ConvertiPromoInSingoliElementi(dtP)
                                ' The expanded table has only string columns, so the flag is
                                ' compared with the text 'False'.
                                Dim rows As DataRow() = dtP.Select("Prodotto='False'")
                                For Each r As DataRow In rows
                                    For i As Integer = 1 To Grid1.RowsCount - 1
                                        If r("ID_Oggetto") = Grid1.Item(i, 3).Value Then
                                            If Grid1.Item(i, indexAssocio).Value = _nonAss Then
                                                If idDiPartenzaImmediata = 0 Then
                                                    Grid1.Item(i, indexAssocio).Value = _ass
                                                    Grid1.Item(i, indexAssocio).View = cellViewAss
                                                    Exit For
                                                Else
                                                    ' For the starting appointment's promo, elements can
                                                    ' claim only the starting appointment until it is
                                                    ' marked. After goNext is set, later elements of the
                                                    ' same promo may claim other matching appointments.
                                                    If DataGridView1.Item("idApp", _s.Index).FormattedValue = idDiPartenzaImmediata.ToString Then
                                                        If Grid1.Item(i, 0).Value = idDiPartenzaImmediata Then
                                                            Grid1.Item(i, indexAssocio).Value = _ass
                                                            Grid1.Item(i, indexAssocio).View = cellViewAss
                                                            goNext = True
                                                            i = 1
                                                            Exit For
                                                        Else
                                                            If goNext Then
                                                                Grid1.Item(i, indexAssocio).Value = _ass
                                                                Grid1.Item(i, indexAssocio).View = cellViewAss
                                                                Exit For
                                                            End If
                                                        End If
                                                    Else
                                                        If Grid1.Item(i, 0).Value <> idDiPartenzaImmediata Then
                                                            Grid1.Item(i, indexAssocio).Value = _ass
                                                            Grid1.Item(i, indexAssocio).View = cellViewAss
                                                            Exit For
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Next
                                Next
                            End If
                        End If
                    End If
                Next
            Else
                For i As Integer = 1 To Grid1.RowsCount - 1
                    Grid1.Item(i, indexAssocio).Value = _nonAss
                    Grid1.Item(i, indexAssocio).View = cellViewNonAss
                Next
            End If

            ' Sizing runs only when the grid has data rows, so an empty grid keeps its last size.
            Grid1.AutoSizeMode = AutoSizeMode.GrowOnly
            Grid1.AutoSize = True
            Grid1.AutoSizeCells()
        End If

    End Sub

    ''' <summary>
    ''' For every _ass row, moves the appointment onto purchase _idAcq. An earlier purchase is
    ''' logically deleted if the appointment is provisional, and one matching purchase line is
    ''' linked to it.
    ''' </summary>
    Private Sub ValidaAppuntamentiCollegati(ByVal _idAcq As Integer)
        If Grid1.RowsCount > 1 Then
            Dim idAcq As Integer = _idAcq
            Dim indexAssocio As Integer = TrovaIndexColumnSourceGrid(Grid1, My.Resources.nuovafattura_46)
            For i As Integer = 1 To Grid1.RowsCount - 1
                If Grid1.Item(i, indexAssocio).Value = _ass Then

                    Dim app As New Appuntamento
                    app.CaricaDati(Grid1.Item(i, 0).Value)

                    ' The earlier purchase is deleted only when the appointment is still
                    ' provisional, which stops confirmed purchases from being removed.
                    If app.ID_Acq >= 0 And app.Provvisorio Then
                        Dim _acq As New Acq
                        _acq.DeleteLogico(app.ID_Acq, True)
                    End If

                    Dim AcqTr As New AcqTr
                    ' The purchase lines are fetched again for each associated row.
                    Dim dt As DataTable = AcqTr.ReturnDtDatoAcq(idAcq, "")

                    For Each dr As DataRow In dt.Rows
                        Dim at As New AcqTr
                        at.CaricaDati(dr.Item("ID"))
                        ' The first line with this row's treatment and no linked appointment yet
                        ' is linked and saved; Exit For keeps it to one line per appointment.
                        If at.Trattamento.ID = Grid1.Item(i, 3).Value AndAlso at.AppuntamentoCollegato.ID = 0 Then
                            at.AppuntamentoCollegato.ID = app.ID
                            at.edit(at.ID, True)
                            Exit For
                        End If
                    Next

                    ' The appointment is saved as no longer provisional and bound to the new
                    ' purchase only after the line link is written.
                    app.Provvisorio = False
                    app.ID_Acq = idAcq
                    app.ModificaAppuntamento(app.ID, True)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns a copy in which each row is repeated as many times as its Qta; a row with Qta 0
    ''' disappears. Columns are recreated by name only, so every value in the result is a string.
    ''' </summary>
    Public Function ConvertiPromoInSingoliElementi(ByVal modellodt As DataTable) As DataTable
        Dim new_dt As New DataTable

        For Each col As DataColumn In modellodt.Columns
            new_dt.Columns.Add(col.ColumnName)
        Next

        For Each r As DataRow In modellodt.Rows
            Dim cont As Integer = 0
            While r.Item("Qta") <> cont
                new_dt.ImportRow(r)
                cont += 1
            End While
        Next

        Return new_dt
    End Function

    ''' <summary>
    ''' Reads the appointment ID from the hidden "ID" column of the active row, and opens EditApp on
    ''' it in a mostly read-only state.
    ''' </summary>
    Private Sub CellButton_Click()
        Dim idAppDelete As Integer = Grid1.Item(Grid1.Selection.ActivePosition.Row, Grid1.ColumnsCount - 2).Value
        EditApp.appDaModificare = New Appuntamento
        EditApp.appDaModificare.CaricaDati(idAppDelete)

        EditApp.Param.oraSel = EditApp.appDaModificare.Ora
        EditApp.Param.minSel = EditApp.appDaModificare.ReturnAppMin
        EditApp.Param.Day = EditApp.appDaModificare.Data.Date


        EditApp.DataLabel.Text = EditApp.appDaModificare.Data.Date

        ' Field values are set after Show, so they apply after the form's Load event has run.
        EditApp.Show()
        EditApp.Ora1UpDown.Value = EditApp.Param.oraSel
        EditApp.Min1UpDown.Value = EditApp.Param.minSel

        EditApp.ClienteCombo.SelectedValue = EditApp.appDaModificare.Cliente.ID

        EditApp.OperatriceCombo.SelectedValue = EditApp.appDaModificare.Operatrice.ID

        EditApp.TrattamentoCombo.SelectedValue = EditApp.appDaModificare.Trattamento.ID

        ' Called directly because setting SelectedValue in code may not leave the dependent fields
        ' in the state that this handler sets.
        EditApp.ComboBox2_SelectedIndexChanged()

        EditApp.TextBox1.Text = EditApp.appDaModificare.Note

        ' A promo appointment gets its promo panel filled and shown, but the promo cannot be
        ' changed.
        If EditApp.appDaModificare.idPromo > 0 Then
            CreateApp.PopolaComboPromo(EditApp.appDaModificare.Trattamento.ID, EditApp.PromoComboBox, EditApp.Grid1, EditApp.PanelPromo)
            EditApp.PanelPromo.Visible = True
            EditApp.PromoComboBox.Enabled = False
            EditApp.PromoComboBox.SelectedValue = EditApp.appDaModificare.idPromo

        End If

        ' Treatment, customer, time, room, operator and gift cannot be changed, and
        ' AssociatoAdAcquisto marks the appointment as bound to a purchase.
        EditApp.TrattamentoCombo.Enabled = False
        EditApp.CategoriaCombo.Enabled = False
        EditApp.ClienteCombo.Enabled = False
        EditApp.AddClienteButton.Enabled = False
        EditApp.Ora1UpDown.Enabled = False
        EditApp.Ora2UpDown.Enabled = False
        EditApp.Min1UpDown.Enabled = False
        EditApp.Min2UpDown.Enabled = False
        EditApp.Button2.Enabled = False
        EditApp.Button3.Enabled = False
        EditApp.CabinaCombo.Enabled = False
        EditApp.OperatriceCombo.Enabled = False
        EditApp.RegalaCheckBox.Enabled = False
        EditApp.AssociatoAdAcquisto = True
        EditApp.InsButton.Enabled = False
        EditApp.SalvaeIncButton.Enabled = False
        EditApp.LinkLabel1.Visible = False
    End Sub

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        ' Process.Start with a web address hands it to the system's default handler, normally the
        ' browser.
        System.Diagnostics.Process.Start("https://www.youtube.com/watch?v=Q9KzMfo954c")
    End Sub
End Class
