Partial Class Movimenti
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Movimenti))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.exportDetailsButton = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ImportazioneLabel = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.BluExportBtn = New System.Windows.Forms.Button()
        Me.BtnExport = New System.Windows.Forms.Button()
        Me.StampaButton = New System.Windows.Forms.Button()
        Me.DataGrid1 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.resetFilterButton = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.FiltriButton = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.minMaxGroupBox = New System.Windows.Forms.GroupBox()
        Me.maxTextBox = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.minTextBox = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nFattGroupBox = New System.Windows.Forms.GroupBox()
        Me.nRicMaxTextBox = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nRicMinTextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AggiungiIncassoButton = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DESCRadioButton = New System.Windows.Forms.RadioButton()
        Me.ASCRadioButton3 = New System.Windows.Forms.RadioButton()
        Me.SaldiLabel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nRigheLabel = New System.Windows.Forms.Label()
        Me.costiaddGroupBox = New System.Windows.Forms.GroupBox()
        Me.bancaCheckBox = New System.Windows.Forms.CheckBox()
        Me.cassacheck = New System.Windows.Forms.CheckBox()
        Me.descrizioneText = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pianocontiText = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Service1 = New IxneTo.CalvoDor.Service()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.minMaxGroupBox.SuspendLayout()
        Me.nFattGroupBox.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.costiaddGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.exportDetailsButton)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.ImportazioneLabel)
        Me.GroupBox1.Controls.Add(Me.ProgressBar1)
        Me.GroupBox1.Controls.Add(Me.BluExportBtn)
        Me.GroupBox1.Controls.Add(Me.BtnExport)
        Me.GroupBox1.Controls.Add(Me.StampaButton)
        Me.GroupBox1.Controls.Add(Me.DataGrid1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 274)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(696, 274)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'exportDetailsButton
        '
        Me.exportDetailsButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.exportDetailsButton.Location = New System.Drawing.Point(202, 244)
        Me.exportDetailsButton.Name = "exportDetailsButton"
        Me.exportDetailsButton.Size = New System.Drawing.Size(120, 23)
        Me.exportDetailsButton.TabIndex = 9
        Me.exportDetailsButton.Text = "Esportazione linee"
        Me.exportDetailsButton.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(6, 244)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(150, 23)
        Me.Button4.TabIndex = 8
        Me.Button4.Text = "Impostazioni Prima nota"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'ImportazioneLabel
        '
        Me.ImportazioneLabel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ImportazioneLabel.AutoSize = True
        Me.ImportazioneLabel.Location = New System.Drawing.Point(265, 136)
        Me.ImportazioneLabel.Name = "ImportazioneLabel"
        Me.ImportazioneLabel.Size = New System.Drawing.Size(166, 13)
        Me.ImportazioneLabel.TabIndex = 7
        Me.ImportazioneLabel.Text = "Importazione movimenti in corso..."
        Me.ImportazioneLabel.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ProgressBar1.Location = New System.Drawing.Point(298, 110)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(100, 23)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 6
        Me.ProgressBar1.Visible = False
        '
        'BluExportBtn
        '
        Me.BluExportBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BluExportBtn.Location = New System.Drawing.Point(328, 244)
        Me.BluExportBtn.Name = "BluExportBtn"
        Me.BluExportBtn.Size = New System.Drawing.Size(130, 23)
        Me.BluExportBtn.TabIndex = 5
        Me.BluExportBtn.Text = "Esportazione parziale"
        Me.BluExportBtn.UseVisualStyleBackColor = True
        '
        'BtnExport
        '
        Me.BtnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnExport.Location = New System.Drawing.Point(464, 244)
        Me.BtnExport.Name = "BtnExport"
        Me.BtnExport.Size = New System.Drawing.Size(150, 23)
        Me.BtnExport.TabIndex = 4
        Me.BtnExport.Text = "Esportazione excel integrale"
        Me.BtnExport.UseVisualStyleBackColor = True
        '
        'StampaButton
        '
        Me.StampaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StampaButton.Location = New System.Drawing.Point(620, 244)
        Me.StampaButton.Name = "StampaButton"
        Me.StampaButton.Size = New System.Drawing.Size(70, 23)
        Me.StampaButton.TabIndex = 3
        Me.StampaButton.Text = "Stampa"
        Me.StampaButton.UseVisualStyleBackColor = True
        '
        'DataGrid1
        '
        Me.DataGrid1.AllowUserToAddRows = False
        Me.DataGrid1.AllowUserToDeleteRows = False
        Me.DataGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGrid1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGrid1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGrid1.Location = New System.Drawing.Point(3, 16)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.RowHeadersVisible = False
        Me.DataGrid1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGrid1.Size = New System.Drawing.Size(690, 220)
        Me.DataGrid1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Button1.Location = New System.Drawing.Point(3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(165, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Aggiungi ricavo"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Button2.Location = New System.Drawing.Point(174, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(165, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Aggiungi costo"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Button3.Location = New System.Drawing.Point(345, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(165, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Aggiungi movimenti finanziari"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.resetFilterButton)
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Controls.Add(Me.FiltriButton)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.minMaxGroupBox)
        Me.GroupBox2.Controls.Add(Me.nFattGroupBox)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 61)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(696, 121)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Filtra:"
        '
        'resetFilterButton
        '
        Me.resetFilterButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.resetFilterButton.Image = My.Resources.Resources._1499191721_refresh22
        Me.resetFilterButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.resetFilterButton.Location = New System.Drawing.Point(569, 55)
        Me.resetFilterButton.Name = "resetFilterButton"
        Me.resetFilterButton.Size = New System.Drawing.Size(111, 23)
        Me.resetFilterButton.TabIndex = 12
        Me.resetFilterButton.Text = "Reset filtri"
        Me.resetFilterButton.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Seleziona...", "Visualizza i movimenti di tratt. e prodotti saldati con carta di credito e bancomat (gest. inc.)", "Visualizza i movimenti di tratt. e prodotti saldati per cassa (gest. inc.)", "Visualizza tutti i movimenti saldati (gest. inc.)", "Visualizza Costi inseriti nella Prima Nota", "Visualizza tutti i movimenti (Gest. inc + Prima Nota) saldati per cassa", "Visualizza tutti i movimenti (Gest. inc + Prima Nota) saldati per Banca e Carta di Credito", "Visualizza tutti i girofondi prima nota", "Visualizza tutti i ricavi inseriti nella Prima Nota", "Visualizza tutti i movimenti saldati con bonifico"})
        Me.ComboBox1.Location = New System.Drawing.Point(6, 92)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(684, 21)
        Me.ComboBox1.TabIndex = 6
        '
        'FiltriButton
        '
        Me.FiltriButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.FiltriButton.Image = My.Resources.Resources.lente2
        Me.FiltriButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FiltriButton.Location = New System.Drawing.Point(452, 55)
        Me.FiltriButton.Name = "FiltriButton"
        Me.FiltriButton.Size = New System.Drawing.Size(111, 23)
        Me.FiltriButton.TabIndex = 6
        Me.FiltriButton.Text = "Applica filtri"
        Me.FiltriButton.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(351, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(139, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Per n° ricevuta\fattura:"
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 62)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(118, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Importo versato (€):"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Intervallo:"
        '
        'minMaxGroupBox
        '
        Me.minMaxGroupBox.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.minMaxGroupBox.Controls.Add(Me.maxTextBox)
        Me.minMaxGroupBox.Controls.Add(Me.Label10)
        Me.minMaxGroupBox.Controls.Add(Me.minTextBox)
        Me.minMaxGroupBox.Controls.Add(Me.Label9)
        Me.minMaxGroupBox.Location = New System.Drawing.Point(128, 47)
        Me.minMaxGroupBox.Name = "minMaxGroupBox"
        Me.minMaxGroupBox.Size = New System.Drawing.Size(185, 38)
        Me.minMaxGroupBox.TabIndex = 9
        Me.minMaxGroupBox.TabStop = False
        '
        'maxTextBox
        '
        Me.maxTextBox.Location = New System.Drawing.Point(132, 10)
        Me.maxTextBox.Name = "maxTextBox"
        Me.maxTextBox.Size = New System.Drawing.Size(47, 20)
        Me.maxTextBox.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(96, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Max.:"
        '
        'minTextBox
        '
        Me.minTextBox.Location = New System.Drawing.Point(43, 11)
        Me.minTextBox.Name = "minTextBox"
        Me.minTextBox.Size = New System.Drawing.Size(47, 20)
        Me.minTextBox.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Min.:"
        '
        'nFattGroupBox
        '
        Me.nFattGroupBox.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.nFattGroupBox.Controls.Add(Me.nRicMaxTextBox)
        Me.nFattGroupBox.Controls.Add(Me.Label7)
        Me.nFattGroupBox.Controls.Add(Me.nRicMinTextBox)
        Me.nFattGroupBox.Location = New System.Drawing.Point(494, 8)
        Me.nFattGroupBox.Name = "nFattGroupBox"
        Me.nFattGroupBox.Size = New System.Drawing.Size(111, 39)
        Me.nFattGroupBox.TabIndex = 6
        Me.nFattGroupBox.TabStop = False
        '
        'nRicMaxTextBox
        '
        Me.nRicMaxTextBox.Location = New System.Drawing.Point(65, 13)
        Me.nRicMaxTextBox.Name = "nRicMaxTextBox"
        Me.nRicMaxTextBox.Size = New System.Drawing.Size(38, 20)
        Me.nRicMaxTextBox.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(49, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(10, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "-"
        '
        'nRicMinTextBox
        '
        Me.nRicMinTextBox.Location = New System.Drawing.Point(6, 13)
        Me.nRicMinTextBox.Name = "nRicMinTextBox"
        Me.nRicMinTextBox.Size = New System.Drawing.Size(38, 20)
        Me.nRicMinTextBox.TabIndex = 5
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox3.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox3.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(74, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(271, 39)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Checked = False
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(165, 12)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.ShowCheckBox = True
        Me.DateTimePicker2.Size = New System.Drawing.Size(99, 20)
        Me.DateTimePicker2.TabIndex = 3
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Checked = False
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(36, 13)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.ShowCheckBox = True
        Me.DateTimePicker1.Size = New System.Drawing.Size(101, 20)
        Me.DateTimePicker1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(143, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "a:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Da:"
        '
        'AggiungiIncassoButton
        '
        Me.AggiungiIncassoButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.AggiungiIncassoButton.Location = New System.Drawing.Point(516, 4)
        Me.AggiungiIncassoButton.Name = "AggiungiIncassoButton"
        Me.AggiungiIncassoButton.Size = New System.Drawing.Size(165, 23)
        Me.AggiungiIncassoButton.TabIndex = 4
        Me.AggiungiIncassoButton.Text = "Registrazione incasso"
        Me.AggiungiIncassoButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.AggiungiIncassoButton)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Location = New System.Drawing.Point(6, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(684, 29)
        Me.Panel1.TabIndex = 1
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Panel1)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 7)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(696, 48)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Aggiunta operazioni contabili:"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.DESCRadioButton)
        Me.GroupBox5.Controls.Add(Me.ASCRadioButton3)
        Me.GroupBox5.Location = New System.Drawing.Point(218, 219)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(310, 57)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Ordinamento:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(296, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "L'impostazione di ordinamento se cambiata verrà memorizzata"
        '
        'DESCRadioButton
        '
        Me.DESCRadioButton.AutoSize = True
        Me.DESCRadioButton.Checked = True
        Me.DESCRadioButton.Location = New System.Drawing.Point(157, 16)
        Me.DESCRadioButton.Name = "DESCRadioButton"
        Me.DESCRadioButton.Size = New System.Drawing.Size(85, 17)
        Me.DESCRadioButton.TabIndex = 0
        Me.DESCRadioButton.TabStop = True
        Me.DESCRadioButton.Text = "Discendente"
        Me.DESCRadioButton.UseVisualStyleBackColor = True
        '
        'ASCRadioButton3
        '
        Me.ASCRadioButton3.AutoSize = True
        Me.ASCRadioButton3.Location = New System.Drawing.Point(69, 16)
        Me.ASCRadioButton3.Name = "ASCRadioButton3"
        Me.ASCRadioButton3.Size = New System.Drawing.Size(82, 17)
        Me.ASCRadioButton3.TabIndex = 0
        Me.ASCRadioButton3.Text = "Ascendente"
        Me.ASCRadioButton3.UseVisualStyleBackColor = True
        '
        'SaldiLabel
        '
        Me.SaldiLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaldiLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaldiLabel.Location = New System.Drawing.Point(534, 219)
        Me.SaldiLabel.Name = "SaldiLabel"
        Me.SaldiLabel.Size = New System.Drawing.Size(174, 53)
        Me.SaldiLabel.TabIndex = 9
        Me.SaldiLabel.Text = "Saldo cassa:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Saldo banca:"
        Me.SaldiLabel.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 221)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 42)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "C = Cassa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "B = Banca, carta di credito"
        '
        'nRigheLabel
        '
        Me.nRigheLabel.AutoSize = True
        Me.nRigheLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nRigheLabel.Location = New System.Drawing.Point(15, 263)
        Me.nRigheLabel.Name = "nRigheLabel"
        Me.nRigheLabel.Size = New System.Drawing.Size(103, 13)
        Me.nRigheLabel.TabIndex = 11
        Me.nRigheLabel.Text = "n° righe visualizzate:"
        '
        'costiaddGroupBox
        '
        Me.costiaddGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.costiaddGroupBox.Controls.Add(Me.bancaCheckBox)
        Me.costiaddGroupBox.Controls.Add(Me.cassacheck)
        Me.costiaddGroupBox.Controls.Add(Me.descrizioneText)
        Me.costiaddGroupBox.Controls.Add(Me.Label6)
        Me.costiaddGroupBox.Controls.Add(Me.pianocontiText)
        Me.costiaddGroupBox.Controls.Add(Me.Label5)
        Me.costiaddGroupBox.Location = New System.Drawing.Point(12, 180)
        Me.costiaddGroupBox.Name = "costiaddGroupBox"
        Me.costiaddGroupBox.Size = New System.Drawing.Size(696, 38)
        Me.costiaddGroupBox.TabIndex = 12
        Me.costiaddGroupBox.TabStop = False
        Me.costiaddGroupBox.Visible = False
        '
        'bancaCheckBox
        '
        Me.bancaCheckBox.AutoSize = True
        Me.bancaCheckBox.Checked = True
        Me.bancaCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.bancaCheckBox.Location = New System.Drawing.Point(531, 15)
        Me.bancaCheckBox.Name = "bancaCheckBox"
        Me.bancaCheckBox.Size = New System.Drawing.Size(57, 17)
        Me.bancaCheckBox.TabIndex = 5
        Me.bancaCheckBox.Text = "Banca"
        Me.bancaCheckBox.UseVisualStyleBackColor = True
        '
        'cassacheck
        '
        Me.cassacheck.AutoSize = True
        Me.cassacheck.Checked = True
        Me.cassacheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cassacheck.Location = New System.Drawing.Point(470, 14)
        Me.cassacheck.Name = "cassacheck"
        Me.cassacheck.Size = New System.Drawing.Size(55, 17)
        Me.cassacheck.TabIndex = 4
        Me.cassacheck.Text = "Cassa"
        Me.cassacheck.UseVisualStyleBackColor = True
        '
        'descrizioneText
        '
        Me.descrizioneText.Location = New System.Drawing.Point(325, 12)
        Me.descrizioneText.Name = "descrizioneText"
        Me.descrizioneText.Size = New System.Drawing.Size(128, 20)
        Me.descrizioneText.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(256, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Descrizione:"
        '
        'pianocontiText
        '
        Me.pianocontiText.Location = New System.Drawing.Point(122, 12)
        Me.pianocontiText.Name = "pianocontiText"
        Me.pianocontiText.Size = New System.Drawing.Size(128, 20)
        Me.pianocontiText.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Nome piano dei conti:"
        '
        'Service1
        '
        Me.Service1.Credentials = Nothing
        Me.Service1.Url = "http://www.activation-service.example/AttivazioniPRINORO.asmx"
        Me.Service1.UseDefaultCredentials = False
        '
        'Movimenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(720, 560)
        Me.Controls.Add(Me.nRigheLabel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.SaldiLabel)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.costiaddGroupBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Movimenti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Movimenti"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.minMaxGroupBox.ResumeLayout(False)
        Me.minMaxGroupBox.PerformLayout()
        Me.nFattGroupBox.ResumeLayout(False)
        Me.nFattGroupBox.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.costiaddGroupBox.ResumeLayout(False)
        Me.costiaddGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
