<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Newsletter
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
        Me.OggettoText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TuttiCheckBox = New System.Windows.Forms.CheckBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.InviaButton = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Oggetto:"
        Me.Label1.Name = "Label1"
        '
        'OggettoText
        '
        Me.OggettoText.Location = New System.Drawing.Point(80, 12)
        Me.OggettoText.Size = New System.Drawing.Size(600, 20)
        Me.OggettoText.MaxLength = 255
        Me.OggettoText.Name = "OggettoText"
        Me.OggettoText.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Testo (tag utilizzabili: [Nome] [Nome centro]):"
        Me.Label2.Name = "Label2"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 60)
        Me.TextBox1.Size = New System.Drawing.Size(668, 150)
        Me.TextBox1.Multiline = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabIndex = 1
        '
        'TuttiCheckBox
        '
        Me.TuttiCheckBox.Location = New System.Drawing.Point(12, 220)
        Me.TuttiCheckBox.AutoSize = True
        Me.TuttiCheckBox.Text = "Seleziona tutti"
        Me.TuttiCheckBox.Name = "TuttiCheckBox"
        Me.TuttiCheckBox.TabIndex = 2
        Me.TuttiCheckBox.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.Location = New System.Drawing.Point(12, 244)
        Me.DataGridView1.Size = New System.Drawing.Size(668, 220)
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.TabIndex = 3
        '
        'InviaButton
        '
        Me.InviaButton.Location = New System.Drawing.Point(414, 472)
        Me.InviaButton.Size = New System.Drawing.Size(161, 25)
        Me.InviaButton.Text = "Invia newsletter"
        Me.InviaButton.Name = "InviaButton"
        Me.InviaButton.TabIndex = 4
        Me.InviaButton.UseVisualStyleBackColor = True
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Location = New System.Drawing.Point(580, 472)
        Me.AnnullaButton.Size = New System.Drawing.Size(100, 25)
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.TabIndex = 5
        Me.AnnullaButton.UseVisualStyleBackColor = True
        '
        'Newsletter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 508)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.OggettoText)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TuttiCheckBox)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.InviaButton)
        Me.Controls.Add(Me.AnnullaButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Newsletter"
        Me.Text = "Newsletter"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents OggettoText As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TuttiCheckBox As CheckBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents InviaButton As Button
    Friend WithEvents AnnullaButton As Button
End Class
