''' <summary>
''' Attaches a file to a client (file_cliente). formPadre and idDaModificare, the client's ID, are
''' set before ShowDialog; the parent list is reloaded after saving.
''' </summary>
Public Class addAllegato
    Friend formPadre As modEAllegati
    Friend idDaModificare As Integer = 0

    Private Sub SfogliaButton_Click(sender As Object, e As EventArgs) Handles SfogliaButton.Click
        Dim dlg As New OpenFileDialog
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        FileText.Text = dlg.FileName
        NomeText.Text = IO.Path.GetFileName(dlg.FileName)
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If Not IO.File.Exists(FileText.Text) Then
            MsgBox("Selezionare prima un file", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The list opens the attachment by its name, so the extension is kept.
        Dim nome As String = Trim(NomeText.Text)
        If nome = "" Then nome = IO.Path.GetFileName(FileText.Text)
        If IO.Path.GetExtension(nome) = "" Then nome &= IO.Path.GetExtension(FileText.Text)
        Try
            Dim f As New FileCliente With {.nomeFile = nome, .byteFile = CaricamentoFile.ConvertFileToByte(FileText.Text), .idCl = idDaModificare}
            f.addToDb()
            If formPadre IsNot Nothing Then formPadre.reloadGrid()
            DialogResult = DialogResult.OK
            Close()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
