' Lists online bookings from the web service, split by the radio buttons into unhandled and
' handled, with each one matched to a customer by phone number. scriviGriglia downloads the
' bookings once into dtLocal, filters a copy, adds customer columns and calls formatta, which
' hides the technical columns and appends the two button columns. From an unhandled row the user
' can mark it handled on the server, which empties the cache and rebuilds the grid, or open
' Planner prefilled with the booking.
Option Compare Text

Public Class PrenotazioniOffline

    ''' <summary>
    ''' Passed to both web service calls made by this form.
    ''' </summary>
    Protected Const passOnline As String = "<ONLINE_BOOKING_PASSWORD>"

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Created once per form, so they must be re-added after each Columns.Clear; formatta(False)
    ''' skips adding them a second time.
    ''' </summary>
    Dim btnCol As New DataGridViewButtonColumn() With {
    .Name = "gestitobtn", .HeaderText = "", .Text = "Gestito", .UseColumnTextForButtonValue = True,
    .FillWeight = 50
}

    Dim btnPlus As New DataGridViewButtonColumn() With {
    .Name = "plus", .HeaderText = "", .Text = "+", .UseColumnTextForButtonValue = True,
    .FillWeight = 50
}

    Private Sub PrenotazioniOffline_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        scriviGriglia()
    End Sub

    ''' <summary>
    ''' Cache of every downloaded booking; setting it to Nothing makes the next scriviGriglia
    ''' download again.
    ''' </summary>
    Dim dtLocal As DataTable = Nothing

    Private Sub scriviGriglia()
        ' Also removes the button columns, so formatta can add them again without duplicates.
        DataGridView1.Columns.Clear()


        ' With no connection the grid stays empty, without any columns.
        If IsConnectionAvailable() Then

#Disable Warning BC42016 ' Conversione implicita da "Boolean" a "Double". 
#Disable Warning BC42016 ' Conversione implicita da "Boolean" a "Double". 
            ' A radio change only re-filters the cached rows instead of downloading again.
            If IsNothing(dtLocal) Then
                dtLocal = _WebS.restituisciPrenotazioni(PIVA, passOnline).Tables(0)
            End If
#Enable Warning BC42016 ' Conversione implicita da "Boolean" a "Double". 
#Enable Warning BC42016 ' Conversione implicita da "Boolean" a "Double". 

            ' Clone copies only the schema, so the extra columns below go on the copy and never on
            ' the cache.
            Dim dt = dtLocal.Clone
            'filtro per gestito o meno            
            Dim tra As DataRow()
            ' RadioButton1 shows the bookings not yet handled.
            If RadioButton1.Checked = True Then
                tra = dtLocal.Select("gestito='False'")
            Else
                tra = dtLocal.Select("gestito='True'")
            End If
            For Each r In tra
                dt.ImportRow(r)
            Next


            dt.Columns.Add("Cliente", GetType(String))
            dt.Columns.Add("idCl", GetType(Integer))

            For Each row As DataRow In dt.Rows
                ' The customer table, deleted customers included, is loaded only the first time it
                ' is needed; the DEL filter below drops deleted ones.
                If IsNothing(_dtClientiPublic) Then
                    _dtClientiPublic = (New Cliente With {.Centro = CentroUtente}).RestituisciDTconEliminati("main")
                End If

                ' Quotes are doubled for the filter syntax; if several customers share a phone
                ' number, the first match wins.
                Dim rows As DataRow() = _dtClientiPublic.Select("Telefono='" & row("telefono").ToString().Replace("'", "''") & "' AND DEL='False'")

                If rows.Length = 0 Then
                    row("Cliente") = "Cliente non in anagrafica"
                    ' 0 means no known customer, which the "+" handler checks for.
                    row("idCl") = 0
                Else
                    row("Cliente") = rows(0)("Cognome") & " " & rows(0)("Nome")
                    row("idCl") = rows(0)("ID")
                End If
            Next

            DataGridView1.DataSource = dt


            formatta()
        End If
    End Sub


    Private Sub formatta(Optional addCol As Boolean = True)
        DataGridView1.Columns("id").Visible = False
        DataGridView1.Columns("idCl").Visible = False
        DataGridView1.Columns("piva").Visible = False
        DataGridView1.Columns("gestito").Visible = False
        DataGridView1.Columns("trattamento").Visible = False
        DataGridView1.Columns("trattamentoText").HeaderText = "Trattamento"
        DataGridView1.Columns("fascia_oraria").HeaderText = "Fascia oraria"
        DataGridView1.Columns("telefono").HeaderText = "Telefono"

        DataGridView1.Columns("Cliente").FillWeight = 150
        DataGridView1.Columns("Cliente").DisplayIndex = 0
        DataGridView1.Columns("fascia_oraria").FillWeight = 80
        DataGridView1.Columns("telefono").FillWeight = 60

        If addCol = True Then
            DataGridView1.Columns.Add(btnPlus)
            DataGridView1.Columns.Add(btnCol)
        End If

        If RadioButton2.Checked = True Then
            DataGridView1.Columns("gestitobtn").Visible = False
            DataGridView1.Columns("plus").Visible = False
        Else
            DataGridView1.Columns("gestitobtn").Visible = True
            DataGridView1.Columns("plus").Visible = True
            ' Places "+" second to last and "Gestito" last.
            DataGridView1.Columns("gestitobtn").DisplayIndex = DataGridView1.ColumnCount - 1
            DataGridView1.Columns("plus").DisplayIndex = DataGridView1.ColumnCount - 2
        End If

    End Sub

    ''' <summary>
    ''' Runs only when bookings were loaded; False stops the button columns being added twice.
    ''' </summary>
    Private Sub formShown() Handles Me.Shown
        'se tolgo tiene in memoria l'ultima scelta
        If DataGridView1.Columns.Contains("id") Then formatta(False)
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so this one handler covers switching
    ''' either way.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        scriviGriglia()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.ColumnIndex = DataGridView1.Columns("gestitobtn").Index Then
            'pulsante gestito

            Dim msg = MsgBox("Sei sicuro di voler segnalare l'appuntamento come 'GESTITO'?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)

            If msg = MsgBoxResult.Yes Then
                ' After the server update, the cache is dropped so the rebuilt list no longer
                ' shows the booking as unhandled.
                _WebS.setAppuntamentoGestito(DataGridView1.Item("id", e.RowIndex).Value, True, passOnline)
                dtLocal = Nothing   'reload
                scriviGriglia()
                'refresh dt in memory
                If Home.BackgroundWorker5.IsBusy <> True Then
                    ' Start the asynchronous operation
                    Home.BackgroundWorker5.RunWorkerAsync()
                End If
            End If
        ElseIf e.ColumnIndex = DataGridView1.Columns("plus").Index Then
            ApriForm(Planner, Home)

            With Planner

                ' With a null date the picker keeps its current value.
                If IsDBNull(DataGridView1.Item("data", e.RowIndex).Value) = False Then
                    .DateTimePicker1.Value = DataGridView1.Item("data", e.RowIndex).Value

                End If

                .haicercatolabel.Text = DataGridView1.Item("trattamentoText", e.RowIndex).Value

                ' The flag is set before the view is rebuilt for the chosen date.
                ._totalReset = True
                .CreaNuovaVista(.Grid1, False)
                .PopolaVistaGiornata(.DateTimePicker1.Value.Date, Nothing)
                .Grid1Panel.Visible = True
                .Grid1Panel.BringToFront()


                ' The category and cabin filters are reset, and _fLoad is set, before the
                ' booking's treatment is selected.
                .CategoriaTrattCombo.SelectedValue = 0
                .CabinaCombo.SelectedValue = 0
                ._fLoad = True

                .TrattamentoCombo.SelectedValue = DataGridView1.Item("trattamento", e.RowIndex).Value

                ' Only known customers (idCl > 0) are passed to Planner.
                If DataGridView1.Item("idCl", e.RowIndex).Value > 0 Then
                    .idClienteMemory = DataGridView1.Item("idCl", e.RowIndex).Value
                End If

            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens Planner with nothing prefilled.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ApriForm(Planner, Home)
    End Sub
End Class
