<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VisualizzaPromo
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
        Me.NuovaButton = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NomeText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DescrizioneText = New System.Windows.Forms.TextBox()
        Me.SempreCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PrezzoUpDown = New System.Windows.Forms.NumericUpDown()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.SalvaButton = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PrezzoUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Cerca:"
        Me.Label1.Name = "Label1"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(60, 12)
        Me.TextBox1.Size = New System.Drawing.Size(250, 20)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabIndex = 0
        '
        'NuovaButton
        '
        Me.NuovaButton.Location = New System.Drawing.Point(520, 10)
        Me.NuovaButton.Size = New System.Drawing.Size(160, 25)
        Me.NuovaButton.Text = "Nuova promozione"
        Me.NuovaButton.Name = "NuovaButton"
        Me.NuovaButton.TabIndex = 1
        Me.NuovaButton.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.Location = New System.Drawing.Point(12, 42)
        Me.DataGridView1.Size = New System.Drawing.Size(668, 250)
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.NomeText)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.DescrizioneText)
        Me.GroupBox1.Controls.Add(Me.SempreCheckBox)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.PrezzoUpDown)
        Me.GroupBox1.Controls.Add(Me.DataGridView2)
        Me.GroupBox1.Controls.Add(Me.SalvaButton)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 300)
        Me.GroupBox1.Size = New System.Drawing.Size(668, 230)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Text = "Modifica promozione"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 25)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Nome:"
        Me.Label2.Name = "Label2"
        '
        'NomeText
        '
        Me.NomeText.Location = New System.Drawing.Point(90, 22)
        Me.NomeText.Size = New System.Drawing.Size(220, 20)
        Me.NomeText.Name = "NomeText"
        Me.NomeText.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 52)
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Descrizione:"
        Me.Label3.Name = "Label3"
        '
        'DescrizioneText
        '
        Me.DescrizioneText.Location = New System.Drawing.Point(90, 49)
        Me.DescrizioneText.Size = New System.Drawing.Size(220, 20)
        Me.DescrizioneText.Name = "DescrizioneText"
        Me.DescrizioneText.TabIndex = 1
        '
        'SempreCheckBox
        '
        Me.SempreCheckBox.Location = New System.Drawing.Point(90, 76)
        Me.SempreCheckBox.AutoSize = True
        Me.SempreCheckBox.Text = "Sempre valida"
        Me.SempreCheckBox.Name = "SempreCheckBox"
        Me.SempreCheckBox.TabIndex = 2
        Me.SempreCheckBox.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 104)
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Valida dal:"
        Me.Label4.Name = "Label4"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(90, 101)
        Me.DateTimePicker1.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(196, 104)
        Me.Label5.AutoSize = True
        Me.Label5.Text = "al"
        Me.Label5.Name = "Label5"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(210, 101)
        Me.DateTimePicker2.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 131)
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Prezzo (IVA inclusa):"
        Me.Label6.Name = "Label6"
        '
        'PrezzoUpDown
        '
        Me.PrezzoUpDown.Location = New System.Drawing.Point(130, 129)
        Me.PrezzoUpDown.Size = New System.Drawing.Size(90, 20)
        Me.PrezzoUpDown.DecimalPlaces = 2
        Me.PrezzoUpDown.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.PrezzoUpDown.Name = "PrezzoUpDown"
        Me.PrezzoUpDown.TabIndex = 5
        '
        'DataGridView2
        '
        Me.DataGridView2.Location = New System.Drawing.Point(330, 22)
        Me.DataGridView2.Size = New System.Drawing.Size(326, 160)
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.TabIndex = 6
        '
        'SalvaButton
        '
        Me.SalvaButton.Location = New System.Drawing.Point(495, 192)
        Me.SalvaButton.Size = New System.Drawing.Size(161, 25)
        Me.SalvaButton.Text = "Salva modifiche"
        Me.SalvaButton.Name = "SalvaButton"
        Me.SalvaButton.TabIndex = 7
        Me.SalvaButton.UseVisualStyleBackColor = True
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Location = New System.Drawing.Point(580, 538)
        Me.AnnullaButton.Size = New System.Drawing.Size(100, 25)
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.TabIndex = 4
        Me.AnnullaButton.UseVisualStyleBackColor = True
        '
        'VisualizzaPromo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 574)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.NuovaButton)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AnnullaButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "VisualizzaPromo"
        Me.Text = "Promozioni"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PrezzoUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents NuovaButton As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents NomeText As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents DescrizioneText As TextBox
    Friend WithEvents SempreCheckBox As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents Label5 As Label
    Friend WithEvents DateTimePicker2 As DateTimePicker
    Friend WithEvents Label6 As Label
    Friend WithEvents PrezzoUpDown As NumericUpDown
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents SalvaButton As Button
    Friend WithEvents AnnullaButton As Button
End Class
