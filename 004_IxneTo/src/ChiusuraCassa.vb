''' <summary>
''' Runs Chiusura.Calcola for CentroUtente and Today when the form loads, then shows each resulting
''' amount to two decimals followed by SimboloValuta.
''' </summary>
Public Class ChiusuraCassa
    Dim Chiusura As Chiusura = New Chiusura
    Private Sub ChiusuraCassa_Load(sender As Object, e As EventArgs) Handles Me.Load
        Chiusura.Calcola(CentroUtente, Today)
        TotaleText.Text = FormatNumber(Chiusura.Totale, 2) & " " & SimboloValuta
        ImponibileText.Text = FormatNumber(Chiusura.Imponibile, 2) & " " & SimboloValuta
        ImportoIvaText.Text = FormatNumber(Chiusura.ImportoIVA, 2) & " " & SimboloValuta
        ' Unlike the three fields above, these labels also carry their own caption before the
        ' amount.
        Label4.Text = "Contanti: " & FormatNumber(Chiusura.Contanti, 2) & " " & SimboloValuta
        Label5.Text = "POS: " & FormatNumber(Chiusura.POS, 2) & " " & SimboloValuta

    End Sub
End Class
