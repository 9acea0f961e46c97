Partial Class analisiIncassi
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.assAppLiberiButton = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.incPerOpTabPage = New System.Windows.Forms.TabPage()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.trattOpTabPage = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.DataGridView13 = New System.Windows.Forms.DataGridView()
        Me.promoCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.incPerTrattamentiTabPage = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.prodottiTabPage = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.DataGridView5 = New System.Windows.Forms.DataGridView()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.DataGridView6 = New System.Windows.Forms.DataGridView()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.DataGridView8 = New System.Windows.Forms.DataGridView()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.DataGridView9 = New System.Windows.Forms.DataGridView()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.arriviDirettiPage = New System.Windows.Forms.TabPage()
        Me.Grid2 = New SourceGrid.Grid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TotaleRealeTextBox = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.contantiTextBox = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.bancomatTextBox = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cartaTextBox = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.amiciTextBox = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.entrateTextBox = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.totProdText = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.DataGridView7 = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.contaCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.DataGridView10 = New System.Windows.Forms.DataGridView()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.DataGridView11 = New System.Windows.Forms.DataGridView()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.DataGridView12 = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.DateTimePicker1, Me.Label2, Me.DateTimePicker2, Me.Button1, Me.Button2, Me.assAppLiberiButton})
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1160, 56)
        Me.GroupBox1.Text = "Periodo"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Dal:"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(45, 21)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 20)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(170, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Al:"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker2.Location = New System.Drawing.Point(200, 21)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(110, 20)
        Me.Button1.Location = New System.Drawing.Point(330, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 26)
        Me.Button1.Text = "Calcola"
        Me.Button2.Location = New System.Drawing.Point(460, 18)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(140, 26)
        Me.Button2.Text = "Esporta in Excel"
        Me.assAppLiberiButton.Location = New System.Drawing.Point(900, 18)
        Me.assAppLiberiButton.Name = "assAppLiberiButton"
        Me.assAppLiberiButton.Size = New System.Drawing.Size(250, 26)
        Me.assAppLiberiButton.Text = "Incassa gli appuntamenti aperti"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.incPerOpTabPage, Me.trattOpTabPage, Me.incPerTrattamentiTabPage, Me.prodottiTabPage, Me.TabPage1, Me.arriviDirettiPage, Me.TabPage2})
        Me.TabControl1.Location = New System.Drawing.Point(12, 68)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1160, 640)
        '
        'incPerOpTabPage
        '
        Me.incPerOpTabPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.DataGridView1, Me.Chart1, Me.Label4})
        Me.incPerOpTabPage.Name = "incPerOpTabPage"
        Me.incPerOpTabPage.Text = "Incassi per operatore"
        Me.DataGridView1.Location = New System.Drawing.Point(6, 6)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(480, 580)
        Me.Chart1.Location = New System.Drawing.Point(494, 6)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(650, 560)
        Me.Chart1.Text = "Chart1"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(494, 572)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Il grafico mostra gli operatori con incassi nel periodo"
        '
        'trattOpTabPage
        '
        Me.trattOpTabPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox11, Me.promoCheckBox, Me.Label3})
        Me.trattOpTabPage.Name = "trattOpTabPage"
        Me.trattOpTabPage.Text = "Trattamenti per operatore"
        Me.GroupBox11.Controls.Add(Me.DataGridView13)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(760, 580)
        Me.GroupBox11.Text = "Trattamenti eseguiti per operatore"
        Me.DataGridView13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView13.Name = "DataGridView13"
        Me.DataGridView13.AllowUserToAddRows = False
        Me.DataGridView13.AllowUserToDeleteRows = False
        Me.DataGridView13.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView13.ReadOnly = True
        Me.DataGridView13.RowHeadersVisible = False
        Me.promoCheckBox.AutoSize = True
        Me.promoCheckBox.Location = New System.Drawing.Point(780, 20)
        Me.promoCheckBox.Name = "promoCheckBox"
        Me.promoCheckBox.Text = "Includi gli appuntamenti delle promozioni"
        Me.Label3.Location = New System.Drawing.Point(780, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(360, 60)
        Me.Label3.Text = "Il valore delle promozioni è ripartito tra i trattamenti in proporzione al loro prezzo di listino."
        '
        'incPerTrattamentiTabPage
        '
        Me.incPerTrattamentiTabPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox2, Me.GroupBox3, Me.GroupBox4})
        Me.incPerTrattamentiTabPage.Name = "incPerTrattamentiTabPage"
        Me.incPerTrattamentiTabPage.Text = "Incassi per trattamento"
        Me.GroupBox2.Controls.Add(Me.DataGridView2)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(370, 580)
        Me.GroupBox2.Text = "Categorie"
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        Me.GroupBox3.Controls.Add(Me.DataGridView3)
        Me.GroupBox3.Location = New System.Drawing.Point(382, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(370, 580)
        Me.GroupBox3.Text = "Trattamenti"
        Me.DataGridView3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.RowHeadersVisible = False
        Me.GroupBox4.Controls.Add(Me.DataGridView4)
        Me.GroupBox4.Location = New System.Drawing.Point(758, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(386, 580)
        Me.GroupBox4.Text = "Promozioni"
        Me.DataGridView4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.AllowUserToDeleteRows = False
        Me.DataGridView4.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView4.ReadOnly = True
        Me.DataGridView4.RowHeadersVisible = False
        '
        'prodottiTabPage
        '
        Me.prodottiTabPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox12, Me.DataGridView5, Me.Label17, Me.TextBox3, Me.Label18, Me.TextBox1, Me.Label19, Me.Label25})
        Me.prodottiTabPage.Name = "prodottiTabPage"
        Me.prodottiTabPage.Text = "Prodotti"
        Me.GroupBox12.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label23, Me.ComboBox3, Me.Label24})
        Me.GroupBox12.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(760, 56)
        Me.GroupBox12.Text = "Filtro"
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 25)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Operatore:"
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Location = New System.Drawing.Point(80, 21)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(250, 21)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(345, 25)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Il filtro vale per le vendite dirette, non per le promozioni"
        Me.DataGridView5.Location = New System.Drawing.Point(6, 68)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.AllowUserToAddRows = False
        Me.DataGridView5.AllowUserToDeleteRows = False
        Me.DataGridView5.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView5.ReadOnly = True
        Me.DataGridView5.RowHeadersVisible = False
        Me.DataGridView5.Size = New System.Drawing.Size(760, 518)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(780, 75)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Totale prodotti:"
        Me.TextBox3.Location = New System.Drawing.Point(900, 72)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(120, 20)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(780, 105)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Pezzi venduti:"
        Me.TextBox1.Location = New System.Drawing.Point(900, 102)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(120, 20)
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(1026, 105)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "pz."
        Me.Label25.Location = New System.Drawing.Point(780, 135)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(360, 60)
        Me.Label25.Text = "Il prezzo delle promozioni che comprendono prodotti è ripartito in parti uguali per pezzo."
        '
        'TabPage1
        '
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox6, Me.GroupBox5, Me.GroupBox7, Me.Label16, Me.DataGridView9})
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Analisi avanzata"
        Me.GroupBox6.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label5, Me.ComboBox1, Me.Label6, Me.Label22})
        Me.GroupBox6.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(1138, 56)
        Me.GroupBox6.Text = "Operatore"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Operatore:"
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(80, 21)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(250, 21)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(345, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Scegli un operatore per vederne incassi, categorie e prodotti del periodo"
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(820, 25)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Importi IVA inclusa"
        Me.GroupBox5.Controls.Add(Me.DataGridView6)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 68)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(560, 518)
        Me.GroupBox5.Text = "Incassi"
        Me.DataGridView6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView6.Name = "DataGridView6"
        Me.DataGridView6.AllowUserToAddRows = False
        Me.DataGridView6.AllowUserToDeleteRows = False
        Me.DataGridView6.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView6.ReadOnly = True
        Me.DataGridView6.RowHeadersVisible = False
        Me.GroupBox7.Controls.Add(Me.DataGridView8)
        Me.GroupBox7.Location = New System.Drawing.Point(572, 68)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(572, 250)
        Me.GroupBox7.Text = "Categorie"
        Me.DataGridView8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView8.Name = "DataGridView8"
        Me.DataGridView8.AllowUserToAddRows = False
        Me.DataGridView8.AllowUserToDeleteRows = False
        Me.DataGridView8.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView8.ReadOnly = True
        Me.DataGridView8.RowHeadersVisible = False
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(572, 325)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Prodotti venduti"
        Me.DataGridView9.Location = New System.Drawing.Point(572, 345)
        Me.DataGridView9.Name = "DataGridView9"
        Me.DataGridView9.AllowUserToAddRows = False
        Me.DataGridView9.AllowUserToDeleteRows = False
        Me.DataGridView9.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView9.ReadOnly = True
        Me.DataGridView9.RowHeadersVisible = False
        Me.DataGridView9.Size = New System.Drawing.Size(572, 241)
        '
        'arriviDirettiPage
        '
        Me.arriviDirettiPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.Grid2, Me.Panel1, Me.Label13, Me.DataGridView7})
        Me.arriviDirettiPage.Name = "arriviDirettiPage"
        Me.arriviDirettiPage.Text = "Arrivi diretti"
        Me.Grid2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Grid2.EnableSort = False
        Me.Grid2.Location = New System.Drawing.Point(6, 6)
        Me.Grid2.Name = "Grid2"
        Me.Grid2.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
        Me.Grid2.SelectionMode = SourceGrid.GridSelectionMode.Cell
        Me.Grid2.Size = New System.Drawing.Size(860, 330)
        Me.Grid2.TabStop = True
        Me.Grid2.ToolTipText = ""
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label7, Me.TotaleRealeTextBox, Me.Label8, Me.TextBox2, Me.Label9, Me.contantiTextBox, Me.Label11, Me.bancomatTextBox, Me.Label12, Me.cartaTextBox, Me.Label10, Me.amiciTextBox, Me.Label14, Me.entrateTextBox, Me.Label15, Me.totProdText})
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(872, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(272, 330)
        Me.Label7.Location = New System.Drawing.Point(8, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(140, 20)
        Me.Label7.Text = "Totale reale:"
        Me.TotaleRealeTextBox.Location = New System.Drawing.Point(150, 10)
        Me.TotaleRealeTextBox.Name = "TotaleRealeTextBox"
        Me.TotaleRealeTextBox.ReadOnly = True
        Me.TotaleRealeTextBox.Size = New System.Drawing.Size(110, 20)
        Me.Label8.Location = New System.Drawing.Point(8, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 20)
        Me.Label8.Text = "Sconti applicati:"
        Me.TextBox2.Location = New System.Drawing.Point(150, 50)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(110, 20)
        Me.Label9.Location = New System.Drawing.Point(8, 92)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 20)
        Me.Label9.Text = "Contanti:"
        Me.contantiTextBox.Location = New System.Drawing.Point(150, 90)
        Me.contantiTextBox.Name = "contantiTextBox"
        Me.contantiTextBox.ReadOnly = True
        Me.contantiTextBox.Size = New System.Drawing.Size(110, 20)
        Me.Label11.Location = New System.Drawing.Point(8, 132)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(140, 20)
        Me.Label11.Text = "Bancomat:"
        Me.bancomatTextBox.Location = New System.Drawing.Point(150, 130)
        Me.bancomatTextBox.Name = "bancomatTextBox"
        Me.bancomatTextBox.ReadOnly = True
        Me.bancomatTextBox.Size = New System.Drawing.Size(110, 20)
        Me.Label12.Location = New System.Drawing.Point(8, 172)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(140, 20)
        Me.Label12.Text = "Carta di credito:"
        Me.cartaTextBox.Location = New System.Drawing.Point(150, 170)
        Me.cartaTextBox.Name = "cartaTextBox"
        Me.cartaTextBox.ReadOnly = True
        Me.cartaTextBox.Size = New System.Drawing.Size(110, 20)
        Me.Label10.Location = New System.Drawing.Point(8, 212)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(140, 20)
        Me.Label10.Text = "Prenotazioni e amicizia:"
        Me.amiciTextBox.Location = New System.Drawing.Point(150, 210)
        Me.amiciTextBox.Name = "amiciTextBox"
        Me.amiciTextBox.ReadOnly = True
        Me.amiciTextBox.Size = New System.Drawing.Size(110, 20)
        Me.Label14.Location = New System.Drawing.Point(8, 252)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(140, 20)
        Me.Label14.Text = "Entrate (clienti al giorno):"
        Me.entrateTextBox.Location = New System.Drawing.Point(150, 250)
        Me.entrateTextBox.Name = "entrateTextBox"
        Me.entrateTextBox.ReadOnly = True
        Me.entrateTextBox.Size = New System.Drawing.Size(110, 20)
        Me.Label15.Location = New System.Drawing.Point(8, 292)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(140, 20)
        Me.Label15.Text = "Totale prodotti:"
        Me.totProdText.Location = New System.Drawing.Point(150, 290)
        Me.totProdText.Name = "totProdText"
        Me.totProdText.ReadOnly = True
        Me.totProdText.Size = New System.Drawing.Size(110, 20)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 345)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Prodotti venduti nel periodo"
        Me.DataGridView7.Location = New System.Drawing.Point(6, 365)
        Me.DataGridView7.Name = "DataGridView7"
        Me.DataGridView7.AllowUserToAddRows = False
        Me.DataGridView7.AllowUserToDeleteRows = False
        Me.DataGridView7.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView7.ReadOnly = True
        Me.DataGridView7.RowHeadersVisible = False
        Me.DataGridView7.Size = New System.Drawing.Size(1138, 221)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox8, Me.Label21, Me.DataGridView10, Me.GroupBox9, Me.GroupBox10})
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Dettaglio incassi operatore"
        Me.GroupBox8.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label20, Me.ComboBox2, Me.contaCheckBox})
        Me.GroupBox8.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(1138, 56)
        Me.GroupBox8.Text = "Operatore"
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Operatore:"
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Location = New System.Drawing.Point(80, 21)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(250, 21)
        Me.contaCheckBox.AutoSize = True
        Me.contaCheckBox.Location = New System.Drawing.Point(350, 23)
        Me.contaCheckBox.Name = "contaCheckBox"
        Me.contaCheckBox.Text = "Conta per categoria i trattamenti dei pacchetti"
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 70)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Incassi con elementi dell'operatore"
        Me.DataGridView10.Location = New System.Drawing.Point(6, 90)
        Me.DataGridView10.Name = "DataGridView10"
        Me.DataGridView10.AllowUserToAddRows = False
        Me.DataGridView10.AllowUserToDeleteRows = False
        Me.DataGridView10.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView10.ReadOnly = True
        Me.DataGridView10.RowHeadersVisible = False
        Me.DataGridView10.Size = New System.Drawing.Size(700, 496)
        Me.GroupBox9.Controls.Add(Me.DataGridView11)
        Me.GroupBox9.Location = New System.Drawing.Point(712, 68)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(432, 255)
        Me.GroupBox9.Text = "Categorie"
        Me.DataGridView11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView11.Name = "DataGridView11"
        Me.DataGridView11.AllowUserToAddRows = False
        Me.DataGridView11.AllowUserToDeleteRows = False
        Me.DataGridView11.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView11.ReadOnly = True
        Me.DataGridView11.RowHeadersVisible = False
        Me.GroupBox10.Controls.Add(Me.DataGridView12)
        Me.GroupBox10.Location = New System.Drawing.Point(712, 331)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(432, 255)
        Me.GroupBox10.Text = "Promozioni"
        Me.DataGridView12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView12.Name = "DataGridView12"
        Me.DataGridView12.AllowUserToAddRows = False
        Me.DataGridView12.AllowUserToDeleteRows = False
        Me.DataGridView12.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView12.ReadOnly = True
        Me.DataGridView12.RowHeadersVisible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Location = New System.Drawing.Point(12, 714)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(700, 30)
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 8)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Gli importi sono IVA inclusa; sono esclusi gli incassi provvisori e quelli eliminati."
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Location = New System.Drawing.Point(1052, 714)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(120, 30)
        Me.AnnullaButton.Text = "Chiudi"
        '
        'analisiIncassi
        '
        Me.ClientSize = New System.Drawing.Size(1184, 752)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1, Me.TabControl1, Me.Panel2, Me.AnnullaButton})
        Me.Name = "analisiIncassi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Analisi incassi"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
