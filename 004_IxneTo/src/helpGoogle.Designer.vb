<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class helpGoogle
    Inherits System.Windows.Forms.Form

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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChiudiButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Size = New System.Drawing.Size(440, 200)
        Me.Label1.Text = "Collegamento a Google Calendar" & vbCrLf & "" & vbCrLf & "1. Premere ""Esegui accesso con Google"": si apre il browser sulla pagina di accesso di Google." & vbCrLf & "2. Accedere con l'account Google del centro e consentire a IxneTo di gestire il calendario." & vbCrLf & "3. Tornati in IxneTo, lo stato diventa ""ACCESSO ESEGUITO""." & vbCrLf & "" & vbCrLf & "Da quel momento gli appuntamenti inseriti o eliminati nel planner vengono riportati sul calendario Google dell'account." & vbCrLf & "Per scollegare l'account premere ""Disconnetti dall'account Google""."
        Me.Label1.Name = "Label1"
        '
        'ChiudiButton
        '
        Me.ChiudiButton.Location = New System.Drawing.Point(352, 220)
        Me.ChiudiButton.Size = New System.Drawing.Size(100, 25)
        Me.ChiudiButton.Text = "Chiudi"
        Me.ChiudiButton.Name = "ChiudiButton"
        Me.ChiudiButton.TabIndex = 0
        Me.ChiudiButton.UseVisualStyleBackColor = True
        '
        'helpGoogle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 256)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ChiudiButton)
        Me.CancelButton = Me.ChiudiButton
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "helpGoogle"
        Me.Text = "Aiuto Google Calendar"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents ChiudiButton As Button
End Class
