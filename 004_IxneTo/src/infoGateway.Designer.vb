<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class infoGateway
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
        Me.Label1.Text = "Invio SMS tramite smartphone (gateway SMS)" & vbCrLf & "" & vbCrLf & "Gli SMS possono essere inviati dalla SIM di uno smartphone Android del centro invece che dal servizio SMS online." & vbCrLf & "" & vbCrLf & "1. Installare sullo smartphone l'applicazione gateway SMS e avviarne il servizio." & vbCrLf & "2. Collegare lo smartphone alla stessa rete Wi-Fi del computer." & vbCrLf & "3. Indicare nelle impostazioni l'indirizzo IP dello smartphone (oppure il suo indirizzo MAC, che IxneTo usa per trovarne l'IP) e premere ""Test""." & vbCrLf & "" & vbCrLf & "IxneTo invia gli SMS allo smartphone sulla porta 43186; i messaggi lunghi vengono spezzati in SMS da 158 caratteri."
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
        'infoGateway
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
        Me.Name = "infoGateway"
        Me.Text = "Gateway SMS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents ChiudiButton As Button
End Class
