Option Compare Text
''' <summary>
''' Picks the operator of row indexRow of NuovaFattura's grid, writing the name in "op" and the ID
''' in "opid".
''' </summary>
Public Class selOp
    Friend indexRow As Integer = 0

    Private Sub selOp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaInComboBox.CaricaOperatriciInComboBox(ComboBox1)
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If ComboBox1.SelectedIndex < 0 Then
            MsgBox("Selezionare un operatore", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        NuovaFattura.DataGridView1("op", indexRow).Value = ComboBox1.Text
        NuovaFattura.DataGridView1("opid", indexRow).Value = ComboBox1.SelectedValue
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
