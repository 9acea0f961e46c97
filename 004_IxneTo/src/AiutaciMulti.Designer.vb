<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AiutaciMulti
    Inherits AiutaciAMigliorare

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Label1.Text = "Help us improve: tell us what you would like to find in the program or what you would change. We read every suggestion."
        Me.InviaButton.Text = "Send"
        Me.AnnullaButton.Text = "Cancel"
        '
        'AiutaciMulti
        '
        Me.Name = "AiutaciMulti"
        Me.Text = "Help us improve"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
