Partial Class SituazioneVendite
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SituazioneVendite))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RicercaGroup = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CognomeText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NomeText = New System.Windows.Forms.TextBox()
        Me.ImmediataCheck = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RicercaRadio = New System.Windows.Forms.RadioButton()
        Me.TuttiRadio = New System.Windows.Forms.RadioButton()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.VersatoText = New System.Windows.Forms.TextBox()
        Me.DaPagareText = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.LabelIncTot = New System.Windows.Forms.Label()
        Me.SaldatiCheck = New System.Windows.Forms.CheckBox()
        Me.NonSaldatiCheck = New System.Windows.Forms.CheckBox()
        Me.visAllCheck = New System.Windows.Forms.CheckBox()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.GroupBoxNonCompSald = New System.Windows.Forms.GroupBox()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.AvvisoIncLabel = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.LabelInfo = New System.Windows.Forms.Label()
        Me.printButton = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.promoComboBox = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.trattComboBox = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.categoriaTrattComboBox = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.prodRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.soloPrRadioButton = New System.Windows.Forms.RadioButton()
        Me.soloTrRadioButton = New System.Windows.Forms.RadioButton()
        Me.entrambiRadioButton = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.AllRadio = New System.Windows.Forms.RadioButton()
        Me.Mesi8Radio = New System.Windows.Forms.RadioButton()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelTotali = New System.Windows.Forms.Label()
        Me.prodPanel = New System.Windows.Forms.Panel()
        Me.prodGroup = New System.Windows.Forms.GroupBox()
        Me.prodComboBox = New System.Windows.Forms.ComboBox()
        Me.insolutiCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.RicercaGroup.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxNonCompSald.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.prodPanel.SuspendLayout()
        Me.prodGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.RicercaGroup)
        Me.GroupBox1.Controls.Add(Me.ImmediataCheck)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.RicercaRadio)
        Me.GroupBox1.Controls.Add(Me.TuttiRadio)
        Me.GroupBox1.Controls.Add(Me.DataGridView2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'RicercaGroup
        '
        resources.ApplyResources(Me.RicercaGroup, "RicercaGroup")
        Me.RicercaGroup.Controls.Add(Me.Label6)
        Me.RicercaGroup.Controls.Add(Me.CognomeText)
        Me.RicercaGroup.Controls.Add(Me.Label2)
        Me.RicercaGroup.Controls.Add(Me.NomeText)
        Me.RicercaGroup.Name = "RicercaGroup"
        Me.RicercaGroup.TabStop = False
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'CognomeText
        '
        resources.ApplyResources(Me.CognomeText, "CognomeText")
        Me.CognomeText.Name = "CognomeText"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'NomeText
        '
        resources.ApplyResources(Me.NomeText, "NomeText")
        Me.NomeText.Name = "NomeText"
        '
        'ImmediataCheck
        '
        resources.ApplyResources(Me.ImmediataCheck, "ImmediataCheck")
        Me.ImmediataCheck.Name = "ImmediataCheck"
        Me.ImmediataCheck.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'RicercaRadio
        '
        resources.ApplyResources(Me.RicercaRadio, "RicercaRadio")
        Me.RicercaRadio.Name = "RicercaRadio"
        Me.RicercaRadio.UseVisualStyleBackColor = True
        '
        'TuttiRadio
        '
        Me.TuttiRadio.Checked = True
        resources.ApplyResources(Me.TuttiRadio, "TuttiRadio")
        Me.TuttiRadio.Name = "TuttiRadio"
        Me.TuttiRadio.TabStop = True
        Me.TuttiRadio.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridView2, "DataGridView2")
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.DarkGray
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.VersatoText)
        Me.Panel1.Controls.Add(Me.DaPagareText)
        Me.Panel1.Name = "Panel1"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'VersatoText
        '
        resources.ApplyResources(Me.VersatoText, "VersatoText")
        Me.VersatoText.BackColor = System.Drawing.Color.LightGreen
        Me.VersatoText.Name = "VersatoText"
        Me.VersatoText.ReadOnly = True
        '
        'DaPagareText
        '
        resources.ApplyResources(Me.DaPagareText, "DaPagareText")
        Me.DaPagareText.BackColor = System.Drawing.Color.LightSalmon
        Me.DaPagareText.Name = "DaPagareText"
        Me.DaPagareText.ReadOnly = True
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.insolutiCheckBox)
        Me.GroupBox2.Controls.Add(Me.ProgressBar1)
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Controls.Add(Me.LabelIncTot)
        Me.GroupBox2.Controls.Add(Me.SaldatiCheck)
        Me.GroupBox2.Controls.Add(Me.NonSaldatiCheck)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'LabelIncTot
        '
        resources.ApplyResources(Me.LabelIncTot, "LabelIncTot")
        Me.LabelIncTot.Name = "LabelIncTot"
        '
        'SaldatiCheck
        '
        resources.ApplyResources(Me.SaldatiCheck, "SaldatiCheck")
        Me.SaldatiCheck.Checked = True
        Me.SaldatiCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SaldatiCheck.Name = "SaldatiCheck"
        Me.SaldatiCheck.UseVisualStyleBackColor = True
        '
        'NonSaldatiCheck
        '
        resources.ApplyResources(Me.NonSaldatiCheck, "NonSaldatiCheck")
        Me.NonSaldatiCheck.Checked = True
        Me.NonSaldatiCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NonSaldatiCheck.Name = "NonSaldatiCheck"
        Me.NonSaldatiCheck.UseVisualStyleBackColor = True
        '
        'visAllCheck
        '
        resources.ApplyResources(Me.visAllCheck, "visAllCheck")
        Me.visAllCheck.Name = "visAllCheck"
        Me.visAllCheck.UseVisualStyleBackColor = True
        '
        'AnnullaButton
        '
        resources.ApplyResources(Me.AnnullaButton, "AnnullaButton")
        Me.AnnullaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.AnnullaButton.ForeColor = System.Drawing.Color.White
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'GroupBoxNonCompSald
        '
        resources.ApplyResources(Me.GroupBoxNonCompSald, "GroupBoxNonCompSald")
        Me.GroupBoxNonCompSald.Controls.Add(Me.ProgressBar2)
        Me.GroupBoxNonCompSald.Controls.Add(Me.AvvisoIncLabel)
        Me.GroupBoxNonCompSald.Controls.Add(Me.Label8)
        Me.GroupBoxNonCompSald.Controls.Add(Me.DataGridView3)
        Me.GroupBoxNonCompSald.Name = "GroupBoxNonCompSald"
        Me.GroupBoxNonCompSald.TabStop = False
        '
        'ProgressBar2
        '
        resources.ApplyResources(Me.ProgressBar2, "ProgressBar2")
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'AvvisoIncLabel
        '
        resources.ApplyResources(Me.AvvisoIncLabel, "AvvisoIncLabel")
        Me.AvvisoIncLabel.Name = "AvvisoIncLabel"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridView3, "DataGridView3")
        Me.DataGridView3.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView3.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.RowHeadersVisible = False
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView3.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'BackgroundWorker2
        '
        Me.BackgroundWorker2.WorkerReportsProgress = True
        Me.BackgroundWorker2.WorkerSupportsCancellation = True
        '
        'LabelInfo
        '
        resources.ApplyResources(Me.LabelInfo, "LabelInfo")
        Me.LabelInfo.Name = "LabelInfo"
        '
        'printButton
        '
        resources.ApplyResources(Me.printButton, "printButton")
        Me.printButton.BackColor = System.Drawing.Color.SteelBlue
        Me.printButton.ForeColor = System.Drawing.Color.White
        Me.printButton.Name = "printButton"
        Me.printButton.UseVisualStyleBackColor = False
        '
        'GroupBox5
        '
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Controls.Add(Me.promoComboBox)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'promoComboBox
        '
        Me.promoComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.promoComboBox, "promoComboBox")
        Me.promoComboBox.FormattingEnabled = True
        Me.promoComboBox.Name = "promoComboBox"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.trattComboBox)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.categoriaTrattComboBox)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'trattComboBox
        '
        Me.trattComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.trattComboBox, "trattComboBox")
        Me.trattComboBox.FormattingEnabled = True
        Me.trattComboBox.Name = "trattComboBox"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'categoriaTrattComboBox
        '
        Me.categoriaTrattComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.categoriaTrattComboBox, "categoriaTrattComboBox")
        Me.categoriaTrattComboBox.FormattingEnabled = True
        Me.categoriaTrattComboBox.Name = "categoriaTrattComboBox"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Name = "Panel2"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox4, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox5, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.prodRadioButton)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.soloPrRadioButton)
        Me.Panel3.Controls.Add(Me.soloTrRadioButton)
        Me.Panel3.Controls.Add(Me.entrambiRadioButton)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'prodRadioButton
        '
        resources.ApplyResources(Me.prodRadioButton, "prodRadioButton")
        Me.prodRadioButton.Name = "prodRadioButton"
        Me.prodRadioButton.UseVisualStyleBackColor = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'soloPrRadioButton
        '
        resources.ApplyResources(Me.soloPrRadioButton, "soloPrRadioButton")
        Me.soloPrRadioButton.Name = "soloPrRadioButton"
        Me.soloPrRadioButton.UseVisualStyleBackColor = True
        '
        'soloTrRadioButton
        '
        resources.ApplyResources(Me.soloTrRadioButton, "soloTrRadioButton")
        Me.soloTrRadioButton.Name = "soloTrRadioButton"
        Me.soloTrRadioButton.UseVisualStyleBackColor = True
        '
        'entrambiRadioButton
        '
        resources.ApplyResources(Me.entrambiRadioButton, "entrambiRadioButton")
        Me.entrambiRadioButton.Checked = True
        Me.entrambiRadioButton.Name = "entrambiRadioButton"
        Me.entrambiRadioButton.TabStop = True
        Me.entrambiRadioButton.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.AllRadio)
        Me.GroupBox3.Controls.Add(Me.Mesi8Radio)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'AllRadio
        '
        resources.ApplyResources(Me.AllRadio, "AllRadio")
        Me.AllRadio.Name = "AllRadio"
        Me.AllRadio.UseVisualStyleBackColor = True
        '
        'Mesi8Radio
        '
        resources.ApplyResources(Me.Mesi8Radio, "Mesi8Radio")
        Me.Mesi8Radio.Checked = True
        Me.Mesi8Radio.Name = "Mesi8Radio"
        Me.Mesi8Radio.TabStop = True
        Me.Mesi8Radio.UseVisualStyleBackColor = True
        '
        'BackgroundWorker3
        '
        Me.BackgroundWorker3.WorkerReportsProgress = True
        Me.BackgroundWorker3.WorkerSupportsCancellation = True
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'LabelTotali
        '
        resources.ApplyResources(Me.LabelTotali, "LabelTotali")
        Me.LabelTotali.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelTotali.Name = "LabelTotali"
        '
        'prodPanel
        '
        resources.ApplyResources(Me.prodPanel, "prodPanel")
        Me.prodPanel.Controls.Add(Me.prodGroup)
        Me.prodPanel.Name = "prodPanel"
        '
        'prodGroup
        '
        resources.ApplyResources(Me.prodGroup, "prodGroup")
        Me.prodGroup.Controls.Add(Me.prodComboBox)
        Me.prodGroup.Name = "prodGroup"
        Me.prodGroup.TabStop = False
        '
        'prodComboBox
        '
        resources.ApplyResources(Me.prodComboBox, "prodComboBox")
        Me.prodComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.prodComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.prodComboBox.FormattingEnabled = True
        Me.prodComboBox.Name = "prodComboBox"
        '
        'insolutiCheckBox
        '
        resources.ApplyResources(Me.insolutiCheckBox, "insolutiCheckBox")
        Me.insolutiCheckBox.Name = "insolutiCheckBox"
        Me.insolutiCheckBox.UseVisualStyleBackColor = True
        '
        'SituazioneVendite
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Controls.Add(Me.printButton)
        Me.Controls.Add(Me.prodPanel)
        Me.Controls.Add(Me.LabelTotali)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.visAllCheck)
        Me.Controls.Add(Me.LabelInfo)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.GroupBoxNonCompSald)
        Me.Name = "SituazioneVendite"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.RicercaGroup.ResumeLayout(False)
        Me.RicercaGroup.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxNonCompSald.ResumeLayout(False)
        Me.GroupBoxNonCompSald.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.prodPanel.ResumeLayout(False)
        Me.prodGroup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents NomeText As TextBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents DaPagareText As TextBox
    Friend WithEvents VersatoText As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents SaldatiCheck As CheckBox
End Class
