' Builds and refreshes a beauty-centre planner form across several tab pages, each holding its own
' grid for the date in DateTimePicker1. On load, the form fills and lays out the filter combo
' boxes and sets the tab icons. It then builds the main grid and the alternative grid, and marks
' each non-deleted operator's holidays, shifts or lunch break on the alternative grid. Entering a
' tab clears and rebuilds that tab's grid. The operator table is cached in dtPublic._dtOpPublic:
' it is loaded from Utente the first time it is needed, then reused by every page. Closing asks
' for confirmation while an appointment is waiting to be moved, and disposes all five grids once
' the close goes ahead.
Option Compare Text

Imports System.Data.SqlServerCe
Imports System.Threading
Imports SourceGrid

Partial Public Class Planner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows or hides the category and cabin combos according to the filter flags, then places the
    ''' combos left to right with 5-pixel gaps. For example, a category combo at X=10 with width 120
    ''' puts the treatment combo at X=135. When the category filter is off, the treatment combo
    ''' takes the category combo's place.
    ''' </summary>
    Friend Sub ImpostaFiltri()
        CategoriaTrattCombo.Visible = FiltroTrattamento
        CabinaCombo.Visible = FiltroCabine
        If FiltroTrattamento Then
            TrattamentoCombo.Location = New Point() With {.X = CategoriaTrattCombo.Location.X + CategoriaTrattCombo.Size.Width + 5, .Y = CategoriaTrattCombo.Location.Y}
        Else
            TrattamentoCombo.Location = New Point() With {.X = CategoriaTrattCombo.Location.X, .Y = CategoriaTrattCombo.Location.Y}
        End If
        ' The cabin combo is hidden when this flag is off, so its position is only recalculated
        ' when it will be shown.
        If FiltroCabine Then
            CabinaCombo.Location = New Point() With {.X = TrattamentoCombo.Location.X + TrattamentoCombo.Size.Width + 5, .Y = TrattamentoCombo.Location.Y}
        End If
    End Sub

    ''' <summary>
    ''' Handles Load alongside Planner_Load. It maximizes the form if enabled, shows optional
    ''' feature buttons according to the LockPremium flags, sets localized button texts and then
    ''' applies user permissions.
    ''' </summary>
    Private Sub SetLangString() Handles MyBase.Load

        If _maximizeFormEnabled Then
            Me.WindowState = FormWindowState.Maximized
        End If

        appricoButton.Visible = LockPremium.moduloPrenotazioniMassive

        FerieButton.Visible = LockPremium.ModuloPausaPranzo

        TurniButton.Visible = LockPremium.ModuloTurni

        sondaggiButton.Visible = LockPremium.moduloValutazioneOperatore

        larghezzacolonneButton.Text = My.Resources.planner_95
        CabineButton.Text = My.Resources.planner_96
        maccButton.Text = My.Resources.planner_97
        LockPermessiUser()
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    Public Sub Planner_Load() Handles MyBase.Load
        ImgList.Images.Add("tratt", My.Resources.trattamenti)
        ImgList.Images.Add("cab", My.Resources.cabine)
        ImgList.Images.Add("eye", My.Resources.Eye)
        ImgList.Images.Add("add", My.Resources.plus)
        ImgList.Images.Add("euro", My.Resources._1490623897_currency_euro_red)
        TabControl1.ImageList = ImgList
        ' Image indexes follow the order images were added above: 0 treatments, 1 cabins, 2 eye, 3
        ' plus, 4 euro.
        TabControl1.TabPages(0).ImageIndex = 3
        TabControl1.TabPages(1).ImageIndex = 2
        TabControl1.TabPages(2).ImageIndex = 0
        TabControl1.TabPages(3).ImageIndex = 1
        TabControl1.TabPages(4).ImageIndex = 4
        Panel1.BackColor = Color.FromArgb(&HFFB9D1EA)


        CaricaCabineInComboBox(CabinaCombo, False, False, True)
        CaricaCategorieInComboBox(CategoriaTrattCombo, False, True, False)
        CaricaTrattamentiInComboBox(TrattamentoCombo, False, False, True)


        ' Runs after the combos are filled, so their sizes are settled before positions are
        ' computed from them.
        ImpostaFiltri()


        Dim toolTplanner As New ToolTip
        toolTplanner.SetToolTip(Me.Label5, Label5.Text)
        toolTplanner.SetToolTip(Me.Label6, Label6.Text)
        toolTplanner.SetToolTip(Me.Label7, Label7.Text)
        toolTplanner.SetToolTip(Me.ImpostazioniButton, My.Resources.planner_05)

        Me.CreaNuovaVista(Grid1, False)

        Me.Cursor = Cursors.WaitCursor
        Me.Grid5.Rows.Clear()
        Me.Grid5.Columns.Clear()
        Me.CreaNuovaVistaOrarioNascosto(Me.Grid5, True, False)
        Me.PopolaVistaAlternativa(DateTimePicker1.Value.Date, Me.Grid5, True, True, Nothing)
        ' Deleted operators are included in the cached table, so the loop below must skip rows
        ' whose DEL column is True.
        If IsNothing(dtPublic._dtOpPublic) Then
            Dim ut As New Utente() With {
                .CodiceCentro = UtenteLoggato.CodiceCentro
            }
            dtPublic._dtOpPublic = ut.RestituisciDTOperatriciAncheEliminate
        End If
        For Each riga As DataRow In dtPublic._dtOpPublic.Rows
            If riga("DEL") = True Then
                Continue For
            End If
            ' Only one kind of overlay is written per operator. Shifts are tried only when no
            ' holiday was written, and the lunch break only when neither a holiday nor a shift was
            ' written.
            If Not ScriviFerie(Me.Grid5, riga("ID"), True, True) Then
                If Not ScriviTurni(Me.Grid5, riga("ID"), True, True, False) Then
                    ScriviPausaPranzo(Me.Grid5, riga("ID"), True, True)
                End If
            End If
        Next

        'stampa planner
        stampaPButton.Visible = LockPremium.moduloStampaPlanner

        'analisi appuntamento
        analisiappbutton.Visible = LockPremium.moduloAndamentoAppuntamenti

        'Clienti dimenticati
        NotificaCancButton.Visible = LockPremium.moduloGestioneAvvClienti

        Me.Cursor = Cursors.Default
        ' The timer is started only if it is not already running, so a repeated load does not
        ' restart it.
        If Not Timer1.Enabled Then
            Timer1.Start()
        End If
    End Sub
    ''' <summary>
    ''' Set on Shown, which is raised after the Load handlers have finished.
    ''' </summary>
    Public Sub SetFormLoad() Handles Me.Shown
        _fLoad = True
    End Sub

    Private Sub CategoriaTrattCombo_SelectionChangeCommitted() Handles CategoriaTrattCombo.SelectionChangeCommitted

        ' A selected value of 0 shows every treatment; any other value restricts the treatment
        ' list to that category.
        If CategoriaTrattCombo.SelectedValue = 0 Then
            CaricaTrattamentiInComboBox(TrattamentoCombo, False, False, True) 'ricarica tutti i trattamenti
        Else
            CaricaTrattamentiInComboBoxFiltrati(TrattamentoCombo, CategoriaTrattCombo.SelectedValue, False, False, True)
        End If

    End Sub

    Private Sub TomorrowButton_Click(sender As Object, e As EventArgs) Handles TomorrowButton.Click
        ' Cleared before the date changes, so it is already False by the time the picker's value
        ' changes.
        _totalReset = False
        ' DateAdd rolls across month and year boundaries, for example 31 December to 1 January,
        ' and keeps the time part of the picker value.
        DateTimePicker1.Value = DateAdd(DateInterval.Day, 1, DateTimePicker1.Value)
    End Sub

    Private Sub YesterdayButton_Click(sender As Object, e As EventArgs) Handles YesterdayButton.Click
        _totalReset = False
        DateTimePicker1.Value = DateAdd(DateInterval.Day, -1, DateTimePicker1.Value)
    End Sub

    Private Sub ImpostazioniButton_Click(sender As Object, e As EventArgs) Handles ImpostazioniButton.Click
        ApriForm(Impostazioni_avanzate, Home)
    End Sub

    ''' <summary>
    ''' The detail grid is emptied and rebuilt from scratch on every visit to the tab, so it always
    ''' reflects current data.
    ''' </summary>
    Private Sub DettaglioPage_Enter(sender As Object, e As EventArgs) Handles DettaglioPage.Enter
        Me.Cursor = Cursors.WaitCursor
        Me.Grid2.Rows.Clear()
        Me.Grid2.Columns.Clear()
        Me.CreaVistaDettaglio()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CabinaPage_Enter(sender As Object, e As EventArgs) Handles CabinePage.Enter
        Me.Cursor = Cursors.WaitCursor
        Me.Grid3.Rows.Clear()
        Me.Grid3.Columns.Clear()
        ' The cabin grid is populated only when building its columns returns True; otherwise it is
        ' left empty.
        If Me.CreaNuovaVistaOrarioNascostoCabine(Me.Grid3, True, True) Then
            Me.PopolaVistaGiornataCabina(DateTimePicker1.Value.Date, Me.Grid3)
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Mirrors the alternative-view refresh, but passes False for the last flag to ScriviFerie,
    ''' ScriviTurni and ScriviPausaPranzo.
    ''' </summary>
    Private Sub TrattamentoPage_Enter(sender As Object, e As EventArgs) Handles TrattamentiPage.Enter

        Me.Cursor = Cursors.WaitCursor
        Me.Grid4.Rows.Clear()
        Me.Grid4.Columns.Clear()
        Me.CreaNuovaVistaOrarioNascosto(Me.Grid4, True, True)
        Me.PopolaVistaGiornataDettaglio(DateTimePicker1.Value.Date, Me.Grid4, False, True)
        If IsNothing(dtPublic._dtOpPublic) Then
            Dim ut As New Utente() With {
                .CodiceCentro = UtenteLoggato.CodiceCentro
            }
            dtPublic._dtOpPublic = ut.RestituisciDTOperatriciAncheEliminate
        End If
        For Each riga As DataRow In dtPublic._dtOpPublic.Rows
            If riga("DEL") = True Then
                Continue For
            End If
            If Not ScriviFerie(Me.Grid4, riga("ID"), True, False) Then
                If Not ScriviTurni(Me.Grid4, riga("ID"), True, False, False) Then
                    ScriviPausaPranzo(Me.Grid4, riga("ID"), True, False)
                End If
            End If
        Next

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub AlternativeView_Enter(sender As Object, e As EventArgs) Handles PrincipalePAge.Enter

        ' The first entry is skipped because Planner_Load has just built Grid5. The counter then
        ' stays at 1, so every later entry rebuilds the grid for the current date.
        If enterPageCounter = 0 Then
            enterPageCounter += 1
        Else
            Me.Cursor = Cursors.WaitCursor
            Me.Grid5.Rows.Clear()
            Me.Grid5.Columns.Clear()
            Me.CreaNuovaVistaOrarioNascosto(Me.Grid5, True, False)
            Me.PopolaVistaAlternativa(DateTimePicker1.Value.Date, Me.Grid5, True, True, Nothing)
            If IsNothing(dtPublic._dtOpPublic) Then
                Dim ut As New Utente() With {
                    .CodiceCentro = UtenteLoggato.CodiceCentro
                }
                dtPublic._dtOpPublic = ut.RestituisciDTOperatriciAncheEliminate
            End If
            For Each riga As DataRow In dtPublic._dtOpPublic.Rows
                If riga("DEL") = True Then
                    Continue For
                End If
                If Not ScriviFerie(Me.Grid5, riga("ID"), True, True) Then
                    If Not ScriviTurni(Me.Grid5, riga("ID"), True, True, False) Then
                        ScriviPausaPranzo(Me.Grid5, riga("ID"), True, True)
                    End If
                End If
            Next

            Me.Cursor = Cursors.Default

        End If


    End Sub

    Private Sub Planner_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A pending appointment move would be lost by closing, so the user must confirm first.
        If Not IsNothing(AppuntamentoDaSpostare) Then
            Dim msgresult = MsgBox(My.Resources.planner_06, vbYesNo + vbQuestion)
            If msgresult = MsgBoxResult.Yes Then
                AppuntamentoDaSpostare = Nothing
                Grid1.Dispose()
                Grid2.Dispose()
                Grid3.Dispose()
                Grid4.Dispose()
                Grid5.Dispose()
            Else
                ' Cancelling leaves the form open with its grids and the pending appointment
                ' untouched.
                e.Cancel = True
            End If
        Else
            ' Grids are disposed only on paths where the close actually proceeds.
            Grid1.Dispose()
            Grid2.Dispose()
            Grid3.Dispose()
            Grid4.Dispose()
            Grid5.Dispose()

        End If
    End Sub

End Class
