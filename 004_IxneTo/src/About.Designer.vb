<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        Me.NomeLabel = New System.Windows.Forms.Label()
        Me.VersioneLabel = New System.Windows.Forms.Label()
        Me.LicenzaLabel = New System.Windows.Forms.Label()
        Me.ContattiLabel = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'NomeLabel
        '
        Me.NomeLabel.Location = New System.Drawing.Point(12, 12)
        Me.NomeLabel.AutoSize = True
        Me.NomeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.NomeLabel.Name = "NomeLabel"
        '
        'VersioneLabel
        '
        Me.VersioneLabel.Location = New System.Drawing.Point(12, 45)
        Me.VersioneLabel.AutoSize = True
        Me.VersioneLabel.Text = ""
        Me.VersioneLabel.Name = "VersioneLabel"
        '
        'LicenzaLabel
        '
        Me.LicenzaLabel.Location = New System.Drawing.Point(12, 68)
        Me.LicenzaLabel.AutoSize = True
        Me.LicenzaLabel.Text = ""
        Me.LicenzaLabel.Name = "LicenzaLabel"
        '
        'ContattiLabel
        '
        Me.ContattiLabel.Location = New System.Drawing.Point(12, 95)
        Me.ContattiLabel.Size = New System.Drawing.Size(360, 80)
        Me.ContattiLabel.Name = "ContattiLabel"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(272, 180)
        Me.OKButton.Size = New System.Drawing.Size(100, 25)
        Me.OKButton.Text = "OK"
        Me.OKButton.Name = "OKButton"
        Me.OKButton.TabIndex = 0
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 216)
        Me.Controls.Add(Me.NomeLabel)
        Me.Controls.Add(Me.VersioneLabel)
        Me.Controls.Add(Me.LicenzaLabel)
        Me.Controls.Add(Me.ContattiLabel)
        Me.Controls.Add(Me.OKButton)
        Me.AcceptButton = Me.OKButton
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "About"
        Me.Text = "Informazioni"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NomeLabel As Label
    Friend WithEvents VersioneLabel As Label
    Friend WithEvents LicenzaLabel As Label
    Friend WithEvents ContattiLabel As Label
    Friend WithEvents OKButton As Button
End Class
