' Drives the appointment-creation form's response to treatment, category and client choices, and
' hands the chosen appointment over to the NuovaFattura form for payment. A committed treatment
' change loads that treatment from the cached table in dtPublic. It then sets operator, cabin and
' end time and calls PreparaGrid. PreparaGrid checks pending gifts and the virtual purse, fills
' Grid1 with the client's existing payments for that treatment, and then fills the promo combo.
' IncassaOTA chooses between merging purchases and ProcediAllIncasso, which in
' contiguous-appointment mode drops promo-covered rows from dtContigui. Option Compare Text makes
' string tests such as tr.idUt <> "" case-insensitive.
Option Compare Text
Imports System.Data.SqlServerCe
Imports System.Linq
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.ApplicationServices
Imports SourceGrid
Imports SourceGrid.Cells
Imports SourceGrid.Cells.Controllers
Imports SourceGrid.Cells.Editors

Partial Public Class CreateApp
    Inherits Form

    Private Sub IncassaOTA(idAcq As Integer, idApp As Integer, idTr As Integer)

        Dim DtOld As New DataGridView
        DtOld = VisualizzaVenditeFaster(ClienteCombo.SelectedValue, False, Nothing)
        ' More than one sale row for the client is treated as something to merge; with zero or one
        ' row the user is not asked and payment proceeds directly without the insoluti flag.
        If DirectCast(DtOld.DataSource, DataTable).Rows.Count > 1 Then
            Dim response = MsgBox(My.Resources.createapp_24, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            If response = MsgBoxResult.Yes Then    ' User chose Yes.

                ' On Yes, the appointment to start from is set on NuovaFattura before
                ' AccorpaAcquisto receives the grid of old sales.
                NuovaFattura.idDiPartenzaImmediata = idApp

                AccorpaAcquisto(ClienteCombo.SelectedValue, DtOld)
            Else
                ProcediAllIncasso(idAcq, idApp, idTr, False)
            End If
        Else
            ProcediAllIncasso(idAcq, idApp, idTr, False)
        End If
    End Sub
    ''' <summary>
    ''' Builds the empty schema for the contiguous-appointment table; ProcediAllIncasso reads these
    ''' exact column names, so renaming one breaks the promo filtering there.
    ''' </summary>
    Friend Function newDTcontigui() As DataTable
        Dim DT As New DataTable
        With DT
            .Columns.Add("idTrattamento", GetType(Integer))
            .Columns.Add("idPromo", GetType(Integer))
            .Columns.Add("idApp", GetType(Integer))
            .Columns.Add("idAcq", GetType(Integer))
            .Columns.Add("hidePromo", GetType(Boolean))
            .Columns.Add("dad", GetType(Boolean))
        End With
        Return DT

    End Function
    Friend Sub ComboBox2_SelectedIndexChanged() Handles TrattamentoCombo.SelectionChangeCommitted
        ' TrComboChange is True only while this handler runs and is reset at its end.
        TrComboChange = True

        Dim tr As New Trattamento
        ' The treatment table is cached in dtPublic for the user's centre and loaded only on first
        ' use.
        If IsNothing(dtPublic._DtTrattPublic) Then
            dtPublic._DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
        End If


        ' If no row matches the selected ID, tr stays a fresh Trattamento and the following steps
        ' work with its default values.
        Dim row = dtPublic._DtTrattPublic.Select("ID='" & TrattamentoCombo.SelectedValue & "'")
        If row.Length > 0 Then
            tr.CaricaDati(row(0), True)
        End If


        TrattamentoInCombo = tr

        LabelDurata.Text = tr.Durata & _min
        ' A treatment bound to an operator forces and locks that operator; otherwise the operator
        ' combo is left free.
        If tr.idUt <> "" Then
            OperatriceCombo.SelectedValue = CInt(tr.idUt)
            OperatriceCombo.Enabled = False
        Else
            OperatriceCombo.Enabled = True
        End If

        ' Only the hour and minute of Ora matter; the date part is a placeholder and is replaced
        ' on the next line by the spinner time.
        Dim Ora As New DateTime(Today.Year, Today.Month, 1, 0, 0, 0)

        Ora = New DateTime(Today.Year, Today.Month, 1, Ora1UpDown.Value, Min1UpDown.Value, 0)

        ' In contiguous-appointment mode, free cabins are looked up at the spinner time on
        ' Param.Day. Otherwise the planner's selected hour and minute are used, and when an
        ' appointment is being moved its ID is passed instead of 0 as the last argument.
        If LockPremium.moduloInsAppCont _
            AndAlso
           Not IsNothing(Planner.appCollection) _
            Then
            CaricaInComboBox.CaricaSoloCabineDisponibiliInComboBox(CabinaCombo,
                               New DateTime(Param.Day.Year, Param.Day.Month, Param.Day.Day, Ora.Hour, Ora.Minute, 0),
                                          tr.Durata, OperatriceCombo.SelectedValue, tr.ID, tr.AssMacc, False, True, False, 0)

        Else
            If IsNothing(_AppDaSpostare) Then
                CaricaInComboBox.CaricaSoloCabineDisponibiliInComboBox(CabinaCombo,
                               New DateTime(Param.Day.Year, Param.Day.Month, Param.Day.Day, Param.oraSel, Param.minSel, 0),
                                          tr.Durata, OperatriceCombo.SelectedValue, tr.ID, tr.AssMacc, False, True, False, 0)

            Else
                CaricaInComboBox.CaricaSoloCabineDisponibiliInComboBox(CabinaCombo,
                               New DateTime(Param.Day.Year, Param.Day.Month, Param.Day.Day, Param.oraSel, Param.minSel, 0),
                                          tr.Durata, OperatriceCombo.SelectedValue, tr.ID, tr.AssMacc, False, True, False, _AppDaSpostare.ID)

            End If

        End If


        ' End time is start plus duration, e.g. 10:45 with a 30-minute treatment gives 11:15 in
        ' Ora2/Min2; past midnight only the wrapped hour and minute are kept.
        Ora = DateAdd(DateInterval.Minute, tr.Durata, Ora)

        ' Super treatments reset the client combo to its first entry and lock it.
        If tr.Super Then
            ClienteCombo.SelectedIndex = 0
            ClienteCombo.Enabled = False
        Else
            ClienteCombo.Enabled = True
        End If

        Ora2UpDown.Value = Ora.Hour
        Min2UpDown.Value = Ora.Minute
        PreparaGrid()

        ' The purse discount is recalculated only when the purse panel is already shown for the
        ' current client.
        If LockPremium.moduloBorsellinoY Then
            If BorsellinoPanel.Visible Then ' se il panel del borsellino è visibile calcola
                scontoBorsellino()
            End If
        End If

        If LockPremium.moduloCabinaPredefinita Then
            '260123
            If tr.cab > 0 Then ' se ha una cabina predefinita allora la setta nella combobox
                ' Cabins are cached in dtPublic on first use; a default cabin marked DEL is not
                ' selected.
                If IsNothing(dtPublic._dtCabineAllPublic) Then
                    dtPublic._dtCabineAllPublic = New Cabina().ReturnDTall
                End If
                Dim r0 = dtPublic._dtCabineAllPublic.Select("ID='" & tr.cab & "'")
                If r0.Length > 0 Then
                    If r0(0)("DEL") = False Then ' seleziona la cabina solo se non è stata eliminata
                        CabinaCombo.SelectedValue = r0(0)("ID")
                    End If
                End If
            End If
        End If
        TrComboChange = False
    End Sub
    Private Sub ComboBox1_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CategoriaCombo.SelectionChangeCommitted
        ' Changing category reloads the treatment combo with only that category's treatments.
        CaricaInComboBox.CaricaTrattamentiInComboBoxFiltrati(TrattamentoCombo, CategoriaCombo.SelectedValue, False, True, False)
    End Sub
    ''' <summary>
    ''' Fills the promo combo with promos compatible with the treatment, but only when targetGrid
    ''' has no rows. A first entry with ID 0 is inserted at index 0 as the no-promo choice. In every
    ''' other case the panel is hidden and the combo is unbound.
    ''' </summary>
    Friend Sub PopolaComboPromo(idTr As Integer, PromoComboBox As System.Windows.Forms.ComboBox, targetGrid As SourceGrid.Grid,
                               promoPanel As Panel)
        Dim dtTr = New Promo().PromoCompatibiliAdElemento(idTr)
        If targetGrid.Rows.Count = 0 And dtTr.Rows.Count > 0 Then
            promoPanel.Visible = True
            Dim rowNuovo = dtTr.NewRow
            rowNuovo(1) = My.Resources.createapp_30
            rowNuovo(0) = 0
            dtTr.Rows.InsertAt(rowNuovo, 0)
            PromoComboBox.DataSource = dtTr
            PromoComboBox.ValueMember = "ID"
            PromoComboBox.DisplayMember = "Nome"

        Else
            promoPanel.Visible = False
            PromoComboBox.DataSource = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds Grid1 for the current client and treatment on form load and on client change; it
    ''' does nothing while an appointment is being moved.
    ''' </summary>
    Private Sub PreparaGrid() Handles MyBase.Load,
            ClienteCombo.SelectedIndexChanged


        If Not IsNothing(_AppDaSpostare) Then Exit Sub
        ' An index of 0 or less means no real client, so the grid and purse display are cleared.
        If ClienteCombo.SelectedIndex <= 0 Then
            If Grid1.Rows.Count > 0 Then
                Grid1.Rows.Clear()
                GroupBox7.Visible = False
            End If
            BorsellinoLabel.Text = ""
            BorsellinoLabel.Visible = False
            BorsellinoPanel.Visible = False
            Exit Sub
        End If
        Dim isSenzaRegalo As Boolean = True
        ' When the gifts module is on and a pending gift exists for this client and treatment, the
        ' first gift's ID and purchase are kept in idDaVAl and idAcqDaValidare. The giver's name
        ' and date are shown and the insert-and-collect button is suppressed. With the module off,
        ' ShowInsEInc is left unchanged here.
        If LockPremium.moduloRegali Then
            '200919
            'ora controlliamo se il cliente ha regali in sospeso

            Dim Dreg As DataTable

            Dim rr As New regalo

            Dreg = rr.returnDtLiberoClienteTratt(ClienteCombo.SelectedValue, TrattamentoCombo.SelectedValue)
            If Dreg.Rows.Count > 0 Then
                'in questo caso il cliente e il trattamento danno diritto ad almeno un regalo
                isSenzaRegalo = False


                idDaVAl = Dreg.Rows(0)("ID")
                idAcqDaValidare = Dreg.Rows(0)("idAcq")


                'mostriamo al cliente che che se vuole può prenotare contestualmente il trattamento che gli permetterà di avere
                'un regalo gratis!
                Dim rPr As New Cliente
                rPr.CaricaDati(Dreg.Rows(0)("idRegala"))

                LabelRegali.Text = My.Resources.createapp_31 & " " & rPr.Cognome & " " & rPr.Nome & " " &
                                   My.Resources.createapp_32 &
                                   " " & ClienteCombo.Text & " " & My.Resources.createapp_33 & " " & CDate(Dreg.Rows(0)(
                                       "data")).ToShortDateString


                RegaloPanel.Visible = True
                ShowInsEInc = False
            Else

                ' No gift: both pending IDs are zeroed, and the insert-and-collect option is
                ' offered only outside contiguous-appointment mode.
                idDaVAl = 0
                idAcqDaValidare = 0
                RegaloPanel.Visible = False
                If LockPremium.moduloInsAppCont AndAlso
               Not IsNothing(Planner.appCollection) Then
                    ShowInsEInc = False
                Else
                    ShowInsEInc = True
                End If
            End If
        End If

        If LockPremium.moduloBorsellinoY Then
            Dim bors As New BorsellinoVirtuale

            ' The purse display and discount appear only when the client has a purse record.
            If bors.exist(ClienteCombo.SelectedValue) Then ' se esiste gestiamo il borsellino 
                bors.CaricaDatiIDCliente(ClienteCombo.SelectedValue)
                BorsellinoLabel.Text = My.Resources.createapp_34 & " " & FormatNumber(bors.Amount, 2) & " €"
                BorsellinoLabel.Visible = True
                BorsellinoPanel.Visible = True


                scontoBorsellino()

            Else ' altrimenti lo svuotiamo
                BorsellinoLabel.Text = ""
                BorsellinoLabel.Visible = False
                BorsellinoPanel.Visible = False
            End If

        End If


        ' All of the client's treatment purchases; the rows for the selected treatment are picked
        ' out below by idTr.
        Dim dtContiguiCliente As DataTable = New AcqTr().ReturnDtDatoCliente(ClienteCombo.SelectedValue, True, False, "")

        ' Without a selected treatment the method stops here, so the promo combo and
        ' insert-and-collect button keep their previous state.
        If IsNothing(TrattamentoCombo.SelectedValue) Then Exit Sub

        ' One Button controller is shared by every checkbox cell, so any click runs OnlyOneCheck.
        Dim Ctrl As New SourceGrid.Cells.Controllers.Button

        AddHandler Ctrl.Executed, AddressOf OnlyOneCheck

        Dim row = dtContiguiCliente.Select("idTr='" & TrattamentoCombo.SelectedValue.ToString & "'")
        ' The grid is built only when matching payments exist and no gift is pending. It gets one
        ' header row plus one row per match, and five columns. Hidden column 2 holds the row ID
        ' used by OnlyOneCheck, and hidden column 3 holds the purchase ID used by
        ' CellButton_Click.
        If row.Length > 0 And isSenzaRegalo Then
            Grid1.Redim(row.Length + 1, 5)

            Grid1(0, 0) = New ColumnHeader("")
            Grid1(0, 1) = New ColumnHeader("Incasso da associare")
            Grid1(0, 2) = New ColumnHeader("id")
            Grid1(0, 3) = New ColumnHeader("idAcq")
            Grid1(0, 4) = New ColumnHeader("")

            Grid1.Columns(2).Visible = False
            Grid1.Columns(3).Visible = False


            GroupBox7.Visible = True


            For kk = 1 To row.Length
                Grid1(kk, 0) = New SourceGrid.Cells.CheckBox

                Grid1(kk, 0).Controller.AddController(Ctrl)

                ' The first payment is pre-checked, so AlmenoUnIncassoCheckato returns True unless
                ' the user changes it.
                If kk = 1 Then
                    Grid1(kk, 0).Value = True
                End If
                ' With a single payment the checkbox column is hidden, because its only box is
                ' already checked.
                If row.Length = 1 Then
                    Grid1.Columns(0).Visible = False
                Else
                    Grid1.Columns(0).Visible = True
                End If

                If IsNothing(dtPublic._DtAcqPublic) Then
                    dtPublic._DtAcqPublic = New Acq().ReturnDTTot("")
                End If

                ' The caption shows the purchase ID and adds its date only when the purchase is
                ' found in the cached table.
                Dim roww1 = dtPublic._DtAcqPublic.Select("ID='" & row(kk - 1)("ID_Acq") & "'")
                Dim strcaption As String = My.Resources.createapp_35 & " " & row(kk - 1)("ID_Acq")
                If roww1.Length > 0 Then
                    strcaption &= " del " & CDate(roww1(0)("Data")).ToShortDateString
                End If
                Grid1(kk, 1) = New SourceGrid.Cells.Cell(strcaption)
                Grid1(kk, 2) = New SourceGrid.Cells.Cell(row(kk - 1)("ID"))
                Grid1(kk, 3) = New SourceGrid.Cells.Cell(row(kk - 1)("ID_Acq"))
                Grid1(kk, 4) = New SourceGrid.Cells.Button("Dettagli")

                ' Each Details button gets its own controller wired to CellButton_Click.
                Dim but As New SourceGrid.Cells.Controllers.Button

                AddHandler but.Executed, AddressOf CellButton_Click

                Grid1(kk, 4).AddController(but)

            Next

            Grid1.Columns(0).MaximalWidth = 35
            Grid1.Columns(4).MaximalWidth = 60
            Grid1.Columns(1).MinimalWidth = 120
            Grid1.Columns.AutoSizeView()
        Else
            Grid1.Rows.Clear()
            GroupBox7.Visible = False

        End If

        ' Called after the grid is built. One payment row makes Grid1.Rows.Count 2, not 0, so
        ' promos are hidden whenever payments can be associated.
        PopolaComboPromo(TrattamentoCombo.SelectedValue, PromoComboBox, Grid1, PanelPromo)


        If ShowInsEInc Then

            ' Rows.Count > 1 means at least one payment row beyond the header, in which case
            ' insert-and-collect is hidden.
            If Grid1.Rows.Count > 1 Then
                InsEIncButton.Visible = False
            Else
                InsEIncButton.Visible = True
            End If
        Else

            InsEIncButton.Visible = False
        End If


    End Sub
    ''' <summary>
    ''' Opens the payment form as a read-only viewer for the purchase in column 3 of the active grid
    ''' row. IncDaMod is assigned before LoadInfoinForm runs, and the editable fields and the
    ''' warning are disabled around the load.
    ''' </summary>
    Private Sub CellButton_Click()
        Modifica_incasso.Text = My.Resources.createapp_36
        Modifica_incasso.Button1.Visible = False
        Dim acqSel As New Acq

        acqSel.LoadFromID(Grid1(Grid1.Selection.ActivePosition.Row, 3).Value)

        Modifica_incasso.Show()

        Modifica_incasso.NoteText.ReadOnly = True
        Modifica_incasso.nRicevutaText.ReadOnly = True

        Modifica_incasso.DateTimePicker1.Enabled = False
        Modifica_incasso.PagamentoCombo.Enabled = False

        Modifica_incasso.IncDaMod = acqSel

        Modifica_incasso.LoadInfoinForm()
        Modifica_incasso.EuroText.Enabled = False
        Modifica_incasso.TotaleText.Enabled = False
        Modifica_incasso.LabelWarning.Visible = False

    End Sub
    ''' <summary>
    ''' Makes the checkbox column act like radio buttons. Every data row whose column-2 ID equals
    ''' the active row's is checked and all others are unchecked; the loop starts at 1 to skip the
    ''' header.
    ''' </summary>
    Private Sub OnlyOneCheck()

        Dim ID As Integer = Grid1(Grid1.Selection.ActivePosition.Row, 2).Value
        For i = 1 To Grid1.Rows.Count - 1

            If Grid1(i, 2).Value <> ID Then
                Grid1(i, 0).Value = False

            Else

                Grid1(i, 0).Value = True

            End If
        Next
    End Sub
    ''' <summary>
    ''' Scans column 0 of the data rows and stops at the first checked box; an empty or header-only
    ''' grid returns False.
    ''' </summary>
    Friend Function AlmenoUnIncassoCheckato(targetGrid As SourceGrid.Grid) As Boolean
        For i = 1 To targetGrid.RowsCount - 1
            If targetGrid(i, 0).Value = True Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub ClienteCombo_TextChanged(sender As Object, e As EventArgs) Handles ClienteCombo.TextChanged
        ' With no real client the phone and traffic-light panels are hidden.
        If ClienteCombo.SelectedIndex <= 0 Then
            Panel1.Visible = False
            nTelClText.Text = ""
            Panel2.Visible = False
        Else
            Panel1.Visible = True
            ' Clients, including deleted ones, are cached on first use; the phone is looked up by
            ' numeric ID, and an empty string is shown if none is found.
            If IsNothing(dtPublic._dtClientiPublic) Then
                dtPublic._dtClientiPublic = New Cliente() With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
            End If
            Dim nr = dtPublic._dtClientiPublic.Select("ID=" & ClienteCombo.SelectedValue)
            If nr.Length > 0 Then
                nTelClText.Text = nr(0)("Telefono")
            Else
                nTelClText.Text = ""
            End If

            If LockPremium.moduloSemaforo Then
                Panel2.Visible = True
                ' Traffic-light values 1, 2 and 3 select green, yellow and red; any other value
                ' leaves the radio buttons as they were.
                Dim semaforo As Integer = nr(0)("semaforo")
                If semaforo = 1 Then
                    verdeRadioButton.Checked = True
                ElseIf semaforo = 2 Then
                    gialloRadioButton.Checked = True
                ElseIf semaforo = 3 Then
                    redRadioButton.Checked = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes any open NuovaFattura and reopens it in edit mode with grid filling on. It loads the
    ''' given purchase and appointment and passes the insoluti flag. Then it loads either every
    ''' remaining contiguous appointment or just the single one.
    ''' </summary>
    Friend Sub ProcediAllIncasso(id_acq As Integer, idApp As Integer, idtr As Integer, Optional insoluti As Boolean = False)

        Dim Riuscito As Boolean = False

        Cursor = Cursors.WaitCursor
        If VerificaFormAperto("NuovaFattura") Then
            NuovaFattura.Close()

        End If
        NuovaFattura._compilaGrid = True
        ApriForm(NuovaFattura, Home)
        NuovaFattura.edit = True

        NuovaFattura.Acq.LoadFromID(id_acq)
        NuovaFattura.app.CaricaDati(idApp)

        NuovaFattura.insolutiBool = insoluti

        If LockPremium.moduloInsAppCont And Not IsNothing(Planner.appCollection) Then

            For Each rw As DataRow In dtContigui.Rows

                ' A row that carries a promo and is neither hidden nor already a lead becomes the
                ' lead row that keeps the promo.
                If rw("idPromo") > 0 And rw("hidePromo") = False And rw("dad") = False Then
                    'promo
                    rw("dad") = True ' metto la promo a un appuntamento capofila
                    rw("hidePromo") = False
                    Dim DtPr = New Promo With {.Centro = CentroUtente}.ProdottiCollegati(rw("idPromo"))

                    ' For each non-product item of the promo, Qta rows of the same promo and
                    ' treatment are hidden. Example: rows A, B, C share a promo whose item is
                    ' treatment T with Qta 2; A becomes lead, and B and C are hidden.
                    For Each rwPr As DataRow In DtPr.Rows 'trovo i contigui da eliminare per la promo
                        If rwPr("Prodotto") = True Then
                        Else
                            For i1 As Integer = 1 To rwPr("Qta")
                                For Each rwConti As DataRow In dtContigui.Rows ' elimina i contigui
                                    ' Skipped: the lead's own appointment, other promos, rows
                                    ' already hidden and rows already leading.
                                    If rwConti("idApp") = rw("idApp") Then
                                    ElseIf rwConti("idPromo") <> rw("idPromo") Then
                                    ElseIf rwConti("hidePromo") = True Then
                                    ElseIf rwConti("dad") = True Then
                                    Else
                                        If rwPr("ID_Oggetto") = rwConti("idTrattamento") Then
                                            rwConti("hidePromo") = True
                                            rwConti("dad") = False
                                            ' Leaving the inner loop means each unit of Qta hides
                                            ' at most one row.
                                            Exit For
                                        End If

                                    End If
                                Next
                            Next
                        End If
                    Next


                End If

            Next

            ' Rebuilds dtContigui with only the rows not hidden by a promo.
            Dim dtourName = dtContigui.Clone
            For Each rwNEwDt As DataRow In dtContigui.Rows
                If rwNEwDt("hidePromo") = False Then
                    dtourName.ImportRow(rwNEwDt)
                End If
            Next
            dtContigui = dtourName

            ' Each remaining row is loaded in turn and marked as no longer provisional. The start
            ' time is passed as HHmm, e.g. 9 and 5 give "0905", together with the row's own promo.
            For Each row As DataRow In dtContigui.Rows

                NuovaFattura.TrattamentoCaricatoDaNotifica.Add(row("idTrattamento"))

                NuovaFattura.Acq.LoadFromID(row("idAcq"))
                NuovaFattura.app.CaricaDati(row("idApp"))

                NuovaFattura.Acq.Provvisorio = False
                NuovaFattura.app.Provvisorio = False

                NuovaFattura.idDiPartenzaImmediata = row("idApp")

                NuovaFattura.LoadInFormForEdit(Ora1UpDown.Value.ToString("00") &
                                              Min1UpDown.Value.ToString("00"), row("idPromo"))

            Next
        Else

            ' Single-appointment path: the promo comes from the appointment loaded above.
            NuovaFattura.TrattamentoCaricatoDaNotifica.Add(idtr)


            NuovaFattura.Acq.Provvisorio = False
            NuovaFattura.app.Provvisorio = False

            NuovaFattura.idDiPartenzaImmediata = idApp

            NuovaFattura.LoadInFormForEdit(Ora1UpDown.Value.ToString("00") &
                                          Min1UpDown.Value.ToString("00"), NuovaFattura.app.idPromo)

            NuovaFattura.idDiPartenzaImmediata = idApp

        End If
        Cursor = Cursors.Default

        Riuscito = True
        If Riuscito = False Then
            MsgBox(My.Resources.createapp_37, MsgBoxStyle.Information)
        End If
    End Sub


    Private Sub CreateApp_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' With a positive indexColl, the contiguous data and the planner's appointment collection
        ' are discarded and the planner's back button is triggered. Otherwise the current
        ' dtContigui is handed to the planner.
        If indexColl > 0 Then
            dtContigui = Nothing
            Planner.appCollection = Nothing
            Planner.dtContiguiApp = Nothing
            Planner.backPlannerButton.PerformClick()
        Else
            Planner.dtContiguiApp = dtContigui
        End If

    End Sub


End Class
