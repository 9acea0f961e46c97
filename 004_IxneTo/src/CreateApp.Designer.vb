Partial Class CreateApp
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CreateApp))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.googleCheckBox = New System.Windows.Forms.CheckBox()
        Me.BorsellinoPanel = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.BorsellinoLabel = New System.Windows.Forms.Label()
        Me.TotaleLabel = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.RegaloPanel = New System.Windows.Forms.Panel()
        Me.LabelRegali = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.appPresoDaComboBox = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.RegalaCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Grid1 = New SourceGrid.Grid()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.visVendutoButton = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.nTelClText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ClienteCombo = New System.Windows.Forms.ComboBox()
        Me.AddClienteButton = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.PanelPromo = New System.Windows.Forms.Panel()
        Me.PromoComboBox = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CategoriaCombo = New System.Windows.Forms.ComboBox()
        Me.Min2UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TrattamentoCombo = New System.Windows.Forms.ComboBox()
        Me.Ora2UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Min1UpDown = New System.Windows.Forms.NumericUpDown()
        Me.LabelDurata = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Ora1UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DataLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CabinaCombo = New System.Windows.Forms.ComboBox()
        Me.OperatriceCombo = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.InsButton = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.InsEIncButton = New System.Windows.Forms.Button()
        Me.animalPanel = New System.Windows.Forms.Panel()
        Me.animalComboBox = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.verdeRadioButton = New System.Windows.Forms.RadioButton()
        Me.gialloRadioButton = New System.Windows.Forms.RadioButton()
        Me.redRadioButton = New System.Windows.Forms.RadioButton()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox1.SuspendLayout()
        Me.BorsellinoPanel.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RegaloPanel.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.PanelPromo.SuspendLayout()
        CType(Me.Min2UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ora2UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Min1UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ora1UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.animalPanel.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.googleCheckBox)
        Me.GroupBox1.Controls.Add(Me.BorsellinoPanel)
        Me.GroupBox1.Controls.Add(Me.RegaloPanel)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox7)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(760, 461)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'googleCheckBox
        '
        Me.googleCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.googleCheckBox.AutoSize = True
        Me.googleCheckBox.Location = New System.Drawing.Point(594, 24)
        Me.googleCheckBox.Name = "googleCheckBox"
        Me.googleCheckBox.Size = New System.Drawing.Size(160, 17)
        Me.googleCheckBox.TabIndex = 39
        Me.googleCheckBox.Text = "Inserisci su Google Calendar"
        Me.googleCheckBox.UseVisualStyleBackColor = True
        '
        'BorsellinoPanel
        '
        Me.BorsellinoPanel.Controls.Add(Me.Label22)
        Me.BorsellinoPanel.Controls.Add(Me.BorsellinoLabel)
        Me.BorsellinoPanel.Controls.Add(Me.TotaleLabel)
        Me.BorsellinoPanel.Controls.Add(Me.NumericUpDown1)
        Me.BorsellinoPanel.Controls.Add(Me.Label20)
        Me.BorsellinoPanel.Location = New System.Drawing.Point(304, 17)
        Me.BorsellinoPanel.Name = "BorsellinoPanel"
        Me.BorsellinoPanel.Size = New System.Drawing.Size(309, 33)
        Me.BorsellinoPanel.TabIndex = 39
        Me.BorsellinoPanel.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label22.Location = New System.Drawing.Point(225, 11)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(16, 13)
        Me.Label22.TabIndex = 68
        Me.Label22.Text = "%"
        '
        'BorsellinoLabel
        '
        Me.BorsellinoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.BorsellinoLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BorsellinoLabel.Location = New System.Drawing.Point(3, 11)
        Me.BorsellinoLabel.Name = "BorsellinoLabel"
        Me.BorsellinoLabel.Size = New System.Drawing.Size(114, 16)
        Me.BorsellinoLabel.TabIndex = 21
        Me.BorsellinoLabel.Text = "Borsellino"
        '
        'TotaleLabel
        '
        Me.TotaleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotaleLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TotaleLabel.Location = New System.Drawing.Point(247, 11)
        Me.TotaleLabel.Name = "TotaleLabel"
        Me.TotaleLabel.Size = New System.Drawing.Size(59, 13)
        Me.TotaleLabel.TabIndex = 67
        Me.TotaleLabel.Text = "0,00€"
        Me.TotaleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(180, 9)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(43, 20)
        Me.NumericUpDown1.TabIndex = 65
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label20.Location = New System.Drawing.Point(123, 11)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(51, 13)
        Me.Label20.TabIndex = 66
        Me.Label20.Text = "Sconto:"
        '
        'RegaloPanel
        '
        Me.RegaloPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RegaloPanel.Controls.Add(Me.LabelRegali)
        Me.RegaloPanel.Location = New System.Drawing.Point(6, 190)
        Me.RegaloPanel.Name = "RegaloPanel"
        Me.RegaloPanel.Size = New System.Drawing.Size(291, 265)
        Me.RegaloPanel.TabIndex = 1
        Me.RegaloPanel.Visible = False
        '
        'LabelRegali
        '
        Me.LabelRegali.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRegali.ForeColor = System.Drawing.Color.Red
        Me.LabelRegali.Location = New System.Drawing.Point(9, 9)
        Me.LabelRegali.Name = "LabelRegali"
        Me.LabelRegali.Size = New System.Drawing.Size(273, 116)
        Me.LabelRegali.TabIndex = 0
        Me.LabelRegali.Text = "labelRegali"
        Me.LabelRegali.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.appPresoDaComboBox)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.TextBox1)
        Me.GroupBox4.Controls.Add(Me.RegalaCheckBox)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 56)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(291, 128)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        '
        'appPresoDaComboBox
        '
        Me.appPresoDaComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.appPresoDaComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.appPresoDaComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.appPresoDaComboBox.FormattingEnabled = True
        Me.appPresoDaComboBox.Location = New System.Drawing.Point(99, 13)
        Me.appPresoDaComboBox.Name = "appPresoDaComboBox"
        Me.appPresoDaComboBox.Size = New System.Drawing.Size(186, 21)
        Me.appPresoDaComboBox.TabIndex = 0
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label23.Location = New System.Drawing.Point(6, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(90, 13)
        Me.Label23.TabIndex = 39
        Me.Label23.Text = "App. preso da:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(6, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Note:"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(6, 53)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(279, 46)
        Me.TextBox1.TabIndex = 1
        '
        'RegalaCheckBox
        '
        Me.RegalaCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RegalaCheckBox.AutoSize = True
        Me.RegalaCheckBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RegalaCheckBox.Location = New System.Drawing.Point(6, 105)
        Me.RegalaCheckBox.Name = "RegalaCheckBox"
        Me.RegalaCheckBox.Size = New System.Drawing.Size(131, 17)
        Me.RegalaCheckBox.TabIndex = 2
        Me.RegalaCheckBox.Text = "Regala appuntamento"
        Me.RegalaCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.Grid1)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.Firebrick
        Me.GroupBox7.Location = New System.Drawing.Point(6, 190)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(291, 260)
        Me.GroupBox7.TabIndex = 63
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "L'appuntamento verrà associato al seguente incasso:"
        Me.GroupBox7.Visible = False
        '
        'Grid1
        '
        Me.Grid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid1.AutoStretchColumnsToFitWidth = True
        Me.Grid1.EnableSort = True
        Me.Grid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Grid1.Location = New System.Drawing.Point(6, 34)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
        Me.Grid1.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.Grid1.Size = New System.Drawing.Size(279, 220)
        Me.Grid1.TabIndex = 0
        Me.Grid1.TabStop = True
        Me.Grid1.ToolTipText = ""
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.visVendutoButton)
        Me.GroupBox5.Controls.Add(Me.Panel1)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.ClienteCombo)
        Me.GroupBox5.Controls.Add(Me.AddClienteButton)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Location = New System.Drawing.Point(304, 51)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(450, 66)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        '
        'visVendutoButton
        '
        Me.visVendutoButton.Location = New System.Drawing.Point(225, 10)
        Me.visVendutoButton.Name = "visVendutoButton"
        Me.visVendutoButton.Size = New System.Drawing.Size(84, 23)
        Me.visVendutoButton.TabIndex = 1
        Me.visVendutoButton.Text = "Vis. venduto"
        Me.visVendutoButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.nTelClText)
        Me.Panel1.Location = New System.Drawing.Point(6, 37)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(303, 23)
        Me.Panel1.TabIndex = 20
        Me.Panel1.Visible = False
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(26, 4)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(161, 13)
        Me.Label16.TabIndex = 49
        Me.Label16.Text = "Controlle e/o modifica num. cell.:"
        '
        'nTelClText
        '
        Me.nTelClText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nTelClText.Location = New System.Drawing.Point(193, 1)
        Me.nTelClText.Name = "nTelClText"
        Me.nTelClText.Size = New System.Drawing.Size(107, 20)
        Me.nTelClText.TabIndex = 0
        Me.nTelClText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Cliente:"
        '
        'ClienteCombo
        '
        Me.ClienteCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ClienteCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ClienteCombo.FormattingEnabled = True
        Me.ClienteCombo.Location = New System.Drawing.Point(62, 12)
        Me.ClienteCombo.Name = "ClienteCombo"
        Me.ClienteCombo.Size = New System.Drawing.Size(161, 21)
        Me.ClienteCombo.TabIndex = 0
        '
        'AddClienteButton
        '
        Me.AddClienteButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.AddClienteButton.Location = New System.Drawing.Point(285, 37)
        Me.AddClienteButton.Name = "AddClienteButton"
        Me.AddClienteButton.Size = New System.Drawing.Size(24, 23)
        Me.AddClienteButton.TabIndex = 18
        Me.AddClienteButton.Text = "+"
        Me.AddClienteButton.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(119, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(161, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Aggiungi cliente non in elenco ->"
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.PanelPromo)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.CategoriaCombo)
        Me.GroupBox6.Controls.Add(Me.Min2UpDown)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.TrattamentoCombo)
        Me.GroupBox6.Controls.Add(Me.Ora2UpDown)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.Min1UpDown)
        Me.GroupBox6.Controls.Add(Me.LabelDurata)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.Ora1UpDown)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Location = New System.Drawing.Point(304, 123)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(450, 193)
        Me.GroupBox6.TabIndex = 14
        Me.GroupBox6.TabStop = False
        '
        'PanelPromo
        '
        Me.PanelPromo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelPromo.Controls.Add(Me.PromoComboBox)
        Me.PanelPromo.Controls.Add(Me.Label17)
        Me.PanelPromo.Location = New System.Drawing.Point(6, 134)
        Me.PanelPromo.Name = "PanelPromo"
        Me.PanelPromo.Size = New System.Drawing.Size(438, 53)
        Me.PanelPromo.TabIndex = 71
        Me.PanelPromo.Visible = False
        '
        'PromoComboBox
        '
        Me.PromoComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PromoComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PromoComboBox.FormattingEnabled = True
        Me.PromoComboBox.Location = New System.Drawing.Point(4, 22)
        Me.PromoComboBox.Name = "PromoComboBox"
        Me.PromoComboBox.Size = New System.Drawing.Size(431, 21)
        Me.PromoComboBox.TabIndex = 12
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(3, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(254, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Il cliente vuole acquistare una promozione?"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(6, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(133, 13)
        Me.Label6.TabIndex = 69
        Me.Label6.Text = "Categoria trattamento:"
        '
        'CategoriaCombo
        '
        Me.CategoriaCombo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CategoriaCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CategoriaCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoriaCombo.FormattingEnabled = True
        Me.CategoriaCombo.Location = New System.Drawing.Point(9, 25)
        Me.CategoriaCombo.Name = "CategoriaCombo"
        Me.CategoriaCombo.Size = New System.Drawing.Size(435, 21)
        Me.CategoriaCombo.TabIndex = 0
        '
        'Min2UpDown
        '
        Me.Min2UpDown.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Min2UpDown.Location = New System.Drawing.Point(236, 108)
        Me.Min2UpDown.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.Min2UpDown.Name = "Min2UpDown"
        Me.Min2UpDown.Size = New System.Drawing.Size(37, 20)
        Me.Min2UpDown.TabIndex = 68
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(6, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Trattamento:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(222, 110)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(11, 13)
        Me.Label15.TabIndex = 67
        Me.Label15.Text = ":"
        '
        'TrattamentoCombo
        '
        Me.TrattamentoCombo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrattamentoCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TrattamentoCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TrattamentoCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrattamentoCombo.FormattingEnabled = True
        Me.TrattamentoCombo.Location = New System.Drawing.Point(9, 61)
        Me.TrattamentoCombo.Name = "TrattamentoCombo"
        Me.TrattamentoCombo.Size = New System.Drawing.Size(435, 21)
        Me.TrattamentoCombo.TabIndex = 1
        '
        'Ora2UpDown
        '
        Me.Ora2UpDown.Location = New System.Drawing.Point(183, 108)
        Me.Ora2UpDown.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.Ora2UpDown.Name = "Ora2UpDown"
        Me.Ora2UpDown.Size = New System.Drawing.Size(37, 20)
        Me.Ora2UpDown.TabIndex = 66
        Me.Ora2UpDown.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(8, 85)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(105, 12)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Durata trattamento:"
        '
        'Min1UpDown
        '
        Me.Min1UpDown.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Min1UpDown.Location = New System.Drawing.Point(107, 108)
        Me.Min1UpDown.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.Min1UpDown.Name = "Min1UpDown"
        Me.Min1UpDown.Size = New System.Drawing.Size(37, 20)
        Me.Min1UpDown.TabIndex = 65
        '
        'LabelDurata
        '
        Me.LabelDurata.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelDurata.Location = New System.Drawing.Point(119, 85)
        Me.LabelDurata.Name = "LabelDurata"
        Me.LabelDurata.Size = New System.Drawing.Size(98, 13)
        Me.LabelDurata.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(95, 110)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(11, 13)
        Me.Label11.TabIndex = 64
        Me.Label11.Text = ":"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(8, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "Dalle:"
        '
        'Ora1UpDown
        '
        Me.Ora1UpDown.Location = New System.Drawing.Point(56, 108)
        Me.Ora1UpDown.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.Ora1UpDown.Name = "Ora1UpDown"
        Me.Ora1UpDown.Size = New System.Drawing.Size(37, 20)
        Me.Ora1UpDown.TabIndex = 63
        Me.Ora1UpDown.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(150, 110)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 62
        Me.Label10.Text = "alle:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DataLabel)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 11)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(291, 39)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'DataLabel
        '
        Me.DataLabel.BackColor = System.Drawing.Color.White
        Me.DataLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.DataLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DataLabel.Location = New System.Drawing.Point(72, 11)
        Me.DataLabel.Name = "DataLabel"
        Me.DataLabel.Size = New System.Drawing.Size(148, 23)
        Me.DataLabel.TabIndex = 0
        Me.DataLabel.Text = "Data"
        Me.DataLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(6, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Data:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.CabinaCombo)
        Me.GroupBox2.Controls.Add(Me.OperatriceCombo)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Location = New System.Drawing.Point(304, 322)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(450, 128)
        Me.GroupBox2.TabIndex = 44
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Allocazione risorse:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(108, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(175, 13)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "Aggiungi operatore non in elenco ->"
        '
        'Button3
        '
        Me.Button3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button3.Location = New System.Drawing.Point(285, 47)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 23)
        Me.Button3.TabIndex = 46
        Me.Button3.Text = "+"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(120, 104)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(162, 13)
        Me.Label13.TabIndex = 45
        Me.Label13.Text = "Aggiungi cabina non in elenco ->"
        '
        'Button2
        '
        Me.Button2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button2.Location = New System.Drawing.Point(285, 99)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 23)
        Me.Button2.TabIndex = 44
        Me.Button2.Text = "+"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(8, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Operatore:"
        '
        'CabinaCombo
        '
        Me.CabinaCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CabinaCombo.FormattingEnabled = True
        Me.CabinaCombo.Location = New System.Drawing.Point(88, 76)
        Me.CabinaCombo.Name = "CabinaCombo"
        Me.CabinaCombo.Size = New System.Drawing.Size(221, 21)
        Me.CabinaCombo.TabIndex = 43
        '
        'OperatriceCombo
        '
        Me.OperatriceCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OperatriceCombo.FormattingEnabled = True
        Me.OperatriceCombo.Location = New System.Drawing.Point(88, 20)
        Me.OperatriceCombo.Name = "OperatriceCombo"
        Me.OperatriceCombo.Size = New System.Drawing.Size(221, 21)
        Me.OperatriceCombo.TabIndex = 17
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(8, 79)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 13)
        Me.Label12.TabIndex = 42
        Me.Label12.Text = "Cabina:"
        '
        'InsButton
        '
        Me.InsButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InsButton.BackColor = System.Drawing.Color.SteelBlue
        Me.InsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.InsButton.ForeColor = System.Drawing.Color.White
        Me.InsButton.Image = CType(resources.GetObject("InsButton.Image"), System.Drawing.Image)
        Me.InsButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.InsButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.InsButton.Location = New System.Drawing.Point(574, 479)
        Me.InsButton.Name = "InsButton"
        Me.InsButton.Size = New System.Drawing.Size(198, 36)
        Me.InsButton.TabIndex = 20
        Me.InsButton.Text = "Inserisci appuntamento"
        Me.InsButton.UseVisualStyleBackColor = False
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
        Me.AnnullaButton.Location = New System.Drawing.Point(12, 479)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(124, 36)
        Me.AnnullaButton.TabIndex = 19
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'InsEIncButton
        '
        Me.InsEIncButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InsEIncButton.BackColor = System.Drawing.Color.SteelBlue
        Me.InsEIncButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.InsEIncButton.ForeColor = System.Drawing.Color.White
        Me.InsEIncButton.Image = CType(resources.GetObject("InsEIncButton.Image"), System.Drawing.Image)
        Me.InsEIncButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.InsEIncButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.InsEIncButton.Location = New System.Drawing.Point(370, 479)
        Me.InsEIncButton.Name = "InsEIncButton"
        Me.InsEIncButton.Size = New System.Drawing.Size(198, 36)
        Me.InsEIncButton.TabIndex = 21
        Me.InsEIncButton.Text = "Inserisci appuntamento e registra incasso" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.InsEIncButton.UseVisualStyleBackColor = False
        '
        'animalPanel
        '
        Me.animalPanel.Controls.Add(Me.animalComboBox)
        Me.animalPanel.Controls.Add(Me.Label21)
        Me.animalPanel.Location = New System.Drawing.Point(316, 24)
        Me.animalPanel.Name = "animalPanel"
        Me.animalPanel.Size = New System.Drawing.Size(273, 38)
        Me.animalPanel.TabIndex = 22
        Me.animalPanel.Visible = False
        '
        'animalComboBox
        '
        Me.animalComboBox.FormattingEnabled = True
        Me.animalComboBox.Location = New System.Drawing.Point(62, 11)
        Me.animalComboBox.Name = "animalComboBox"
        Me.animalComboBox.Size = New System.Drawing.Size(161, 21)
        Me.animalComboBox.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 14)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(55, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Animale:"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.verdeRadioButton)
        Me.Panel2.Controls.Add(Me.gialloRadioButton)
        Me.Panel2.Controls.Add(Me.redRadioButton)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Location = New System.Drawing.Point(316, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(190, 36)
        Me.Panel2.TabIndex = 38
        Me.Panel2.Visible = False
        '
        'verdeRadioButton
        '
        Me.verdeRadioButton.AutoSize = True
        Me.verdeRadioButton.BackColor = System.Drawing.Color.Green
        Me.verdeRadioButton.Checked = True
        Me.verdeRadioButton.Enabled = False
        Me.verdeRadioButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.verdeRadioButton.Location = New System.Drawing.Point(119, 11)
        Me.verdeRadioButton.Name = "verdeRadioButton"
        Me.verdeRadioButton.Size = New System.Drawing.Size(14, 13)
        Me.verdeRadioButton.TabIndex = 2
        Me.verdeRadioButton.TabStop = True
        Me.verdeRadioButton.UseVisualStyleBackColor = False
        '
        'gialloRadioButton
        '
        Me.gialloRadioButton.AutoSize = True
        Me.gialloRadioButton.BackColor = System.Drawing.Color.Yellow
        Me.gialloRadioButton.Enabled = False
        Me.gialloRadioButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.gialloRadioButton.Location = New System.Drawing.Point(88, 11)
        Me.gialloRadioButton.Name = "gialloRadioButton"
        Me.gialloRadioButton.Size = New System.Drawing.Size(14, 13)
        Me.gialloRadioButton.TabIndex = 1
        Me.gialloRadioButton.UseVisualStyleBackColor = False
        '
        'redRadioButton
        '
        Me.redRadioButton.AutoSize = True
        Me.redRadioButton.BackColor = System.Drawing.Color.Red
        Me.redRadioButton.Enabled = False
        Me.redRadioButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.redRadioButton.Location = New System.Drawing.Point(56, 11)
        Me.redRadioButton.Name = "redRadioButton"
        Me.redRadioButton.Size = New System.Drawing.Size(14, 13)
        Me.redRadioButton.TabIndex = 0
        Me.redRadioButton.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Green
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Location = New System.Drawing.Point(113, 5)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(25, 25)
        Me.Panel5.TabIndex = 5
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Yellow
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(82, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(25, 25)
        Me.Panel4.TabIndex = 4
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Red
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(51, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(25, 25)
        Me.Panel3.TabIndex = 3
        '
        'CreateApp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(784, 524)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.animalPanel)
        Me.Controls.Add(Me.InsEIncButton)
        Me.Controls.Add(Me.InsButton)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CreateApp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Crea nuovo appuntamento"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.BorsellinoPanel.ResumeLayout(False)
        Me.BorsellinoPanel.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RegaloPanel.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.PanelPromo.ResumeLayout(False)
        Me.PanelPromo.PerformLayout()
        CType(Me.Min2UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ora2UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Min1UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ora1UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.animalPanel.ResumeLayout(False)
        Me.animalPanel.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
