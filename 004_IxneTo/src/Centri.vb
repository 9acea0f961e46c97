''' <summary>
''' A window lists the centres from the first table returned by Centro.RestituisciDataSet, hides the
''' ID and DEL columns, and relabels and resizes some headers. It reapplies the light-green row
''' colouring when the form is shown and after a column header click. Insert opens NuovoCentro
''' inside Home only while fewer than two centres exist. Edit takes the ID of the one selected row,
''' loads that Centro, and passes it to ModificaCentro along with its field values.
''' </summary>
Public Class Centri
    Friend Sub Centri_Load() Handles MyBase.Load
        Dim CentroDB As New Centro
        Dim TabellaCentri As DataTable = CentroDB.RestituisciDataSet.Tables(0)
        DataGridView1.DataSource = TabellaCentri
        OperazioniDataGridView.ColoraRighe(DataGridView1, Color.LightGreen)
        ' Every column named below must exist in the returned table.
        DataGridView1.Columns("ID").Visible = False
        DataGridView1.Columns("DEL").Visible = False
        DataGridView1.Columns("CodiceCentro").HeaderText = "Codice"
        DataGridView1.Columns("Telefono1").HeaderText = "Telefono"
        DataGridView1.Columns("Telefono2").HeaderText = "Telefono (2)"
        DataGridView1.Columns("Civico").FillWeight = 40
        DataGridView1.Columns("Provincia").HeaderText = "Prov."
        DataGridView1.Columns("Provincia").FillWeight = 40
        DataGridView1.Columns("CAP").FillWeight = 50
    End Sub

    Private Sub InserisciButton_Click(sender As Object, e As EventArgs) Handles InserisciButton.Click
        Me.Cursor = Cursors.WaitCursor
        Dim CentroDB As New Centro
        Dim TabellaCentri As DataTable = CentroDB.RestituisciDataSet.Tables(0)
        ' The table is re-read at click time. With two rows already, for example, a warning
        ' appears and no form opens.
        If TabellaCentri.Rows.Count >= 2 Then
            MsgBox("Attenzione: per aprire ulteriori centri contattare l'assistenza!", MsgBoxStyle.Exclamation)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Me.Cursor = Cursors.Default
        ' NuovoCentro is the default instance, so Home shows it as an MDI child.
        Dim Form As Form = NuovoCentro
        Form.MdiParent = Home
        Form.Show()
    End Sub

    ''' <summary>
    ''' This handles Shown, so the colouring is reapplied once the grid is visible.
    ''' </summary>
    Private Sub Centri_Validated(sender As Object, e As EventArgs) Handles MyBase.Shown
        OperazioniDataGridView.ColoraRighe(DataGridView1, Color.LightGreen)
    End Sub

    Private Sub DataGridView1_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        OperazioniDataGridView.ColoraRighe(DataGridView1, Color.LightGreen)
    End Sub

    Private Sub ModificaButton_Click(sender As Object, e As EventArgs) Handles ModificaButton.Click
        ' Nothing happens unless exactly one row is selected.
        If DataGridView1.SelectedRows.Count <> 1 Then Exit Sub
        Dim Form As Form = ModificaCentro
        Form.MdiParent = Home
        Form.Show()
        Dim CentroDB As New Centro
        ' The ID comes from the hidden column. CaricaDati fills the properties that are copied
        ' below into the same ModificaCentro instance that was just shown.
        CentroDB.CaricaDati(CInt(DataGridView1.SelectedRows(0).Cells("ID").Value))
        ModificaCentro.CentroCaricato = CentroDB 'carica centro in modifica
        With ModificaCentro
            .CodiceText.Text = CentroDB.Codice
            .IndirizzoText.Text = CentroDB.Indirizzo
            .ProvinciaText.Text = CentroDB.Provincia
            .CittàText.Text = CentroDB.Città
            .CAPText.Text = CentroDB.CAP
            .CivicoText.Text = CentroDB.Civico
            .TelefonoText.Text = CentroDB.Telefono1
            .Telefono2Text.Text = CentroDB.Telefono2
            .EmailText.Text = CentroDB.Email
        End With
        Exit Sub
    End Sub
End Class
