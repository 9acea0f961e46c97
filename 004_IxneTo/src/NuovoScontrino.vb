Option Compare Text
''' <summary>
''' Writes a receipt by hand: the lines typed in the grid become a text receipt stored, with its
''' totals, as a Scontrino row of the Fattura table.
''' </summary>
Public Class NuovoScontrino

    ''' <summary>
    ''' Sets up the amount grid and payment options, then proposes the receipt number as the value
    ''' returned by ReturnNumeroScontrinoAnno plus one, so 41 gives 42.
    ''' </summary>
    Private Sub NuovoScontrino_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaInComboBox.CaricaClientiCombo(ClienteCombo, True)
        DataGridView1.Columns.Add("Quantità", "Quantità")
        DataGridView1.Columns.Add("Descrizione", "Descrizione")
        DataGridView1.Columns.Add("PrezzoTot", "Importo")
        DataGridView1.Columns("Quantità").FillWeight = 30
        DataGridView1.Columns("PrezzoTot").FillWeight = 40
        PagamentoCombo.Items.Add(My.Resources.modificaacquisto_03)
        PagamentoCombo.Items.Add(My.Resources.modificaacquisto_04)
        PagamentoCombo.Items.Add(My.Resources.modificaacquisto_05)
        PagamentoCombo.SelectedIndex = 0
        Dim s As New Scontrino With {.Centro = CentroUtente}
        NumeroText.Text = s.ReturnNumeroScontrinoAnno(True) + 1
    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' A non-numeric amount is turned into 0 so the column sum stays numeric, and the total
        ' label is recomputed after every cell edit.
        If e.ColumnIndex = DataGridView1.Columns("PrezzoTot").Index AndAlso Not IsNumeric(DataGridView1.CurrentCell.Value) Then DataGridView1.CurrentCell.Value = 0
        TotaleLabel.Text = "Totale: " & FormatNumber(SommaColonnaDGV(DataGridView1, "PrezzoTot"), 2) & " " & SimboloValuta
    End Sub

    Private Sub SalvaButton_Click(sender As Object, e As EventArgs) Handles SalvaButton.Click
        If Not IsNumeric(NumeroText.Text) Then
            MsgBox("Il numero dello scontrino deve essere un numero", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Try
            Dim totale As Decimal = SommaColonnaDGV(DataGridView1, "PrezzoTot")
            Dim idCliente As String = ""
            ' Index 0 means no client, and idCliente then stays empty.
            If ClienteCombo.SelectedIndex > 0 Then idCliente = ClienteCombo.SelectedValue
            ' The VAT part is taken out of the grid total using PercIVA and rounded to two
            ' decimals.
            Dim s As New Scontrino(CInt(NumeroText.Text), DateTimePicker1.Value.Date, idCliente, PagamentoCombo.Text, "", totale,
                                   Math.Round(CalcolaIvaDaTotale(totale, PercIVA), 2), True, Nothing, CentroUtente)
            ' A failed check or an existing receipt ends the save without storing anything, and
            ' the form stays open.
            If Not s.ControllaValidità OrElse s.FatturaExist Then Exit Sub
            ' The file built from the grid lines is read into FilePDF before the insert, so the
            ' stored row carries its bytes, and it is then opened.
            Dim file As String = s.CreaFileScontrino(DataGridView1)
            s.FilePDF = IO.File.ReadAllBytes(file)
            s.AggiungiFatturaDB()
            Process.Start(file)
            Close()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub
End Class
