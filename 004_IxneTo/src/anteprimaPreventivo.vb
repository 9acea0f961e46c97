''' <summary>
''' Read-only preview of a quote: on load it fetches the quote for idPreventivo and fills the
''' customer labels, item grid, total and discount, then clears the grid selection once the form is
''' visible.
''' </summary>
Public Class anteprimaPreventivo
    ''' <summary>
    ''' Must be set by the caller before the form loads, because Load passes it straight to
    ''' CaricaDati.
    ''' </summary>
    Friend idPreventivo As Integer = 0
    Private Sub anteprimaPreventivo_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue
        Dim preventivo As New Preventivi.preventivo
        preventivo.CaricaDati(idPreventivo)
        'DATI CLIENTE
        Me.clienteName.Text = preventivo.cliente.Cognome & " " & preventivo.cliente.Nome
        Me.clienteDettagli.Text = preventivo.cliente.Indirizzo & Chr(13) & Chr(10) & preventivo.cliente.Città & " - " & preventivo.cliente.CAP & " (" & preventivo.cliente.Provincia & ")"
        ' Chr(13) & Chr(10) is a CR/LF line break, so a blank line separates address and phone.
        clienteDettagli.Text &= Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Tel. " & preventivo.cliente.Telefono
        'DATA E ENUMERO PREVENTIVO
        Me.dateEnumeroLbl.Text = preventivo.data.ToShortDateString & " - N°:" & preventivo.nPreventivo
        'NOTE
        Me.noteLabel.Text = preventivo.note
        'ELEMENTI
        For Each elemento As Preventivi.elemento_preventivo In preventivo.elementi
            ' Amounts are rounded to two decimals; Math.Round rounds halves to even by default, so
            ' 2.125 shows as 2.12.
            Me.DataGridView1.Rows.Add(elemento.testo, Math.Round(elemento.importo, 2))
        Next
        'TOTALE
        Me.totLabel.Text = "€ " & FormatNumber(Math.Round(preventivo.totale, 2), 2)
        ' The discount is shown unformatted, unlike the rounded total.
        Me.scontoLabel.Text = "Sconto: " & preventivo.sconto & "%"
    End Sub

    Private Sub anteprimaPreventivo_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Done in Shown rather than Load because the grid selects its first cell when first
        ' displayed.
        Me.DataGridView1.ClearSelection()
    End Sub
End Class
