''' <summary>
''' Adds a recommended product to the grid of the open NuovoCliente; that form stores the rows when
''' the client is saved.
''' </summary>
Public Class insProdottiConsigliati

    Private Sub insProdottiConsigliati_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaInComboBox.CaricaOperatriciInComboBox(OperatoreCombo)
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If OperatoreCombo.SelectedIndex < 0 OrElse Trim(ProdottoText.Text) = "" Then
            MsgBox("Indicare l'operatore e il prodotto consigliato", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' NuovoCliente is opened both as the default instance and with New, so the open one is used.
        Dim nc As NuovoCliente = Application.OpenForms.OfType(Of NuovoCliente)().LastOrDefault()
        If nc Is Nothing Then Exit Sub
        ' Columns: Data, operatore, Prodotti_acq, Prodotto, Campioni_cons, Note, idop.
        nc.DataGridView1.Rows.Add(DateTimePicker1.Value.Date, OperatoreCombo.Text, AcquistatiText.Text, Trim(ProdottoText.Text), ConsegnatiText.Text, NoteText.Text, OperatoreCombo.SelectedValue)
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
