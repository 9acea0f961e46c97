''' <summary>
''' Monthly closing report: for each day of the chosen month the takings computed by Chiusura, and
''' the month's totals.
''' </summary>
Public Class ReportChiusuraMensile

    Private Sub Button1_Click() Handles Button1.Click, MyBase.Load
        Dim dt As New DataTable
        dt.Columns.Add("Data", GetType(Date))
        dt.Columns.Add("Contanti", GetType(Decimal))
        dt.Columns.Add("POS", GetType(Decimal))
        dt.Columns.Add("Imponibile", GetType(Decimal))
        dt.Columns.Add("IVA", GetType(Decimal))
        dt.Columns.Add("Totale", GetType(Decimal))
        ' Starts from day 1 of the picked month. The loop adds one day at a time until the month
        ' changes, so February 2024 gives 29 rows.
        Dim giorno As New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, 1)
        Dim totale As Decimal = 0
        Dim contanti As Decimal = 0
        While giorno.Month = DateTimePicker1.Value.Month
            Dim ch As New Chiusura
            ' A fresh Chiusura for each day, whose Calcola fills its amounts for the user's centre
            ' and that date.
            ch.Calcola(CentroUtente, giorno)
            dt.Rows.Add(giorno, ch.Contanti, ch.POS, ch.Imponibile, ch.ImportoIVA, ch.Totale)
            totale += ch.Totale
            contanti += ch.Contanti
            giorno = giorno.AddDays(1)
        End While
        DataGridView1.DataSource = dt
        For Each nome As String In {"Contanti", "POS", "Imponibile", "IVA", "Totale"}
            DataGridView1.Columns(nome).DefaultCellStyle.Format = "C2"
        Next
        ' POS in the label is not summed from the POS column but is derived as total minus cash.
        ' For example, a total of 500 and cash of 320 show POS 180.
        TotaleLabel.Text = "Totale mese: " & FormatNumber(totale, 2) & " " & SimboloValuta &
            "    Contanti: " & FormatNumber(contanti, 2) & " " & SimboloValuta &
            "    POS: " & FormatNumber(totale - contanti, 2) & " " & SimboloValuta
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Close()
    End Sub
End Class
