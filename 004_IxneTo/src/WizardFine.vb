''' <summary>
''' Last page of the user wizard (Wizard1, Wizard2). The callers set modifica before opening it
''' when an existing user was saved.
''' </summary>
Public Class WizardFine
    Friend modifica As Boolean = False

    Private Sub WizardFine_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If modifica Then Label1.Text = "Le modifiche all'utente sono state salvate."
    End Sub

    Private Sub FineButton_Click(sender As Object, e As EventArgs) Handles FineButton.Click
        Close()
    End Sub
End Class
