<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AppuntamentiRicorrenti
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AppuntamentiRicorrenti))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Grid2 = New SourceGrid.Grid()
        Me.Min2UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Ora2UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Min1UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Ora1UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cabinaPanel = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cabinaComboBox = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.g7check = New System.Windows.Forms.CheckBox()
        Me.g6check = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.g5check = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.g4check = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.g3check = New System.Windows.Forms.CheckBox()
        Me.g2check = New System.Windows.Forms.CheckBox()
        Me.g1check = New System.Windows.Forms.CheckBox()
        Me.opretaoreComboBox = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.promoComboBox = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.trattamentoComboBox = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.clienteComboBox = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.inserisciButton = New System.Windows.Forms.Button()
        Me.insEincButton = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Min2UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ora2UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Min1UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ora1UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cabinaPanel.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.Min2UpDown)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Ora2UpDown)
        Me.GroupBox1.Controls.Add(Me.Min1UpDown)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Ora1UpDown)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.cabinaPanel)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.g7check)
        Me.GroupBox1.Controls.Add(Me.g6check)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.g5check)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.g4check)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.g3check)
        Me.GroupBox1.Controls.Add(Me.g2check)
        Me.GroupBox1.Controls.Add(Me.g1check)
        Me.GroupBox1.Controls.Add(Me.opretaoreComboBox)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.promoComboBox)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.trattamentoComboBox)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.clienteComboBox)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(960, 233)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Grid2)
        Me.GroupBox3.Location = New System.Drawing.Point(469, 13)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(480, 185)
        Me.GroupBox3.TabIndex = 78
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Acquisti compatibili con gli appuntamenti:"
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 154)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(471, 26)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Deselezionare un incasso per non farlo associare agli appuntamenti che si andrann" &
    "o a creare"
        '
        'Grid2
        '
        Me.Grid2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid2.EnableSort = True
        Me.Grid2.Location = New System.Drawing.Point(3, 16)
        Me.Grid2.Name = "Grid2"
        Me.Grid2.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
        Me.Grid2.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.Grid2.Size = New System.Drawing.Size(474, 135)
        Me.Grid2.TabIndex = 77
        Me.Grid2.TabStop = True
        Me.Grid2.ToolTipText = ""
        '
        'Min2UpDown
        '
        Me.Min2UpDown.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Min2UpDown.Location = New System.Drawing.Point(341, 168)
        Me.Min2UpDown.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.Min2UpDown.Name = "Min2UpDown"
        Me.Min2UpDown.Size = New System.Drawing.Size(37, 20)
        Me.Min2UpDown.TabIndex = 76
        Me.Min2UpDown.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(327, 170)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(11, 13)
        Me.Label15.TabIndex = 75
        Me.Label15.Text = ":"
        Me.Label15.Visible = False
        '
        'Ora2UpDown
        '
        Me.Ora2UpDown.Location = New System.Drawing.Point(288, 168)
        Me.Ora2UpDown.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.Ora2UpDown.Name = "Ora2UpDown"
        Me.Ora2UpDown.Size = New System.Drawing.Size(37, 20)
        Me.Ora2UpDown.TabIndex = 74
        Me.Ora2UpDown.Value = New Decimal(New Integer() {8, 0, 0, 0})
        Me.Ora2UpDown.Visible = False
        '
        'Min1UpDown
        '
        Me.Min1UpDown.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Min1UpDown.Location = New System.Drawing.Point(130, 168)
        Me.Min1UpDown.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.Min1UpDown.Name = "Min1UpDown"
        Me.Min1UpDown.Size = New System.Drawing.Size(37, 20)
        Me.Min1UpDown.TabIndex = 73
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(118, 170)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(11, 13)
        Me.Label11.TabIndex = 72
        Me.Label11.Text = ":"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(6, 170)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 69
        Me.Label9.Text = "Dalle:"
        '
        'Ora1UpDown
        '
        Me.Ora1UpDown.Location = New System.Drawing.Point(79, 168)
        Me.Ora1UpDown.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.Ora1UpDown.Name = "Ora1UpDown"
        Me.Ora1UpDown.Size = New System.Drawing.Size(37, 20)
        Me.Ora1UpDown.TabIndex = 71
        Me.Ora1UpDown.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(242, 170)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(26, 13)
        Me.Label10.TabIndex = 70
        Me.Label10.Text = "alle:"
        Me.Label10.Visible = False
        '
        'cabinaPanel
        '
        Me.cabinaPanel.Controls.Add(Me.Label4)
        Me.cabinaPanel.Controls.Add(Me.cabinaComboBox)
        Me.cabinaPanel.Location = New System.Drawing.Point(242, 112)
        Me.cabinaPanel.Name = "cabinaPanel"
        Me.cabinaPanel.Size = New System.Drawing.Size(221, 28)
        Me.cabinaPanel.TabIndex = 37
        Me.cabinaPanel.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(0, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Cabina:"
        '
        'cabinaComboBox
        '
        Me.cabinaComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cabinaComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cabinaComboBox.FormattingEnabled = True
        Me.cabinaComboBox.Location = New System.Drawing.Point(46, 3)
        Me.cabinaComboBox.Name = "cabinaComboBox"
        Me.cabinaComboBox.Size = New System.Drawing.Size(157, 21)
        Me.cabinaComboBox.TabIndex = 33
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(837, 204)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 23)
        Me.Button1.TabIndex = 24
        Me.Button1.Text = "Genera"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 209)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 13)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "Ricorrenza settimanale:"
        '
        'g7check
        '
        Me.g7check.AutoSize = True
        Me.g7check.Location = New System.Drawing.Point(535, 208)
        Me.g7check.Name = "g7check"
        Me.g7check.Size = New System.Drawing.Size(74, 17)
        Me.g7check.TabIndex = 5
        Me.g7check.Text = "Domenica"
        Me.g7check.UseVisualStyleBackColor = True
        '
        'g6check
        '
        Me.g6check.AutoSize = True
        Me.g6check.Location = New System.Drawing.Point(469, 208)
        Me.g6check.Name = "g6check"
        Me.g6check.Size = New System.Drawing.Size(60, 17)
        Me.g6check.TabIndex = 6
        Me.g6check.Text = "Sabato"
        Me.g6check.UseVisualStyleBackColor = True
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(288, 142)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(157, 20)
        Me.DateTimePicker2.TabIndex = 35
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(79, 142)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(157, 20)
        Me.DateTimePicker1.TabIndex = 35
        '
        'g5check
        '
        Me.g5check.AutoSize = True
        Me.g5check.Location = New System.Drawing.Point(401, 208)
        Me.g5check.Name = "g5check"
        Me.g5check.Size = New System.Drawing.Size(62, 17)
        Me.g5check.TabIndex = 4
        Me.g5check.Text = "Venerdì"
        Me.g5check.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(242, 148)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "al:"
        '
        'g4check
        '
        Me.g4check.AutoSize = True
        Me.g4check.Location = New System.Drawing.Point(333, 208)
        Me.g4check.Name = "g4check"
        Me.g4check.Size = New System.Drawing.Size(62, 17)
        Me.g4check.TabIndex = 3
        Me.g4check.Text = "Giovedì"
        Me.g4check.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 148)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 13)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Dal:"
        '
        'g3check
        '
        Me.g3check.AutoSize = True
        Me.g3check.Location = New System.Drawing.Point(255, 208)
        Me.g3check.Name = "g3check"
        Me.g3check.Size = New System.Drawing.Size(72, 17)
        Me.g3check.TabIndex = 2
        Me.g3check.Text = "Mercoledì"
        Me.g3check.UseVisualStyleBackColor = True
        '
        'g2check
        '
        Me.g2check.AutoSize = True
        Me.g2check.Location = New System.Drawing.Point(188, 208)
        Me.g2check.Name = "g2check"
        Me.g2check.Size = New System.Drawing.Size(61, 17)
        Me.g2check.TabIndex = 1
        Me.g2check.Text = "Martedì"
        Me.g2check.UseVisualStyleBackColor = True
        '
        'g1check
        '
        Me.g1check.AutoSize = True
        Me.g1check.Location = New System.Drawing.Point(124, 208)
        Me.g1check.Name = "g1check"
        Me.g1check.Size = New System.Drawing.Size(58, 17)
        Me.g1check.TabIndex = 0
        Me.g1check.Text = "Lunedì"
        Me.g1check.UseVisualStyleBackColor = True
        '
        'opretaoreComboBox
        '
        Me.opretaoreComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.opretaoreComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.opretaoreComboBox.FormattingEnabled = True
        Me.opretaoreComboBox.Location = New System.Drawing.Point(79, 115)
        Me.opretaoreComboBox.Name = "opretaoreComboBox"
        Me.opretaoreComboBox.Size = New System.Drawing.Size(157, 21)
        Me.opretaoreComboBox.TabIndex = 31
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Operatore:"
        '
        'promoComboBox
        '
        Me.promoComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.promoComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.promoComboBox.Enabled = False
        Me.promoComboBox.FormattingEnabled = True
        Me.promoComboBox.Location = New System.Drawing.Point(79, 67)
        Me.promoComboBox.Name = "promoComboBox"
        Me.promoComboBox.Size = New System.Drawing.Size(384, 21)
        Me.promoComboBox.TabIndex = 29
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Promo:"
        '
        'trattamentoComboBox
        '
        Me.trattamentoComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.trattamentoComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.trattamentoComboBox.DropDownWidth = 500
        Me.trattamentoComboBox.FormattingEnabled = True
        Me.trattamentoComboBox.Location = New System.Drawing.Point(79, 40)
        Me.trattamentoComboBox.Name = "trattamentoComboBox"
        Me.trattamentoComboBox.Size = New System.Drawing.Size(384, 21)
        Me.trattamentoComboBox.TabIndex = 27
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Trattamento:"
        '
        'clienteComboBox
        '
        Me.clienteComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.clienteComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.clienteComboBox.FormattingEnabled = True
        Me.clienteComboBox.Location = New System.Drawing.Point(79, 13)
        Me.clienteComboBox.Name = "clienteComboBox"
        Me.clienteComboBox.Size = New System.Drawing.Size(157, 21)
        Me.clienteComboBox.TabIndex = 25
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Cliente:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 239)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(960, 267)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView1.Size = New System.Drawing.Size(954, 248)
        Me.DataGridView1.TabIndex = 0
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
        Me.AnnullaButton.Location = New System.Drawing.Point(12, 512)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(112, 23)
        Me.AnnullaButton.TabIndex = 23
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'inserisciButton
        '
        Me.inserisciButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.inserisciButton.BackColor = System.Drawing.Color.SteelBlue
        Me.inserisciButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.inserisciButton.ForeColor = System.Drawing.Color.White
        Me.inserisciButton.Image = My.Resources.Resources.plus
        Me.inserisciButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.inserisciButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inserisciButton.Location = New System.Drawing.Point(860, 512)
        Me.inserisciButton.Name = "inserisciButton"
        Me.inserisciButton.Size = New System.Drawing.Size(112, 23)
        Me.inserisciButton.TabIndex = 77
        Me.inserisciButton.Text = "Inserisci"
        Me.inserisciButton.UseVisualStyleBackColor = False
        '
        'insEincButton
        '
        Me.insEincButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.insEincButton.BackColor = System.Drawing.Color.SteelBlue
        Me.insEincButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.insEincButton.ForeColor = System.Drawing.Color.White
        Me.insEincButton.Image = My.Resources.Resources.plus
        Me.insEincButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.insEincButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.insEincButton.Location = New System.Drawing.Point(683, 512)
        Me.insEincButton.Name = "insEincButton"
        Me.insEincButton.Size = New System.Drawing.Size(171, 23)
        Me.insEincButton.TabIndex = 78
        Me.insEincButton.Text = "Inserisci e incassa"
        Me.insEincButton.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(9, 91)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(454, 17)
        Me.Label13.TabIndex = 79
        Me.Label13.Text = "Selezionabile solo nel caso in cui il trattamento selezionato sia compreso in una" &
    " promozione"
        '
        'AppuntamentiRicorrenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 537)
        Me.Controls.Add(Me.insEincButton)
        Me.Controls.Add(Me.inserisciButton)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AppuntamentiRicorrenti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Appuntamenti ricorrenti"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.Min2UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ora2UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Min1UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ora1UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cabinaPanel.ResumeLayout(False)
        Me.cabinaPanel.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents AnnullaButton As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents g7check As CheckBox
    Friend WithEvents g6check As CheckBox
    Friend WithEvents DateTimePicker2 As DateTimePicker
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents g5check As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents g4check As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents g3check As CheckBox
    Friend WithEvents cabinaComboBox As ComboBox
    Friend WithEvents g2check As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents g1check As CheckBox
    Friend WithEvents opretaoreComboBox As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents promoComboBox As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents trattamentoComboBox As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents clienteComboBox As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Button1 As Button
    Friend WithEvents cabinaPanel As Panel
    Friend WithEvents Min2UpDown As NumericUpDown
    Friend WithEvents Label15 As Label
    Friend WithEvents Ora2UpDown As NumericUpDown
    Friend WithEvents Min1UpDown As NumericUpDown
    Friend WithEvents Label11 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Ora1UpDown As NumericUpDown
    Friend WithEvents Label10 As Label
    Friend WithEvents inserisciButton As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Grid2 As SourceGrid.Grid
    Friend WithEvents Label12 As Label
    Friend WithEvents insEincButton As Button
    Friend WithEvents Label13 As Label
End Class
