<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImpostazioniInvioSMSRegali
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.smsRadio = New System.Windows.Forms.RadioButton()
        Me.mailRadio = New System.Windows.Forms.RadioButton()
        Me.SalvaButton = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Messaggio inviato al cliente che riceve un regalo:"
        Me.Label1.Name = "Label1"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 30)
        Me.TextBox1.Size = New System.Drawing.Size(420, 150)
        Me.TextBox1.MaxLength = 1500
        Me.TextBox1.Multiline = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(332, 182)
        Me.Label4.Size = New System.Drawing.Size(100, 15)
        Me.Label4.Text = "0/1500"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label4.Name = "Label4"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 200)
        Me.Label2.Size = New System.Drawing.Size(420, 30)
        Me.Label2.Text = "Tag utilizzabili: [Nome] [Cognome] [Nome centro] [NomeCognomeCliente] [NomeTrattamento]"
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 238)
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Invio predefinito (se il cliente non ha una preferenza):"
        Me.Label3.Name = "Label3"
        '
        'smsRadio
        '
        Me.smsRadio.Location = New System.Drawing.Point(12, 258)
        Me.smsRadio.AutoSize = True
        Me.smsRadio.Text = "SMS"
        Me.smsRadio.Name = "smsRadio"
        Me.smsRadio.TabIndex = 1
        Me.smsRadio.UseVisualStyleBackColor = True
        '
        'mailRadio
        '
        Me.mailRadio.Location = New System.Drawing.Point(80, 258)
        Me.mailRadio.AutoSize = True
        Me.mailRadio.Text = "Email"
        Me.mailRadio.Name = "mailRadio"
        Me.mailRadio.TabIndex = 2
        Me.mailRadio.UseVisualStyleBackColor = True
        '
        'SalvaButton
        '
        Me.SalvaButton.Location = New System.Drawing.Point(166, 292)
        Me.SalvaButton.Size = New System.Drawing.Size(161, 25)
        Me.SalvaButton.Text = "Salva modifiche"
        Me.SalvaButton.Name = "SalvaButton"
        Me.SalvaButton.TabIndex = 3
        Me.SalvaButton.UseVisualStyleBackColor = True
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Location = New System.Drawing.Point(332, 292)
        Me.AnnullaButton.Size = New System.Drawing.Size(100, 25)
        Me.AnnullaButton.Text = "Annulla"
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.TabIndex = 4
        Me.AnnullaButton.UseVisualStyleBackColor = True
        '
        'ImpostazioniInvioSMSRegali
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 330)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.smsRadio)
        Me.Controls.Add(Me.mailRadio)
        Me.Controls.Add(Me.SalvaButton)
        Me.Controls.Add(Me.AnnullaButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "ImpostazioniInvioSMSRegali"
        Me.Text = "Impostazioni invio notifiche regali"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents smsRadio As RadioButton
    Friend WithEvents mailRadio As RadioButton
    Friend WithEvents SalvaButton As Button
    Friend WithEvents AnnullaButton As Button
End Class
