<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogoNotifica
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
        Me.SiButton = New System.Windows.Forms.Button()
        Me.NoButton = New System.Windows.Forms.Button()
        Me.IgnoraButton = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Size = New System.Drawing.Size(500, 90)
        Me.Label1.Name = "Label1"
        '
        'SiButton
        '
        Me.SiButton.Location = New System.Drawing.Point(12, 110)
        Me.SiButton.Size = New System.Drawing.Size(130, 25)
        Me.SiButton.Text = "Registra incasso"
        Me.SiButton.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.SiButton.Name = "SiButton"
        Me.SiButton.TabIndex = 0
        Me.SiButton.UseVisualStyleBackColor = True
        '
        'NoButton
        '
        Me.NoButton.Location = New System.Drawing.Point(148, 110)
        Me.NoButton.Size = New System.Drawing.Size(130, 25)
        Me.NoButton.Text = "Elimina appuntamento"
        Me.NoButton.DialogResult = System.Windows.Forms.DialogResult.No
        Me.NoButton.Name = "NoButton"
        Me.NoButton.TabIndex = 1
        Me.NoButton.UseVisualStyleBackColor = True
        '
        'IgnoraButton
        '
        Me.IgnoraButton.Location = New System.Drawing.Point(284, 110)
        Me.IgnoraButton.Size = New System.Drawing.Size(110, 25)
        Me.IgnoraButton.Text = "Nascondi"
        Me.IgnoraButton.DialogResult = System.Windows.Forms.DialogResult.Ignore
        Me.IgnoraButton.Name = "IgnoraButton"
        Me.IgnoraButton.TabIndex = 2
        Me.IgnoraButton.UseVisualStyleBackColor = True
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Location = New System.Drawing.Point(412, 110)
        Me.AnnullaButton.Size = New System.Drawing.Size(100, 25)
        Me.AnnullaButton.Text = "Annulla"
        Me.AnnullaButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.TabIndex = 3
        Me.AnnullaButton.UseVisualStyleBackColor = True
        '
        'DialogoNotifica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(524, 146)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SiButton)
        Me.Controls.Add(Me.NoButton)
        Me.Controls.Add(Me.IgnoraButton)
        Me.Controls.Add(Me.AnnullaButton)
        Me.AcceptButton = Me.SiButton
        Me.CancelButton = Me.AnnullaButton
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "DialogoNotifica"
        Me.Text = "Appuntamento da confermare"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents SiButton As Button
    Friend WithEvents NoButton As Button
    Friend WithEvents IgnoraButton As Button
    Friend WithEvents AnnullaButton As Button
End Class
