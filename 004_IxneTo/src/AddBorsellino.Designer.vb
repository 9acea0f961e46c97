<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddBorsellino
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.EsistenteLabel = New System.Windows.Forms.Label()
        Me.regaloCheck = New System.Windows.Forms.CheckBox()
        Me.regaloGbox = New System.Windows.Forms.GroupBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ImportoText = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pagatoTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PAgComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.bolloLabel = New System.Windows.Forms.Label()
        Me.idBolloTextBox = New System.Windows.Forms.TextBox()
        Me.creaFattCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.SalvaButton = New System.Windows.Forms.Button()
        Me.regaloGbox.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cliente (beneficiario)"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(150, 12)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(270, 21)
        Me.ComboBox1.TabIndex = 1
        '
        'EsistenteLabel
        '
        Me.EsistenteLabel.AutoSize = True
        Me.EsistenteLabel.Location = New System.Drawing.Point(150, 38)
        Me.EsistenteLabel.Name = "EsistenteLabel"
        Me.EsistenteLabel.TabIndex = 2
        '
        'regaloCheck
        '
        Me.regaloCheck.AutoSize = True
        Me.regaloCheck.Location = New System.Drawing.Point(12, 60)
        Me.regaloCheck.Name = "regaloCheck"
        Me.regaloCheck.TabIndex = 3
        Me.regaloCheck.Text = "Regalato da un altro cliente"
        '
        'regaloGbox
        '
        Me.regaloGbox.Controls.Add(Me.ComboBox2)
        Me.regaloGbox.Enabled = False
        Me.regaloGbox.Location = New System.Drawing.Point(12, 82)
        Me.regaloGbox.Name = "regaloGbox"
        Me.regaloGbox.Size = New System.Drawing.Size(408, 50)
        Me.regaloGbox.TabIndex = 4
        Me.regaloGbox.Text = "Cliente che regala"
        Me.regaloGbox.TabStop = False
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Location = New System.Drawing.Point(10, 19)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(270, 21)
        Me.ComboBox2.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 145)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Data"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(150, 142)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePicker1.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 173)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Importo borsellino"
        '
        'ImportoText
        '
        Me.ImportoText.Location = New System.Drawing.Point(150, 170)
        Me.ImportoText.Name = "ImportoText"
        Me.ImportoText.Size = New System.Drawing.Size(100, 20)
        Me.ImportoText.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 201)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Importo pagato"
        '
        'pagatoTextBox
        '
        Me.pagatoTextBox.Location = New System.Drawing.Point(150, 198)
        Me.pagatoTextBox.Name = "pagatoTextBox"
        Me.pagatoTextBox.Size = New System.Drawing.Size(100, 20)
        Me.pagatoTextBox.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 229)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Pagamento"
        '
        'PAgComboBox
        '
        Me.PAgComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PAgComboBox.Location = New System.Drawing.Point(150, 226)
        Me.PAgComboBox.Name = "PAgComboBox"
        Me.PAgComboBox.Size = New System.Drawing.Size(150, 21)
        Me.PAgComboBox.TabIndex = 13
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TextBox2)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 255)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(200, 50)
        Me.GroupBox6.TabIndex = 14
        Me.GroupBox6.Text = "N° Ricevuta:"
        Me.GroupBox6.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(10, 19)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(120, 20)
        Me.TextBox2.TabIndex = 15
        '
        'bolloLabel
        '
        Me.bolloLabel.AutoSize = True
        Me.bolloLabel.Location = New System.Drawing.Point(230, 262)
        Me.bolloLabel.Name = "bolloLabel"
        Me.bolloLabel.TabIndex = 16
        Me.bolloLabel.Text = "ID bollo"
        '
        'idBolloTextBox
        '
        Me.idBolloTextBox.Location = New System.Drawing.Point(230, 278)
        Me.idBolloTextBox.Name = "idBolloTextBox"
        Me.idBolloTextBox.Size = New System.Drawing.Size(120, 20)
        Me.idBolloTextBox.TabIndex = 17
        '
        'creaFattCheckBox
        '
        Me.creaFattCheckBox.AutoSize = True
        Me.creaFattCheckBox.Location = New System.Drawing.Point(12, 315)
        Me.creaFattCheckBox.Name = "creaFattCheckBox"
        Me.creaFattCheckBox.TabIndex = 18
        Me.creaFattCheckBox.Text = "Crea fattura"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 345)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Note"
        '
        'TextBox1
        '
        Me.TextBox1.Multiline = True
        Me.TextBox1.Location = New System.Drawing.Point(12, 362)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(408, 90)
        Me.TextBox1.TabIndex = 20
        '
        'AnnullaButton
        '
        Me.AnnullaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.AnnullaButton.ForeColor = System.Drawing.Color.White
        Me.AnnullaButton.Location = New System.Drawing.Point(234, 472)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(90, 28)
        Me.AnnullaButton.TabIndex = 21
        Me.AnnullaButton.Text = "Annulla"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'SalvaButton
        '
        Me.SalvaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.SalvaButton.ForeColor = System.Drawing.Color.White
        Me.SalvaButton.Location = New System.Drawing.Point(330, 472)
        Me.SalvaButton.Name = "SalvaButton"
        Me.SalvaButton.Size = New System.Drawing.Size(90, 28)
        Me.SalvaButton.TabIndex = 22
        Me.SalvaButton.Text = "Salva"
        Me.SalvaButton.UseVisualStyleBackColor = False
        '
        'AddBorsellino
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(440, 520)
        Me.Controls.Add(Me.SalvaButton)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.creaFattCheckBox)
        Me.Controls.Add(Me.idBolloTextBox)
        Me.Controls.Add(Me.bolloLabel)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.PAgComboBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pagatoTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ImportoText)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.regaloGbox)
        Me.Controls.Add(Me.regaloCheck)
        Me.Controls.Add(Me.EsistenteLabel)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "AddBorsellino"
        Me.Text = "Nuovo borsellino virtuale"
        Me.regaloGbox.ResumeLayout(False)
        Me.regaloGbox.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents EsistenteLabel As Label
    Friend WithEvents regaloCheck As CheckBox
    Friend WithEvents regaloGbox As GroupBox
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents ImportoText As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents pagatoTextBox As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents PAgComboBox As ComboBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents bolloLabel As Label
    Friend WithEvents idBolloTextBox As TextBox
    Friend WithEvents creaFattCheckBox As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents AnnullaButton As Button
    Friend WithEvents SalvaButton As Button
End Class
