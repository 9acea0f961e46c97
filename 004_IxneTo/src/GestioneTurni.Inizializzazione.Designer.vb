Partial Class GestioneTurni
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GestioneTurni))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.da11 = New System.Windows.Forms.DateTimePicker()
        Me.a11 = New System.Windows.Forms.DateTimePicker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.da1 = New System.Windows.Forms.DateTimePicker()
        Me.a1 = New System.Windows.Forms.DateTimePicker()
        Me.Rip1 = New System.Windows.Forms.RadioButton()
        Me.PartTime1Radio = New System.Windows.Forms.RadioButton()
        Me.Full1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.da22 = New System.Windows.Forms.DateTimePicker()
        Me.a22 = New System.Windows.Forms.DateTimePicker()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.da2 = New System.Windows.Forms.DateTimePicker()
        Me.a2 = New System.Windows.Forms.DateTimePicker()
        Me.Rip2 = New System.Windows.Forms.RadioButton()
        Me.PartTime2Radio = New System.Windows.Forms.RadioButton()
        Me.Full2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.da33 = New System.Windows.Forms.DateTimePicker()
        Me.a33 = New System.Windows.Forms.DateTimePicker()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.da3 = New System.Windows.Forms.DateTimePicker()
        Me.a3 = New System.Windows.Forms.DateTimePicker()
        Me.Rip3 = New System.Windows.Forms.RadioButton()
        Me.PartTime3Radio = New System.Windows.Forms.RadioButton()
        Me.Full3 = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.da44 = New System.Windows.Forms.DateTimePicker()
        Me.a44 = New System.Windows.Forms.DateTimePicker()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.da4 = New System.Windows.Forms.DateTimePicker()
        Me.a4 = New System.Windows.Forms.DateTimePicker()
        Me.RIp4 = New System.Windows.Forms.RadioButton()
        Me.PartTime4Radio = New System.Windows.Forms.RadioButton()
        Me.Full4 = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.da5 = New System.Windows.Forms.DateTimePicker()
        Me.a5 = New System.Windows.Forms.DateTimePicker()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.da55 = New System.Windows.Forms.DateTimePicker()
        Me.a55 = New System.Windows.Forms.DateTimePicker()
        Me.Rip5 = New System.Windows.Forms.RadioButton()
        Me.PartTime5Radio = New System.Windows.Forms.RadioButton()
        Me.Full5 = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.da6 = New System.Windows.Forms.DateTimePicker()
        Me.a6 = New System.Windows.Forms.DateTimePicker()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.da66 = New System.Windows.Forms.DateTimePicker()
        Me.a66 = New System.Windows.Forms.DateTimePicker()
        Me.Rip6 = New System.Windows.Forms.RadioButton()
        Me.PartTime6Radio = New System.Windows.Forms.RadioButton()
        Me.Full6 = New System.Windows.Forms.RadioButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.da77 = New System.Windows.Forms.DateTimePicker()
        Me.a77 = New System.Windows.Forms.DateTimePicker()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.da7 = New System.Windows.Forms.DateTimePicker()
        Me.a7 = New System.Windows.Forms.DateTimePicker()
        Me.Rip7 = New System.Windows.Forms.RadioButton()
        Me.PartTime7Radio = New System.Windows.Forms.RadioButton()
        Me.Full7 = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.saveButton = New System.Windows.Forms.Button()
        Me.presenzeButton = New System.Windows.Forms.Button()
        Me.stampaturniButton = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.timbratureTabPage = New System.Windows.Forms.TabPage()
        Me.reportButton = New System.Windows.Forms.Button()
        Me.settingsButton = New System.Windows.Forms.Button()
        Me.visTimbratureGroupBox = New System.Windows.Forms.GroupBox()
        Me.dataRifGroupBox = New System.Windows.Forms.GroupBox()
        Me.timbratureDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.timbratureDataGridView = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Operatore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ingresso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Uscita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Anticipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.edit = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.elimina = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.timbraturaGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.timbraButton = New System.Windows.Forms.Button()
        Me.pinTextBox = New System.Windows.Forms.TextBox()
        Me.turniTabPage = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.bottomPanel = New System.Windows.Forms.Panel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.timbratureTabPage.SuspendLayout()
        Me.visTimbratureGroupBox.SuspendLayout()
        Me.dataRifGroupBox.SuspendLayout()
        CType(Me.timbratureDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.timbraturaGroupBox.SuspendLayout()
        Me.turniTabPage.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.bottomPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(659, 45)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Selezionare l'operatore:"
        '
        'ComboBox1
        '
        Me.ComboBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(6, 18)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(647, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.Panel8)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.Rip1)
        Me.GroupBox2.Controls.Add(Me.PartTime1Radio)
        Me.GroupBox2.Controls.Add(Me.Full1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 63)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(659, 49)
        Me.GroupBox2.TabIndex = 22
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Lunedì:"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(336, 20)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(60, 17)
        Me.CheckBox1.TabIndex = 25
        Me.CheckBox1.Text = "Rientro"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.Label15)
        Me.Panel8.Controls.Add(Me.Label16)
        Me.Panel8.Controls.Add(Me.da11)
        Me.Panel8.Controls.Add(Me.a11)
        Me.Panel8.Enabled = False
        Me.Panel8.Location = New System.Drawing.Point(402, 14)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(183, 28)
        Me.Panel8.TabIndex = 24
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(97, 5)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(26, 13)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "alle:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(2, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 13)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Dalle:"
        '
        'da11
        '
        Me.da11.CustomFormat = "HH:mm"
        Me.da11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.da11.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.da11.Location = New System.Drawing.Point(42, 2)
        Me.da11.Name = "da11"
        Me.da11.ShowUpDown = True
        Me.da11.Size = New System.Drawing.Size(49, 20)
        Me.da11.TabIndex = 3
        Me.da11.Value = New Date(2016, 8, 18, 8, 0, 0, 0)
        '
        'a11
        '
        Me.a11.CustomFormat = "HH:mm"
        Me.a11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a11.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.a11.Location = New System.Drawing.Point(129, 2)
        Me.a11.Name = "a11"
        Me.a11.ShowUpDown = True
        Me.a11.Size = New System.Drawing.Size(49, 20)
        Me.a11.TabIndex = 4
        Me.a11.Value = New Date(2016, 8, 18, 12, 0, 0, 0)
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.da1)
        Me.Panel1.Controls.Add(Me.a1)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(147, 14)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(183, 28)
        Me.Panel1.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(97, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "alle:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Dalle:"
        '
        'da1
        '
        Me.da1.CustomFormat = "HH:mm"
        Me.da1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.da1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.da1.Location = New System.Drawing.Point(42, 2)
        Me.da1.Name = "da1"
        Me.da1.ShowUpDown = True
        Me.da1.Size = New System.Drawing.Size(49, 20)
        Me.da1.TabIndex = 3
        Me.da1.Value = New Date(2016, 8, 18, 8, 0, 0, 0)
        '
        'a1
        '
        Me.a1.CustomFormat = "HH:mm"
        Me.a1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.a1.Location = New System.Drawing.Point(129, 2)
        Me.a1.Name = "a1"
        Me.a1.ShowUpDown = True
        Me.a1.Size = New System.Drawing.Size(49, 20)
        Me.a1.TabIndex = 4
        Me.a1.Value = New Date(2016, 8, 18, 12, 0, 0, 0)
        '
        'Rip1
        '
        Me.Rip1.AutoSize = True
        Me.Rip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Rip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rip1.ForeColor = System.Drawing.Color.DarkGreen
        Me.Rip1.Location = New System.Drawing.Point(595, 19)
        Me.Rip1.Name = "Rip1"
        Me.Rip1.Size = New System.Drawing.Size(58, 17)
        Me.Rip1.TabIndex = 2
        Me.Rip1.Text = "Riposo"
        Me.Rip1.UseVisualStyleBackColor = False
        '
        'PartTime1Radio
        '
        Me.PartTime1Radio.AutoSize = True
        Me.PartTime1Radio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartTime1Radio.ForeColor = System.Drawing.Color.DarkMagenta
        Me.PartTime1Radio.Location = New System.Drawing.Point(75, 19)
        Me.PartTime1Radio.Name = "PartTime1Radio"
        Me.PartTime1Radio.Size = New System.Drawing.Size(66, 17)
        Me.PartTime1Radio.TabIndex = 1
        Me.PartTime1Radio.Text = "Part-time"
        Me.PartTime1Radio.UseVisualStyleBackColor = True
        '
        'Full1
        '
        Me.Full1.AutoSize = True
        Me.Full1.Checked = True
        Me.Full1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Full1.ForeColor = System.Drawing.Color.DarkRed
        Me.Full1.Location = New System.Drawing.Point(6, 19)
        Me.Full1.Name = "Full1"
        Me.Full1.Size = New System.Drawing.Size(63, 17)
        Me.Full1.TabIndex = 0
        Me.Full1.TabStop = True
        Me.Full1.Text = "Full-time"
        Me.Full1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.CheckBox2)
        Me.GroupBox3.Controls.Add(Me.Panel9)
        Me.GroupBox3.Controls.Add(Me.Panel2)
        Me.GroupBox3.Controls.Add(Me.Rip2)
        Me.GroupBox3.Controls.Add(Me.PartTime2Radio)
        Me.GroupBox3.Controls.Add(Me.Full2)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 118)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(659, 48)
        Me.GroupBox3.TabIndex = 24
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Martedì:"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(336, 19)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(60, 17)
        Me.CheckBox2.TabIndex = 27
        Me.CheckBox2.Text = "Rientro"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel9.Controls.Add(Me.Label17)
        Me.Panel9.Controls.Add(Me.Label18)
        Me.Panel9.Controls.Add(Me.da22)
        Me.Panel9.Controls.Add(Me.a22)
        Me.Panel9.Enabled = False
        Me.Panel9.Location = New System.Drawing.Point(402, 13)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(183, 28)
        Me.Panel9.TabIndex = 26
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(97, 5)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(26, 13)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "alle:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(2, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(34, 13)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Dalle:"
        '
        'da22
        '
        Me.da22.CustomFormat = "HH:mm"
        Me.da22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.da22.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.da22.Location = New System.Drawing.Point(42, 2)
        Me.da22.Name = "da22"
        Me.da22.ShowUpDown = True
        Me.da22.Size = New System.Drawing.Size(49, 20)
        Me.da22.TabIndex = 3
        Me.da22.Value = New Date(2016, 8, 18, 8, 0, 0, 0)
        '
        'a22
        '
        Me.a22.CustomFormat = "HH:mm"
        Me.a22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a22.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.a22.Location = New System.Drawing.Point(129, 2)
        Me.a22.Name = "a22"
        Me.a22.ShowUpDown = True
        Me.a22.Size = New System.Drawing.Size(49, 20)
        Me.a22.TabIndex = 4
        Me.a22.Value = New Date(2016, 8, 18, 12, 0, 0, 0)
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.da2)
        Me.Panel2.Controls.Add(Me.a2)
        Me.Panel2.Enabled = False
        Me.Panel2.Location = New System.Drawing.Point(147, 14)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(183, 28)
        Me.Panel2.TabIndex = 23
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(97, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "alle:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Dalle:"
        '
        'da2
        '
        Me.da2.CustomFormat = "HH:mm"
        Me.da2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.da2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.da2.Location = New System.Drawing.Point(42, 2)
        Me.da2.Name = "da2"
        Me.da2.ShowUpDown = True
        Me.da2.Size = New System.Drawing.Size(49, 20)
        Me.da2.TabIndex = 3
        Me.da2.Value = New Date(2016, 8, 18, 8, 0, 0, 0)
        '
        'a2
        '
        Me.a2.CustomFormat = "HH:mm"
        Me.a2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.a2.Location = New System.Drawing.Point(129, 2)
        Me.a2.Name = "a2"
        Me.a2.ShowUpDown = True
        Me.a2.Size = New System.Drawing.Size(49, 20)
        Me.a2.TabIndex = 4
        Me.a2.Value = New Date(2016, 8, 18, 12, 0, 0, 0)
        '
        'Rip2
        '
        Me.Rip2.AutoSize = True
        Me.Rip2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Rip2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rip2.ForeColor = System.Drawing.Color.DarkGreen
        Me.Rip2.Location = New System.Drawing.Point(595, 19)
        Me.Rip2.Name = "Rip2"
        Me.Rip2.Size = New System.Drawing.Size(58, 17)
        Me.Rip2.TabIndex = 2
        Me.Rip2.Text = "Riposo"
        Me.Rip2.UseVisualStyleBackColor = False
        '
        'PartTime2Radio
        '
        Me.PartTime2Radio.AutoSize = True
        Me.PartTime2Radio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartTime2Radio.ForeColor = System.Drawing.Color.DarkMagenta
        Me.PartTime2Radio.Location = New System.Drawing.Point(75, 19)
        Me.PartTime2Radio.Name = "PartTime2Radio"
        Me.PartTime2Radio.Size = New System.Drawing.Size(66, 17)
        Me.PartTime2Radio.TabIndex = 1
        Me.PartTime2Radio.Text = "Part-time"
        Me.PartTime2Radio.UseVisualStyleBackColor = True
        '
        'Full2
        '
        Me.Full2.AutoSize = True
        Me.Full2.Checked = True
        Me.Full2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Full2.ForeColor = System.Drawing.Color.DarkRed
        Me.Full2.Location = New System.Drawing.Point(6, 19)
        Me.Full2.Name = "Full2"
        Me.Full2.Size = New System.Drawing.Size(63, 17)
        Me.Full2.TabIndex = 0
        Me.Full2.TabStop = True
        Me.Full2.Text = "Full-time"
        Me.Full2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.CheckBox3)
        Me.GroupBox4.Controls.Add(Me.Panel10)
        Me.GroupBox4.Controls.Add(Me.Panel3)
        Me.GroupBox4.Controls.Add(Me.Rip3)
        Me.GroupBox4.Controls.Add(Me.PartTime3Radio)
        Me.GroupBox4.Controls.Add(Me.Full3)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(12, 172)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(659, 48)
        Me.GroupBox4.TabIndex = 25
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Mercoledì:"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Enabled = False
        Me.CheckBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.Location = New System.Drawing.Point(336, 20)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(60, 17)
        Me.CheckBox3.TabIndex = 29
        Me.CheckBox3.Text = "Rientro"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Controls.Add(Me.Label19)
        Me.Panel10.Controls.Add(Me.Label20)
        Me.Panel10.Controls.Add(Me.da33)
        Me.Panel10.Controls.Add(Me.a33)
        Me.Panel10.Enabled = False
        Me.Panel10.Location = New System.Drawing.Point(402, 14)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(183, 28)
        Me.Panel10.TabIndex = 28
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(97, 5)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(26, 13)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "alle:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(2, 5)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(34, 13)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "Dalle:"
        '
        'da33
        '
        Me.da33.CustomFormat = "HH:mm"
        Me.da33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.da33.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.da33.Location = New System.Drawing.Point(42, 2)
        Me.da33.Name = "da33"
        Me.da33.ShowUpDown = True
        Me.da33.Size = New System.Drawing.Size(49, 20)
        Me.da33.TabIndex = 3
        Me.da33.Value = New Date(2016, 8, 18, 8, 0, 0, 0)
        '
        'a33
        '
        Me.a33.CustomFormat = "HH:mm"
        Me.a33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a33.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.a33.Location = New System.Drawing.Point(129, 2)
        Me.a33.Name = "a33"
        Me.a33.ShowUpDown = True
        Me.a33.Size = New System.Drawing.Size(49, 20)
        Me.a33.TabIndex = 4
        Me.a33.Value = New Date(2016, 8, 18, 12, 0, 0, 0)
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.da3)
        Me.Panel3.Controls.Add(Me.a3)
        Me.Panel3.Enabled = False
        Me.Panel3.Location = New System.Drawing.Point(147, 14)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(183, 28)
        Me.Panel3.TabIndex = 23
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(97, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "alle:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(2, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Dalle:"
        '
        'da3
        '
        Me.da3.CustomFormat = "HH:mm"
        Me.da3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.da3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.da3.Location = New System.Drawing.Point(42, 2)
        Me.da3.Name = "da3"
        Me.da3.ShowUpDown = True
        Me.da3.Size = New System.Drawing.Size(49, 20)
        Me.da3.TabIndex = 3
        Me.da3.Value = New Date(2016, 8, 18, 8, 0, 0, 0)
        '
        'a3
        '
        Me.a3.CustomFormat = "HH:mm"
        Me.a3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.a3.Location = New System.Drawing.Point(129, 2)
        Me.a3.Name = "a3"
        Me.a3.ShowUpDown = True
        Me.a3.Size = New System.Drawing.Size(49, 20)
        Me.a3.TabIndex = 4
        Me.a3.Value = New Date(2016, 8, 18, 12, 0, 0, 0)
        '
        'Rip3
        '
        Me.Rip3.AutoSize = True
        Me.Rip3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Rip3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rip3.ForeColor = System.Drawing.Color.DarkGreen
        Me.Rip3.Location = New System.Drawing.Point(595, 19)
        Me.Rip3.Name = "Rip3"
        Me.Rip3.Size = New System.Drawing.Size(58, 17)
        Me.Rip3.TabIndex = 2
        Me.Rip3.Text = "Riposo"
        Me.Rip3.UseVisualStyleBackColor = False
        '
        'PartTime3Radio
        '
        Me.PartTime3Radio.AutoSize = True
        Me.PartTime3Radio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartTime3Radio.ForeColor = System.Drawing.Color.DarkMagenta
        Me.PartTime3Radio.Location = New System.Drawing.Point(75, 19)
        Me.PartTime3Radio.Name = "PartTime3Radio"
        Me.PartTime3Radio.Size = New System.Drawing.Size(66, 17)
        Me.PartTime3Radio.TabIndex = 1
        Me.PartTime3Radio.Text = "Part-time"
        Me.PartTime3Radio.UseVisualStyleBackColor = True
        '
        'Full3
        '
        Me.Full3.AutoSize = True
        Me.Full3.Checked = True
        Me.Full3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Full3.ForeColor = System.Drawing.Color.DarkRed
        Me.Full3.Location = New System.Drawing.Point(6, 19)
        Me.Full3.Name = "Full3"
        Me.Full3.Size = New System.Drawing.Size(63, 17)
        Me.Full3.TabIndex = 0
        Me.Full3.TabStop = True
        Me.Full3.Text = "Full-time"
        Me.Full3.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.CheckBox4)
        Me.GroupBox5.Controls.Add(Me.Panel11)
        Me.GroupBox5.Controls.Add(Me.Panel4)
        Me.GroupBox5.Controls.Add(Me.RIp4)
        Me.GroupBox5.Controls.Add(Me.PartTime4Radio)
        Me.GroupBox5.Controls.Add(Me.Full4)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(12, 226)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(659, 48)
        Me.GroupBox5.TabIndex = 26
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Giovedì:"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Enabled = False
        Me.CheckBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.Location = New System.Drawing.Point(336, 20)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(60, 17)
        Me.CheckBox4.TabIndex = 31
        Me.CheckBox4.Text = "Rientro"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Controls.Add(Me.Label21)
        Me.Panel11.Controls.Add(Me.Label22)
        Me.Panel11.Controls.Add(Me.da44)
        Me.Panel11.Controls.Add(Me.a44)
        Me.Panel11.Enabled = False
        Me.Panel11.Location = New System.Drawing.Point(402, 14)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(183, 28)
        Me.Panel11.TabIndex = 30
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(97, 5)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(26, 13)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "alle:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(2, 5)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(34, 13)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "Dalle:"
        '
        'da44
        '
        Me.da44.CustomFormat = "HH:mm"
        Me.da44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.da44.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.da44.Location = New System.Drawing.Point(42, 2)
        Me.da44.Name = "da44"
        Me.da44.ShowUpDown = True
        Me.da44.Size = New System.Drawing.Size(49, 20)
        Me.da44.TabIndex = 3
        Me.da44.Value = New Date(2016, 8, 18, 8, 0, 0, 0)
        '
        'a44
        '
        Me.a44.CustomFormat = "HH:mm"
        Me.a44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a44.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.a44.Location = New System.Drawing.Point(129, 2)
        Me.a44.Name = "a44"
        Me.a44.ShowUpDown = True
        Me.a44.Size = New System.Drawing.Size(49, 20)
        Me.a44.TabIndex = 4
        Me.a44.Value = New Date(2016, 8, 18, 12, 0, 0, 0)
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.da4)
        Me.Panel4.Controls.Add(Me.a4)
        Me.Panel4.Enabled = False
        Me.Panel4.Location = New System.Drawing.Point(147, 14)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(183, 28)
        Me.Panel4.TabIndex = 23
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(97, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "alle:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(2, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Dalle:"
        '
        'da4
        '
        Me.da4.CustomFormat = "HH:mm"
        Me.da4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.da4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.da4.Location = New System.Drawing.Point(42, 2)
        Me.da4.Name = "da4"
        Me.da4.ShowUpDown = True
        Me.da4.Size = New System.Drawing.Size(49, 20)
        Me.da4.TabIndex = 3
        Me.da4.Value = New Date(2016, 8, 18, 8, 0, 0, 0)
        '
        'a4
        '
        Me.a4.CustomFormat = "HH:mm"
        Me.a4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.a4.Location = New System.Drawing.Point(129, 2)
        Me.a4.Name = "a4"
        Me.a4.ShowUpDown = True
        Me.a4.Size = New System.Drawing.Size(49, 20)
        Me.a4.TabIndex = 4
        Me.a4.Value = New Date(2016, 8, 18, 12, 0, 0, 0)
        '
        'RIp4
        '
        Me.RIp4.AutoSize = True
        Me.RIp4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.RIp4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RIp4.ForeColor = System.Drawing.Color.DarkGreen
        Me.RIp4.Location = New System.Drawing.Point(595, 19)
        Me.RIp4.Name = "RIp4"
        Me.RIp4.Size = New System.Drawing.Size(58, 17)
        Me.RIp4.TabIndex = 2
        Me.RIp4.Text = "Riposo"
        Me.RIp4.UseVisualStyleBackColor = False
        '
        'PartTime4Radio
        '
        Me.PartTime4Radio.AutoSize = True
        Me.PartTime4Radio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartTime4Radio.ForeColor = System.Drawing.Color.DarkMagenta
        Me.PartTime4Radio.Location = New System.Drawing.Point(75, 19)
        Me.PartTime4Radio.Name = "PartTime4Radio"
        Me.PartTime4Radio.Size = New System.Drawing.Size(66, 17)
        Me.PartTime4Radio.TabIndex = 1
        Me.PartTime4Radio.Text = "Part-time"
        Me.PartTime4Radio.UseVisualStyleBackColor = True
        '
        'Full4
        '
        Me.Full4.AutoSize = True
        Me.Full4.Checked = True
        Me.Full4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Full4.ForeColor = System.Drawing.Color.DarkRed
        Me.Full4.Location = New System.Drawing.Point(6, 19)
        Me.Full4.Name = "Full4"
        Me.Full4.Size = New System.Drawing.Size(63, 17)
        Me.Full4.TabIndex = 0
        Me.Full4.TabStop = True
        Me.Full4.Text = "Full-time"
        Me.Full4.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.CheckBox5)
        Me.GroupBox6.Controls.Add(Me.Panel5)
        Me.GroupBox6.Controls.Add(Me.Panel12)
        Me.GroupBox6.Controls.Add(Me.Rip5)
        Me.GroupBox6.Controls.Add(Me.PartTime5Radio)
        Me.GroupBox6.Controls.Add(Me.Full5)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(12, 280)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(659, 48)
        Me.GroupBox6.TabIndex = 27
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Venerdì:"
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Enabled = False
        Me.CheckBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.Location = New System.Drawing.Point(336, 20)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(60, 17)
        Me.CheckBox5.TabIndex = 31
        Me.CheckBox5.Text = "Rientro"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Controls.Add(Me.da5)
        Me.Panel5.Controls.Add(Me.a5)
        Me.Panel5.Enabled = False
        Me.Panel5.Location = New System.Drawing.Point(147, 14)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(183, 28)
        Me.Panel5.TabIndex = 23
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(97, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(26, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "alle:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(2, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Dalle:"
        '
        'da5
        '
        Me.da5.CustomFormat = "HH:mm"
        Me.da5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.da5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.da5.Location = New System.Drawing.Point(42, 2)
        Me.da5.Name = "da5"
        Me.da5.ShowUpDown = True
        Me.da5.Size = New System.Drawing.Size(49, 20)
        Me.da5.TabIndex = 3
        Me.da5.Value = New Date(2016, 8, 18, 8, 0, 0, 0)
        '
        'a5
        '
        Me.a5.CustomFormat = "HH:mm"
        Me.a5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.a5.Location = New System.Drawing.Point(129, 2)
        Me.a5.Name = "a5"
        Me.a5.ShowUpDown = True
        Me.a5.Size = New System.Drawing.Size(49, 20)
        Me.a5.TabIndex = 4
        Me.a5.Value = New Date(2016, 8, 18, 12, 0, 0, 0)
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel12.Controls.Add(Me.Label23)
        Me.Panel12.Controls.Add(Me.Label24)
        Me.Panel12.Controls.Add(Me.da55)
        Me.Panel12.Controls.Add(Me.a55)
        Me.Panel12.Enabled = False
        Me.Panel12.Location = New System.Drawing.Point(402, 14)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(183, 28)
        Me.Panel12.TabIndex = 30
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(97, 5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(26, 13)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "alle:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(2, 5)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(34, 13)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "Dalle:"
        '
        'da55
        '
        Me.da55.CustomFormat = "HH:mm"
        Me.da55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.da55.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.da55.Location = New System.Drawing.Point(42, 2)
        Me.da55.Name = "da55"
        Me.da55.ShowUpDown = True
        Me.da55.Size = New System.Drawing.Size(49, 20)
        Me.da55.TabIndex = 3
        Me.da55.Value = New Date(2016, 8, 18, 8, 0, 0, 0)
        '
        'a55
        '
        Me.a55.CustomFormat = "HH:mm"
        Me.a55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a55.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.a55.Location = New System.Drawing.Point(129, 2)
        Me.a55.Name = "a55"
        Me.a55.ShowUpDown = True
        Me.a55.Size = New System.Drawing.Size(49, 20)
        Me.a55.TabIndex = 4
        Me.a55.Value = New Date(2016, 8, 18, 12, 0, 0, 0)
        '
        'Rip5
        '
        Me.Rip5.AutoSize = True
        Me.Rip5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Rip5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rip5.ForeColor = System.Drawing.Color.DarkGreen
        Me.Rip5.Location = New System.Drawing.Point(595, 19)
        Me.Rip5.Name = "Rip5"
        Me.Rip5.Size = New System.Drawing.Size(58, 17)
        Me.Rip5.TabIndex = 2
        Me.Rip5.Text = "Riposo"
        Me.Rip5.UseVisualStyleBackColor = False
        '
        'PartTime5Radio
        '
        Me.PartTime5Radio.AutoSize = True
        Me.PartTime5Radio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartTime5Radio.ForeColor = System.Drawing.Color.DarkMagenta
        Me.PartTime5Radio.Location = New System.Drawing.Point(75, 19)
        Me.PartTime5Radio.Name = "PartTime5Radio"
        Me.PartTime5Radio.Size = New System.Drawing.Size(66, 17)
        Me.PartTime5Radio.TabIndex = 1
        Me.PartTime5Radio.Text = "Part-time"
        Me.PartTime5Radio.UseVisualStyleBackColor = True
        '
        'Full5
        '
        Me.Full5.AutoSize = True
        Me.Full5.Checked = True
        Me.Full5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Full5.ForeColor = System.Drawing.Color.DarkRed
        Me.Full5.Location = New System.Drawing.Point(6, 19)
        Me.Full5.Name = "Full5"
        Me.Full5.Size = New System.Drawing.Size(63, 17)
        Me.Full5.TabIndex = 0
        Me.Full5.TabStop = True
        Me.Full5.Text = "Full-time"
        Me.Full5.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.CheckBox6)
        Me.GroupBox7.Controls.Add(Me.Panel6)
        Me.GroupBox7.Controls.Add(Me.Panel13)
        Me.GroupBox7.Controls.Add(Me.Rip6)
        Me.GroupBox7.Controls.Add(Me.PartTime6Radio)
        Me.GroupBox7.Controls.Add(Me.Full6)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(12, 334)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(659, 48)
        Me.GroupBox7.TabIndex = 28
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Sabato:"
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Enabled = False
        Me.CheckBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox6.Location = New System.Drawing.Point(336, 20)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(60, 17)
        Me.CheckBox6.TabIndex = 33
        Me.CheckBox6.Text = "Rientro"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Controls.Add(Me.Label12)
        Me.Panel6.Controls.Add(Me.da6)
        Me.Panel6.Controls.Add(Me.a6)
        Me.Panel6.Enabled = False
        Me.Panel6.Location = New System.Drawing.Point(147, 14)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(183, 28)
        Me.Panel6.TabIndex = 23
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(97, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "alle:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(2, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 13)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Dalle:"
        '
        'da6
        '
        Me.da6.CustomFormat = "HH:mm"
        Me.da6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.da6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.da6.Location = New System.Drawing.Point(42, 2)
        Me.da6.Name = "da6"
        Me.da6.ShowUpDown = True
        Me.da6.Size = New System.Drawing.Size(49, 20)
        Me.da6.TabIndex = 3
        Me.da6.Value = New Date(2016, 8, 18, 8, 0, 0, 0)
        '
        'a6
        '
        Me.a6.CustomFormat = "HH:mm"
        Me.a6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.a6.Location = New System.Drawing.Point(129, 2)
        Me.a6.Name = "a6"
        Me.a6.ShowUpDown = True
        Me.a6.Size = New System.Drawing.Size(49, 20)
        Me.a6.TabIndex = 4
        Me.a6.Value = New Date(2016, 8, 18, 12, 0, 0, 0)
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel13.Controls.Add(Me.Label25)
        Me.Panel13.Controls.Add(Me.Label26)
        Me.Panel13.Controls.Add(Me.da66)
        Me.Panel13.Controls.Add(Me.a66)
        Me.Panel13.Enabled = False
        Me.Panel13.Location = New System.Drawing.Point(402, 14)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(183, 28)
        Me.Panel13.TabIndex = 32
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(97, 5)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(26, 13)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "alle:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(2, 5)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(34, 13)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "Dalle:"
        '
        'da66
        '
        Me.da66.CustomFormat = "HH:mm"
        Me.da66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.da66.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.da66.Location = New System.Drawing.Point(42, 2)
        Me.da66.Name = "da66"
        Me.da66.ShowUpDown = True
        Me.da66.Size = New System.Drawing.Size(49, 20)
        Me.da66.TabIndex = 3
        Me.da66.Value = New Date(2016, 8, 18, 8, 0, 0, 0)
        '
        'a66
        '
        Me.a66.CustomFormat = "HH:mm"
        Me.a66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a66.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.a66.Location = New System.Drawing.Point(129, 2)
        Me.a66.Name = "a66"
        Me.a66.ShowUpDown = True
        Me.a66.Size = New System.Drawing.Size(49, 20)
        Me.a66.TabIndex = 4
        Me.a66.Value = New Date(2016, 8, 18, 12, 0, 0, 0)
        '
        'Rip6
        '
        Me.Rip6.AutoSize = True
        Me.Rip6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Rip6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rip6.ForeColor = System.Drawing.Color.DarkGreen
        Me.Rip6.Location = New System.Drawing.Point(595, 19)
        Me.Rip6.Name = "Rip6"
        Me.Rip6.Size = New System.Drawing.Size(58, 17)
        Me.Rip6.TabIndex = 2
        Me.Rip6.Text = "Riposo"
        Me.Rip6.UseVisualStyleBackColor = False
        '
        'PartTime6Radio
        '
        Me.PartTime6Radio.AutoSize = True
        Me.PartTime6Radio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartTime6Radio.ForeColor = System.Drawing.Color.DarkMagenta
        Me.PartTime6Radio.Location = New System.Drawing.Point(75, 19)
        Me.PartTime6Radio.Name = "PartTime6Radio"
        Me.PartTime6Radio.Size = New System.Drawing.Size(66, 17)
        Me.PartTime6Radio.TabIndex = 1
        Me.PartTime6Radio.Text = "Part-time"
        Me.PartTime6Radio.UseVisualStyleBackColor = True
        '
        'Full6
        '
        Me.Full6.AutoSize = True
        Me.Full6.Checked = True
        Me.Full6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Full6.ForeColor = System.Drawing.Color.DarkRed
        Me.Full6.Location = New System.Drawing.Point(6, 19)
        Me.Full6.Name = "Full6"
        Me.Full6.Size = New System.Drawing.Size(63, 17)
        Me.Full6.TabIndex = 0
        Me.Full6.TabStop = True
        Me.Full6.Text = "Full-time"
        Me.Full6.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Controls.Add(Me.CheckBox7)
        Me.GroupBox8.Controls.Add(Me.Panel14)
        Me.GroupBox8.Controls.Add(Me.Panel7)
        Me.GroupBox8.Controls.Add(Me.Rip7)
        Me.GroupBox8.Controls.Add(Me.PartTime7Radio)
        Me.GroupBox8.Controls.Add(Me.Full7)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(12, 388)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(659, 48)
        Me.GroupBox8.TabIndex = 29
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Domenica:"
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Enabled = False
        Me.CheckBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox7.Location = New System.Drawing.Point(336, 20)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(60, 17)
        Me.CheckBox7.TabIndex = 33
        Me.CheckBox7.Text = "Rientro"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel14.Controls.Add(Me.Label27)
        Me.Panel14.Controls.Add(Me.Label28)
        Me.Panel14.Controls.Add(Me.da77)
        Me.Panel14.Controls.Add(Me.a77)
        Me.Panel14.Enabled = False
        Me.Panel14.Location = New System.Drawing.Point(402, 14)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(183, 28)
        Me.Panel14.TabIndex = 32
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(97, 5)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(26, 13)
        Me.Label27.TabIndex = 6
        Me.Label27.Text = "alle:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(2, 5)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(34, 13)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "Dalle:"
        '
        'da77
        '
        Me.da77.CustomFormat = "HH:mm"
        Me.da77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.da77.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.da77.Location = New System.Drawing.Point(42, 2)
        Me.da77.Name = "da77"
        Me.da77.ShowUpDown = True
        Me.da77.Size = New System.Drawing.Size(49, 20)
        Me.da77.TabIndex = 3
        Me.da77.Value = New Date(2016, 8, 18, 8, 0, 0, 0)
        '
        'a77
        '
        Me.a77.CustomFormat = "HH:mm"
        Me.a77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a77.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.a77.Location = New System.Drawing.Point(129, 2)
        Me.a77.Name = "a77"
        Me.a77.ShowUpDown = True
        Me.a77.Size = New System.Drawing.Size(49, 20)
        Me.a77.TabIndex = 4
        Me.a77.Value = New Date(2016, 8, 18, 12, 0, 0, 0)
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.Label13)
        Me.Panel7.Controls.Add(Me.Label14)
        Me.Panel7.Controls.Add(Me.da7)
        Me.Panel7.Controls.Add(Me.a7)
        Me.Panel7.Enabled = False
        Me.Panel7.Location = New System.Drawing.Point(147, 14)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(183, 28)
        Me.Panel7.TabIndex = 23
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(97, 5)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "alle:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(2, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(34, 13)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Dalle:"
        '
        'da7
        '
        Me.da7.CustomFormat = "HH:mm"
        Me.da7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.da7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.da7.Location = New System.Drawing.Point(42, 2)
        Me.da7.Name = "da7"
        Me.da7.ShowUpDown = True
        Me.da7.Size = New System.Drawing.Size(49, 20)
        Me.da7.TabIndex = 3
        Me.da7.Value = New Date(2016, 8, 18, 8, 0, 0, 0)
        '
        'a7
        '
        Me.a7.CustomFormat = "HH:mm"
        Me.a7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.a7.Location = New System.Drawing.Point(129, 2)
        Me.a7.Name = "a7"
        Me.a7.ShowUpDown = True
        Me.a7.Size = New System.Drawing.Size(49, 20)
        Me.a7.TabIndex = 4
        Me.a7.Value = New Date(2016, 8, 18, 12, 0, 0, 0)
        '
        'Rip7
        '
        Me.Rip7.AutoSize = True
        Me.Rip7.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Rip7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rip7.ForeColor = System.Drawing.Color.DarkGreen
        Me.Rip7.Location = New System.Drawing.Point(595, 19)
        Me.Rip7.Name = "Rip7"
        Me.Rip7.Size = New System.Drawing.Size(58, 17)
        Me.Rip7.TabIndex = 2
        Me.Rip7.Text = "Riposo"
        Me.Rip7.UseVisualStyleBackColor = False
        '
        'PartTime7Radio
        '
        Me.PartTime7Radio.AutoSize = True
        Me.PartTime7Radio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartTime7Radio.ForeColor = System.Drawing.Color.DarkMagenta
        Me.PartTime7Radio.Location = New System.Drawing.Point(75, 19)
        Me.PartTime7Radio.Name = "PartTime7Radio"
        Me.PartTime7Radio.Size = New System.Drawing.Size(66, 17)
        Me.PartTime7Radio.TabIndex = 1
        Me.PartTime7Radio.Text = "Part-time"
        Me.PartTime7Radio.UseVisualStyleBackColor = True
        '
        'Full7
        '
        Me.Full7.AutoSize = True
        Me.Full7.Checked = True
        Me.Full7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Full7.ForeColor = System.Drawing.Color.DarkRed
        Me.Full7.Location = New System.Drawing.Point(6, 19)
        Me.Full7.Name = "Full7"
        Me.Full7.Size = New System.Drawing.Size(63, 17)
        Me.Full7.TabIndex = 0
        Me.Full7.TabStop = True
        Me.Full7.Text = "Full-time"
        Me.Full7.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.Controls.Add(Me.Button2)
        Me.GroupBox9.Controls.Add(Me.DataGridView1)
        Me.GroupBox9.Controls.Add(Me.Label30)
        Me.GroupBox9.Location = New System.Drawing.Point(12, 442)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(659, 223)
        Me.GroupBox9.TabIndex = 32
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Variazione una tantum del turno"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.Color.SteelBlue
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Image = My.Resources.Resources.plus
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(539, 16)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(114, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Aggiungi"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(6, 47)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(647, 170)
        Me.DataGridView1.TabIndex = 1
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(6, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(505, 28)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "In questa sezione è possibile indicare date nella quali ci saranno delle variazion" &
    "e rispetto al turno base. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Per le pause di servizio invece si consiglia d" &
    "i usare l'apposito modulo"
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AnnullaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.AnnullaButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnnullaButton.ForeColor = System.Drawing.Color.White
        Me.AnnullaButton.Image = CType(resources.GetObject("AnnullaButton.Image"), System.Drawing.Image)
        Me.AnnullaButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AnnullaButton.Location = New System.Drawing.Point(12, 6)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(120, 23)
        Me.AnnullaButton.TabIndex = 21
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'saveButton
        '
        Me.saveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.saveButton.BackColor = System.Drawing.Color.SteelBlue
        Me.saveButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveButton.ForeColor = System.Drawing.Color.White
        Me.saveButton.Image = CType(resources.GetObject("saveButton.Image"), System.Drawing.Image)
        Me.saveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.saveButton.Location = New System.Drawing.Point(549, 671)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(120, 23)
        Me.saveButton.TabIndex = 20
        Me.saveButton.Text = "Salva"
        Me.saveButton.UseVisualStyleBackColor = False
        '
        'presenzeButton
        '
        Me.presenzeButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.presenzeButton.BackColor = System.Drawing.Color.SteelBlue
        Me.presenzeButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.presenzeButton.ForeColor = System.Drawing.Color.White
        Me.presenzeButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.presenzeButton.Location = New System.Drawing.Point(3, 3)
        Me.presenzeButton.Name = "presenzeButton"
        Me.presenzeButton.Size = New System.Drawing.Size(124, 23)
        Me.presenzeButton.TabIndex = 33
        Me.presenzeButton.Text = "Stampa presenze"
        Me.presenzeButton.UseVisualStyleBackColor = False
        '
        'stampaturniButton
        '
        Me.stampaturniButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.stampaturniButton.BackColor = System.Drawing.Color.SteelBlue
        Me.stampaturniButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stampaturniButton.ForeColor = System.Drawing.Color.White
        Me.stampaturniButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stampaturniButton.Location = New System.Drawing.Point(133, 3)
        Me.stampaturniButton.Name = "stampaturniButton"
        Me.stampaturniButton.Size = New System.Drawing.Size(124, 23)
        Me.stampaturniButton.TabIndex = 34
        Me.stampaturniButton.Text = "Stampa turni"
        Me.stampaturniButton.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.timbratureTabPage)
        Me.TabControl1.Controls.Add(Me.turniTabPage)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(723, 726)
        Me.TabControl1.TabIndex = 35
        '
        'timbratureTabPage
        '
        Me.timbratureTabPage.BackColor = System.Drawing.Color.LightSteelBlue
        Me.timbratureTabPage.Controls.Add(Me.reportButton)
        Me.timbratureTabPage.Controls.Add(Me.settingsButton)
        Me.timbratureTabPage.Controls.Add(Me.visTimbratureGroupBox)
        Me.timbratureTabPage.Controls.Add(Me.timbraturaGroupBox)
        Me.timbratureTabPage.Location = New System.Drawing.Point(4, 22)
        Me.timbratureTabPage.Name = "timbratureTabPage"
        Me.timbratureTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.timbratureTabPage.Size = New System.Drawing.Size(715, 700)
        Me.timbratureTabPage.TabIndex = 0
        Me.timbratureTabPage.Text = "Timbrature"
        '
        'reportButton
        '
        Me.reportButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.reportButton.BackColor = System.Drawing.Color.SteelBlue
        Me.reportButton.ForeColor = System.Drawing.Color.White
        Me.reportButton.Image = My.Resources.Resources.printer
        Me.reportButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.reportButton.Location = New System.Drawing.Point(522, 670)
        Me.reportButton.Name = "reportButton"
        Me.reportButton.Size = New System.Drawing.Size(185, 23)
        Me.reportButton.TabIndex = 4
        Me.reportButton.Text = "Esporta report timbrature"
        Me.reportButton.UseVisualStyleBackColor = False
        Me.reportButton.Visible = False
        '
        'settingsButton
        '
        Me.settingsButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.settingsButton.BackColor = System.Drawing.Color.SteelBlue
        Me.settingsButton.ForeColor = System.Drawing.Color.White
        Me.settingsButton.Image = My.Resources.Resources.System
        Me.settingsButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.settingsButton.Location = New System.Drawing.Point(8, 670)
        Me.settingsButton.Name = "settingsButton"
        Me.settingsButton.Size = New System.Drawing.Size(185, 23)
        Me.settingsButton.TabIndex = 3
        Me.settingsButton.Text = "Impostazioni"
        Me.settingsButton.UseVisualStyleBackColor = False
        '
        'visTimbratureGroupBox
        '
        Me.visTimbratureGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.visTimbratureGroupBox.Controls.Add(Me.dataRifGroupBox)
        Me.visTimbratureGroupBox.Controls.Add(Me.timbratureDataGridView)
        Me.visTimbratureGroupBox.Location = New System.Drawing.Point(8, 99)
        Me.visTimbratureGroupBox.Name = "visTimbratureGroupBox"
        Me.visTimbratureGroupBox.Size = New System.Drawing.Size(699, 565)
        Me.visTimbratureGroupBox.TabIndex = 2
        Me.visTimbratureGroupBox.TabStop = False
        Me.visTimbratureGroupBox.Text = "Visualizza timbrature:"
        '
        'dataRifGroupBox
        '
        Me.dataRifGroupBox.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.dataRifGroupBox.Controls.Add(Me.timbratureDateTimePicker)
        Me.dataRifGroupBox.Location = New System.Drawing.Point(243, 19)
        Me.dataRifGroupBox.Name = "dataRifGroupBox"
        Me.dataRifGroupBox.Size = New System.Drawing.Size(213, 47)
        Me.dataRifGroupBox.TabIndex = 5
        Me.dataRifGroupBox.TabStop = False
        Me.dataRifGroupBox.Text = "Filtro ricerca per data:"
        '
        'timbratureDateTimePicker
        '
        Me.timbratureDateTimePicker.Location = New System.Drawing.Point(6, 19)
        Me.timbratureDateTimePicker.Name = "timbratureDateTimePicker"
        Me.timbratureDateTimePicker.Size = New System.Drawing.Size(200, 20)
        Me.timbratureDateTimePicker.TabIndex = 3
        '
        'timbratureDataGridView
        '
        Me.timbratureDataGridView.AllowUserToAddRows = False
        Me.timbratureDataGridView.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.timbratureDataGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.timbratureDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.timbratureDataGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.timbratureDataGridView.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.timbratureDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.timbratureDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Operatore, Me.Ingresso, Me.Uscita, Me.Anticipo, Me.Ore, Me.edit, Me.elimina})
        Me.timbratureDataGridView.Location = New System.Drawing.Point(6, 74)
        Me.timbratureDataGridView.Name = "timbratureDataGridView"
        Me.timbratureDataGridView.ReadOnly = True
        Me.timbratureDataGridView.RowHeadersVisible = False
        Me.timbratureDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.timbratureDataGridView.Size = New System.Drawing.Size(687, 485)
        Me.timbratureDataGridView.TabIndex = 0
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'Operatore
        '
        Me.Operatore.DataPropertyName = "Operatore"
        Me.Operatore.HeaderText = "Operatore"
        Me.Operatore.Name = "Operatore"
        Me.Operatore.ReadOnly = True
        '
        'Ingresso
        '
        Me.Ingresso.DataPropertyName = "StartTime"
        DataGridViewCellStyle2.Format = "t"
        DataGridViewCellStyle2.NullValue = "NON PRESENTE"
        Me.Ingresso.DefaultCellStyle = DataGridViewCellStyle2
        Me.Ingresso.HeaderText = "Ingresso"
        Me.Ingresso.Name = "Ingresso"
        Me.Ingresso.ReadOnly = True
        '
        'Uscita
        '
        Me.Uscita.DataPropertyName = "EndTime"
        DataGridViewCellStyle3.Format = "t"
        DataGridViewCellStyle3.NullValue = "NON PRESENTE"
        Me.Uscita.DefaultCellStyle = DataGridViewCellStyle3
        Me.Uscita.HeaderText = "Uscita"
        Me.Uscita.Name = "Uscita"
        Me.Uscita.ReadOnly = True
        '
        'Anticipo
        '
        Me.Anticipo.DataPropertyName = "DelayString"
        Me.Anticipo.HeaderText = "Anticipo timbratura"
        Me.Anticipo.Name = "Anticipo"
        Me.Anticipo.ReadOnly = True
        '
        'Ore
        '
        Me.Ore.DataPropertyName = "SpanString"
        Me.Ore.FillWeight = 75.0!
        Me.Ore.HeaderText = "Ore (hh:mm)"
        Me.Ore.Name = "Ore"
        Me.Ore.ReadOnly = True
        '
        'edit
        '
        Me.edit.FillWeight = 60.0!
        Me.edit.HeaderText = ""
        Me.edit.Name = "edit"
        Me.edit.ReadOnly = True
        Me.edit.Text = "Modifica"
        Me.edit.UseColumnTextForButtonValue = True
        Me.edit.Visible = False
        '
        'elimina
        '
        Me.elimina.FillWeight = 60.0!
        Me.elimina.HeaderText = ""
        Me.elimina.Name = "elimina"
        Me.elimina.ReadOnly = True
        Me.elimina.Text = "Elimina"
        Me.elimina.UseColumnTextForButtonValue = True
        Me.elimina.Visible = False
        '
        'timbraturaGroupBox
        '
        Me.timbraturaGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.timbraturaGroupBox.Controls.Add(Me.Label29)
        Me.timbraturaGroupBox.Controls.Add(Me.timbraButton)
        Me.timbraturaGroupBox.Controls.Add(Me.pinTextBox)
        Me.timbraturaGroupBox.Location = New System.Drawing.Point(8, 6)
        Me.timbraturaGroupBox.Name = "timbraturaGroupBox"
        Me.timbraturaGroupBox.Size = New System.Drawing.Size(699, 87)
        Me.timbraturaGroupBox.TabIndex = 0
        Me.timbraturaGroupBox.TabStop = False
        Me.timbraturaGroupBox.Text = "Nuova timbratura:"
        '
        'Label29
        '
        Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(227, 41)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(32, 13)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "PIN:"
        '
        'timbraButton
        '
        Me.timbraButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.timbraButton.BackColor = System.Drawing.Color.SteelBlue
        Me.timbraButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timbraButton.ForeColor = System.Drawing.Color.White
        Me.timbraButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.timbraButton.Location = New System.Drawing.Point(371, 29)
        Me.timbraButton.Name = "timbraButton"
        Me.timbraButton.Size = New System.Drawing.Size(100, 38)
        Me.timbraButton.TabIndex = 1
        Me.timbraButton.Text = "TIMBRA"
        Me.timbraButton.UseVisualStyleBackColor = False
        '
        'pinTextBox
        '
        Me.pinTextBox.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pinTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pinTextBox.Location = New System.Drawing.Point(265, 29)
        Me.pinTextBox.MaxLength = 3
        Me.pinTextBox.Name = "pinTextBox"
        Me.pinTextBox.Size = New System.Drawing.Size(100, 38)
        Me.pinTextBox.TabIndex = 0
        Me.pinTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.pinTextBox.UseSystemPasswordChar = True
        '
        'turniTabPage
        '
        Me.turniTabPage.BackColor = System.Drawing.Color.LightSteelBlue
        Me.turniTabPage.Controls.Add(Me.FlowLayoutPanel1)
        Me.turniTabPage.Controls.Add(Me.saveButton)
        Me.turniTabPage.Controls.Add(Me.GroupBox1)
        Me.turniTabPage.Controls.Add(Me.GroupBox2)
        Me.turniTabPage.Controls.Add(Me.GroupBox3)
        Me.turniTabPage.Controls.Add(Me.GroupBox4)
        Me.turniTabPage.Controls.Add(Me.GroupBox5)
        Me.turniTabPage.Controls.Add(Me.GroupBox6)
        Me.turniTabPage.Controls.Add(Me.GroupBox7)
        Me.turniTabPage.Controls.Add(Me.GroupBox8)
        Me.turniTabPage.Controls.Add(Me.GroupBox9)
        Me.turniTabPage.Location = New System.Drawing.Point(4, 22)
        Me.turniTabPage.Name = "turniTabPage"
        Me.turniTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.turniTabPage.Size = New System.Drawing.Size(715, 700)
        Me.turniTabPage.TabIndex = 1
        Me.turniTabPage.Text = "Turni"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.presenzeButton)
        Me.FlowLayoutPanel1.Controls.Add(Me.stampaturniButton)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(12, 669)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(272, 28)
        Me.FlowLayoutPanel1.TabIndex = 35
        '
        'bottomPanel
        '
        Me.bottomPanel.Controls.Add(Me.AnnullaButton)
        Me.bottomPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.bottomPanel.Location = New System.Drawing.Point(0, 726)
        Me.bottomPanel.Name = "bottomPanel"
        Me.bottomPanel.Size = New System.Drawing.Size(723, 35)
        Me.bottomPanel.TabIndex = 36
        '
        'GestioneTurni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(723, 761)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.bottomPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "GestioneTurni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione timbrature e turni"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.timbratureTabPage.ResumeLayout(False)
        Me.visTimbratureGroupBox.ResumeLayout(False)
        Me.dataRifGroupBox.ResumeLayout(False)
        CType(Me.timbratureDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.timbraturaGroupBox.ResumeLayout(False)
        Me.timbraturaGroupBox.PerformLayout()
        Me.turniTabPage.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.bottomPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
