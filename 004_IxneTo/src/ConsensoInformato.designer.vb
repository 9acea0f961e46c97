<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConsensoInformato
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.firmaButton = New System.Windows.Forms.Button()
        Me.refButton = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 57)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(725, 711)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'firmaButton
        '
        Me.firmaButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.firmaButton.Location = New System.Drawing.Point(216, 12)
        Me.firmaButton.Name = "firmaButton"
        Me.firmaButton.Size = New System.Drawing.Size(316, 33)
        Me.firmaButton.TabIndex = 3
        Me.firmaButton.Text = "FIRMA E SALVA"
        Me.firmaButton.UseVisualStyleBackColor = True
        '
        'refButton
        '
        Me.refButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.refButton.Location = New System.Drawing.Point(662, 22)
        Me.refButton.Name = "refButton"
        Me.refButton.Size = New System.Drawing.Size(75, 23)
        Me.refButton.TabIndex = 4
        Me.refButton.Text = "Refresh"
        Me.refButton.UseVisualStyleBackColor = True
        Me.refButton.Visible = False
        '
        'ConsensoInformato
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(749, 780)
        Me.Controls.Add(Me.refButton)
        Me.Controls.Add(Me.firmaButton)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "ConsensoInformato"
        Me.Text = "Consenso Informato"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents firmaButton As Button
    Friend WithEvents refButton As Button
End Class
