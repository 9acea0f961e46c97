Partial Class NuovaFattura
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NuovaFattura))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FatturaText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.EuroLabel = New System.Windows.Forms.Label()
        Me.AccontoRadio = New System.Windows.Forms.RadioButton()
        Me.SaldatoRadio = New System.Windows.Forms.RadioButton()
        Me.AccontoText = New System.Windows.Forms.TextBox()
        Me.ClienteCombo = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RegalatoGroupBox = New System.Windows.Forms.GroupBox()
        Me.AddClButton = New System.Windows.Forms.Button()
        Me.NotificaRegaloCheck = New System.Windows.Forms.CheckBox()
        Me.RegalatoCombo = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.InserisciGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TelefonoText = New System.Windows.Forms.TextBox()
        Me.NomeText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CognomeText = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PresenteGroupBox = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.BorsellinoCheck = New System.Windows.Forms.CheckBox()
        Me.BorsellinoLabel = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.scontoWarLabel = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Cod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quantità = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.piu = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.meno = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prezzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrezzoTot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prod = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Promo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Trattamento = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SEL = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Ivato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.op = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.opbtn = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Clona = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DEL = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.totiva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.percivacol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idAcq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idApp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lock = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.idTr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idPr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.scontospec = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.scontomax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.opid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.assInc = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.prezzoListino = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.bolloPanel = New System.Windows.Forms.Panel()
        Me.idBolloTextBox = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.incentiviPanel = New System.Windows.Forms.Panel()
        Me.vendutodaComboBox = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.nRicevutaLabel = New System.Windows.Forms.Label()
        Me.nRicevutaText = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.FattCombo = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NoteText = New System.Windows.Forms.TextBox()
        Me.PagamentoCombo = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pagamentoPanel = New System.Windows.Forms.Panel()
        Me.TotaleText = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.StampaFiscaleCheck = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Grid1 = New SourceGrid.Grid()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.EuroText = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.CouponPanel = New System.Windows.Forms.Panel()
        Me.applyCouponButton = New System.Windows.Forms.Button()
        Me.CodiceText = New System.Windows.Forms.TextBox()
        Me.PrenotazioneButton = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.SalvaButton = New System.Windows.Forms.Button()
        Me.creaFattCheckBox = New System.Windows.Forms.CheckBox()
        Me.NonFiscaleCheckBox = New System.Windows.Forms.CheckBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.totalePanel = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.couponCheckBox = New System.Windows.Forms.CheckBox()
        Me.cfCheckBox = New System.Windows.Forms.CheckBox()
        Me.cassaAutomaticaCheckBox = New System.Windows.Forms.CheckBox()
        Me.testButton = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.RegalatoGroupBox.SuspendLayout()
        Me.InserisciGroupBox.SuspendLayout()
        Me.PresenteGroupBox.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.bolloPanel.SuspendLayout()
        Me.incentiviPanel.SuspendLayout()
        Me.pagamentoPanel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.CouponPanel.SuspendLayout()
        Me.totalePanel.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FatturaText
        '
        resources.ApplyResources(Me.FatturaText, "FatturaText")
        Me.FatturaText.Name = "FatturaText"
        Me.FatturaText.ReadOnly = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.DateTimePicker1, "DateTimePicker1")
        Me.DateTimePicker1.Name = "DateTimePicker1"
        '
        'EuroLabel
        '
        resources.ApplyResources(Me.EuroLabel, "EuroLabel")
        Me.EuroLabel.Name = "EuroLabel"
        '
        'AccontoRadio
        '
        resources.ApplyResources(Me.AccontoRadio, "AccontoRadio")
        Me.AccontoRadio.Name = "AccontoRadio"
        Me.AccontoRadio.TabStop = True
        Me.AccontoRadio.UseVisualStyleBackColor = True
        '
        'SaldatoRadio
        '
        resources.ApplyResources(Me.SaldatoRadio, "SaldatoRadio")
        Me.SaldatoRadio.Checked = True
        Me.SaldatoRadio.Name = "SaldatoRadio"
        Me.SaldatoRadio.TabStop = True
        Me.SaldatoRadio.UseVisualStyleBackColor = True
        '
        'AccontoText
        '
        resources.ApplyResources(Me.AccontoText, "AccontoText")
        Me.AccontoText.Name = "AccontoText"
        '
        'ClienteCombo
        '
        resources.ApplyResources(Me.ClienteCombo, "ClienteCombo")
        Me.ClienteCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ClienteCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ClienteCombo.FormattingEnabled = True
        Me.ClienteCombo.Name = "ClienteCombo"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.RegalatoGroupBox)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.RadioButton1)
        Me.Panel2.Controls.Add(Me.RadioButton2)
        Me.Panel2.Controls.Add(Me.InserisciGroupBox)
        Me.Panel2.Controls.Add(Me.PresenteGroupBox)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'RegalatoGroupBox
        '
        Me.RegalatoGroupBox.Controls.Add(Me.AddClButton)
        Me.RegalatoGroupBox.Controls.Add(Me.NotificaRegaloCheck)
        Me.RegalatoGroupBox.Controls.Add(Me.RegalatoCombo)
        Me.RegalatoGroupBox.Controls.Add(Me.Label20)
        resources.ApplyResources(Me.RegalatoGroupBox, "RegalatoGroupBox")
        Me.RegalatoGroupBox.Name = "RegalatoGroupBox"
        Me.RegalatoGroupBox.TabStop = False
        '
        'AddClButton
        '
        resources.ApplyResources(Me.AddClButton, "AddClButton")
        Me.AddClButton.Name = "AddClButton"
        Me.AddClButton.UseVisualStyleBackColor = True
        '
        'NotificaRegaloCheck
        '
        resources.ApplyResources(Me.NotificaRegaloCheck, "NotificaRegaloCheck")
        Me.NotificaRegaloCheck.Name = "NotificaRegaloCheck"
        Me.NotificaRegaloCheck.UseVisualStyleBackColor = True
        '
        'RegalatoCombo
        '
        resources.ApplyResources(Me.RegalatoCombo, "RegalatoCombo")
        Me.RegalatoCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.RegalatoCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.RegalatoCombo.FormattingEnabled = True
        Me.RegalatoCombo.Name = "RegalatoCombo"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Name = "Label19"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'RadioButton1
        '
        resources.ApplyResources(Me.RadioButton1, "RadioButton1")
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        resources.ApplyResources(Me.RadioButton2, "RadioButton2")
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'InserisciGroupBox
        '
        resources.ApplyResources(Me.InserisciGroupBox, "InserisciGroupBox")
        Me.InserisciGroupBox.Controls.Add(Me.Label5)
        Me.InserisciGroupBox.Controls.Add(Me.TelefonoText)
        Me.InserisciGroupBox.Controls.Add(Me.NomeText)
        Me.InserisciGroupBox.Controls.Add(Me.Label3)
        Me.InserisciGroupBox.Controls.Add(Me.CognomeText)
        Me.InserisciGroupBox.Controls.Add(Me.Label4)
        Me.InserisciGroupBox.Name = "InserisciGroupBox"
        Me.InserisciGroupBox.TabStop = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'TelefonoText
        '
        resources.ApplyResources(Me.TelefonoText, "TelefonoText")
        Me.TelefonoText.Name = "TelefonoText"
        '
        'NomeText
        '
        resources.ApplyResources(Me.NomeText, "NomeText")
        Me.NomeText.Name = "NomeText"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'CognomeText
        '
        resources.ApplyResources(Me.CognomeText, "CognomeText")
        Me.CognomeText.Name = "CognomeText"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'PresenteGroupBox
        '
        resources.ApplyResources(Me.PresenteGroupBox, "PresenteGroupBox")
        Me.PresenteGroupBox.Controls.Add(Me.Button2)
        Me.PresenteGroupBox.Controls.Add(Me.BorsellinoCheck)
        Me.PresenteGroupBox.Controls.Add(Me.BorsellinoLabel)
        Me.PresenteGroupBox.Controls.Add(Me.ClienteCombo)
        Me.PresenteGroupBox.Name = "PresenteGroupBox"
        Me.PresenteGroupBox.TabStop = False
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'BorsellinoCheck
        '
        resources.ApplyResources(Me.BorsellinoCheck, "BorsellinoCheck")
        Me.BorsellinoCheck.Checked = True
        Me.BorsellinoCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BorsellinoCheck.Name = "BorsellinoCheck"
        Me.BorsellinoCheck.UseVisualStyleBackColor = True
        '
        'BorsellinoLabel
        '
        resources.ApplyResources(Me.BorsellinoLabel, "BorsellinoLabel")
        Me.BorsellinoLabel.Name = "BorsellinoLabel"
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.scontoWarLabel)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.DataGridView1)
        Me.Panel3.Name = "Panel3"
        '
        'scontoWarLabel
        '
        resources.ApplyResources(Me.scontoWarLabel, "scontoWarLabel")
        Me.scontoWarLabel.ForeColor = System.Drawing.Color.Red
        Me.scontoWarLabel.Name = "scontoWarLabel"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cod, Me.Quantità, Me.piu, Me.meno, Me.Descrizione, Me.UM, Me.Prezzo, Me.Sconto, Me.PrezzoTot, Me.ID, Me.Prod, Me.Promo, Me.Trattamento, Me.SEL, Me.Ivato, Me.op, Me.opbtn, Me.Clona, Me.DEL, Me.totiva, Me.percivacol, Me.idAcq, Me.idApp, Me.Lock, Me.idTr, Me.idPr, Me.scontospec, Me.scontomax, Me.opid, Me.assInc, Me.prezzoListino})
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle1
        '
        'Cod
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Cod.DefaultCellStyle = DataGridViewCellStyle2
        Me.Cod.FillWeight = 12.0!
        resources.ApplyResources(Me.Cod, "Cod")
        Me.Cod.Name = "Cod"
        '
        'Quantità
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle3.NullValue = "1"
        Me.Quantità.DefaultCellStyle = DataGridViewCellStyle3
        Me.Quantità.FillWeight = 10.0!
        resources.ApplyResources(Me.Quantità, "Quantità")
        Me.Quantità.Name = "Quantità"
        '
        'piu
        '
        Me.piu.FillWeight = 5.0!
        resources.ApplyResources(Me.piu, "piu")
        Me.piu.Name = "piu"
        Me.piu.Text = "+"
        Me.piu.UseColumnTextForButtonValue = True
        '
        'meno
        '
        Me.meno.FillWeight = 5.0!
        resources.ApplyResources(Me.meno, "meno")
        Me.meno.Name = "meno"
        Me.meno.Text = "-"
        Me.meno.UseColumnTextForButtonValue = True
        '
        'Descrizione
        '
        Me.Descrizione.FillWeight = 55.0!
        resources.ApplyResources(Me.Descrizione, "Descrizione")
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Descrizione.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'UM
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UM.DefaultCellStyle = DataGridViewCellStyle4
        Me.UM.FillWeight = 15.0!
        resources.ApplyResources(Me.UM, "UM")
        Me.UM.Name = "UM"
        '
        'Prezzo
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.Format = "0.00"
        Me.Prezzo.DefaultCellStyle = DataGridViewCellStyle5
        Me.Prezzo.FillWeight = 15.0!
        resources.ApplyResources(Me.Prezzo, "Prezzo")
        Me.Prezzo.Name = "Prezzo"
        '
        'Sconto
        '
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle6.NullValue = "0"
        Me.Sconto.DefaultCellStyle = DataGridViewCellStyle6
        Me.Sconto.FillWeight = 12.0!
        resources.ApplyResources(Me.Sconto, "Sconto")
        Me.Sconto.Name = "Sconto"
        '
        'PrezzoTot
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.Format = "0.00"
        Me.PrezzoTot.DefaultCellStyle = DataGridViewCellStyle7
        Me.PrezzoTot.FillWeight = 20.0!
        resources.ApplyResources(Me.PrezzoTot, "PrezzoTot")
        Me.PrezzoTot.Name = "PrezzoTot"
        '
        'ID
        '
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        '
        'Prod
        '
        resources.ApplyResources(Me.Prod, "Prod")
        Me.Prod.Name = "Prod"
        '
        'Promo
        '
        resources.ApplyResources(Me.Promo, "Promo")
        Me.Promo.Name = "Promo"
        '
        'Trattamento
        '
        resources.ApplyResources(Me.Trattamento, "Trattamento")
        Me.Trattamento.Name = "Trattamento"
        '
        'SEL
        '
        Me.SEL.FillWeight = 15.0!
        resources.ApplyResources(Me.SEL, "SEL")
        Me.SEL.Name = "SEL"
        Me.SEL.Text = "Aggiungi"
        Me.SEL.UseColumnTextForButtonValue = True
        '
        'Ivato
        '
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Ivato.DefaultCellStyle = DataGridViewCellStyle8
        Me.Ivato.FillWeight = 25.0!
        resources.ApplyResources(Me.Ivato, "Ivato")
        Me.Ivato.Name = "Ivato"
        '
        'op
        '
        Me.op.FillWeight = 18.0!
        resources.ApplyResources(Me.op, "op")
        Me.op.Name = "op"
        '
        'opbtn
        '
        Me.opbtn.FillWeight = 12.0!
        resources.ApplyResources(Me.opbtn, "opbtn")
        Me.opbtn.Name = "opbtn"
        Me.opbtn.Text = "Sel. op."
        Me.opbtn.UseColumnTextForButtonValue = True
        '
        'Clona
        '
        Me.Clona.FillWeight = 5.0!
        resources.ApplyResources(Me.Clona, "Clona")
        Me.Clona.Name = "Clona"
        Me.Clona.Text = ""
        '
        'DEL
        '
        Me.DEL.FillWeight = 5.0!
        resources.ApplyResources(Me.DEL, "DEL")
        Me.DEL.Name = "DEL"
        Me.DEL.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'totiva
        '
        resources.ApplyResources(Me.totiva, "totiva")
        Me.totiva.Name = "totiva"
        '
        'percivacol
        '
        resources.ApplyResources(Me.percivacol, "percivacol")
        Me.percivacol.Name = "percivacol"
        '
        'idAcq
        '
        Me.idAcq.FillWeight = 25.0!
        resources.ApplyResources(Me.idAcq, "idAcq")
        Me.idAcq.Name = "idAcq"
        '
        'idApp
        '
        Me.idApp.FillWeight = 25.0!
        resources.ApplyResources(Me.idApp, "idApp")
        Me.idApp.Name = "idApp"
        '
        'Lock
        '
        resources.ApplyResources(Me.Lock, "Lock")
        Me.Lock.Name = "Lock"
        '
        'idTr
        '
        resources.ApplyResources(Me.idTr, "idTr")
        Me.idTr.Name = "idTr"
        '
        'idPr
        '
        resources.ApplyResources(Me.idPr, "idPr")
        Me.idPr.Name = "idPr"
        '
        'scontospec
        '
        resources.ApplyResources(Me.scontospec, "scontospec")
        Me.scontospec.Name = "scontospec"
        '
        'scontomax
        '
        resources.ApplyResources(Me.scontomax, "scontomax")
        Me.scontomax.Name = "scontomax"
        '
        'opid
        '
        resources.ApplyResources(Me.opid, "opid")
        Me.opid.Name = "opid"
        '
        'assInc
        '
        Me.assInc.FillWeight = 5.0!
        resources.ApplyResources(Me.assInc, "assInc")
        Me.assInc.Name = "assInc"
        '
        'prezzoListino
        '
        resources.ApplyResources(Me.prezzoListino, "prezzoListino")
        Me.prezzoListino.Name = "prezzoListino"
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.bolloPanel)
        Me.Panel4.Controls.Add(Me.incentiviPanel)
        Me.Panel4.Controls.Add(Me.DateTimePicker1)
        Me.Panel4.Controls.Add(Me.nRicevutaLabel)
        Me.Panel4.Controls.Add(Me.nRicevutaText)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.FatturaText)
        Me.Panel4.Controls.Add(Me.FattCombo)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.NoteText)
        Me.Panel4.Controls.Add(Me.PagamentoCombo)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Name = "Panel4"
        '
        'bolloPanel
        '
        Me.bolloPanel.Controls.Add(Me.idBolloTextBox)
        Me.bolloPanel.Controls.Add(Me.Label15)
        resources.ApplyResources(Me.bolloPanel, "bolloPanel")
        Me.bolloPanel.Name = "bolloPanel"
        '
        'idBolloTextBox
        '
        resources.ApplyResources(Me.idBolloTextBox, "idBolloTextBox")
        Me.idBolloTextBox.Name = "idBolloTextBox"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'incentiviPanel
        '
        Me.incentiviPanel.Controls.Add(Me.vendutodaComboBox)
        Me.incentiviPanel.Controls.Add(Me.Label21)
        resources.ApplyResources(Me.incentiviPanel, "incentiviPanel")
        Me.incentiviPanel.Name = "incentiviPanel"
        '
        'vendutodaComboBox
        '
        Me.vendutodaComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vendutodaComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.vendutodaComboBox, "vendutodaComboBox")
        Me.vendutodaComboBox.Name = "vendutodaComboBox"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'nRicevutaLabel
        '
        resources.ApplyResources(Me.nRicevutaLabel, "nRicevutaLabel")
        Me.nRicevutaLabel.Name = "nRicevutaLabel"
        '
        'nRicevutaText
        '
        resources.ApplyResources(Me.nRicevutaText, "nRicevutaText")
        Me.nRicevutaText.Name = "nRicevutaText"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Name = "Label8"
        '
        'FattCombo
        '
        resources.ApplyResources(Me.FattCombo, "FattCombo")
        Me.FattCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FattCombo.FormattingEnabled = True
        Me.FattCombo.Items.AddRange(New Object() {resources.GetString("FattCombo.Items"), resources.GetString("FattCombo.Items1")})
        Me.FattCombo.Name = "FattCombo"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'NoteText
        '
        resources.ApplyResources(Me.NoteText, "NoteText")
        Me.NoteText.Name = "NoteText"
        '
        'PagamentoCombo
        '
        resources.ApplyResources(Me.PagamentoCombo, "PagamentoCombo")
        Me.PagamentoCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PagamentoCombo.FormattingEnabled = True
        Me.PagamentoCombo.Items.AddRange(New Object() {resources.GetString("PagamentoCombo.Items"), resources.GetString("PagamentoCombo.Items1"), resources.GetString("PagamentoCombo.Items2")})
        Me.PagamentoCombo.Name = "PagamentoCombo"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'pagamentoPanel
        '
        resources.ApplyResources(Me.pagamentoPanel, "pagamentoPanel")
        Me.pagamentoPanel.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.pagamentoPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pagamentoPanel.Controls.Add(Me.EuroLabel)
        Me.pagamentoPanel.Controls.Add(Me.SaldatoRadio)
        Me.pagamentoPanel.Controls.Add(Me.AccontoRadio)
        Me.pagamentoPanel.Controls.Add(Me.AccontoText)
        Me.pagamentoPanel.Name = "pagamentoPanel"
        '
        'TotaleText
        '
        Me.TotaleText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TotaleText, "TotaleText")
        Me.TotaleText.Name = "TotaleText"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'StampaFiscaleCheck
        '
        resources.ApplyResources(Me.StampaFiscaleCheck, "StampaFiscaleCheck")
        Me.StampaFiscaleCheck.Name = "StampaFiscaleCheck"
        Me.StampaFiscaleCheck.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Grid1
        '
        resources.ApplyResources(Me.Grid1, "Grid1")
        Me.Grid1.EnableSort = False
        CType(Me.Grid1, SourceGrid.GridVirtual).FixedRows = 1
        Me.Grid1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Grid1.Name = "Grid1"
        Me.Grid1.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
        CType(Me.Grid1, SourceGrid.GridVirtual).SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.Grid1.TabStop = True
        CType(Me.Grid1, SourceGrid.GridVirtual).ToolTipText = ""
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Grid1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Firebrick
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'EuroText
        '
        Me.EuroText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.EuroText, "EuroText")
        Me.EuroText.Name = "EuroText"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'CouponPanel
        '
        resources.ApplyResources(Me.CouponPanel, "CouponPanel")
        Me.CouponPanel.Controls.Add(Me.applyCouponButton)
        Me.CouponPanel.Controls.Add(Me.CodiceText)
        Me.CouponPanel.Controls.Add(Me.Label18)
        Me.CouponPanel.Name = "CouponPanel"
        '
        'applyCouponButton
        '
        resources.ApplyResources(Me.applyCouponButton, "applyCouponButton")
        Me.applyCouponButton.Name = "applyCouponButton"
        Me.applyCouponButton.UseVisualStyleBackColor = True
        '
        'CodiceText
        '
        resources.ApplyResources(Me.CodiceText, "CodiceText")
        Me.CodiceText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CodiceText.Name = "CodiceText"
        '
        'PrenotazioneButton
        '
        resources.ApplyResources(Me.PrenotazioneButton, "PrenotazioneButton")
        Me.PrenotazioneButton.Name = "PrenotazioneButton"
        Me.PrenotazioneButton.UseVisualStyleBackColor = False
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'AnnullaButton
        '
        resources.ApplyResources(Me.AnnullaButton, "AnnullaButton")
        Me.AnnullaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.AnnullaButton.ForeColor = System.Drawing.Color.White
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'SalvaButton
        '
        resources.ApplyResources(Me.SalvaButton, "SalvaButton")
        Me.SalvaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.SalvaButton.ForeColor = System.Drawing.Color.White
        Me.SalvaButton.Name = "SalvaButton"
        Me.SalvaButton.UseVisualStyleBackColor = False
        '
        'creaFattCheckBox
        '
        resources.ApplyResources(Me.creaFattCheckBox, "creaFattCheckBox")
        Me.creaFattCheckBox.Name = "creaFattCheckBox"
        Me.creaFattCheckBox.UseVisualStyleBackColor = True
        '
        'NonFiscaleCheckBox
        '
        resources.ApplyResources(Me.NonFiscaleCheckBox, "NonFiscaleCheckBox")
        Me.NonFiscaleCheckBox.Name = "NonFiscaleCheckBox"
        Me.NonFiscaleCheckBox.UseVisualStyleBackColor = True
        '
        'totalePanel
        '
        resources.ApplyResources(Me.totalePanel, "totalePanel")
        Me.totalePanel.Controls.Add(Me.Label12)
        Me.totalePanel.Controls.Add(Me.TotaleText)
        Me.totalePanel.Controls.Add(Me.EuroText)
        Me.totalePanel.Controls.Add(Me.PrenotazioneButton)
        Me.totalePanel.Controls.Add(Me.Label11)
        Me.totalePanel.Controls.Add(Me.Label17)
        Me.totalePanel.Name = "totalePanel"
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Controls.Add(Me.creaFattCheckBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.StampaFiscaleCheck)
        Me.FlowLayoutPanel1.Controls.Add(Me.couponCheckBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.cfCheckBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.NonFiscaleCheckBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.cassaAutomaticaCheckBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckBox1)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'couponCheckBox
        '
        resources.ApplyResources(Me.couponCheckBox, "couponCheckBox")
        Me.couponCheckBox.Name = "couponCheckBox"
        Me.couponCheckBox.UseVisualStyleBackColor = True
        '
        'cfCheckBox
        '
        resources.ApplyResources(Me.cfCheckBox, "cfCheckBox")
        Me.cfCheckBox.Name = "cfCheckBox"
        Me.cfCheckBox.UseVisualStyleBackColor = True
        '
        'cassaAutomaticaCheckBox
        '
        resources.ApplyResources(Me.cassaAutomaticaCheckBox, "cassaAutomaticaCheckBox")
        Me.cassaAutomaticaCheckBox.Name = "cassaAutomaticaCheckBox"
        Me.cassaAutomaticaCheckBox.UseVisualStyleBackColor = True
        '
        'testButton
        '
        resources.ApplyResources(Me.testButton, "testButton")
        Me.testButton.Name = "testButton"
        Me.testButton.UseVisualStyleBackColor = True
        '
        'NuovaFattura
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Controls.Add(Me.pagamentoPanel)
        Me.Controls.Add(Me.totalePanel)
        Me.Controls.Add(Me.testButton)
        Me.Controls.Add(Me.CouponPanel)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.SalvaButton)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "NuovaFattura"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.RegalatoGroupBox.ResumeLayout(False)
        Me.RegalatoGroupBox.PerformLayout()
        Me.InserisciGroupBox.ResumeLayout(False)
        Me.InserisciGroupBox.PerformLayout()
        Me.PresenteGroupBox.ResumeLayout(False)
        Me.PresenteGroupBox.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.bolloPanel.ResumeLayout(False)
        Me.bolloPanel.PerformLayout()
        Me.incentiviPanel.ResumeLayout(False)
        Me.incentiviPanel.PerformLayout()
        Me.pagamentoPanel.ResumeLayout(False)
        Me.pagamentoPanel.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.CouponPanel.ResumeLayout(False)
        Me.CouponPanel.PerformLayout()
        Me.totalePanel.ResumeLayout(False)
        Me.totalePanel.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
