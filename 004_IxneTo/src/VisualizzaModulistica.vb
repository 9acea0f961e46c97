Option Compare Text
''' <summary>
''' The documents archived for one client (ArchivioFile): add, open, replace and delete. The caller
''' sets CL and calls CaricaDT after opening the form.
''' </summary>
Public Class VisualizzaModulistica
    ''' <summary>
    ''' Starts as an empty Cliente. CaricaDT reads ID, Cognome and Nome from it, and each added or
    ''' replaced document is filed under CL.ID.
    ''' </summary>
    Friend CL As New Cliente

    ''' <summary>
    ''' The three button columns are built once and added again on every reload. CaricaDT clears the
    ''' grid's columns first, so the same instances can go back in.
    ''' </summary>
    Private apriCol As New DataGridViewButtonColumn With {.Name = "APRI", .HeaderText = "", .Text = "Apri", .FillWeight = 40, .UseColumnTextForButtonValue = True}
    Private sostCol As New DataGridViewButtonColumn With {.Name = "SOST", .HeaderText = "", .Text = "Sostituisci", .FillWeight = 40, .UseColumnTextForButtonValue = True}
    Private delCol As New DataGridViewButtonColumn With {.Name = "DEL", .HeaderText = "", .Text = "Elimina", .FillWeight = 40, .UseColumnTextForButtonValue = True}

    Friend Sub CaricaDT()
        ClienteLabel.Text = "Cliente: " & CL.Cognome & " " & CL.Nome
        ' Clearing before binding drops the button columns left from the previous load, so they
        ' are not added twice.
        DataGridView1.Columns.Clear()
        ' A new Cliente is used only to read the file table for CL.ID. The ID, ID_Cliente and
        ' NomeFile columns are then looked up by name.
        DataGridView1.DataSource = New Cliente().ReturnFileDt(CL.ID)
        DataGridView1.Columns("ID").Visible = False
        DataGridView1.Columns("ID_Cliente").Visible = False
        DataGridView1.Columns("NomeFile").HeaderText = "File"
        ' The buttons are added after binding, so they sit to the right of the data columns and
        ' show their text on every row.
        DataGridView1.Columns.Add(apriCol)
        DataGridView1.Columns.Add(sostCol)
        DataGridView1.Columns.Add(delCol)
        DataGridView1.ClearSelection()
    End Sub

    Private Function ScegliFile() As String
        Dim dlg As New OpenFileDialog
        ' Cancel returns an empty string, which both callers treat as no file chosen.
        If dlg.ShowDialog() <> DialogResult.OK Then Return ""
        Return dlg.FileName
    End Function

    Private Sub AggiungiButton_Click(sender As Object, e As EventArgs) Handles AggiungiButton.Click
        Dim file As String = ScegliFile()
        If file = "" Then Exit Sub
        Dim c As New Cliente
        ' The file is stored as bytes with today's date and the description box, under its name
        ' without the folder. The box is then cleared.
        c.LoadFileToDB(CaricamentoFile.ConvertFileToByte(file), Today, CL.ID, DescrizioneText.Text, IO.Path.GetFileName(file))
        DescrizioneText.Text = ""
        CaricaDT()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' A click on the header row has index -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim id As Integer = DataGridView1("ID", e.RowIndex).Value
        Dim c As New Cliente
        Select Case DataGridView1.Columns(e.ColumnIndex).Name
            Case "APRI"
                ' The stored bytes are written to a path in the temp folder, built from the stored
                ' file name.
                Dim dest As String = IO.Path.Combine(IO.Path.GetTempPath(), CStr(DataGridView1("NomeFile", e.RowIndex).Value))
                CaricamentoFile.OpenFileFromByte(c.OpenFile(id), dest, True)
            Case "SOST"
                Dim file As String = ScegliFile()
                If file = "" Then Exit Sub
                ' A replacement keeps the row's ID and current description, but takes the new
                ' file's name and today's date.
                c.UpdateFileToDB(CaricamentoFile.ConvertFileToByte(file), Today, CL.ID, CStr(DataGridView1("Descrizione", e.RowIndex).Value), IO.Path.GetFileName(file), id)
                CaricaDT()
            Case "DEL"
                ' Only an explicit Yes deletes the document.
                If MsgBox("Vuoi eliminare il documento selezionato?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
                c.DeleteFileFromDB(id)
                CaricaDT()
        End Select
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub
End Class
