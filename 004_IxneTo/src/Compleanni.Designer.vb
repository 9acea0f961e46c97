<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Compleanni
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
        Me.ServizioCheckBox = New System.Windows.Forms.CheckBox()
        Me.smsRadio = New System.Windows.Forms.RadioButton()
        Me.mailRadio = New System.Windows.Forms.RadioButton()
        Me.promemoriaRadio = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GiorniUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.OggettoText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SalvaButton = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.oggiLabel = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.LogButton = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GiorniUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ServizioCheckBox)
        Me.GroupBox1.Controls.Add(Me.smsRadio)
        Me.GroupBox1.Controls.Add(Me.mailRadio)
        Me.GroupBox1.Controls.Add(Me.promemoriaRadio)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.GiorniUpDown)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.OggettoText)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.SalvaButton)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Size = New System.Drawing.Size(430, 470)
        Me.GroupBox1.Text = "Impostazioni auguri"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 0
        '
        'ServizioCheckBox
        '
        Me.ServizioCheckBox.Location = New System.Drawing.Point(12, 22)
        Me.ServizioCheckBox.AutoSize = True
        Me.ServizioCheckBox.Text = "Invio automatico degli auguri di compleanno attivo"
        Me.ServizioCheckBox.Name = "ServizioCheckBox"
        Me.ServizioCheckBox.TabIndex = 0
        Me.ServizioCheckBox.UseVisualStyleBackColor = True
        '
        'smsRadio
        '
        Me.smsRadio.Location = New System.Drawing.Point(12, 50)
        Me.smsRadio.AutoSize = True
        Me.smsRadio.Text = "Invio tramite SMS"
        Me.smsRadio.Name = "smsRadio"
        Me.smsRadio.TabIndex = 1
        Me.smsRadio.UseVisualStyleBackColor = True
        '
        'mailRadio
        '
        Me.mailRadio.Location = New System.Drawing.Point(12, 74)
        Me.mailRadio.AutoSize = True
        Me.mailRadio.Text = "Invio tramite email"
        Me.mailRadio.Name = "mailRadio"
        Me.mailRadio.TabIndex = 2
        Me.mailRadio.UseVisualStyleBackColor = True
        '
        'promemoriaRadio
        '
        Me.promemoriaRadio.Location = New System.Drawing.Point(12, 98)
        Me.promemoriaRadio.AutoSize = True
        Me.promemoriaRadio.Text = "Solo promemoria (elenco dei compleanni, nessun invio)"
        Me.promemoriaRadio.Name = "promemoriaRadio"
        Me.promemoriaRadio.TabIndex = 3
        Me.promemoriaRadio.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(30, 126)
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Giorni di anticipo del promemoria:"
        Me.Label5.Name = "Label5"
        '
        'GiorniUpDown
        '
        Me.GiorniUpDown.Location = New System.Drawing.Point(220, 124)
        Me.GiorniUpDown.Size = New System.Drawing.Size(50, 20)
        Me.GiorniUpDown.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.GiorniUpDown.Name = "GiorniUpDown"
        Me.GiorniUpDown.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 160)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Oggetto mail:"
        Me.Label2.Name = "Label2"
        '
        'OggettoText
        '
        Me.OggettoText.Location = New System.Drawing.Point(100, 157)
        Me.OggettoText.Size = New System.Drawing.Size(318, 20)
        Me.OggettoText.MaxLength = 255
        Me.OggettoText.Name = "OggettoText"
        Me.OggettoText.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 188)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Messaggio:"
        Me.Label1.Name = "Label1"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 206)
        Me.TextBox1.Size = New System.Drawing.Size(406, 150)
        Me.TextBox1.MaxLength = 1500
        Me.TextBox1.Multiline = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(318, 358)
        Me.Label4.Size = New System.Drawing.Size(100, 15)
        Me.Label4.Text = "0/1500"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 378)
        Me.Label3.Size = New System.Drawing.Size(406, 30)
        Me.Label3.Text = "Tag utilizzabili: [Nome] [Cognome] [Nome centro]"
        Me.Label3.Name = "Label3"
        '
        'SalvaButton
        '
        Me.SalvaButton.Location = New System.Drawing.Point(257, 432)
        Me.SalvaButton.Size = New System.Drawing.Size(161, 25)
        Me.SalvaButton.Text = "Salva modifiche"
        Me.SalvaButton.Name = "SalvaButton"
        Me.SalvaButton.TabIndex = 7
        Me.SalvaButton.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox2.Controls.Add(Me.oggiLabel)
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Controls.Add(Me.LogButton)
        Me.GroupBox2.Location = New System.Drawing.Point(452, 12)
        Me.GroupBox2.Size = New System.Drawing.Size(400, 470)
        Me.GroupBox2.Text = "Compleanni del giorno"
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabIndex = 1
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(12, 22)
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.TabIndex = 0
        '
        'oggiLabel
        '
        Me.oggiLabel.Location = New System.Drawing.Point(135, 25)
        Me.oggiLabel.AutoSize = True
        Me.oggiLabel.ForeColor = System.Drawing.Color.Red
        Me.oggiLabel.Text = "Oggi alcuni clienti compiono gli anni!"
        Me.oggiLabel.Name = "oggiLabel"
        '
        'DataGridView1
        '
        Me.DataGridView1.Location = New System.Drawing.Point(12, 52)
        Me.DataGridView1.Size = New System.Drawing.Size(376, 370)
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.TabIndex = 1
        '
        'LogButton
        '
        Me.LogButton.Location = New System.Drawing.Point(12, 432)
        Me.LogButton.Size = New System.Drawing.Size(161, 25)
        Me.LogButton.Text = "Storico invii"
        Me.LogButton.Name = "LogButton"
        Me.LogButton.TabIndex = 2
        Me.LogButton.UseVisualStyleBackColor = True
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Location = New System.Drawing.Point(752, 490)
        Me.AnnullaButton.Size = New System.Drawing.Size(100, 25)
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.TabIndex = 2
        Me.AnnullaButton.UseVisualStyleBackColor = True
        '
        'Compleanni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(864, 526)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.AnnullaButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Compleanni"
        Me.Text = "Auguri di compleanno"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.GiorniUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ServizioCheckBox As CheckBox
    Friend WithEvents smsRadio As RadioButton
    Friend WithEvents mailRadio As RadioButton
    Friend WithEvents promemoriaRadio As RadioButton
    Friend WithEvents Label5 As Label
    Friend WithEvents GiorniUpDown As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents OggettoText As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents SalvaButton As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents oggiLabel As Label
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents LogButton As Button
    Friend WithEvents AnnullaButton As Button
End Class
