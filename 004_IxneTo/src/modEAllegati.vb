' Shows the attachments of the client in idClienteCaricato in a grid, with an Open and a Delete
' button on each row. Each row's fileSource value chooses the store: 0 means a FileCliente record
' found by the row id, and 1 means the client's GDPR file kept through Cliente. The form can also
' open document generation for the client and an add-attachment dialog.
Option Compare Text

Public Class modEAllegati

    ''' <summary>
    ''' The button columns are kept as fields so reloadGrid can add the same objects again after
    ''' clearing the columns; UseColumnTextForButtonValue puts the same caption in every row.
    ''' </summary>
    Dim opnBtn As New DataGridViewButtonColumn With {.Name = "opn", .Text = "Apri", .HeaderText = "", .UseColumnTextForButtonValue = True, .FillWeight = 35}
    Dim delBtn As New DataGridViewButtonColumn With {.Name = "del", .Text = "Elimina", .HeaderText = "", .UseColumnTextForButtonValue = True, .FillWeight = 35}

    ''' <summary>
    ''' This must be set before the form loads, because Load builds the grid from it.
    ''' </summary>
    Friend idClienteCaricato As Integer = 0

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles closeButton.Click
        Me.Close()
    End Sub

    Private Sub genMod_Click(sender As Object, e As EventArgs) Handles genMod.Click
        Dim newGeneraModulistica As GeneraModulistica = New GeneraModulistica

        FunzioniFormMDI.ApriForm(newGeneraModulistica, Home)

        ' The client is loaded after the form is opened, and its centre is then loaded by the ID
        ' that this load filled in.
        newGeneraModulistica.Cliente.CaricaDati(idClienteCaricato)
        newGeneraModulistica.Cliente.Centro.CaricaDati(newGeneraModulistica.Cliente.Centro.ID)
    End Sub

    Private Sub addAll_Click(sender As Object, e As EventArgs) Handles addAll.Click
        Using addAll As New addAllegato
            addAll.formPadre = Me
            addAll.idDaModificare = idClienteCaricato
            addAll.ShowDialog()
        End Using
    End Sub

    Private Sub modEAllegati_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        reloadGrid()
    End Sub

    Friend Sub reloadGrid()
        ' Clearing first removes the button columns, so adding them again does not duplicate them.
        DataGridView1.Columns.Clear()

        DataGridView1.DataSource = FileCliente.ReturnDTCliente(idClienteCaricato)
        DataGridView1.Columns("nomefile").HeaderText = "File"
        DataGridView1.Columns("id").Visible = False
        DataGridView1.Columns("fileSource").Visible = False
        DataGridView1.Columns.Add(opnBtn)
        DataGridView1.Columns.Add(delBtn)

        DataGridView1.ClearSelection()
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If IsNothing(e) Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        If e.ColumnIndex = DataGridView1.Columns("del").Index Then
            'elimina
            Dim chiedi As Object = funzioni_pubbliche.MsgBox("Vuoi eliminare il file allegato?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

            If chiedi <> MsgBoxResult.Yes Then Exit Sub
            ' For 0 the row id picks the record; for 1 only the GDPR file is deleted; any other
            ' value deletes nothing, but the grid is still reloaded.
            If DataGridView1.Item("fileSource", e.RowIndex).Value = 0 Then
                FileCliente.delete(DataGridView1.Item("id", e.RowIndex).Value)
            ElseIf DataGridView1.Item("fileSource", e.RowIndex).Value = 1 Then
                Cliente.deleteGDPRFile(DataGridView1.Item("id", e.RowIndex).Value)
            End If
            reloadGrid()

        ElseIf e.ColumnIndex = DataGridView1.Columns("opn").Index Then

            'apri
            Dim tmpFile As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), DataGridView1.Item("nomefile", e.RowIndex).Value)
            ' The file goes to the temp folder under its shown name, so opening a file with the
            ' same name again overwrites it; for source 1 the bytes are fetched by client id, not
            ' by row id.
            If DataGridView1.Item("fileSource", e.RowIndex).Value = 0 Then
                Convertitore_Byte_File.ConvertByteFile.SaveByteArrayToFile(FileCliente.returnByte(DataGridView1.Item("id", e.RowIndex).Value), tmpFile)
            ElseIf DataGridView1.Item("fileSource", e.RowIndex).Value = 1 Then
                Convertitore_Byte_File.ConvertByteFile.SaveByteArrayToFile(Cliente.returnGDPRByte(idClienteCaricato), tmpFile)
            End If

            Process.Start(tmpFile)
        End If
    End Sub

End Class
