<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModificaOperatrice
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ModificaOperatrice))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.EmailText = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CittàText = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.CapText = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ProvinciaText = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.IndirizzoText = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CellulareText = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TelefonoText = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.NoteText = New System.Windows.Forms.TextBox()
        Me.PasswordText = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.UserText = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TipoCombo = New System.Windows.Forms.ComboBox()
        Me.CentroCombo = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.FRadio = New System.Windows.Forms.RadioButton()
        Me.Mradio = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.NomeText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CognomeText = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.FatturazioneCheck = New System.Windows.Forms.CheckBox()
        Me.StatisticheCheck = New System.Windows.Forms.CheckBox()
        Me.Newsletter = New System.Windows.Forms.CheckBox()
        Me.ReminderCheck = New System.Windows.Forms.CheckBox()
        Me.PromoCheck = New System.Windows.Forms.CheckBox()
        Me.MagazzinoCheck = New System.Windows.Forms.CheckBox()
        Me.ProdottiCheck = New System.Windows.Forms.CheckBox()
        Me.Trattamenti = New System.Windows.Forms.CheckBox()
        Me.VistaMensileCheck = New System.Windows.Forms.CheckBox()
        Me.SituazioneCheck = New System.Windows.Forms.CheckBox()
        Me.GestioneVenditeCheck = New System.Windows.Forms.CheckBox()
        Me.UtentiCheck = New System.Windows.Forms.CheckBox()
        Me.FornitoriCheck = New System.Windows.Forms.CheckBox()
        Me.ClientiCheck = New System.Windows.Forms.CheckBox()
        Me.PlannerCheck = New System.Windows.Forms.CheckBox()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.EmailText)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.CittàText)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.CapText)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.ProvinciaText)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.IndirizzoText)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.CellulareText)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.TelefonoText)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(317, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(264, 224)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Recapiti:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(162, 184)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(11, 14)
        Me.Label23.TabIndex = 29
        Me.Label23.Text = "*"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(8, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(39, 14)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Email:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(64, 184)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(11, 14)
        Me.Label22.TabIndex = 28
        Me.Label22.Text = "*"
        '
        'EmailText
        '
        Me.EmailText.Location = New System.Drawing.Point(88, 88)
        Me.EmailText.MaxLength = 200
        Me.EmailText.Name = "EmailText"
        Me.EmailText.Size = New System.Drawing.Size(160, 20)
        Me.EmailText.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(40, 152)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(11, 14)
        Me.Label21.TabIndex = 27
        Me.Label21.Text = "*"
        '
        'CittàText
        '
        Me.CittàText.Location = New System.Drawing.Point(88, 152)
        Me.CittàText.Name = "CittàText"
        Me.CittàText.Size = New System.Drawing.Size(160, 20)
        Me.CittàText.TabIndex = 4
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(64, 120)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(11, 14)
        Me.Label20.TabIndex = 26
        Me.Label20.Text = "*"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(8, 152)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 14)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Città:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Location = New System.Drawing.Point(64, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(11, 14)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "*"
        '
        'CapText
        '
        Me.CapText.Location = New System.Drawing.Point(176, 184)
        Me.CapText.MaxLength = 5
        Me.CapText.Name = "CapText"
        Me.CapText.Size = New System.Drawing.Size(72, 20)
        Me.CapText.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(136, 184)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 14)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "CAP:"
        '
        'ProvinciaText
        '
        Me.ProvinciaText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ProvinciaText.Location = New System.Drawing.Point(88, 184)
        Me.ProvinciaText.MaxLength = 2
        Me.ProvinciaText.Name = "ProvinciaText"
        Me.ProvinciaText.Size = New System.Drawing.Size(40, 20)
        Me.ProvinciaText.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(8, 184)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 14)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Provincia:"
        '
        'IndirizzoText
        '
        Me.IndirizzoText.Location = New System.Drawing.Point(88, 120)
        Me.IndirizzoText.MaxLength = 200
        Me.IndirizzoText.Name = "IndirizzoText"
        Me.IndirizzoText.Size = New System.Drawing.Size(160, 20)
        Me.IndirizzoText.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(8, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 14)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Cellulare:"
        '
        'CellulareText
        '
        Me.CellulareText.Location = New System.Drawing.Point(88, 24)
        Me.CellulareText.MaxLength = 200
        Me.CellulareText.Name = "CellulareText"
        Me.CellulareText.Size = New System.Drawing.Size(160, 20)
        Me.CellulareText.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(8, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 14)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Indirizzo:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(8, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 14)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Telefono:"
        '
        'TelefonoText
        '
        Me.TelefonoText.Location = New System.Drawing.Point(88, 56)
        Me.TelefonoText.MaxLength = 200
        Me.TelefonoText.Name = "TelefonoText"
        Me.TelefonoText.Size = New System.Drawing.Size(160, 20)
        Me.TelefonoText.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.NoteText)
        Me.GroupBox2.Controls.Add(Me.PasswordText)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.UserText)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(5, 244)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(576, 118)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Altro:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(80, 64)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(11, 14)
        Me.Label25.TabIndex = 31
        Me.Label25.Text = "*"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(96, 93)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(102, 18)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.Text = "Mostra caratteri"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Location = New System.Drawing.Point(80, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(11, 14)
        Me.Label24.TabIndex = 30
        Me.Label24.Text = "*"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(248, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 14)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "Note:"
        '
        'NoteText
        '
        Me.NoteText.Location = New System.Drawing.Point(288, 24)
        Me.NoteText.MaxLength = 450
        Me.NoteText.Multiline = True
        Me.NoteText.Name = "NoteText"
        Me.NoteText.Size = New System.Drawing.Size(264, 80)
        Me.NoteText.TabIndex = 4
        '
        'PasswordText
        '
        Me.PasswordText.Location = New System.Drawing.Point(96, 64)
        Me.PasswordText.MaxLength = 200
        Me.PasswordText.Name = "PasswordText"
        Me.PasswordText.Size = New System.Drawing.Size(120, 20)
        Me.PasswordText.TabIndex = 1
        Me.PasswordText.UseSystemPasswordChar = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(16, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 14)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Password:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(16, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 14)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Username:"
        '
        'UserText
        '
        Me.UserText.Location = New System.Drawing.Point(96, 24)
        Me.UserText.MaxLength = 200
        Me.UserText.Name = "UserText"
        Me.UserText.Size = New System.Drawing.Size(120, 20)
        Me.UserText.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.TipoCombo)
        Me.GroupBox1.Controls.Add(Me.CentroCombo)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.FRadio)
        Me.GroupBox1.Controls.Add(Me.Mradio)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.NomeText)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CognomeText)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(304, 224)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dati anagrafici:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(72, 56)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(11, 14)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "*"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 152)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(93, 14)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Tipo di account:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(48, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(11, 14)
        Me.Label19.TabIndex = 20
        Me.Label19.Text = "*"
        '
        'TipoCombo
        '
        Me.TipoCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TipoCombo.FormattingEnabled = True
        Me.TipoCombo.Items.AddRange(New Object() {"Operatore senza accesso", "Operatore con accesso", "Amministratore"})
        Me.TipoCombo.Location = New System.Drawing.Point(104, 152)
        Me.TipoCombo.Name = "TipoCombo"
        Me.TipoCombo.Size = New System.Drawing.Size(192, 22)
        Me.TipoCombo.TabIndex = 13
        '
        'CentroCombo
        '
        Me.CentroCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CentroCombo.FormattingEnabled = True
        Me.CentroCombo.Location = New System.Drawing.Point(104, 184)
        Me.CentroCombo.Name = "CentroCombo"
        Me.CentroCombo.Size = New System.Drawing.Size(192, 22)
        Me.CentroCombo.TabIndex = 12
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(8, 184)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 14)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "Centro:"
        '
        'FRadio
        '
        Me.FRadio.AutoSize = True
        Me.FRadio.Location = New System.Drawing.Point(144, 120)
        Me.FRadio.Name = "FRadio"
        Me.FRadio.Size = New System.Drawing.Size(31, 18)
        Me.FRadio.TabIndex = 4
        Me.FRadio.Text = "F"
        Me.FRadio.UseVisualStyleBackColor = True
        '
        'Mradio
        '
        Me.Mradio.AutoSize = True
        Me.Mradio.Checked = True
        Me.Mradio.Location = New System.Drawing.Point(104, 120)
        Me.Mradio.Name = "Mradio"
        Me.Mradio.Size = New System.Drawing.Size(33, 18)
        Me.Mradio.TabIndex = 3
        Me.Mradio.TabStop = True
        Me.Mradio.Text = "M"
        Me.Mradio.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 120)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 14)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Sesso:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 14)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Nome:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(104, 88)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(192, 20)
        Me.DateTimePicker1.TabIndex = 2
        '
        'NomeText
        '
        Me.NomeText.Location = New System.Drawing.Point(104, 24)
        Me.NomeText.MaxLength = 200
        Me.NomeText.Name = "NomeText"
        Me.NomeText.Size = New System.Drawing.Size(192, 20)
        Me.NomeText.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 14)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Data di nascita:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 14)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Cognome:"
        '
        'CognomeText
        '
        Me.CognomeText.Location = New System.Drawing.Point(104, 56)
        Me.CognomeText.MaxLength = 200
        Me.CognomeText.Name = "CognomeText"
        Me.CognomeText.Size = New System.Drawing.Size(192, 20)
        Me.CognomeText.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(472, 402)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Salva"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(594, 400)
        Me.TabControl1.TabIndex = 8
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(586, 374)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Generali"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(586, 374)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Permessi"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.FatturazioneCheck)
        Me.GroupBox4.Controls.Add(Me.StatisticheCheck)
        Me.GroupBox4.Controls.Add(Me.Newsletter)
        Me.GroupBox4.Controls.Add(Me.ReminderCheck)
        Me.GroupBox4.Controls.Add(Me.PromoCheck)
        Me.GroupBox4.Controls.Add(Me.MagazzinoCheck)
        Me.GroupBox4.Controls.Add(Me.ProdottiCheck)
        Me.GroupBox4.Controls.Add(Me.Trattamenti)
        Me.GroupBox4.Controls.Add(Me.VistaMensileCheck)
        Me.GroupBox4.Controls.Add(Me.SituazioneCheck)
        Me.GroupBox4.Controls.Add(Me.GestioneVenditeCheck)
        Me.GroupBox4.Controls.Add(Me.UtentiCheck)
        Me.GroupBox4.Controls.Add(Me.FornitoriCheck)
        Me.GroupBox4.Controls.Add(Me.ClientiCheck)
        Me.GroupBox4.Controls.Add(Me.PlannerCheck)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 7)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(568, 360)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Funzioni:"
        '
        'FatturazioneCheck
        '
        Me.FatturazioneCheck.AutoSize = True
        Me.FatturazioneCheck.Location = New System.Drawing.Point(248, 72)
        Me.FatturazioneCheck.Name = "FatturazioneCheck"
        Me.FatturazioneCheck.Size = New System.Drawing.Size(84, 17)
        Me.FatturazioneCheck.TabIndex = 15
        Me.FatturazioneCheck.Text = "Fatturazione"
        Me.FatturazioneCheck.UseVisualStyleBackColor = True
        '
        'StatisticheCheck
        '
        Me.StatisticheCheck.AutoSize = True
        Me.StatisticheCheck.Location = New System.Drawing.Point(248, 48)
        Me.StatisticheCheck.Name = "StatisticheCheck"
        Me.StatisticheCheck.Size = New System.Drawing.Size(75, 17)
        Me.StatisticheCheck.TabIndex = 13
        Me.StatisticheCheck.Text = "Statistiche"
        Me.StatisticheCheck.UseVisualStyleBackColor = True
        '
        'Newsletter
        '
        Me.Newsletter.AutoSize = True
        Me.Newsletter.Location = New System.Drawing.Point(248, 24)
        Me.Newsletter.Name = "Newsletter"
        Me.Newsletter.Size = New System.Drawing.Size(76, 17)
        Me.Newsletter.TabIndex = 12
        Me.Newsletter.Text = "Newsletter"
        Me.Newsletter.UseVisualStyleBackColor = True
        '
        'ReminderCheck
        '
        Me.ReminderCheck.AutoSize = True
        Me.ReminderCheck.Location = New System.Drawing.Point(152, 144)
        Me.ReminderCheck.Name = "ReminderCheck"
        Me.ReminderCheck.Size = New System.Drawing.Size(71, 17)
        Me.ReminderCheck.TabIndex = 11
        Me.ReminderCheck.Text = "Reminder"
        Me.ReminderCheck.UseVisualStyleBackColor = True
        '
        'PromoCheck
        '
        Me.PromoCheck.AutoSize = True
        Me.PromoCheck.Location = New System.Drawing.Point(152, 120)
        Me.PromoCheck.Name = "PromoCheck"
        Me.PromoCheck.Size = New System.Drawing.Size(77, 17)
        Me.PromoCheck.TabIndex = 10
        Me.PromoCheck.Text = "Promozioni"
        Me.PromoCheck.UseVisualStyleBackColor = True
        '
        'MagazzinoCheck
        '
        Me.MagazzinoCheck.AutoSize = True
        Me.MagazzinoCheck.Location = New System.Drawing.Point(152, 96)
        Me.MagazzinoCheck.Name = "MagazzinoCheck"
        Me.MagazzinoCheck.Size = New System.Drawing.Size(77, 17)
        Me.MagazzinoCheck.TabIndex = 9
        Me.MagazzinoCheck.Text = "Magazzino"
        Me.MagazzinoCheck.UseVisualStyleBackColor = True
        '
        'ProdottiCheck
        '
        Me.ProdottiCheck.AutoSize = True
        Me.ProdottiCheck.Location = New System.Drawing.Point(152, 72)
        Me.ProdottiCheck.Name = "ProdottiCheck"
        Me.ProdottiCheck.Size = New System.Drawing.Size(62, 17)
        Me.ProdottiCheck.TabIndex = 8
        Me.ProdottiCheck.Text = "Prodotti"
        Me.ProdottiCheck.UseVisualStyleBackColor = True
        '
        'Trattamenti
        '
        Me.Trattamenti.AutoSize = True
        Me.Trattamenti.Location = New System.Drawing.Point(152, 48)
        Me.Trattamenti.Name = "Trattamenti"
        Me.Trattamenti.Size = New System.Drawing.Size(79, 17)
        Me.Trattamenti.TabIndex = 7
        Me.Trattamenti.Text = "Trattamenti"
        Me.Trattamenti.UseVisualStyleBackColor = True
        '
        'VistaMensileCheck
        '
        Me.VistaMensileCheck.AutoSize = True
        Me.VistaMensileCheck.Location = New System.Drawing.Point(152, 24)
        Me.VistaMensileCheck.Name = "VistaMensileCheck"
        Me.VistaMensileCheck.Size = New System.Drawing.Size(87, 17)
        Me.VistaMensileCheck.TabIndex = 6
        Me.VistaMensileCheck.Text = "Vista mensile"
        Me.VistaMensileCheck.UseVisualStyleBackColor = True
        '
        'SituazioneCheck
        '
        Me.SituazioneCheck.AutoSize = True
        Me.SituazioneCheck.Location = New System.Drawing.Point(16, 144)
        Me.SituazioneCheck.Name = "SituazioneCheck"
        Me.SituazioneCheck.Size = New System.Drawing.Size(126, 17)
        Me.SituazioneCheck.TabIndex = 5
        Me.SituazioneCheck.Text = "Situazione giornaliera"
        Me.SituazioneCheck.UseVisualStyleBackColor = True
        '
        'GestioneVenditeCheck
        '
        Me.GestioneVenditeCheck.AutoSize = True
        Me.GestioneVenditeCheck.Location = New System.Drawing.Point(16, 120)
        Me.GestioneVenditeCheck.Name = "GestioneVenditeCheck"
        Me.GestioneVenditeCheck.Size = New System.Drawing.Size(106, 17)
        Me.GestioneVenditeCheck.TabIndex = 4
        Me.GestioneVenditeCheck.Text = "Gestione vendite"
        Me.GestioneVenditeCheck.UseVisualStyleBackColor = True
        '
        'UtentiCheck
        '
        Me.UtentiCheck.AutoSize = True
        Me.UtentiCheck.Location = New System.Drawing.Point(16, 96)
        Me.UtentiCheck.Name = "UtentiCheck"
        Me.UtentiCheck.Size = New System.Drawing.Size(97, 17)
        Me.UtentiCheck.TabIndex = 3
        Me.UtentiCheck.Text = "Gestione utenti"
        Me.UtentiCheck.UseVisualStyleBackColor = True
        '
        'FornitoriCheck
        '
        Me.FornitoriCheck.AutoSize = True
        Me.FornitoriCheck.Location = New System.Drawing.Point(16, 72)
        Me.FornitoriCheck.Name = "FornitoriCheck"
        Me.FornitoriCheck.Size = New System.Drawing.Size(105, 17)
        Me.FornitoriCheck.TabIndex = 2
        Me.FornitoriCheck.Text = "Gestione fornitori"
        Me.FornitoriCheck.UseVisualStyleBackColor = True
        '
        'ClientiCheck
        '
        Me.ClientiCheck.AutoSize = True
        Me.ClientiCheck.Location = New System.Drawing.Point(16, 48)
        Me.ClientiCheck.Name = "ClientiCheck"
        Me.ClientiCheck.Size = New System.Drawing.Size(98, 17)
        Me.ClientiCheck.TabIndex = 1
        Me.ClientiCheck.Text = "Gestione clienti"
        Me.ClientiCheck.UseVisualStyleBackColor = True
        '
        'PlannerCheck
        '
        Me.PlannerCheck.AutoSize = True
        Me.PlannerCheck.Location = New System.Drawing.Point(16, 24)
        Me.PlannerCheck.Name = "PlannerCheck"
        Me.PlannerCheck.Size = New System.Drawing.Size(91, 17)
        Me.PlannerCheck.TabIndex = 0
        Me.PlannerCheck.Text = "Appuntamenti"
        Me.PlannerCheck.UseVisualStyleBackColor = True
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AnnullaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.AnnullaButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnnullaButton.ForeColor = System.Drawing.Color.White
        Me.AnnullaButton.Image = CType(resources.GetObject("AnnullaButton.Image"), System.Drawing.Image)
        Me.AnnullaButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AnnullaButton.Location = New System.Drawing.Point(352, 402)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(120, 23)
        Me.AnnullaButton.TabIndex = 17
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'ModificaOperatrice
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(594, 431)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ModificaOperatrice"
        Me.Text = "Modifica utente"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label14 As Label
    Friend WithEvents EmailText As TextBox
    Friend WithEvents CittàText As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents CapText As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents ProvinciaText As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents IndirizzoText As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents CellulareText As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents TelefonoText As TextBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Label13 As Label
    Friend WithEvents NoteText As TextBox
    Friend WithEvents PasswordText As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents UserText As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents FRadio As RadioButton
    Friend WithEvents Mradio As RadioButton
    Friend WithEvents Label12 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents NomeText As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents CognomeText As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents CentroCombo As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents TipoCombo As ComboBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents StatisticheCheck As CheckBox
    Friend WithEvents Newsletter As CheckBox
    Friend WithEvents ReminderCheck As CheckBox
    Friend WithEvents PromoCheck As CheckBox
    Friend WithEvents MagazzinoCheck As CheckBox
    Friend WithEvents ProdottiCheck As CheckBox
    Friend WithEvents Trattamenti As CheckBox
    Friend WithEvents VistaMensileCheck As CheckBox
    Friend WithEvents SituazioneCheck As CheckBox
    Friend WithEvents GestioneVenditeCheck As CheckBox
    Friend WithEvents UtentiCheck As CheckBox
    Friend WithEvents FornitoriCheck As CheckBox
    Friend WithEvents ClientiCheck As CheckBox
    Friend WithEvents PlannerCheck As CheckBox
    Friend WithEvents AnnullaButton As Button
    Friend WithEvents FatturazioneCheck As CheckBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label24 As Label
End Class
