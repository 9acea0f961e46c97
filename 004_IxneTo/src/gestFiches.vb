Option Compare Text
Imports System.Data.SqlServerCe
''' <summary>
''' List of the service slips (fiches): new, edit, delete, and payment through the direct arrivals.
''' ComboBox1 chooses the open slips or all of them; a ticked DateTimePicker1 keeps one day.
''' </summary>
Public Class gestFiches
    Private ficheDaIncassare As Integer = 0
    Private clienteDaIncassare As Integer = 0

    Private Sub gestFiches_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The box starts from the shared setting _fiches_stampaOp, which stampaOpCheckBox_Click
        ' keeps in step with the database.
        stampaOpCheckBox.Checked = _fiches_stampaOp
        ' Moving from no selection to index 0 raises SelectedIndexChanged, so the grid is filled
        ' here for the first time.
        ComboBox1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Runs for both the combo and the date picker, and other code calls it to refresh the list, so
    ''' it always rebuilds the grid from scratch.
    ''' </summary>
    Friend Sub ComboBox1_SelectedIndexChanged() Handles ComboBox1.SelectedIndexChanged, DateTimePicker1.ValueChanged
        Dim giorno As Object = Nothing
        ' With the picker unticked, giorno stays Nothing and the list is not limited to a day.
        If DateTimePicker1.Checked Then giorno = DateTimePicker1.Value.Date
        ' The button columns are added by hand on every reload, so clearing first keeps MOD, INC
        ' and DEL from piling up as duplicates.
        DataGridView1.Columns.Clear()
        ' Index 1 passes False and any other index passes True, so the default index 0 gives the
        ' open slips.
        DataGridView1.DataSource = New fiches().returndt(ComboBox1.SelectedIndex <> 1, giorno)
        DataGridView1.Columns("id").Visible = False
        DataGridView1.Columns("idCliente").Visible = False
        DataGridView1.Columns("idAcq").Visible = False
        DataGridView1.Columns("n").HeaderText = "N°"
        DataGridView1.Columns("n").FillWeight = 30
        DataGridView1.Columns("dataAggiunta").HeaderText = "Data"
        DataGridView1.Columns.Add(New DataGridViewButtonColumn With {.Name = "MOD", .HeaderText = "", .FillWeight = 50, .UseColumnTextForButtonValue = True, .Text = "Modifica"})
        ' Payment goes through the direct arrivals, so it is offered only with that module.
        If LockPremium.moduloArriviDiretti Then DataGridView1.Columns.Add(New DataGridViewButtonColumn With {.Name = "INC", .HeaderText = "", .FillWeight = 50, .UseColumnTextForButtonValue = True, .Text = "Incassa"})
        DataGridView1.Columns.Add(New DataGridViewButtonColumn With {.Name = "DEL", .HeaderText = "", .FillWeight = 50, .UseColumnTextForButtonValue = True, .Text = "Elimina"})
        DataGridView1.ClearSelection()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Header clicks (RowIndex -1) and clicks on data cells are ignored.
        If e.RowIndex < 0 OrElse Not TypeOf DataGridView1.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then Exit Sub
        Dim id As Integer = DataGridView1("id", e.RowIndex).Value
        Dim colonna As String = DataGridView1.Columns(e.ColumnIndex).Name
        ' Deletion is checked before the paid test below, so a slip that has already been paid can
        ' still be deleted; its lines are removed before the slip itself.
        If colonna = "DEL" Then
            If funzioni_pubbliche.MsgBox("Sei sicuro di voler eliminare l'elemento selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
            Call New fiches_ogg().deleteAll(id)
            Call New fiches().delete(id)
            ' Reloads the list with the same filter.
            ComboBox1_SelectedIndexChanged()
            Exit Sub
        End If
        ' A non-zero idAcq marks a paid slip, and both editing and payment are refused for it.
        If DataGridView1("idAcq", e.RowIndex).Value <> 0 Then
            funzioni_pubbliche.MsgBox("Attenzione: la fiche è già stata incassata", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If colonna = "MOD" Then
            Dim frm As New addFiches With {._edit = True, ._idDaMod = id}
            ' The slip's lines are ticked once addFiches has filled its quantities.
            AddHandler frm.Shown, Sub() frm.loadInForm()
            ApriForm(frm, Home)
        ElseIf colonna = "INC" Then
            ' add_arr_dir is used as its default instance, so an open one is refused rather than
            ' loaded with this slip over its current data.
            If VerificaFormAperto("add_arr_dir") Then
                funzioni_pubbliche.MsgBox("Chiudere la finestra degli arrivi diretti prima di incassare una fiche", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Kept in fields because the copy into add_arr_dir happens later, in
            ' CaricaFicheInArrivi.
            ficheDaIncassare = id
            clienteDaIncassare = DataGridView1("idCliente", e.RowIndex).Value
            add_arr_dir.idFiches = id
            ' add_arr_dir resets the quantities when it is shown, so the slip is copied after that.
            AddHandler add_arr_dir.Shown, AddressOf CaricaFicheInArrivi
            ApriForm(add_arr_dir, Home)
        End If
    End Sub

    Private Sub CaricaFicheInArrivi(sender As Object, e As EventArgs)
        ' The handler removes itself on its first run, so later showings of add_arr_dir do not
        ' reload this slip.
        RemoveHandler add_arr_dir.Shown, AddressOf CaricaFicheInArrivi
        ' The client is chosen before the slip's lines are copied into the grid.
        add_arr_dir.ComboBox1.SelectedValue = clienteDaIncassare
        add_arr_dir.FillDataGridFromFiches(ficheDaIncassare)
    End Sub

    Private Sub NuovaButton_Click(sender As Object, e As EventArgs) Handles NuovaButton.Click
        ApriForm(New addFiches, Home)
    End Sub

    Private Sub ElementiButton_Click(sender As Object, e As EventArgs) Handles ElementiButton.Click
        Using frm As New elementi_pred_fiches
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Whether the operator of each line is printed on the slip (Impostazioni.fiches_printOp).
    ''' </summary>
    Private Sub stampaOpCheckBox_Click(sender As Object, e As EventArgs) Handles stampaOpCheckBox.Click
        Dim cmd As New SqlCeCommand("UPDATE Impostazioni SET fiches_printOp=@p where idCentro=@idCentro", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@p", stampaOpCheckBox.Checked)
        cmd.Parameters.AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        Try
            Dim dbI As New dbInterface.dbInterface
            dbI.ConvertSqlCeToInterface(cmd)
            ' The shared flag changes only after the write succeeds; on an error the box keeps its
            ' new tick while _fiches_stampaOp keeps the old value.
            _fiches_stampaOp = stampaOpCheckBox.Checked
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        End Try
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
