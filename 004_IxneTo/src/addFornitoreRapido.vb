' Validates a quick supplier entry, then either adds it as a new supplier or reloads the existing
' one matching it, storing the resulting supplier ID in ImportaDocu._fLocale before closing the
' form. Option Compare Text makes string comparisons here case-insensitive.
Option Compare Text

Public Class addFornitoreRapido
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'test campi obbligatori
        If Trim(NomeText.Text) = "" Or Trim(PIVAText.Text) = "" Then
            MsgBox("Attenzione: Ragione sociale e Partita IVA sono campi obbligatori!", vbExclamation + vbOKOnly)
        Else
            'Test formale PIVA
            If IsNumeric(PIVAText.Text) = False Or PIVAText.Text.Length <> 11 Then
                MsgBox("P.IVA errata!", vbExclamation + vbOKOnly)
                Exit Sub
            End If
            ' Province is optional, but if filled its untrimmed length must be 2.
            If Trim(ProvText.Text) <> "" And ProvText.Text.Length <> 2 Then
                MsgBox("Provincia errata!", vbExclamation + vbOKOnly)
                Exit Sub
            End If
            ' Postal code is optional; if filled it must be 5 numeric characters.
            If Trim(CAPText.Text) <> "" Then
                If CAPText.Text.Length <> 5 Then
                    MsgBox("CAP errato!", vbExclamation + vbOKOnly)
                    Exit Sub
                End If
                If IsNumeric(CAPText.Text) = False Then
                    MsgBox("CAP errato!", vbExclamation + vbOKOnly)
                    Exit Sub
                End If
            End If
            'Controlla se fornitore gia inserito
            Dim SiaFornitore As Fornitore
            SiaFornitore = New Fornitore(NomeText.Text, PIVAText.Text, "", "", CittàText.Text, "", ProvText.Text, CAPText.Text, "", "", "", "", "", ModuloAccesso.CentroUtente, "")
            ' Both branches set ImportaDocu._fLocale: the new record's identity or the existing
            ' supplier's ID.
            If SiaFornitore.FornitoreExist(False) = False Then
                SiaFornitore.AddNewFornitore(False)
                ImportaDocu._fLocale = RecuparaIdentity("Fornitore")
            Else
                SiaFornitore.CaricaDatipiva(SiaFornitore.PIVA)
                ImportaDocu._fLocale = SiaFornitore.ID
            End If
            ' The form only closes here, so any failed check leaves it open for correction.
            Me.Close()
        End If
    End Sub
End Class
