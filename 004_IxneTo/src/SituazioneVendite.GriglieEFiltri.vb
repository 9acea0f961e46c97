' Fills two sales grids when their background loads finish, giving each row action buttons whose
' captions depend on the purchase and its remaining balance. The filter controls rebuild the
' layout and reload sales through VisualizzaVendite. Other code merges a client's provisional
' purchases into one NuovaFattura, exports the main grid to an Excel file on the desktop, and
' reverses a purchase's residual balance. The handlers share form state: dtVendite2,
' dtVenditeParziali2, dtAll and _ClienteCaricato. Each handler checks the formload flag first, so
' none of them act while that flag is False.
Option Compare Text
Imports System.IO
Imports IxneTo.Acquisto
Imports OfficeOpenXml
Partial Public Class SituazioneVendite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the UI thread after the first worker ends. The search radios come back only if the
    ''' second worker is idle too, so whichever worker finishes last unlocks them.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ProgressBar1.Visible = False
        If BackgroundWorker2.IsBusy = False Then
            RicercaRadio.Enabled = True
            TuttiRadio.Enabled = True
        End If
        ' The old columns go right before the new binding, as in the planner's "who must pay" tab:
        ' on Mono a grid left without columns while the data loads throws when painted, once a
        ' click on a button has moved its first shown column.
        DataGridView1.Columns.Clear()
        ' The grid's columns come from this binding. The button columns below are then appended
        ' after the data columns.
        DataGridView1.DataSource = dtVendite2

        ' If the binding produced no columns, stop here. Otherwise formatta and the lookups by
        ' column name would have nothing to work on.
        If DataGridView1.Columns.Count = 0 Then Exit Sub


        formatta(DataGridView1)
        ' Puts Cliente first on screen whatever its position in the bound table.
        DataGridView1.Columns("Cliente").DisplayIndex = 0
        DataGridView1.Columns("Cliente").FillWeight = 50

        ' modTxt is the default MOD caption. Single rows replace it in the loop below.
        Dim modTxt = My.Resources.situazionevendite_01


        '' Add buttons at the end of rows
        Dim VisBtnTc As New DataGridViewButtonColumn With {.Name = "VIS", .FillWeight = 60, .HeaderText = "", .Text = My.Resources.situazionevendite_02, .UseColumnTextForButtonValue = True}
        Dim ModBtnTc As New DataGridViewButtonColumn With {.Name = "MOD", .FillWeight = 60, .HeaderText = "", .Text = modTxt, .UseColumnTextForButtonValue = True}
        Dim StoriaBtnTc As New DataGridViewButtonColumn With {.Name = "Storia", .FillWeight = 60, .HeaderText = "", .Text = My.Resources.situazionevendite_03, .UseColumnTextForButtonValue = True}
        Dim TcStorna As New DataGridViewButtonColumn With {.Name = "stornaBtn", .FillWeight = 60, .HeaderText = "", .Text = "Storna saldo residuo", .UseColumnTextForButtonValue = True}

        ' The add order sets the buttons' left-to-right order: Storia, VIS, MOD, then stornaBtn.
        DataGridView1.Columns.Add(StoriaBtnTc)
        DataGridView1.Columns.Add(VisBtnTc)

        DataGridView1.Columns.Add(ModBtnTc)
        DataGridView1.Columns.Add(TcStorna)

        ' Turning off UseColumnTextForButtonValue on one cell makes that cell show its own Value
        ' instead of the column Text. This lets captions change row by row.
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' A row whose Acquisto text holds this resource string gets another MOD caption. Its
            ' storno button keeps the column text.
            If CStr(row.Cells("Acquisto").FormattedValue).Contains(My.Resources.situazionevendite_04) Then 'cliente di passaggio
                CType(row.Cells("MOD"), DataGridViewButtonCell).UseColumnTextForButtonValue = False
                CType(row.Cells("MOD"), DataGridViewButtonCell).Value = My.Resources.situazionevendite_05
            Else
                ' For a fully paid row (Saldo equals 0), MOD gets its own caption and the storno
                ' button gets an empty caption, so it shows blank.
                If row.Cells("Saldo").Value = 0 Then
                    CType(row.Cells("MOD"), DataGridViewButtonCell).UseColumnTextForButtonValue = False
                    CType(row.Cells("MOD"), DataGridViewButtonCell).Value = My.Resources.situazionevendite_06
                    CType(row.Cells("stornaBtn"), DataGridViewButtonCell).UseColumnTextForButtonValue = False
                    CType(row.Cells("stornaBtn"), DataGridViewButtonCell).Value = ""
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mirrors the first worker's handler, but fills DataGridView3 from dtVenditeParziali2. It
    ''' re-enables the radios only if the first worker is idle.
    ''' </summary>
    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        ProgressBar2.Visible = False
        If BackgroundWorker1.IsBusy = False Then
            RicercaRadio.Enabled = True
            TuttiRadio.Enabled = True
        End If
        Dim modTxt = My.Resources.situazionevendite_01

        '' popola datagrid3 con i risutati
        DataGridView3.Columns.Clear()
        DataGridView3.DataSource = dtVenditeParziali2
        If DataGridView3.Columns.Count = 0 Then Exit Sub


        formatta(DataGridView3)
        DataGridView3.Columns("Cliente").DisplayIndex = 0
        DataGridView3.Columns("Cliente").FillWeight = 50

        '' Add buttons at the end of rows
        Dim VisBtnTc As New DataGridViewButtonColumn With {.Name = "VIS", .FillWeight = 60, .HeaderText = "", .Text = My.Resources.situazionevendite_02, .UseColumnTextForButtonValue = True}
        Dim ModBtnTc As New DataGridViewButtonColumn With {.Name = "MOD", .FillWeight = 60, .HeaderText = "", .Text = modTxt, .UseColumnTextForButtonValue = True}
        Dim StoriaBtnTc As New DataGridViewButtonColumn With {.Name = "Storia", .FillWeight = 60, .HeaderText = "", .Text = My.Resources.situazionevendite_03, .UseColumnTextForButtonValue = True}
        Dim TcStorna As New DataGridViewButtonColumn With {.Name = "stornaBtn", .FillWeight = 60, .HeaderText = "", .Text = "Storna saldo residuo", .UseColumnTextForButtonValue = True}
        DataGridView3.Columns.Add(StoriaBtnTc)
        DataGridView3.Columns.Add(VisBtnTc)
        DataGridView3.Columns.Add(ModBtnTc)
        DataGridView3.Columns.Add(TcStorna)

        For Each row As DataGridViewRow In DataGridView3.Rows
            If CStr(row.Cells("Acquisto").FormattedValue).Contains(My.Resources.situazionevendite_04) Then 'cliente di passaggio
                CType(row.Cells("MOD"), DataGridViewButtonCell).UseColumnTextForButtonValue = False
                CType(row.Cells("MOD"), DataGridViewButtonCell).Value = My.Resources.situazionevendite_05
            Else
                If row.Cells("Saldo").Value = 0 Then
                    CType(row.Cells("MOD"), DataGridViewButtonCell).UseColumnTextForButtonValue = False
                    CType(row.Cells("MOD"), DataGridViewButtonCell).Value = My.Resources.situazionevendite_06
                    CType(row.Cells("stornaBtn"), DataGridViewButtonCell).UseColumnTextForButtonValue = False
                    CType(row.Cells("stornaBtn"), DataGridViewButtonCell).Value = ""
                End If
            End If
        Next

        ' The warning label shows only when the partial-sales grid has no rows. If the method left
        ' early because there were no columns, the label keeps its previous state.
        If DataGridView3.RowCount = 0 Then
            AvvisoIncLabel.Visible = True
        Else
            AvvisoIncLabel.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Counts the rows that share the clicked row's ID_Cliente and have Provvisorio True. It
    ''' returns True as soon as it finds a second one. Example: with three provisional rows, it
    ''' returns True on the second; with one or none, it returns False.
    ''' </summary>
    Public Function ControllaSeCiSonoPiùAppProvv(e As DataGridViewCellEventArgs, dgv As DataGridView)
        Dim cont As Integer = 0
        For Each row2 As DataGridViewRow In dgv.Rows
            If row2.Cells("ID_Cliente").Value <> dgv.Item("ID_Cliente", e.RowIndex).Value Then
                Continue For
            End If
            If row2.Cells("Provvisorio").Value = True Then
                cont += 1
                If cont > 1 Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Closes any open NuovaFattura and opens a fresh one. Then it sets edit, accorpa and
    ''' _compilaGrid before loading each of the client's provisional rows into it.
    ''' </summary>
    Public Sub AccorpaAcquisto(e As DataGridViewCellEventArgs, ByRef dgv As DataGridView)
        If VerificaFormAperto("NuovaFattura") Then
            NuovaFattura.Close()
        End If
        ApriForm(NuovaFattura, Home)

        NuovaFattura.edit = True
        NuovaFattura.accorpa = True
        NuovaFattura._compilaGrid = True
        For Each row As DataGridViewRow In dgv.Rows
            ' Only provisional rows of the clicked row's client take part in the merge.
            If row.Cells("Provvisorio").Value = False Then
                Continue For
            End If
            If row.Cells("ID_Cliente").Value <> dgv.Item("ID_Cliente", e.RowIndex).Value Then
                Continue For
            End If

            ' Each matching row is loaded in turn into the form's Acq and app objects, and
            ' LoadInFormForEdit runs once per row.
            NuovaFattura.Acq.LoadFromID(dgv.Item("ID", row.Index).Value)

            ' A row without idApp shows a message and stops the loop. Rows loaded before it stay
            ' in the form, and no notes are added.
            If IsDBNull(dgv.Item("idApp", row.Index).Value) Then
                MsgBox(My.Resources.situazionevendite_38, vbExclamation)
                Exit Sub
            End If
            NuovaFattura.app.CaricaDati(dgv.Item("idApp", row.Index).Value)
            NuovaFattura.TrattamentoCaricatoDaNotifica.Add(dgv.Item("Trattamento", row.Index).Value)
            ' Both flags are cleared, so the merged sale is no longer provisional.
            NuovaFattura.Acq.Provvisorio = False
            NuovaFattura.app.Provvisorio = False
            Dim _idpromo As Integer = 0
            ' An empty idPromo text means no promotion, which becomes 0. Any other text is
            ' converted with CInt.
            If dgv.Item("idPromo", row.Index).FormattedValue <> "" Then
                _idpromo = CInt(dgv.Item("idPromo", row.Index).FormattedValue)
            End If
            NuovaFattura.LoadInFormForEdit("", _idpromo)
        Next

        ' After loading, adds a header line to the notes, then one line per item: its description,
        ' a promo or normal label, and PrezzoTot.
        NuovaFattura.NoteText.Text += vbNewLine + My.Resources.situazionevendite_39 + vbNewLine
        For Each row As DataGridViewRow In NuovaFattura.DataGridView1.Rows
            ' Rows with an empty Descrizione add no note line.
            If row.Cells("Descrizione").FormattedValue = "" Then
                Continue For
            End If
            If CBool(row.Cells("Promo").Value) Then
                NuovaFattura.NoteText.Text &= row.Cells("Descrizione").FormattedValue & " " & My.Resources.situazionevendite_34 & " " & row.Cells("PrezzoTot").FormattedValue & vbNewLine
            Else
                NuovaFattura.NoteText.Text &= row.Cells("Descrizione").FormattedValue & " " & My.Resources.situazionevendite_35 & " " & row.Cells("PrezzoTot").FormattedValue & vbNewLine
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the workbook in memory with EPPlus. Sheet "1" is landscape and fits one page wide;
    ''' FitToHeight 0 leaves the page count in height unlimited.
    ''' </summary>
    Private Sub printButton_Click(sender As Object, e As EventArgs) Handles printButton.Click
        Using package As New ExcelPackage

        Dim workbook = package.Workbook
        Dim ws1 = workbook.Worksheets.Add("1")
        ws1.PrinterSettings.Orientation = OfficeOpenXml.eOrientation.Landscape
        ws1.PrinterSettings.FitToPage = True
        ws1.PrinterSettings.FitToHeight = 0
        ws1.PrinterSettings.FitToWidth = 1
        ' With the immediate-invoice filter checked, nothing is written or saved. The Using block
        ' still disposes the package.
        If ImmediataCheck.Checked = True Then
            Exit Sub

        End If

        ' Row 1 holds the headers for columns A to D, in bold white text on blue with a border.
        ws1.Cells(1, 1).Value = "Acquisto"
        ws1.Cells(1, 2).Value = "Totale"
        ws1.Cells(1, 3).Value = "Versato"
        ws1.Cells(1, 4).Value = "Da saldare"
        Using rng = ws1.Cells(1, 1, 1, 4)
            rng.Style.Font.Bold = True
            rng.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
            rng.Style.Fill.BackgroundColor.SetColor(Color.FromArgb(79, 129, 189))
            rng.Style.Font.Color.SetColor(Color.White)
            rng.Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
        End Using

        ' Data starts at row 2. After the loop, indice is one past the last data row.
        Dim indice As Integer = 2
        For Each row As DataGridViewRow In DataGridView1.Rows
            ws1.Cells(indice, 1).Style.WrapText = True
            ws1.Cells(indice, 1).Value = row.Cells("Acquisto").FormattedValue
            ws1.Cells(indice, 2).Value = row.Cells("Totale").FormattedValue
            ws1.Cells(indice, 3).Value = row.Cells("Versato").FormattedValue
            ws1.Cells(indice, 4).Value = row.Cells("Saldo").FormattedValue
            Using rng = ws1.Cells(indice, 1, indice, 4)
                rng.Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
            End Using
            indice += 1
        Next
        ' The totals go two rows below the data, in columns E and F. Example: three data rows
        ' leave indice at 5, so Versato goes in row 7 and Da pagare in row 8.
        ws1.Cells(indice + 2, 5).Value = "Versato:"
        ws1.Cells(indice + 2, 6).Value = VersatoText.Text
        Using rng = ws1.Cells(indice + 2, 5, indice + 2, 6)
            rng.Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
        End Using
        ws1.Cells(indice + 3, 5).Value = "Da pagare:"
        ws1.Cells(indice + 3, 6).Value = DaPagareText.Text
        Using rng = ws1.Cells(indice + 3, 5, indice + 3, 6)
            rng.Style.Border.BorderAround(OfficeOpenXml.Style.ExcelBorderStyle.Thin)
        End Using

        ' Dimension spans every used cell. Columns are auto-fitted first, then column A is fixed
        ' at 35 and its data cells wrap.
        ws1.Cells(ws1.Dimension.Address).AutoFitColumns()
        ws1.Column(1).Width = 35
        ws1.Cells(ws1.Dimension.Address).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
        ws1.Cells(ws1.Dimension.Address).Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
        Dim nomeFile As String = ""
        ' Slashes and backslashes in the short date become dots, because they cannot appear in a
        ' file name. The client's name is prefixed when a client is loaded.
        If IsNothing(_ClienteCaricato) Then
            nomeFile = "Pagamenti cliente " & Today.ToShortDateString.Replace("\", ".").Replace("/", ".") & ".xlsx"
        Else
            nomeFile = _ClienteCaricato.Nome & " " & _ClienteCaricato.Cognome & " - Pagamenti cliente " & Today.ToShortDateString.Replace("\", ".").Replace("/", ".") & ".xlsx"
        End If

        ' The file is saved on the user's desktop, and Process.Start then opens it with its
        ' associated program.
        Dim FI As New System.IO.FileInfo(System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), nomeFile))
        package.SaveAs(FI)
        Process.Start(FI.FullName)
        End Using
    End Sub

    ''' <summary>
    ''' carica i trattamenti nella relativa combobox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTrattamentiDiCategorie() Handles categoriaTrattComboBox.SelectedIndexChanged
        ' Ignored while the form is still loading.
        If formload = False Then Exit Sub
        ' Index 0, or no selection (-1), counts as no category: the treatment combo is disabled
        ' and emptied.
        If categoriaTrattComboBox.SelectedIndex <= 0 Then
            trattComboBox.Enabled = False
            trattComboBox.DataSource = Nothing
        Else
            ' _bloccaRefreshTrattCombo is True only while the treatment combo is being refilled
            ' for the chosen category.
            _bloccaRefreshTrattCombo = True
            trattComboBox.Enabled = True
            CaricaTrattamentiInComboBoxFiltrati(trattComboBox, categoriaTrattComboBox.SelectedValue, False, True, False)
            _bloccaRefreshTrattCombo = False
        End If
    End Sub

    ''' <summary>
    ''' One handler serves the product/treatment radios and the insoluti checkbox. It rearranges the
    ''' layout for the chosen mode, then reloads the sales.
    ''' </summary>
    Private Sub entrambiRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles soloPrRadioButton.CheckedChanged, soloTrRadioButton.CheckedChanged, prodRadioButton.CheckedChanged, insolutiCheckBox.CheckedChanged, entrambiRadioButton.CheckedChanged
        If formload = False Then Exit Sub
        ' Treatments only: column 1 shrinks to 0% and column 0 widens to 100%. The promo filter
        ' resets to its first entry.
        If soloTrRadioButton.Checked = True Then
            TableLayoutPanel1.ColumnStyles(1).SizeType = SizeType.Percent
            TableLayoutPanel1.ColumnStyles(1).Width = 0
            TableLayoutPanel1.ColumnStyles(0).SizeType = SizeType.Percent
            TableLayoutPanel1.ColumnStyles(0).Width = 100
            promoComboBox.SelectedIndex = 0
            GroupBox4.Visible = True
            GroupBox5.Visible = False
            prodPanel.Visible = False
        ElseIf soloPrRadioButton.Checked = True Then
            TableLayoutPanel1.ColumnStyles(0).SizeType = SizeType.Percent
            TableLayoutPanel1.ColumnStyles(0).Width = 0
            TableLayoutPanel1.ColumnStyles(1).SizeType = SizeType.Percent
            TableLayoutPanel1.ColumnStyles(1).Width = 100
            categoriaTrattComboBox.SelectedIndex = 0
            GroupBox4.Visible = False
            GroupBox5.Visible = True
            prodPanel.Visible = False
        ElseIf prodRadioButton.Checked = True Then
            categoriaTrattComboBox.SelectedIndex = 0
            promoComboBox.SelectedIndex = 0
            GroupBox4.Visible = False
            GroupBox5.Visible = False
            prodPanel.Visible = True
        Else
            TableLayoutPanel1.ColumnStyles(0).SizeType = SizeType.Percent
            TableLayoutPanel1.ColumnStyles(0).Width = 50
            TableLayoutPanel1.ColumnStyles(1).SizeType = SizeType.Percent
            TableLayoutPanel1.ColumnStyles(1).Width = 50
            GroupBox4.Visible = True
            GroupBox5.Visible = True
            prodPanel.Visible = False
        End If
        ' The third argument is False when a client with a positive ID is loaded, and True
        ' otherwise.
        If IsNothing(_ClienteCaricato) = False AndAlso _ClienteCaricato.ID > 0 Then
            VisualizzaVendite(0, 0, False, 0)
        Else
            VisualizzaVendite(0, 0, True, 0)
        End If

    End Sub


    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck, so dtAll is reloaded in either direction.
    ''' Mesi8Radio.Checked is passed through to the query.
    ''' </summary>
    Private Sub Mesi8Radio_CheckedChanged(sender As Object, e As EventArgs) Handles Mesi8Radio.CheckedChanged
        If formload = False Then Exit Sub

        Dim strRicerca As String = ""
        ' Adds a clause that hides purchases paid as 'Prenotazioni'. This happens when the module
        ' is active, the user is not an administrator, lacks visFriendPay, and has not ticked
        ' visAllCheck.
        If ModuloAccesso.LockPremium.moduloFrienPay = True And UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore And UtenteLoggato.visFriendPay = False And visAllCheck.Checked = False _
            Then
            strRicerca &= " AND Acq.Pagamento <> 'Prenotazioni' "
        End If
        '' Carica tutti gli acquisti del cliente


        If IsNothing(_ClienteCaricato) Then
            ' With no client loaded, ID 0 is passed.
            dtAll = New Acq().ReturnDTClienteAcquisti(0, True, strRicerca, Mesi8Radio.Checked)
        Else
            dtAll = New Acq().ReturnDTClienteAcquisti(_ClienteCaricato.ID, True, strRicerca, Mesi8Radio.Checked)
        End If

        If ImmediataCheck.Checked = False Then '' se ho scelto il filtro fattura immediata, non carica tutte le selezioni, ma solo le immediate
            If IsNothing(_ClienteCaricato) Then
                VisualizzaVendite(0, 0, True, 0)
            Else
                VisualizzaVendite(0, 0, False, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reverses the residual balance of one purchase. It deletes the AcqTr rows that have no
    ''' appointment (idApp 0) for each of its elements, stores the reversal, then refreshes this
    ''' form.
    ''' </summary>
    Public Sub ProcediConLoStorno(_idAcq As Integer, _versato As Decimal)
        Dim _acq As New Acq
        _acq.LoadFromID(_idAcq)

        Dim _dtTr As DataTable = New Acquisto().ElementiInAcquisto(_idAcq)

        For Each _rowTr As DataRow In _dtTr.Rows
            ' _dtAcqTrPublic is loaded only while it is still Nothing; later calls reuse it.
            If IsNothing(_dtAcqTrPublic) Then _dtAcqTrPublic = New AcqTr().ReturnDt("main")
            ' Matches rows for this element's ID with idApp '0'. The value in each match's first
            ' column is passed to delete.
            Dim _rowarray As DataRow() = _dtAcqTrPublic.Select("idAcquisto='" & _rowTr("ID") & "' AND idApp = '0'")
            For Each _rowat As DataRow In _rowarray
                Dim _acqTr As New AcqTr
                _acqTr.delete(_rowat(0))
            Next
        Next

        ' The amount passed is _versato minus the VAT that CalcolaIvaDaTotale derives from it at
        ' the purchase's IVA rate. Example: if it returns 22 for 122, then 100 is passed.
        _acq.storna(_versato - CalcolaIvaDaTotale(_versato, _acq.IVA), _acq.ID)


        ' Refreshes only when this form is open. With the immediate filter on, the immediate
        ' search reruns; otherwise the purchase's client becomes the loaded client and its sales
        ' reload.
        If VerificaFormAperto("SituazioneVendite") = True Then
            Me.Cursor = Cursors.WaitCursor
            If ImmediataCheck.Checked = True Then
                startProcessVenditeRadio()
            Else
                _ClienteCaricato = _acq.Cliente
                VisualizzaVendite(0, 0, False, 0)
            End If


            Me.Cursor = Cursors.Default
        End If

    End Sub
End Class
