<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class impostazioniGestInc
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(impostazioniGestInc))
        Me.optionGroupBox = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.creaFattPanel = New System.Windows.Forms.Panel()
        Me.creaFattLabel = New System.Windows.Forms.Label()
        Me.selDefault = New System.Windows.Forms.RadioButton()
        Me.nonSelDefault = New System.Windows.Forms.RadioButton()
        Me.scontoInRigaCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.scontrinoPanel = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.scontrinoSelRadioButton = New System.Windows.Forms.RadioButton()
        Me.scontrinoNonSelRadioButton = New System.Windows.Forms.RadioButton()
        Me.puliziaPanel = New System.Windows.Forms.Panel()
        Me.percLabel = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.scontrinoNonFiscalePanel = New System.Windows.Forms.Panel()
        Me.hideIVANonFiscCheckBox = New System.Windows.Forms.CheckBox()
        Me.customSizePanel = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.xTextBox = New System.Windows.Forms.TextBox()
        Me.scontrinoNonFiscaleComboBox = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.amiciziaCheckBox = New System.Windows.Forms.CheckBox()
        Me.nuovoIncCheckBox = New System.Windows.Forms.CheckBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.cancIncPanel = New System.Windows.Forms.Panel()
        Me.fisicaRadio = New System.Windows.Forms.RadioButton()
        Me.logicaRadio = New System.Windows.Forms.RadioButton()
        Me.cancIncLabel = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.hideTotGestPagCheckBox = New System.Windows.Forms.CheckBox()
        Me.hideDelOpCheck = New System.Windows.Forms.CheckBox()
        Me.hideImpOpCheck = New System.Windows.Forms.CheckBox()
        Me.nRicevutaCheck = New System.Windows.Forms.CheckBox()
        Me.mostraDelAllCheck = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.salvaButton = New System.Windows.Forms.Button()
        Me.chiudiButton = New System.Windows.Forms.Button()
        Me.saldoPuntiCheckBox = New System.Windows.Forms.CheckBox()
        Me.optionGroupBox.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.creaFattPanel.SuspendLayout()
        Me.scontrinoPanel.SuspendLayout()
        Me.puliziaPanel.SuspendLayout()
        Me.scontrinoNonFiscalePanel.SuspendLayout()
        Me.customSizePanel.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cancIncPanel.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'optionGroupBox
        '
        Me.optionGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optionGroupBox.Controls.Add(Me.FlowLayoutPanel1)
        Me.optionGroupBox.Controls.Add(Me.nuovoIncCheckBox)
        Me.optionGroupBox.Controls.Add(Me.PictureBox2)
        Me.optionGroupBox.Controls.Add(Me.cancIncPanel)
        Me.optionGroupBox.Controls.Add(Me.PictureBox1)
        Me.optionGroupBox.Controls.Add(Me.hideTotGestPagCheckBox)
        Me.optionGroupBox.Controls.Add(Me.hideDelOpCheck)
        Me.optionGroupBox.Controls.Add(Me.hideImpOpCheck)
        Me.optionGroupBox.Controls.Add(Me.nRicevutaCheck)
        Me.optionGroupBox.Controls.Add(Me.mostraDelAllCheck)
        Me.optionGroupBox.Controls.Add(Me.Label31)
        Me.optionGroupBox.Controls.Add(Me.CheckBox2)
        Me.optionGroupBox.Controls.Add(Me.Label2)
        Me.optionGroupBox.Controls.Add(Me.CheckBox1)
        Me.optionGroupBox.Location = New System.Drawing.Point(12, 83)
        Me.optionGroupBox.Name = "optionGroupBox"
        Me.optionGroupBox.Size = New System.Drawing.Size(560, 627)
        Me.optionGroupBox.TabIndex = 0
        Me.optionGroupBox.TabStop = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.creaFattPanel)
        Me.FlowLayoutPanel1.Controls.Add(Me.scontoInRigaCheckBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label4)
        Me.FlowLayoutPanel1.Controls.Add(Me.scontrinoPanel)
        Me.FlowLayoutPanel1.Controls.Add(Me.saldoPuntiCheckBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.puliziaPanel)
        Me.FlowLayoutPanel1.Controls.Add(Me.scontrinoNonFiscalePanel)
        Me.FlowLayoutPanel1.Controls.Add(Me.amiciziaCheckBox)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(6, 402)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(551, 218)
        Me.FlowLayoutPanel1.TabIndex = 42
        '
        'creaFattPanel
        '
        Me.creaFattPanel.Controls.Add(Me.creaFattLabel)
        Me.creaFattPanel.Controls.Add(Me.selDefault)
        Me.creaFattPanel.Controls.Add(Me.nonSelDefault)
        Me.creaFattPanel.Location = New System.Drawing.Point(3, 3)
        Me.creaFattPanel.Name = "creaFattPanel"
        Me.creaFattPanel.Size = New System.Drawing.Size(545, 23)
        Me.creaFattPanel.TabIndex = 33
        Me.creaFattPanel.Visible = False
        '
        'creaFattLabel
        '
        Me.creaFattLabel.AutoSize = True
        Me.creaFattLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.creaFattLabel.Location = New System.Drawing.Point(3, 5)
        Me.creaFattLabel.Name = "creaFattLabel"
        Me.creaFattLabel.Size = New System.Drawing.Size(117, 13)
        Me.creaFattLabel.TabIndex = 1
        Me.creaFattLabel.Text = "Check crea fattura:"
        '
        'selDefault
        '
        Me.selDefault.AutoSize = True
        Me.selDefault.Checked = True
        Me.selDefault.Location = New System.Drawing.Point(126, 3)
        Me.selDefault.Name = "selDefault"
        Me.selDefault.Size = New System.Drawing.Size(126, 17)
        Me.selDefault.TabIndex = 0
        Me.selDefault.TabStop = True
        Me.selDefault.Text = "Selezionato di default"
        Me.selDefault.UseVisualStyleBackColor = True
        '
        'nonSelDefault
        '
        Me.nonSelDefault.AutoSize = True
        Me.nonSelDefault.Location = New System.Drawing.Point(258, 3)
        Me.nonSelDefault.Name = "nonSelDefault"
        Me.nonSelDefault.Size = New System.Drawing.Size(151, 17)
        Me.nonSelDefault.TabIndex = 2
        Me.nonSelDefault.Text = "NON selezionato di default"
        Me.nonSelDefault.UseVisualStyleBackColor = True
        '
        'scontoInRigaCheckBox
        '
        Me.scontoInRigaCheckBox.AutoSize = True
        Me.scontoInRigaCheckBox.Checked = True
        Me.scontoInRigaCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.scontoInRigaCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.scontoInRigaCheckBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.scontoInRigaCheckBox.Location = New System.Drawing.Point(3, 32)
        Me.scontoInRigaCheckBox.Name = "scontoInRigaCheckBox"
        Me.scontoInRigaCheckBox.Size = New System.Drawing.Size(142, 17)
        Me.scontoInRigaCheckBox.TabIndex = 31
        Me.scontoInRigaCheckBox.Text = "Abilita sconto in riga"
        Me.scontoInRigaCheckBox.UseVisualStyleBackColor = True
        Me.scontoInRigaCheckBox.Visible = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(3, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(379, 14)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Questa funzione abilita lo sconto in riga, disabilitando lo scondo sul totale"
        Me.Label4.Visible = False
        '
        'scontrinoPanel
        '
        Me.scontrinoPanel.Controls.Add(Me.Label5)
        Me.scontrinoPanel.Controls.Add(Me.scontrinoSelRadioButton)
        Me.scontrinoPanel.Controls.Add(Me.scontrinoNonSelRadioButton)
        Me.scontrinoPanel.Location = New System.Drawing.Point(3, 69)
        Me.scontrinoPanel.Name = "scontrinoPanel"
        Me.scontrinoPanel.Size = New System.Drawing.Size(545, 23)
        Me.scontrinoPanel.TabIndex = 34
        Me.scontrinoPanel.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(188, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Check stampa scontrino fiscale:"
        '
        'scontrinoSelRadioButton
        '
        Me.scontrinoSelRadioButton.AutoSize = True
        Me.scontrinoSelRadioButton.Checked = True
        Me.scontrinoSelRadioButton.Location = New System.Drawing.Point(197, 3)
        Me.scontrinoSelRadioButton.Name = "scontrinoSelRadioButton"
        Me.scontrinoSelRadioButton.Size = New System.Drawing.Size(126, 17)
        Me.scontrinoSelRadioButton.TabIndex = 0
        Me.scontrinoSelRadioButton.TabStop = True
        Me.scontrinoSelRadioButton.Text = "Selezionato di default"
        Me.scontrinoSelRadioButton.UseVisualStyleBackColor = True
        '
        'scontrinoNonSelRadioButton
        '
        Me.scontrinoNonSelRadioButton.AutoSize = True
        Me.scontrinoNonSelRadioButton.Location = New System.Drawing.Point(329, 3)
        Me.scontrinoNonSelRadioButton.Name = "scontrinoNonSelRadioButton"
        Me.scontrinoNonSelRadioButton.Size = New System.Drawing.Size(151, 17)
        Me.scontrinoNonSelRadioButton.TabIndex = 2
        Me.scontrinoNonSelRadioButton.Text = "NON selezionato di default"
        Me.scontrinoNonSelRadioButton.UseVisualStyleBackColor = True
        '
        'puliziaPanel
        '
        Me.puliziaPanel.Controls.Add(Me.percLabel)
        Me.puliziaPanel.Controls.Add(Me.ProgressBar1)
        Me.puliziaPanel.Controls.Add(Me.Button1)
        Me.puliziaPanel.Controls.Add(Me.Label6)
        Me.puliziaPanel.Controls.Add(Me.DateTimePicker1)
        Me.puliziaPanel.Location = New System.Drawing.Point(3, 121)
        Me.puliziaPanel.Name = "puliziaPanel"
        Me.puliziaPanel.Size = New System.Drawing.Size(548, 58)
        Me.puliziaPanel.TabIndex = 38
        Me.puliziaPanel.Visible = False
        '
        'percLabel
        '
        Me.percLabel.Location = New System.Drawing.Point(484, 30)
        Me.percLabel.Name = "percLabel"
        Me.percLabel.Size = New System.Drawing.Size(58, 23)
        Me.percLabel.TabIndex = 4
        Me.percLabel.Text = "0%"
        Me.percLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.percLabel.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(484, 4)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(58, 23)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 3
        Me.ProgressBar1.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(403, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Esegui"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(3, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(209, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Valida app. fino alla seguente data:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(218, 6)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(179, 20)
        Me.DateTimePicker1.TabIndex = 0
        '
        'scontrinoNonFiscalePanel
        '
        Me.scontrinoNonFiscalePanel.Controls.Add(Me.hideIVANonFiscCheckBox)
        Me.scontrinoNonFiscalePanel.Controls.Add(Me.customSizePanel)
        Me.scontrinoNonFiscalePanel.Controls.Add(Me.scontrinoNonFiscaleComboBox)
        Me.scontrinoNonFiscalePanel.Controls.Add(Me.Label3)
        Me.scontrinoNonFiscalePanel.Location = New System.Drawing.Point(557, 3)
        Me.scontrinoNonFiscalePanel.Name = "scontrinoNonFiscalePanel"
        Me.scontrinoNonFiscalePanel.Size = New System.Drawing.Size(512, 51)
        Me.scontrinoNonFiscalePanel.TabIndex = 41
        '
        'hideIVANonFiscCheckBox
        '
        Me.hideIVANonFiscCheckBox.AutoSize = True
        Me.hideIVANonFiscCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hideIVANonFiscCheckBox.Location = New System.Drawing.Point(0, 27)
        Me.hideIVANonFiscCheckBox.Name = "hideIVANonFiscCheckBox"
        Me.hideIVANonFiscCheckBox.Size = New System.Drawing.Size(342, 17)
        Me.hideIVANonFiscCheckBox.TabIndex = 4
        Me.hideIVANonFiscCheckBox.Text = "Nascondi IVA e mostra solo totali. (Fattura NON fiscale)"
        Me.hideIVANonFiscCheckBox.UseVisualStyleBackColor = True
        '
        'customSizePanel
        '
        Me.customSizePanel.Controls.Add(Me.Label7)
        Me.customSizePanel.Controls.Add(Me.Label8)
        Me.customSizePanel.Controls.Add(Me.xTextBox)
        Me.customSizePanel.Location = New System.Drawing.Point(355, 2)
        Me.customSizePanel.Name = "customSizePanel"
        Me.customSizePanel.Size = New System.Drawing.Size(139, 24)
        Me.customSizePanel.TabIndex = 3
        Me.customSizePanel.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Larghezza:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(109, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "mm"
        '
        'xTextBox
        '
        Me.xTextBox.Location = New System.Drawing.Point(63, 2)
        Me.xTextBox.Name = "xTextBox"
        Me.xTextBox.Size = New System.Drawing.Size(45, 20)
        Me.xTextBox.TabIndex = 0
        '
        'scontrinoNonFiscaleComboBox
        '
        Me.scontrinoNonFiscaleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.scontrinoNonFiscaleComboBox.FormattingEnabled = True
        Me.scontrinoNonFiscaleComboBox.Items.AddRange(New Object() {"A6 (148 x 105 mm)", "Rotolo 57mm", "Rotolo 61mm", "Personalizzata..."})
        Me.scontrinoNonFiscaleComboBox.Location = New System.Drawing.Point(212, 4)
        Me.scontrinoNonFiscaleComboBox.Name = "scontrinoNonFiscaleComboBox"
        Me.scontrinoNonFiscaleComboBox.Size = New System.Drawing.Size(136, 21)
        Me.scontrinoNonFiscaleComboBox.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(-3, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(213, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Formato stampa fattura NON fiscale:"
        '
        'amiciziaCheckBox
        '
        Me.amiciziaCheckBox.AutoSize = True
        Me.amiciziaCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.amiciziaCheckBox.Location = New System.Drawing.Point(557, 60)
        Me.amiciziaCheckBox.Name = "amiciziaCheckBox"
        Me.amiciziaCheckBox.Size = New System.Drawing.Size(245, 17)
        Me.amiciziaCheckBox.TabIndex = 30
        Me.amiciziaCheckBox.Text = "Nascondi check pagamenti all'amicizia"
        Me.amiciziaCheckBox.UseVisualStyleBackColor = True
        Me.amiciziaCheckBox.Visible = False
        '
        'nuovoIncCheckBox
        '
        Me.nuovoIncCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nuovoIncCheckBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.nuovoIncCheckBox.Location = New System.Drawing.Point(9, 56)
        Me.nuovoIncCheckBox.Name = "nuovoIncCheckBox"
        Me.nuovoIncCheckBox.Size = New System.Drawing.Size(543, 42)
        Me.nuovoIncCheckBox.TabIndex = 40
        Me.nuovoIncCheckBox.Text = "Opzione privacy: Mostra la funzione di ""Nuovo Incasso"" nel menù sinistro di IxneTo"& _ 
    " - per non entrare in ""Gestione incassi"""
        Me.nuovoIncCheckBox.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(24, 370)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(235, 26)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 39
        Me.PictureBox2.TabStop = False
        '
        'cancIncPanel
        '
        Me.cancIncPanel.Controls.Add(Me.fisicaRadio)
        Me.cancIncPanel.Controls.Add(Me.logicaRadio)
        Me.cancIncPanel.Controls.Add(Me.cancIncLabel)
        Me.cancIncPanel.Location = New System.Drawing.Point(6, 19)
        Me.cancIncPanel.Name = "cancIncPanel"
        Me.cancIncPanel.Size = New System.Drawing.Size(354, 31)
        Me.cancIncPanel.TabIndex = 37
        '
        'fisicaRadio
        '
        Me.fisicaRadio.AutoSize = True
        Me.fisicaRadio.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.fisicaRadio.Location = New System.Drawing.Point(202, 7)
        Me.fisicaRadio.Name = "fisicaRadio"
        Me.fisicaRadio.Size = New System.Drawing.Size(52, 17)
        Me.fisicaRadio.TabIndex = 2
        Me.fisicaRadio.Text = "Fisica"
        Me.fisicaRadio.UseVisualStyleBackColor = True
        '
        'logicaRadio
        '
        Me.logicaRadio.AutoSize = True
        Me.logicaRadio.Checked = True
        Me.logicaRadio.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.logicaRadio.Location = New System.Drawing.Point(139, 7)
        Me.logicaRadio.Name = "logicaRadio"
        Me.logicaRadio.Size = New System.Drawing.Size(57, 17)
        Me.logicaRadio.TabIndex = 1
        Me.logicaRadio.TabStop = True
        Me.logicaRadio.Text = "Logica"
        Me.logicaRadio.UseVisualStyleBackColor = True
        '
        'cancIncLabel
        '
        Me.cancIncLabel.AutoSize = True
        Me.cancIncLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancIncLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cancIncLabel.Location = New System.Drawing.Point(0, 9)
        Me.cancIncLabel.Name = "cancIncLabel"
        Me.cancIncLabel.Size = New System.Drawing.Size(133, 13)
        Me.cancIncLabel.TabIndex = 0
        Me.cancIncLabel.Text = "Cancellazione incassi:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(430, 326)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(124, 70)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 28
        Me.PictureBox1.TabStop = False
        '
        'hideTotGestPagCheckBox
        '
        Me.hideTotGestPagCheckBox.AutoSize = True
        Me.hideTotGestPagCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hideTotGestPagCheckBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.hideTotGestPagCheckBox.Location = New System.Drawing.Point(9, 347)
        Me.hideTotGestPagCheckBox.Name = "hideTotGestPagCheckBox"
        Me.hideTotGestPagCheckBox.Size = New System.Drawing.Size(348, 17)
        Me.hideTotGestPagCheckBox.TabIndex = 27
        Me.hideTotGestPagCheckBox.Text = "Nascondi i totali in gest. pagamenti cliente per operatore"
        Me.hideTotGestPagCheckBox.UseVisualStyleBackColor = True
        '
        'hideDelOpCheck
        '
        Me.hideDelOpCheck.AutoSize = True
        Me.hideDelOpCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hideDelOpCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.hideDelOpCheck.Location = New System.Drawing.Point(9, 324)
        Me.hideDelOpCheck.Name = "hideDelOpCheck"
        Me.hideDelOpCheck.Size = New System.Drawing.Size(230, 17)
        Me.hideDelOpCheck.TabIndex = 26
        Me.hideDelOpCheck.Text = "Nascondi tasto elimina ad operatore"
        Me.hideDelOpCheck.UseVisualStyleBackColor = True
        '
        'hideImpOpCheck
        '
        Me.hideImpOpCheck.AutoSize = True
        Me.hideImpOpCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hideImpOpCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.hideImpOpCheck.Location = New System.Drawing.Point(9, 301)
        Me.hideImpOpCheck.Name = "hideImpOpCheck"
        Me.hideImpOpCheck.Size = New System.Drawing.Size(196, 17)
        Me.hideImpOpCheck.TabIndex = 25
        Me.hideImpOpCheck.Text = "Nascondi importi ad operatore"
        Me.hideImpOpCheck.UseVisualStyleBackColor = True
        '
        'nRicevutaCheck
        '
        Me.nRicevutaCheck.AutoSize = True
        Me.nRicevutaCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nRicevutaCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.nRicevutaCheck.Location = New System.Drawing.Point(9, 278)
        Me.nRicevutaCheck.Name = "nRicevutaCheck"
        Me.nRicevutaCheck.Size = New System.Drawing.Size(261, 17)
        Me.nRicevutaCheck.TabIndex = 24
        Me.nRicevutaCheck.Text = "Abilita inserimento automatico n° ricevuta"
        Me.nRicevutaCheck.UseVisualStyleBackColor = True
        '
        'mostraDelAllCheck
        '
        Me.mostraDelAllCheck.AutoSize = True
        Me.mostraDelAllCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mostraDelAllCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.mostraDelAllCheck.Location = New System.Drawing.Point(9, 255)
        Me.mostraDelAllCheck.Name = "mostraDelAllCheck"
        Me.mostraDelAllCheck.Size = New System.Drawing.Size(321, 17)
        Me.mostraDelAllCheck.TabIndex = 23
        Me.mostraDelAllCheck.Text = "Visualizza il tasto ""Elimina inc. e appunt. associati"" "
        Me.mostraDelAllCheck.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label31.Location = New System.Drawing.Point(24, 195)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(528, 57)
        Me.Label31.TabIndex = 22
        Me.Label31.Text = resources.GetString("Label31.Text")
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox2.Location = New System.Drawing.Point(9, 175)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(451, 17)
        Me.CheckBox2.TabIndex = 21
        Me.CheckBox2.Text = "Attivazione opzione inserimento incassi senza legami con gli appuntamenti "
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(21, 121)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(531, 71)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(9, 104)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(333, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "Abilita opzione ""incasso senza legame appuntamento"""
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(584, 77)
        Me.Panel1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(576, 67)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "IMPOSTAZIONI DI INCASSO"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'salvaButton
        '
        Me.salvaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.salvaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.salvaButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.salvaButton.ForeColor = System.Drawing.Color.White
        Me.salvaButton.Image = CType(resources.GetObject("salvaButton.Image"), System.Drawing.Image)
        Me.salvaButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.salvaButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.salvaButton.Location = New System.Drawing.Point(401, 721)
        Me.salvaButton.Name = "salvaButton"
        Me.salvaButton.Size = New System.Drawing.Size(171, 23)
        Me.salvaButton.TabIndex = 45
        Me.salvaButton.Text = "Inserisci"
        Me.salvaButton.UseVisualStyleBackColor = False
        '
        'chiudiButton
        '
        Me.chiudiButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chiudiButton.BackColor = System.Drawing.Color.SteelBlue
        Me.chiudiButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chiudiButton.ForeColor = System.Drawing.Color.White
        Me.chiudiButton.Image = CType(resources.GetObject("chiudiButton.Image"), System.Drawing.Image)
        Me.chiudiButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chiudiButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chiudiButton.Location = New System.Drawing.Point(12, 721)
        Me.chiudiButton.Name = "chiudiButton"
        Me.chiudiButton.Size = New System.Drawing.Size(171, 23)
        Me.chiudiButton.TabIndex = 44
        Me.chiudiButton.Text = "Chiudi"
        Me.chiudiButton.UseVisualStyleBackColor = False
        '
        'saldoPuntiCheckBox
        '
        Me.saldoPuntiCheckBox.AutoSize = True
        Me.saldoPuntiCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saldoPuntiCheckBox.Location = New System.Drawing.Point(3, 98)
        Me.saldoPuntiCheckBox.Name = "saldoPuntiCheckBox"
        Me.saldoPuntiCheckBox.Size = New System.Drawing.Size(319, 17)
        Me.saldoPuntiCheckBox.TabIndex = 43
        Me.saldoPuntiCheckBox.Text = "Visualizza saldo punti fedeltà nello scontrino fiscale"
        Me.saldoPuntiCheckBox.UseVisualStyleBackColor = True
        Me.saldoPuntiCheckBox.Visible = False
        '
        'impostazioniGestInc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(584, 756)
        Me.Controls.Add(Me.chiudiButton)
        Me.Controls.Add(Me.salvaButton)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.optionGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "impostazioniGestInc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impostazioni"
        Me.optionGroupBox.ResumeLayout(False)
        Me.optionGroupBox.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.creaFattPanel.ResumeLayout(False)
        Me.creaFattPanel.PerformLayout()
        Me.scontrinoPanel.ResumeLayout(False)
        Me.scontrinoPanel.PerformLayout()
        Me.puliziaPanel.ResumeLayout(False)
        Me.puliziaPanel.PerformLayout()
        Me.scontrinoNonFiscalePanel.ResumeLayout(False)
        Me.scontrinoNonFiscalePanel.PerformLayout()
        Me.customSizePanel.ResumeLayout(False)
        Me.customSizePanel.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cancIncPanel.ResumeLayout(False)
        Me.cancIncPanel.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents mostraDelAllCheck As System.Windows.Forms.CheckBox
    Friend WithEvents nRicevutaCheck As System.Windows.Forms.CheckBox
    Friend WithEvents hideDelOpCheck As System.Windows.Forms.CheckBox
    Friend WithEvents hideImpOpCheck As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents hideTotGestPagCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents amiciziaCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents scontoInRigaCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents creaFattPanel As System.Windows.Forms.Panel
    Friend WithEvents creaFattLabel As System.Windows.Forms.Label
    Friend WithEvents selDefault As System.Windows.Forms.RadioButton
    Friend WithEvents nonSelDefault As System.Windows.Forms.RadioButton
    Friend WithEvents cancIncPanel As System.Windows.Forms.Panel
    Friend WithEvents fisicaRadio As System.Windows.Forms.RadioButton
    Friend WithEvents logicaRadio As System.Windows.Forms.RadioButton
    Friend WithEvents cancIncLabel As System.Windows.Forms.Label
    Friend WithEvents scontrinoPanel As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents scontrinoSelRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents scontrinoNonSelRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents puliziaPanel As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents percLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents nuovoIncCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents salvaButton As System.Windows.Forms.Button
    Friend WithEvents chiudiButton As System.Windows.Forms.Button
    Friend WithEvents scontrinoNonFiscalePanel As System.Windows.Forms.Panel
    Friend WithEvents scontrinoNonFiscaleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents customSizePanel As System.Windows.Forms.Panel
    Friend WithEvents xTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents hideIVANonFiscCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents saldoPuntiCheckBox As System.Windows.Forms.CheckBox
End Class
