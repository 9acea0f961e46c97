<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Marketing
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tuttiRadio = New System.Windows.Forms.RadioButton()
        Me.mesiRadio = New System.Windows.Forms.RadioButton()
        Me.MesiUpDown = New System.Windows.Forms.NumericUpDown()
        Me.anniRadio = New System.Windows.Forms.RadioButton()
        Me.AnniUpDown = New System.Windows.Forms.NumericUpDown()
        Me.spesaRadio = New System.Windows.Forms.RadioButton()
        Me.CorrenteUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PrecedenteUpDown = New System.Windows.Forms.NumericUpDown()
        Me.CercaButton = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.TuttiCheckBox = New System.Windows.Forms.CheckBox()
        Me.smsRadio = New System.Windows.Forms.RadioButton()
        Me.mailRadio = New System.Windows.Forms.RadioButton()
        Me.ImpostazioniButton = New System.Windows.Forms.Button()
        Me.InviaButton = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.MesiUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnniUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CorrenteUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrecedenteUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tuttiRadio)
        Me.GroupBox1.Controls.Add(Me.mesiRadio)
        Me.GroupBox1.Controls.Add(Me.MesiUpDown)
        Me.GroupBox1.Controls.Add(Me.anniRadio)
        Me.GroupBox1.Controls.Add(Me.AnniUpDown)
        Me.GroupBox1.Controls.Add(Me.spesaRadio)
        Me.GroupBox1.Controls.Add(Me.CorrenteUpDown)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.PrecedenteUpDown)
        Me.GroupBox1.Controls.Add(Me.CercaButton)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Size = New System.Drawing.Size(668, 130)
        Me.GroupBox1.Text = "Destinatari"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 0
        '
        'tuttiRadio
        '
        Me.tuttiRadio.Location = New System.Drawing.Point(12, 20)
        Me.tuttiRadio.AutoSize = True
        Me.tuttiRadio.Text = "Tutti i clienti"
        Me.tuttiRadio.Name = "tuttiRadio"
        Me.tuttiRadio.TabIndex = 0
        Me.tuttiRadio.UseVisualStyleBackColor = True
        '
        'mesiRadio
        '
        Me.mesiRadio.Location = New System.Drawing.Point(12, 44)
        Me.mesiRadio.AutoSize = True
        Me.mesiRadio.Text = "Clienti che non prenotano da (mesi):"
        Me.mesiRadio.Name = "mesiRadio"
        Me.mesiRadio.TabIndex = 1
        Me.mesiRadio.UseVisualStyleBackColor = True
        '
        'MesiUpDown
        '
        Me.MesiUpDown.Location = New System.Drawing.Point(260, 42)
        Me.MesiUpDown.Size = New System.Drawing.Size(60, 20)
        Me.MesiUpDown.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.MesiUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.MesiUpDown.Value = New Decimal(New Integer() {6, 0, 0, 0})
        Me.MesiUpDown.Name = "MesiUpDown"
        Me.MesiUpDown.TabIndex = 2
        '
        'anniRadio
        '
        Me.anniRadio.Location = New System.Drawing.Point(12, 68)
        Me.anniRadio.AutoSize = True
        Me.anniRadio.Text = "Clienti che non prenotano da (anni):"
        Me.anniRadio.Name = "anniRadio"
        Me.anniRadio.TabIndex = 3
        Me.anniRadio.UseVisualStyleBackColor = True
        '
        'AnniUpDown
        '
        Me.AnniUpDown.Location = New System.Drawing.Point(260, 66)
        Me.AnniUpDown.Size = New System.Drawing.Size(60, 20)
        Me.AnniUpDown.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.AnniUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.AnniUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.AnniUpDown.Name = "AnniUpDown"
        Me.AnniUpDown.TabIndex = 4
        '
        'spesaRadio
        '
        Me.spesaRadio.Location = New System.Drawing.Point(12, 92)
        Me.spesaRadio.AutoSize = True
        Me.spesaRadio.Text = "Clienti che quest'anno hanno speso al massimo:"
        Me.spesaRadio.Name = "spesaRadio"
        Me.spesaRadio.TabIndex = 5
        Me.spesaRadio.UseVisualStyleBackColor = True
        '
        'CorrenteUpDown
        '
        Me.CorrenteUpDown.Location = New System.Drawing.Point(330, 90)
        Me.CorrenteUpDown.Size = New System.Drawing.Size(80, 20)
        Me.CorrenteUpDown.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.CorrenteUpDown.DecimalPlaces = 2
        Me.CorrenteUpDown.Name = "CorrenteUpDown"
        Me.CorrenteUpDown.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(420, 93)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "e l'anno scorso più di:"
        Me.Label1.Name = "Label1"
        '
        'PrecedenteUpDown
        '
        Me.PrecedenteUpDown.Location = New System.Drawing.Point(556, 90)
        Me.PrecedenteUpDown.Size = New System.Drawing.Size(80, 20)
        Me.PrecedenteUpDown.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.PrecedenteUpDown.DecimalPlaces = 2
        Me.PrecedenteUpDown.Name = "PrecedenteUpDown"
        Me.PrecedenteUpDown.TabIndex = 7
        '
        'CercaButton
        '
        Me.CercaButton.Location = New System.Drawing.Point(556, 18)
        Me.CercaButton.Size = New System.Drawing.Size(100, 25)
        Me.CercaButton.Text = "Cerca"
        Me.CercaButton.Name = "CercaButton"
        Me.CercaButton.TabIndex = 8
        Me.CercaButton.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.Location = New System.Drawing.Point(12, 150)
        Me.DataGridView1.Size = New System.Drawing.Size(668, 280)
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.TabIndex = 1
        '
        'TuttiCheckBox
        '
        Me.TuttiCheckBox.Location = New System.Drawing.Point(12, 440)
        Me.TuttiCheckBox.AutoSize = True
        Me.TuttiCheckBox.Text = "Seleziona tutti"
        Me.TuttiCheckBox.Name = "TuttiCheckBox"
        Me.TuttiCheckBox.TabIndex = 2
        Me.TuttiCheckBox.UseVisualStyleBackColor = True
        '
        'smsRadio
        '
        Me.smsRadio.Location = New System.Drawing.Point(150, 440)
        Me.smsRadio.AutoSize = True
        Me.smsRadio.Text = "Invia SMS"
        Me.smsRadio.Name = "smsRadio"
        Me.smsRadio.TabIndex = 3
        Me.smsRadio.UseVisualStyleBackColor = True
        '
        'mailRadio
        '
        Me.mailRadio.Location = New System.Drawing.Point(280, 440)
        Me.mailRadio.AutoSize = True
        Me.mailRadio.Text = "Invia email"
        Me.mailRadio.Name = "mailRadio"
        Me.mailRadio.TabIndex = 4
        Me.mailRadio.UseVisualStyleBackColor = True
        '
        'ImpostazioniButton
        '
        Me.ImpostazioniButton.Location = New System.Drawing.Point(12, 470)
        Me.ImpostazioniButton.Size = New System.Drawing.Size(160, 25)
        Me.ImpostazioniButton.Text = "Testo del messaggio"
        Me.ImpostazioniButton.Name = "ImpostazioniButton"
        Me.ImpostazioniButton.TabIndex = 5
        Me.ImpostazioniButton.UseVisualStyleBackColor = True
        '
        'InviaButton
        '
        Me.InviaButton.Location = New System.Drawing.Point(414, 470)
        Me.InviaButton.Size = New System.Drawing.Size(161, 25)
        Me.InviaButton.Text = "Invia"
        Me.InviaButton.Name = "InviaButton"
        Me.InviaButton.TabIndex = 6
        Me.InviaButton.UseVisualStyleBackColor = True
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Location = New System.Drawing.Point(580, 470)
        Me.AnnullaButton.Size = New System.Drawing.Size(100, 25)
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.TabIndex = 7
        Me.AnnullaButton.UseVisualStyleBackColor = True
        '
        'Marketing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 506)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TuttiCheckBox)
        Me.Controls.Add(Me.smsRadio)
        Me.Controls.Add(Me.mailRadio)
        Me.Controls.Add(Me.ImpostazioniButton)
        Me.Controls.Add(Me.InviaButton)
        Me.Controls.Add(Me.AnnullaButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Marketing"
        Me.Text = "Marketing"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.MesiUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnniUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CorrenteUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrecedenteUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents tuttiRadio As RadioButton
    Friend WithEvents mesiRadio As RadioButton
    Friend WithEvents MesiUpDown As NumericUpDown
    Friend WithEvents anniRadio As RadioButton
    Friend WithEvents AnniUpDown As NumericUpDown
    Friend WithEvents spesaRadio As RadioButton
    Friend WithEvents CorrenteUpDown As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents PrecedenteUpDown As NumericUpDown
    Friend WithEvents CercaButton As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents TuttiCheckBox As CheckBox
    Friend WithEvents smsRadio As RadioButton
    Friend WithEvents mailRadio As RadioButton
    Friend WithEvents ImpostazioniButton As Button
    Friend WithEvents InviaButton As Button
    Friend WithEvents AnnullaButton As Button
End Class
