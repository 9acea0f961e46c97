' Fills the form's controls from a client record and opens a document view for the client held in
' field x; Option Compare Text makes string comparisons case-insensitive.
Option Compare Text
Public Class InfoCliente


    Friend x As New Cliente
    ''' <summary>
    ''' The parameter x shadows the field x, so filling the controls leaves the field unchanged.
    ''' </summary>
    Public Sub riempicampi(x As Cliente)
        NomeText.Text = x.Nome
        CognomeText.Text = x.Cognome
        DateTimePicker1.Value = x.DataNascita
        LuogoNascitaText.Text = x.LuogoNascita
        ' Because comparison is case-insensitive, "m" also selects Mradio; any other value, empty
        ' included, selects FRadio.
        If x.Sesso = "M" Then
            Mradio.Checked = True
        Else
            FRadio.Checked = True
        End If
        RagSocText.Text = x.RagioneSociale
        CFText.Text = x.CF
        CapText.Text = x.CAP
        TelefonoText.Text = x.Telefono
        Telefono2Text.Text = x.Telefono2
        EmailText.Text = x.Email
        IndirizzoText.Text = x.Indirizzo
        CittàText.Text = x.Città
        ProvinciaText.Text = x.Provincia
        ProfessioneText.Text = x.Professione
        AllergieText.Text = x.Allergie
        NoteText.Text = x.Note
        StatoText.Text = x.RestituisciStatoCliente()
        PivaText.Text = x.PIVA
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ApriForm(VisualizzaModulistica, Home)
        ' Passes the field x, set before CaricaDT runs.
        VisualizzaModulistica.CL = x
        VisualizzaModulistica.CaricaDT()
    End Sub
End Class
