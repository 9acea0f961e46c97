<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Assistenza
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
        Me.MotivoText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DescrizioneText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NomeText = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TelefonoText = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.EmailText = New System.Windows.Forms.TextBox()
        Me.InviaButton = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Motivo della richiesta:"
        Me.Label1.Name = "Label1"
        '
        'MotivoText
        '
        Me.MotivoText.Location = New System.Drawing.Point(130, 12)
        Me.MotivoText.Size = New System.Drawing.Size(350, 20)
        Me.MotivoText.MaxLength = 255
        Me.MotivoText.Name = "MotivoText"
        Me.MotivoText.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Descrizione:"
        Me.Label2.Name = "Label2"
        '
        'DescrizioneText
        '
        Me.DescrizioneText.Location = New System.Drawing.Point(130, 40)
        Me.DescrizioneText.Size = New System.Drawing.Size(350, 150)
        Me.DescrizioneText.Multiline = True
        Me.DescrizioneText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescrizioneText.Name = "DescrizioneText"
        Me.DescrizioneText.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 201)
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Centro:"
        Me.Label3.Name = "Label3"
        '
        'NomeText
        '
        Me.NomeText.Location = New System.Drawing.Point(130, 198)
        Me.NomeText.Size = New System.Drawing.Size(350, 20)
        Me.NomeText.Name = "NomeText"
        Me.NomeText.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 228)
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Telefono:"
        Me.Label4.Name = "Label4"
        '
        'TelefonoText
        '
        Me.TelefonoText.Location = New System.Drawing.Point(130, 225)
        Me.TelefonoText.Size = New System.Drawing.Size(350, 20)
        Me.TelefonoText.Name = "TelefonoText"
        Me.TelefonoText.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 255)
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Email:"
        Me.Label5.Name = "Label5"
        '
        'EmailText
        '
        Me.EmailText.Location = New System.Drawing.Point(130, 252)
        Me.EmailText.Size = New System.Drawing.Size(350, 20)
        Me.EmailText.Name = "EmailText"
        Me.EmailText.TabIndex = 4
        '
        'InviaButton
        '
        Me.InviaButton.Location = New System.Drawing.Point(274, 285)
        Me.InviaButton.Size = New System.Drawing.Size(100, 25)
        Me.InviaButton.Text = "Invia"
        Me.InviaButton.Name = "InviaButton"
        Me.InviaButton.TabIndex = 5
        Me.InviaButton.UseVisualStyleBackColor = True
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Location = New System.Drawing.Point(380, 285)
        Me.AnnullaButton.Size = New System.Drawing.Size(100, 25)
        Me.AnnullaButton.Text = "Annulla"
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.TabIndex = 6
        Me.AnnullaButton.UseVisualStyleBackColor = True
        '
        'Assistenza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 322)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MotivoText)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DescrizioneText)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NomeText)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TelefonoText)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.EmailText)
        Me.Controls.Add(Me.InviaButton)
        Me.Controls.Add(Me.AnnullaButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Assistenza"
        Me.Text = "Assistenza"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents MotivoText As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents DescrizioneText As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents NomeText As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TelefonoText As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents EmailText As TextBox
    Friend WithEvents InviaButton As Button
    Friend WithEvents AnnullaButton As Button
End Class
