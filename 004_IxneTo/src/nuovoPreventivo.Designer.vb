<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class nuovoPreventivo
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
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(nuovoPreventivo))
        Me.Panel2 = New System.Windows.Forms.Panel()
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
        Me.ClienteCombo = New System.Windows.Forms.ComboBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.nRicevutaLabel = New System.Windows.Forms.Label()
        Me.nRicevutaText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NoteText = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SEL = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrezzoTot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prod = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Promo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Trattamento = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.SalvaButton = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.EuroText = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TotaleText = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ScontoNumeric = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.InserisciGroupBox.SuspendLayout()
        Me.PresenteGroupBox.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.ScontoNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.RadioButton1)
        Me.Panel2.Controls.Add(Me.RadioButton2)
        Me.Panel2.Controls.Add(Me.InserisciGroupBox)
        Me.Panel2.Controls.Add(Me.PresenteGroupBox)
        Me.Panel2.Location = New System.Drawing.Point(12, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(416, 188)
        Me.Panel2.TabIndex = 4
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(283, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(12, 15)
        Me.Label19.TabIndex = 27
        Me.Label19.Text = "*"
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(120, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(164, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "SELEZIONARE IL CLIENTE"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.RadioButton1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadioButton1.Location = New System.Drawing.Point(7, 18)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(231, 17)
        Me.RadioButton1.TabIndex = 7
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Il cliente è già presente nell'archivio"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.RadioButton2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadioButton2.Location = New System.Drawing.Point(7, 94)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(278, 17)
        Me.RadioButton2.TabIndex = 8
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Il cliente non è ancora presente nell'archivio"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'InserisciGroupBox
        '
        Me.InserisciGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InserisciGroupBox.Controls.Add(Me.Label5)
        Me.InserisciGroupBox.Controls.Add(Me.TelefonoText)
        Me.InserisciGroupBox.Controls.Add(Me.NomeText)
        Me.InserisciGroupBox.Controls.Add(Me.Label3)
        Me.InserisciGroupBox.Controls.Add(Me.CognomeText)
        Me.InserisciGroupBox.Controls.Add(Me.Label4)
        Me.InserisciGroupBox.Enabled = False
        Me.InserisciGroupBox.Location = New System.Drawing.Point(7, 98)
        Me.InserisciGroupBox.Name = "InserisciGroupBox"
        Me.InserisciGroupBox.Size = New System.Drawing.Size(400, 82)
        Me.InserisciGroupBox.TabIndex = 7
        Me.InserisciGroupBox.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(8, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Nome:"
        '
        'TelefonoText
        '
        Me.TelefonoText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TelefonoText.Location = New System.Drawing.Point(72, 56)
        Me.TelefonoText.Name = "TelefonoText"
        Me.TelefonoText.Size = New System.Drawing.Size(320, 20)
        Me.TelefonoText.TabIndex = 31
        '
        'NomeText
        '
        Me.NomeText.Location = New System.Drawing.Point(72, 24)
        Me.NomeText.Name = "NomeText"
        Me.NomeText.Size = New System.Drawing.Size(120, 20)
        Me.NomeText.TabIndex = 29
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(8, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Telefono:"
        '
        'CognomeText
        '
        Me.CognomeText.Location = New System.Drawing.Point(272, 24)
        Me.CognomeText.Name = "CognomeText"
        Me.CognomeText.Size = New System.Drawing.Size(120, 20)
        Me.CognomeText.TabIndex = 30
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(200, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Cognome:"
        '
        'PresenteGroupBox
        '
        Me.PresenteGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PresenteGroupBox.Controls.Add(Me.ClienteCombo)
        Me.PresenteGroupBox.Location = New System.Drawing.Point(7, 21)
        Me.PresenteGroupBox.Name = "PresenteGroupBox"
        Me.PresenteGroupBox.Size = New System.Drawing.Size(400, 67)
        Me.PresenteGroupBox.TabIndex = 6
        Me.PresenteGroupBox.TabStop = False
        '
        'ClienteCombo
        '
        Me.ClienteCombo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClienteCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ClienteCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ClienteCombo.FormattingEnabled = True
        Me.ClienteCombo.Location = New System.Drawing.Point(8, 24)
        Me.ClienteCombo.Name = "ClienteCombo"
        Me.ClienteCombo.Size = New System.Drawing.Size(386, 21)
        Me.ClienteCombo.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.DateTimePicker1)
        Me.Panel4.Controls.Add(Me.nRicevutaLabel)
        Me.Panel4.Controls.Add(Me.nRicevutaText)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.NoteText)
        Me.Panel4.Location = New System.Drawing.Point(434, 12)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(335, 188)
        Me.Panel4.TabIndex = 5
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(136, 8)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(104, 20)
        Me.DateTimePicker1.TabIndex = 0
        '
        'nRicevutaLabel
        '
        Me.nRicevutaLabel.AutoSize = True
        Me.nRicevutaLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.nRicevutaLabel.Location = New System.Drawing.Point(7, 37)
        Me.nRicevutaLabel.Name = "nRicevutaLabel"
        Me.nRicevutaLabel.Size = New System.Drawing.Size(75, 13)
        Me.nRicevutaLabel.TabIndex = 30
        Me.nRicevutaLabel.Text = "N° preventivo:"
        '
        'nRicevutaText
        '
        Me.nRicevutaText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nRicevutaText.Enabled = False
        Me.nRicevutaText.Location = New System.Drawing.Point(136, 34)
        Me.nRicevutaText.MaxLength = 450
        Me.nRicevutaText.Name = "nRicevutaText"
        Me.nRicevutaText.Size = New System.Drawing.Size(191, 20)
        Me.nRicevutaText.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(7, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Data:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(7, 67)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Note:"
        '
        'NoteText
        '
        Me.NoteText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NoteText.Location = New System.Drawing.Point(136, 59)
        Me.NoteText.MaxLength = 450
        Me.NoteText.Multiline = True
        Me.NoteText.Name = "NoteText"
        Me.NoteText.Size = New System.Drawing.Size(191, 121)
        Me.NoteText.TabIndex = 3
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.DataGridView1)
        Me.Panel3.Location = New System.Drawing.Point(10, 206)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(759, 232)
        Me.Panel3.TabIndex = 31
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(77, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(602, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Inserire nella seguente griglia mediante il tasto Aggiungi: promozioni, trattamen" &
    "ti e prodotti per registrare il pagamento del cliente"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SEL, Me.Descrizione, Me.Sconto, Me.PrezzoTot, Me.ID, Me.Prod, Me.Promo, Me.Trattamento})
        Me.DataGridView1.Location = New System.Drawing.Point(8, 24)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridView1.Size = New System.Drawing.Size(743, 203)
        Me.DataGridView1.TabIndex = 10
        '
        'SEL
        '
        Me.SEL.FillWeight = 15.0!
        Me.SEL.HeaderText = ""
        Me.SEL.Name = "SEL"
        Me.SEL.Text = "Aggiungi"
        Me.SEL.UseColumnTextForButtonValue = True
        '
        'Descrizione
        '
        Me.Descrizione.FillWeight = 55.0!
        Me.Descrizione.HeaderText = "Descrizione"
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.ReadOnly = True
        Me.Descrizione.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Descrizione.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Sconto
        '
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle15.Format = "N0"
        DataGridViewCellStyle15.NullValue = "0"
        Me.Sconto.DefaultCellStyle = DataGridViewCellStyle15
        Me.Sconto.FillWeight = 20.0!
        Me.Sconto.HeaderText = "Sconto (%)"
        Me.Sconto.Name = "Sconto"
        Me.Sconto.Visible = False
        '
        'PrezzoTot
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.Format = "0.00"
        Me.PrezzoTot.DefaultCellStyle = DataGridViewCellStyle16
        Me.PrezzoTot.FillWeight = 20.0!
        Me.PrezzoTot.HeaderText = "Prezzo tot."
        Me.PrezzoTot.Name = "PrezzoTot"
        Me.PrezzoTot.ReadOnly = True
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Visible = False
        '
        'Prod
        '
        Me.Prod.HeaderText = "Prodotto"
        Me.Prod.Name = "Prod"
        Me.Prod.Visible = False
        '
        'Promo
        '
        Me.Promo.HeaderText = "Promo"
        Me.Promo.Name = "Promo"
        Me.Promo.Visible = False
        '
        'Trattamento
        '
        Me.Trattamento.HeaderText = "Trattamento"
        Me.Trattamento.Name = "Trattamento"
        Me.Trattamento.Visible = False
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
        Me.AnnullaButton.Location = New System.Drawing.Point(20, 512)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(176, 23)
        Me.AnnullaButton.TabIndex = 26
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'SalvaButton
        '
        Me.SalvaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SalvaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.SalvaButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SalvaButton.ForeColor = System.Drawing.Color.White
        Me.SalvaButton.Image = CType(resources.GetObject("SalvaButton.Image"), System.Drawing.Image)
        Me.SalvaButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SalvaButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SalvaButton.Location = New System.Drawing.Point(405, 512)
        Me.SalvaButton.Name = "SalvaButton"
        Me.SalvaButton.Size = New System.Drawing.Size(179, 23)
        Me.SalvaButton.TabIndex = 25
        Me.SalvaButton.Text = "Salva e apri"
        Me.SalvaButton.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(155, 38)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(13, 13)
        Me.Label17.TabIndex = 43
        Me.Label17.Text = "€"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(96, 41)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(10, 13)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = ","
        '
        'EuroText
        '
        Me.EuroText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EuroText.Location = New System.Drawing.Point(109, 34)
        Me.EuroText.Name = "EuroText"
        Me.EuroText.Size = New System.Drawing.Size(40, 20)
        Me.EuroText.TabIndex = 41
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(3, 35)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 13)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "Totale:"
        '
        'TotaleText
        '
        Me.TotaleText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotaleText.Location = New System.Drawing.Point(56, 34)
        Me.TotaleText.Name = "TotaleText"
        Me.TotaleText.Size = New System.Drawing.Size(38, 20)
        Me.TotaleText.TabIndex = 38
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.ScontoNumeric)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.TotaleText)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.EuroText)
        Me.Panel1.Location = New System.Drawing.Point(590, 444)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(179, 62)
        Me.Panel1.TabIndex = 44
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(59, 10)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 13)
        Me.Label16.TabIndex = 45
        Me.Label16.Text = "Sconto:"
        '
        'ScontoNumeric
        '
        Me.ScontoNumeric.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScontoNumeric.BackColor = System.Drawing.Color.Aquamarine
        Me.ScontoNumeric.Location = New System.Drawing.Point(109, 8)
        Me.ScontoNumeric.Name = "ScontoNumeric"
        Me.ScontoNumeric.Size = New System.Drawing.Size(40, 20)
        Me.ScontoNumeric.TabIndex = 47
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(152, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 13)
        Me.Label13.TabIndex = 46
        Me.Label13.Text = "%"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(590, 512)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(179, 23)
        Me.Button1.TabIndex = 45
        Me.Button1.Text = "Salva e stampa"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'nuovoPreventivo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(781, 547)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.SalvaButton)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "nuovoPreventivo"
        Me.Text = "Nuovo preventivo"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.InserisciGroupBox.ResumeLayout(False)
        Me.InserisciGroupBox.PerformLayout()
        Me.PresenteGroupBox.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ScontoNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label19 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents InserisciGroupBox As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TelefonoText As TextBox
    Friend WithEvents NomeText As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents CognomeText As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents PresenteGroupBox As GroupBox
    Friend WithEvents ClienteCombo As ComboBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents nRicevutaLabel As Label
    Friend WithEvents nRicevutaText As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents NoteText As TextBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents AnnullaButton As Button
    Friend WithEvents SalvaButton As Button
    Friend WithEvents Label17 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents EuroText As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TotaleText As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label16 As Label
    Friend WithEvents ScontoNumeric As NumericUpDown
    Friend WithEvents Label13 As Label
    Friend WithEvents SEL As DataGridViewButtonColumn
    Friend WithEvents Descrizione As DataGridViewTextBoxColumn
    Friend WithEvents Sconto As DataGridViewTextBoxColumn
    Friend WithEvents PrezzoTot As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents Prod As DataGridViewCheckBoxColumn
    Friend WithEvents Promo As DataGridViewCheckBoxColumn
    Friend WithEvents Trattamento As DataGridViewCheckBoxColumn
    Friend WithEvents Button1 As Button
End Class
