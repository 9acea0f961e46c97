<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AiutaciAMigliorare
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
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.InviaButton = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Size = New System.Drawing.Size(468, 30)
        Me.Label1.Text = "Aiutaci a migliorare: scrivi cosa vorresti trovare nel programma o cosa cambieresti. Leggiamo ogni suggerimento."
        Me.Label1.Name = "Label1"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 45)
        Me.TextBox1.Size = New System.Drawing.Size(468, 180)
        Me.TextBox1.MaxLength = 4000
        Me.TextBox1.Multiline = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabIndex = 0
        '
        'InviaButton
        '
        Me.InviaButton.Location = New System.Drawing.Point(274, 235)
        Me.InviaButton.Size = New System.Drawing.Size(100, 25)
        Me.InviaButton.Text = "Invia"
        Me.InviaButton.Name = "InviaButton"
        Me.InviaButton.TabIndex = 1
        Me.InviaButton.UseVisualStyleBackColor = True
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Location = New System.Drawing.Point(380, 235)
        Me.AnnullaButton.Size = New System.Drawing.Size(100, 25)
        Me.AnnullaButton.Text = "Annulla"
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.TabIndex = 2
        Me.AnnullaButton.UseVisualStyleBackColor = True
        '
        'AiutaciAMigliorare
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 272)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.InviaButton)
        Me.Controls.Add(Me.AnnullaButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "AiutaciAMigliorare"
        Me.Text = "Aiutaci a migliorare"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents InviaButton As Button
    Friend WithEvents AnnullaButton As Button
End Class
