''' <summary>
''' Saves edits to the Centro held in CentroCaricato by building a new Centro from the text boxes
''' with the loaded ID, validating and writing it, then reloading and recolouring the Centri list if
''' that form is open.
''' </summary>
Public Class ModificaCentro
    Friend CentroCaricato As Centro = New Centro

    Private Sub SalvaButton_Click(sender As Object, e As EventArgs) Handles SalvaButton.Click
        Dim ce As New Centro(CodiceText.Text, IndirizzoText.Text, ProvinciaText.Text, CittàText.Text, CAPText.Text, CivicoText.Text, TelefonoText.Text, Telefono2Text.Text, EmailText.Text, CentroCaricato.ID, "")
        If ce.Controlla Then
            ce.Modifica(True)
            If VerificaFormAperto("Centri") Then
                Centri.Centri_Load()
                ColoraRighe(Centri.DataGridView1, Color.LightBlue)
            End If
            ' When the edited record is the user's own centre, CentroUtente is replaced too, so it
            ' does not keep the old values.
            If CentroCaricato.ID = CentroUtente.ID Then
                CentroUtente = ce
            End If
            Me.Close()
        End If
    End Sub
End Class
