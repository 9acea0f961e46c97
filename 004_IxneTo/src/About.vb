''' <summary>
''' Name and version of the program, the licensee and, for a reseller, the reseller's contacts.
''' </summary>
Public Class About

    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        NomeLabel.Text = IxneTo.Update.SW.NomeSoft
        VersioneLabel.Text = "Versione " & My.Application.Info.Version.ToString
        LicenzaLabel.Text = "Licenziatario: " & NomeCliente & If(PIVA <> "", " - P.IVA " & PIVA, "")
        If LockPremium.moduloRivenditore Then
            ContattiLabel.Text = String.Join(vbCrLf, {_rivNome, _rivIndirizzo, _rivTelefono, _rivEmail, _rivSitoWeb}.Where(Function(s) s <> String.Empty))
        End If
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
