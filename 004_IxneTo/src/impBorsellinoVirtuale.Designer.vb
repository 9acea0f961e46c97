<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class impBorsellinoVirtuale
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(impBorsellinoVirtuale))
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.salvaButton = New System.Windows.Forms.Button()
        Me.proBonoCheckBox = New System.Windows.Forms.CheckBox()
        Me.showBorsMenuCheckBox = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(12, 12)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(378, 42)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "Ulteriore conferma: richiesta in gestioni incassi alla pressione del tasto ""inseri" &
    "sci""."
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AnnullaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.AnnullaButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.AnnullaButton.ForeColor = System.Drawing.Color.White
        Me.AnnullaButton.Image = CType(resources.GetObject("AnnullaButton.Image"), System.Drawing.Image)
        Me.AnnullaButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AnnullaButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.AnnullaButton.Location = New System.Drawing.Point(12, 175)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(141, 23)
        Me.AnnullaButton.TabIndex = 22
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'salvaButton
        '
        Me.salvaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.salvaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.salvaButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.salvaButton.ForeColor = System.Drawing.Color.White
        Me.salvaButton.Image = CType(resources.GetObject("salvaButton.Image"), System.Drawing.Image)
        Me.salvaButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.salvaButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.salvaButton.Location = New System.Drawing.Point(249, 175)
        Me.salvaButton.Name = "salvaButton"
        Me.salvaButton.Size = New System.Drawing.Size(141, 23)
        Me.salvaButton.TabIndex = 23
        Me.salvaButton.Text = "Salva modifiche"
        Me.salvaButton.UseVisualStyleBackColor = False
        '
        'proBonoCheckBox
        '
        Me.proBonoCheckBox.Location = New System.Drawing.Point(12, 53)
        Me.proBonoCheckBox.Name = "proBonoCheckBox"
        Me.proBonoCheckBox.Size = New System.Drawing.Size(378, 42)
        Me.proBonoCheckBox.TabIndex = 24
        Me.proBonoCheckBox.Text = "Abilita fondo pro-bono"
        Me.proBonoCheckBox.UseVisualStyleBackColor = True
        '
        'showBorsMenuCheckBox
        '
        Me.showBorsMenuCheckBox.Location = New System.Drawing.Point(12, 101)
        Me.showBorsMenuCheckBox.Name = "showBorsMenuCheckBox"
        Me.showBorsMenuCheckBox.Size = New System.Drawing.Size(378, 42)
        Me.showBorsMenuCheckBox.TabIndex = 25
        Me.showBorsMenuCheckBox.Text = "Opzione privacy: Mostra la funzione di ""Nuovo Borsellino"" nel menù sinistro di No" &
    "iSpa - per non entrare in ""Gestione Borsellino virtuale"""
        Me.showBorsMenuCheckBox.UseVisualStyleBackColor = True
        '
        'impBorsellinoVirtuale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(402, 210)
        Me.Controls.Add(Me.showBorsMenuCheckBox)
        Me.Controls.Add(Me.proBonoCheckBox)
        Me.Controls.Add(Me.salvaButton)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.CheckBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "impBorsellinoVirtuale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impostazioni - Borsellino virtuale"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents AnnullaButton As System.Windows.Forms.Button
    Friend WithEvents salvaButton As System.Windows.Forms.Button
    Friend WithEvents proBonoCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents showBorsMenuCheckBox As System.Windows.Forms.CheckBox
End Class
