<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GeneraModulistica
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ClienteLabel = New System.Windows.Forms.Label()
        Me.PrivacyButton = New System.Windows.Forms.Button()
        Me.ConsensoButton = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.ModuloButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ClienteLabel
        '
        Me.ClienteLabel.AutoSize = True
        Me.ClienteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ClienteLabel.Location = New System.Drawing.Point(12, 12)
        Me.ClienteLabel.Name = "ClienteLabel"
        Me.ClienteLabel.TabIndex = 0
        '
        'PrivacyButton
        '
        Me.PrivacyButton.BackColor = System.Drawing.Color.SteelBlue
        Me.PrivacyButton.ForeColor = System.Drawing.Color.White
        Me.PrivacyButton.Location = New System.Drawing.Point(12, 40)
        Me.PrivacyButton.Name = "PrivacyButton"
        Me.PrivacyButton.Size = New System.Drawing.Size(336, 28)
        Me.PrivacyButton.TabIndex = 1
        Me.PrivacyButton.Text = "Informativa privacy (GDPR)"
        Me.PrivacyButton.UseVisualStyleBackColor = False
        '
        'ConsensoButton
        '
        Me.ConsensoButton.BackColor = System.Drawing.Color.SteelBlue
        Me.ConsensoButton.ForeColor = System.Drawing.Color.White
        Me.ConsensoButton.Location = New System.Drawing.Point(12, 76)
        Me.ConsensoButton.Name = "ConsensoButton"
        Me.ConsensoButton.Size = New System.Drawing.Size(336, 28)
        Me.ConsensoButton.TabIndex = 2
        Me.ConsensoButton.Text = "Consenso informato"
        Me.ConsensoButton.UseVisualStyleBackColor = False
        '
        'ModuloButton
        '
        Me.ModuloButton.BackColor = System.Drawing.Color.SteelBlue
        Me.ModuloButton.ForeColor = System.Drawing.Color.White
        Me.ModuloButton.Location = New System.Drawing.Point(12, 112)
        Me.ModuloButton.Name = "ModuloButton"
        Me.ModuloButton.Size = New System.Drawing.Size(336, 28)
        Me.ModuloButton.TabIndex = 3
        Me.ModuloButton.Text = "Carica modulo del consenso (immagine)"
        Me.ModuloButton.UseVisualStyleBackColor = False
        '
        'AnnullaButton
        '
        Me.AnnullaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.AnnullaButton.ForeColor = System.Drawing.Color.White
        Me.AnnullaButton.Location = New System.Drawing.Point(258, 152)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(90, 28)
        Me.AnnullaButton.TabIndex = 4
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'GeneraModulistica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(360, 192)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.ModuloButton)
        Me.Controls.Add(Me.ConsensoButton)
        Me.Controls.Add(Me.PrivacyButton)
        Me.Controls.Add(Me.ClienteLabel)
        Me.Name = "GeneraModulistica"
        Me.Text = "Genera modulistica"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ClienteLabel As Label
    Friend WithEvents PrivacyButton As Button
    Friend WithEvents ConsensoButton As Button
    Friend WithEvents AnnullaButton As Button
    Friend WithEvents ModuloButton As Button
End Class
