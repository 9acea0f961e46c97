Partial Class Impostazioni
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form. 
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Impostazioni))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ScaricoCaricoCheck = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.startOptionPanel = New System.Windows.Forms.Panel()
        Me.AvvioRapidoCheck = New System.Windows.Forms.CheckBox()
        Me.IxneToBreveCheck = New System.Windows.Forms.CheckBox()
        Me.NewsCheck = New System.Windows.Forms.CheckBox()
        Me.maximizedCheckBox = New System.Windows.Forms.CheckBox()
        Me.invertiCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.opSwitchComboBox = New System.Windows.Forms.ComboBox()
        Me.BackupCheck = New System.Windows.Forms.CheckBox()
        Me.backupGroupBox = New System.Windows.Forms.GroupBox()
        Me.avvisoScadenzaCheckBox = New System.Windows.Forms.CheckBox()
        Me.backupScadLabel = New System.Windows.Forms.Label()
        Me.BackPathDefaultRadio = New System.Windows.Forms.RadioButton()
        Me.cloudCheckBox = New System.Windows.Forms.CheckBox()
        Me.BackupDirText = New System.Windows.Forms.TextBox()
        Me.BrosweButton = New System.Windows.Forms.Button()
        Me.BackCustomPathRadio = New System.Windows.Forms.RadioButton()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.FiltroCatCheck = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cfTextBox = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.RappText = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.EmailText = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TelefonoText = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CivicoText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CAPText = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CittàText = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ProvinciaText = New System.Windows.Forms.TextBox()
        Me.ProvLabel = New System.Windows.Forms.Label()
        Me.IndirizzoText = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CodiceText = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.NomeText = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PivaText = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Orario2Spin = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Orario1Spin = New System.Windows.Forms.NumericUpDown()
        Me.CustomOrarioRadio = New System.Windows.Forms.RadioButton()
        Me.RadioButton921 = New System.Windows.Forms.RadioButton()
        Me.RadioButton821 = New System.Windows.Forms.RadioButton()
        Me.RadioButton920 = New System.Windows.Forms.RadioButton()
        Me.RadioButton820 = New System.Windows.Forms.RadioButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.fattureGroupBox = New System.Windows.Forms.GroupBox()
        Me.regimeCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.marcaBolloPanel = New System.Windows.Forms.Panel()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.marcaCentroRadioButton = New System.Windows.Forms.RadioButton()
        Me.marcaClienteRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.fontSizeNumUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.initnNumeric = New System.Windows.Forms.NumericUpDown()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.formatoFattComboBox = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.facsimileCheck = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.destfattTextBox = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.aliquoteButton = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.DisStampFiscCheckBox = New System.Windows.Forms.CheckBox()
        Me.scontrinoNonFiscaleGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.piescontrinoTextBox = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.pivaPersTextBox = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.cassaAutomaticaGroupBox = New System.Windows.Forms.GroupBox()
        Me.cassaAutomaticaDirTextBox = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.ValutaComboBox = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.fattEleTabPage = New System.Windows.Forms.TabPage()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.assoInvLink = New System.Windows.Forms.LinkLabel()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.xmlPathButton = New System.Windows.Forms.Button()
        Me.xmlPathTextBox = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.FattEleDisRadioButton = New System.Windows.Forms.RadioButton()
        Me.FattEleAttRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.FattElePIVATextBox = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.regimeComboBox = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.SfondoTabPage = New System.Windows.Forms.TabPage()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.LogoRadioDeactive = New System.Windows.Forms.RadioButton()
        Me.LogoRadioActive = New System.Windows.Forms.RadioButton()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SelImmagineButton = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.visLogoHomeCheckBox = New System.Windows.Forms.CheckBox()
        Me.TuttoSchermoSenzaPropRadio = New System.Windows.Forms.RadioButton()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.AccessLogoCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.LogoH = New System.Windows.Forms.TextBox()
        Me.LogoW = New System.Windows.Forms.TextBox()
        Me.FixedRadio = New System.Windows.Forms.RadioButton()
        Me.TuttoSchermoRadio = New System.Windows.Forms.RadioButton()
        Me.RealiRadio = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.SmsMailTabPage = New System.Windows.Forms.TabPage()
        Me.notifyGroupBox = New System.Windows.Forms.GroupBox()
        Me.SpentoRadioButton = New System.Windows.Forms.RadioButton()
        Me.AccesoRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.logDetailsButton = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.nMailLabel = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.NSMSLabel = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.StatoMailLabel = New System.Windows.Forms.Label()
        Me.StatoSMSLabel = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.TestButton = New System.Windows.Forms.Button()
        Me.SSLDisattivoRadio = New System.Windows.Forms.RadioButton()
        Me.SSLAttivoRadio = New System.Windows.Forms.RadioButton()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.SMTPPortText = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.SMTPText = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.MailPassText = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.MailText = New System.Windows.Forms.TextBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.CellulareAziendaleRadio = New System.Windows.Forms.RadioButton()
        Me.CellAziendaleGroupBox = New System.Windows.Forms.GroupBox()
        Me.macOptionPanel = New System.Windows.Forms.Panel()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.subnet3TextBox = New System.Windows.Forms.TextBox()
        Me.subnet2TextBox = New System.Windows.Forms.TextBox()
        Me.subnet1TextBox = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ipOrMacPanel = New System.Windows.Forms.Panel()
        Me.testSMSButton = New System.Windows.Forms.Button()
        Me.macRadioButton = New System.Windows.Forms.RadioButton()
        Me.UlterioriInfoButton = New System.Windows.Forms.Button()
        Me.ipRadioButton = New System.Windows.Forms.RadioButton()
        Me.IpGatewayText = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.GatewayRadio = New System.Windows.Forms.RadioButton()
        Me.GroupBoxGateway = New System.Windows.Forms.GroupBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.ClassicRadioButton = New System.Windows.Forms.RadioButton()
        Me.BasicRadioButton = New System.Windows.Forms.RadioButton()
        Me.DatiPage = New System.Windows.Forms.TabPage()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.ServerGroupBox = New System.Windows.Forms.GroupBox()
        Me.TestServerButton = New System.Windows.Forms.Button()
        Me.DatabaseText = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.PasswordText = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.UsernameText = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.IstanceText = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.IpText = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.AttivaModuloButton = New System.Windows.Forms.Button()
        Me.CodiceModuloText = New System.Windows.Forms.TextBox()
        Me.puliziaTabPage = New System.Windows.Forms.TabPage()
        Me.PanelProgress = New System.Windows.Forms.Panel()
        Me.LabelPerc = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.rivenditoreTabPage = New System.Windows.Forms.TabPage()
        Me.rivPassPanel = New System.Windows.Forms.Panel()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.rivLoginButton = New System.Windows.Forms.Button()
        Me.rivPswLoginText = New System.Windows.Forms.TextBox()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.delTrattCheckBox = New System.Windows.Forms.CheckBox()
        Me.attbkpCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.attModuliTrialCheck = New System.Windows.Forms.CheckBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.rivPswTextBox = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.rivFBLinkTextBox = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.rivListinoTextBox = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.rivIndirizzoTextBox = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.rivSitoWebTextBox = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.rivEmailTextBox = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.rivNumTextBox = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.rivNameSwTextBox = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.pNotaCleanCheckBox = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.startOptionPanel.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.backupGroupBox.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.Orario2Spin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Orario1Spin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.fattureGroupBox.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.marcaBolloPanel.SuspendLayout()
        CType(Me.fontSizeNumUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.initnNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        Me.scontrinoNonFiscaleGroupBox.SuspendLayout()
        Me.cassaAutomaticaGroupBox.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fattEleTabPage.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SfondoTabPage.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.SmsMailTabPage.SuspendLayout()
        Me.notifyGroupBox.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.CellAziendaleGroupBox.SuspendLayout()
        Me.macOptionPanel.SuspendLayout()
        Me.ipOrMacPanel.SuspendLayout()
        Me.GroupBoxGateway.SuspendLayout()
        Me.DatiPage.SuspendLayout()
        Me.ServerGroupBox.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.puliziaTabPage.SuspendLayout()
        Me.PanelProgress.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.rivenditoreTabPage.SuspendLayout()
        Me.rivPassPanel.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Name = "Panel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'ScaricoCaricoCheck
        '
        resources.ApplyResources(Me.ScaricoCaricoCheck, "ScaricoCaricoCheck")
        Me.ScaricoCaricoCheck.Name = "ScaricoCaricoCheck"
        Me.ScaricoCaricoCheck.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.startOptionPanel)
        Me.GroupBox2.Controls.Add(Me.maximizedCheckBox)
        Me.GroupBox2.Controls.Add(Me.invertiCheckBox)
        Me.GroupBox2.Controls.Add(Me.GroupBox18)
        Me.GroupBox2.Controls.Add(Me.BackupCheck)
        Me.GroupBox2.Controls.Add(Me.backupGroupBox)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.FiltroCatCheck)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.ScaricoCaricoCheck)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'startOptionPanel
        '
        Me.startOptionPanel.Controls.Add(Me.AvvioRapidoCheck)
        Me.startOptionPanel.Controls.Add(Me.IxneToBreveCheck)
        Me.startOptionPanel.Controls.Add(Me.NewsCheck)
        resources.ApplyResources(Me.startOptionPanel, "startOptionPanel")
        Me.startOptionPanel.Name = "startOptionPanel"
        '
        'AvvioRapidoCheck
        '
        resources.ApplyResources(Me.AvvioRapidoCheck, "AvvioRapidoCheck")
        Me.AvvioRapidoCheck.Name = "AvvioRapidoCheck"
        Me.AvvioRapidoCheck.UseVisualStyleBackColor = True
        '
        'IxneToBreveCheck
        '
        resources.ApplyResources(Me.IxneToBreveCheck, "IxneToBreveCheck")
        Me.IxneToBreveCheck.Name = "IxneToBreveCheck"
        Me.IxneToBreveCheck.UseVisualStyleBackColor = True
        '
        'NewsCheck
        '
        resources.ApplyResources(Me.NewsCheck, "NewsCheck")
        Me.NewsCheck.Name = "NewsCheck"
        Me.NewsCheck.UseVisualStyleBackColor = True
        '
        'maximizedCheckBox
        '
        resources.ApplyResources(Me.maximizedCheckBox, "maximizedCheckBox")
        Me.maximizedCheckBox.Name = "maximizedCheckBox"
        Me.maximizedCheckBox.UseVisualStyleBackColor = True
        '
        'invertiCheckBox
        '
        resources.ApplyResources(Me.invertiCheckBox, "invertiCheckBox")
        Me.invertiCheckBox.Name = "invertiCheckBox"
        Me.invertiCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label68)
        Me.GroupBox18.Controls.Add(Me.opSwitchComboBox)
        resources.ApplyResources(Me.GroupBox18, "GroupBox18")
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.TabStop = False
        '
        'Label68
        '
        resources.ApplyResources(Me.Label68, "Label68")
        Me.Label68.Name = "Label68"
        '
        'opSwitchComboBox
        '
        resources.ApplyResources(Me.opSwitchComboBox, "opSwitchComboBox")
        Me.opSwitchComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.opSwitchComboBox.FormattingEnabled = True
        Me.opSwitchComboBox.Name = "opSwitchComboBox"
        '
        'BackupCheck
        '
        resources.ApplyResources(Me.BackupCheck, "BackupCheck")
        Me.BackupCheck.Name = "BackupCheck"
        Me.BackupCheck.UseVisualStyleBackColor = True
        '
        'backupGroupBox
        '
        Me.backupGroupBox.Controls.Add(Me.avvisoScadenzaCheckBox)
        Me.backupGroupBox.Controls.Add(Me.backupScadLabel)
        Me.backupGroupBox.Controls.Add(Me.BackPathDefaultRadio)
        Me.backupGroupBox.Controls.Add(Me.cloudCheckBox)
        Me.backupGroupBox.Controls.Add(Me.BackupDirText)
        Me.backupGroupBox.Controls.Add(Me.BrosweButton)
        Me.backupGroupBox.Controls.Add(Me.BackCustomPathRadio)
        resources.ApplyResources(Me.backupGroupBox, "backupGroupBox")
        Me.backupGroupBox.Name = "backupGroupBox"
        Me.backupGroupBox.TabStop = False
        '
        'avvisoScadenzaCheckBox
        '
        resources.ApplyResources(Me.avvisoScadenzaCheckBox, "avvisoScadenzaCheckBox")
        Me.avvisoScadenzaCheckBox.Name = "avvisoScadenzaCheckBox"
        Me.avvisoScadenzaCheckBox.UseVisualStyleBackColor = True
        '
        'backupScadLabel
        '
        Me.backupScadLabel.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.backupScadLabel, "backupScadLabel")
        Me.backupScadLabel.Name = "backupScadLabel"
        '
        'BackPathDefaultRadio
        '
        resources.ApplyResources(Me.BackPathDefaultRadio, "BackPathDefaultRadio")
        Me.BackPathDefaultRadio.Checked = True
        Me.BackPathDefaultRadio.Name = "BackPathDefaultRadio"
        Me.BackPathDefaultRadio.TabStop = True
        Me.BackPathDefaultRadio.UseVisualStyleBackColor = True
        '
        'cloudCheckBox
        '
        resources.ApplyResources(Me.cloudCheckBox, "cloudCheckBox")
        Me.cloudCheckBox.Name = "cloudCheckBox"
        Me.cloudCheckBox.UseVisualStyleBackColor = True
        '
        'BackupDirText
        '
        resources.ApplyResources(Me.BackupDirText, "BackupDirText")
        Me.BackupDirText.Name = "BackupDirText"
        '
        'BrosweButton
        '
        resources.ApplyResources(Me.BrosweButton, "BrosweButton")
        Me.BrosweButton.Name = "BrosweButton"
        Me.BrosweButton.UseVisualStyleBackColor = True
        '
        'BackCustomPathRadio
        '
        resources.ApplyResources(Me.BackCustomPathRadio, "BackCustomPathRadio")
        Me.BackCustomPathRadio.Name = "BackCustomPathRadio"
        Me.BackCustomPathRadio.UseVisualStyleBackColor = True
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'FiltroCatCheck
        '
        resources.ApplyResources(Me.FiltroCatCheck, "FiltroCatCheck")
        Me.FiltroCatCheck.Name = "FiltroCatCheck"
        Me.FiltroCatCheck.UseVisualStyleBackColor = True
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.fattEleTabPage)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.SfondoTabPage)
        Me.TabControl1.Controls.Add(Me.SmsMailTabPage)
        Me.TabControl1.Controls.Add(Me.DatiPage)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.puliziaTabPage)
        Me.TabControl1.Controls.Add(Me.rivenditoreTabPage)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.cfTextBox)
        Me.GroupBox3.Controls.Add(Me.Label57)
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Panel2)
        Me.GroupBox3.Controls.Add(Me.NomeText)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.PivaText)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'cfTextBox
        '
        resources.ApplyResources(Me.cfTextBox, "cfTextBox")
        Me.cfTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cfTextBox.Name = "cfTextBox"
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.RappText)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'RappText
        '
        resources.ApplyResources(Me.RappText, "RappText")
        Me.RappText.Name = "RappText"
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.EmailText)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.TelefonoText)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.CivicoText)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.CAPText)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.CittàText)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.ProvinciaText)
        Me.GroupBox4.Controls.Add(Me.ProvLabel)
        Me.GroupBox4.Controls.Add(Me.IndirizzoText)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.CodiceText)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'EmailText
        '
        resources.ApplyResources(Me.EmailText, "EmailText")
        Me.EmailText.Name = "EmailText"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'TelefonoText
        '
        resources.ApplyResources(Me.TelefonoText, "TelefonoText")
        Me.TelefonoText.Name = "TelefonoText"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'CivicoText
        '
        resources.ApplyResources(Me.CivicoText, "CivicoText")
        Me.CivicoText.Name = "CivicoText"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'CAPText
        '
        resources.ApplyResources(Me.CAPText, "CAPText")
        Me.CAPText.Name = "CAPText"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'CittàText
        '
        resources.ApplyResources(Me.CittàText, "CittàText")
        Me.CittàText.Name = "CittàText"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'ProvinciaText
        '
        Me.ProvinciaText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.ProvinciaText, "ProvinciaText")
        Me.ProvinciaText.Name = "ProvinciaText"
        '
        'ProvLabel
        '
        resources.ApplyResources(Me.ProvLabel, "ProvLabel")
        Me.ProvLabel.Name = "ProvLabel"
        '
        'IndirizzoText
        '
        resources.ApplyResources(Me.IndirizzoText, "IndirizzoText")
        Me.IndirizzoText.Name = "IndirizzoText"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'CodiceText
        '
        resources.ApplyResources(Me.CodiceText, "CodiceText")
        Me.CodiceText.Name = "CodiceText"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'NomeText
        '
        resources.ApplyResources(Me.NomeText, "NomeText")
        Me.NomeText.Name = "NomeText"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'PivaText
        '
        resources.ApplyResources(Me.PivaText, "PivaText")
        Me.PivaText.Name = "PivaText"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'GroupBox5
        '
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Controls.Add(Me.Orario2Spin)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.Orario1Spin)
        Me.GroupBox5.Controls.Add(Me.CustomOrarioRadio)
        Me.GroupBox5.Controls.Add(Me.RadioButton921)
        Me.GroupBox5.Controls.Add(Me.RadioButton821)
        Me.GroupBox5.Controls.Add(Me.RadioButton920)
        Me.GroupBox5.Controls.Add(Me.RadioButton820)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'Orario2Spin
        '
        resources.ApplyResources(Me.Orario2Spin, "Orario2Spin")
        Me.Orario2Spin.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.Orario2Spin.Name = "Orario2Spin"
        Me.Orario2Spin.Value = New Decimal(New Integer() {19, 0, 0, 0})
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Orario1Spin
        '
        resources.ApplyResources(Me.Orario1Spin, "Orario1Spin")
        Me.Orario1Spin.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.Orario1Spin.Name = "Orario1Spin"
        Me.Orario1Spin.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'CustomOrarioRadio
        '
        resources.ApplyResources(Me.CustomOrarioRadio, "CustomOrarioRadio")
        Me.CustomOrarioRadio.Name = "CustomOrarioRadio"
        Me.CustomOrarioRadio.TabStop = True
        Me.CustomOrarioRadio.UseVisualStyleBackColor = True
        '
        'RadioButton921
        '
        resources.ApplyResources(Me.RadioButton921, "RadioButton921")
        Me.RadioButton921.Name = "RadioButton921"
        Me.RadioButton921.UseVisualStyleBackColor = True
        '
        'RadioButton821
        '
        resources.ApplyResources(Me.RadioButton821, "RadioButton821")
        Me.RadioButton821.Name = "RadioButton821"
        Me.RadioButton821.UseVisualStyleBackColor = True
        '
        'RadioButton920
        '
        resources.ApplyResources(Me.RadioButton920, "RadioButton920")
        Me.RadioButton920.Checked = True
        Me.RadioButton920.Name = "RadioButton920"
        Me.RadioButton920.TabStop = True
        Me.RadioButton920.UseVisualStyleBackColor = True
        '
        'RadioButton820
        '
        resources.ApplyResources(Me.RadioButton820, "RadioButton820")
        Me.RadioButton820.Name = "RadioButton820"
        Me.RadioButton820.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.FlowLayoutPanel1)
        Me.TabPage4.Controls.Add(Me.GroupBox7)
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Controls.Add(Me.fattureGroupBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBox13)
        Me.FlowLayoutPanel1.Controls.Add(Me.scontrinoNonFiscaleGroupBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.cassaAutomaticaGroupBox)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'fattureGroupBox
        '
        resources.ApplyResources(Me.fattureGroupBox, "fattureGroupBox")
        Me.fattureGroupBox.Controls.Add(Me.regimeCheckBox)
        Me.fattureGroupBox.Controls.Add(Me.GroupBox20)
        Me.fattureGroupBox.Controls.Add(Me.fontSizeNumUpDown)
        Me.fattureGroupBox.Controls.Add(Me.Label61)
        Me.fattureGroupBox.Controls.Add(Me.initnNumeric)
        Me.fattureGroupBox.Controls.Add(Me.Label50)
        Me.fattureGroupBox.Controls.Add(Me.formatoFattComboBox)
        Me.fattureGroupBox.Controls.Add(Me.Label49)
        Me.fattureGroupBox.Controls.Add(Me.facsimileCheck)
        Me.fattureGroupBox.Controls.Add(Me.Button2)
        Me.fattureGroupBox.Controls.Add(Me.destfattTextBox)
        Me.fattureGroupBox.Controls.Add(Me.Label43)
        Me.fattureGroupBox.Name = "fattureGroupBox"
        Me.fattureGroupBox.TabStop = False
        '
        'regimeCheckBox
        '
        resources.ApplyResources(Me.regimeCheckBox, "regimeCheckBox")
        Me.regimeCheckBox.Name = "regimeCheckBox"
        Me.regimeCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.marcaBolloPanel)
        Me.GroupBox20.Controls.Add(Me.Label62)
        resources.ApplyResources(Me.GroupBox20, "GroupBox20")
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.TabStop = False
        '
        'marcaBolloPanel
        '
        Me.marcaBolloPanel.Controls.Add(Me.Label64)
        Me.marcaBolloPanel.Controls.Add(Me.Label63)
        Me.marcaBolloPanel.Controls.Add(Me.marcaCentroRadioButton)
        Me.marcaBolloPanel.Controls.Add(Me.marcaClienteRadioButton)
        resources.ApplyResources(Me.marcaBolloPanel, "marcaBolloPanel")
        Me.marcaBolloPanel.Name = "marcaBolloPanel"
        '
        'Label64
        '
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.Name = "Label64"
        '
        'Label63
        '
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.Name = "Label63"
        '
        'marcaCentroRadioButton
        '
        resources.ApplyResources(Me.marcaCentroRadioButton, "marcaCentroRadioButton")
        Me.marcaCentroRadioButton.Name = "marcaCentroRadioButton"
        Me.marcaCentroRadioButton.UseVisualStyleBackColor = True
        '
        'marcaClienteRadioButton
        '
        resources.ApplyResources(Me.marcaClienteRadioButton, "marcaClienteRadioButton")
        Me.marcaClienteRadioButton.Checked = True
        Me.marcaClienteRadioButton.Name = "marcaClienteRadioButton"
        Me.marcaClienteRadioButton.TabStop = True
        Me.marcaClienteRadioButton.UseVisualStyleBackColor = True
        '
        'Label62
        '
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.Name = "Label62"
        '
        'fontSizeNumUpDown
        '
        resources.ApplyResources(Me.fontSizeNumUpDown, "fontSizeNumUpDown")
        Me.fontSizeNumUpDown.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.fontSizeNumUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.fontSizeNumUpDown.Name = "fontSizeNumUpDown"
        Me.fontSizeNumUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label61
        '
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.Name = "Label61"
        '
        'initnNumeric
        '
        resources.ApplyResources(Me.initnNumeric, "initnNumeric")
        Me.initnNumeric.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.initnNumeric.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.initnNumeric.Name = "initnNumeric"
        Me.initnNumeric.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'formatoFattComboBox
        '
        Me.formatoFattComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.formatoFattComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.formatoFattComboBox, "formatoFattComboBox")
        Me.formatoFattComboBox.Name = "formatoFattComboBox"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'facsimileCheck
        '
        resources.ApplyResources(Me.facsimileCheck, "facsimileCheck")
        Me.facsimileCheck.Name = "facsimileCheck"
        Me.facsimileCheck.UseVisualStyleBackColor = True
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'destfattTextBox
        '
        resources.ApplyResources(Me.destfattTextBox, "destfattTextBox")
        Me.destfattTextBox.Name = "destfattTextBox"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'GroupBox13
        '
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.Controls.Add(Me.aliquoteButton)
        Me.GroupBox13.Controls.Add(Me.Label2)
        Me.GroupBox13.Controls.Add(Me.ComboBox1)
        Me.GroupBox13.Controls.Add(Me.DisStampFiscCheckBox)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        '
        'aliquoteButton
        '
        resources.ApplyResources(Me.aliquoteButton, "aliquoteButton")
        Me.aliquoteButton.Name = "aliquoteButton"
        Me.aliquoteButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Name = "ComboBox1"
        '
        'DisStampFiscCheckBox
        '
        resources.ApplyResources(Me.DisStampFiscCheckBox, "DisStampFiscCheckBox")
        Me.DisStampFiscCheckBox.Name = "DisStampFiscCheckBox"
        Me.DisStampFiscCheckBox.UseVisualStyleBackColor = True
        '
        'scontrinoNonFiscaleGroupBox
        '
        resources.ApplyResources(Me.scontrinoNonFiscaleGroupBox, "scontrinoNonFiscaleGroupBox")
        Me.scontrinoNonFiscaleGroupBox.Controls.Add(Me.Label48)
        Me.scontrinoNonFiscaleGroupBox.Controls.Add(Me.piescontrinoTextBox)
        Me.scontrinoNonFiscaleGroupBox.Controls.Add(Me.Label47)
        Me.scontrinoNonFiscaleGroupBox.Controls.Add(Me.pivaPersTextBox)
        Me.scontrinoNonFiscaleGroupBox.Controls.Add(Me.Label46)
        Me.scontrinoNonFiscaleGroupBox.Name = "scontrinoNonFiscaleGroupBox"
        Me.scontrinoNonFiscaleGroupBox.TabStop = False
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'piescontrinoTextBox
        '
        resources.ApplyResources(Me.piescontrinoTextBox, "piescontrinoTextBox")
        Me.piescontrinoTextBox.Name = "piescontrinoTextBox"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'pivaPersTextBox
        '
        resources.ApplyResources(Me.pivaPersTextBox, "pivaPersTextBox")
        Me.pivaPersTextBox.Name = "pivaPersTextBox"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'cassaAutomaticaGroupBox
        '
        Me.cassaAutomaticaGroupBox.Controls.Add(Me.cassaAutomaticaDirTextBox)
        Me.cassaAutomaticaGroupBox.Controls.Add(Me.Label84)
        resources.ApplyResources(Me.cassaAutomaticaGroupBox, "cassaAutomaticaGroupBox")
        Me.cassaAutomaticaGroupBox.Name = "cassaAutomaticaGroupBox"
        Me.cassaAutomaticaGroupBox.TabStop = False
        '
        'cassaAutomaticaDirTextBox
        '
        resources.ApplyResources(Me.cassaAutomaticaDirTextBox, "cassaAutomaticaDirTextBox")
        Me.cassaAutomaticaDirTextBox.Name = "cassaAutomaticaDirTextBox"
        '
        'Label84
        '
        resources.ApplyResources(Me.Label84, "Label84")
        Me.Label84.Name = "Label84"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ValutaComboBox)
        Me.GroupBox7.Controls.Add(Me.Label20)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'ValutaComboBox
        '
        Me.ValutaComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ValutaComboBox.FormattingEnabled = True
        Me.ValutaComboBox.Items.AddRange(New Object() {resources.GetString("ValutaComboBox.Items"), resources.GetString("ValutaComboBox.Items1"), resources.GetString("ValutaComboBox.Items2"), resources.GetString("ValutaComboBox.Items3"), resources.GetString("ValutaComboBox.Items4"), resources.GetString("ValutaComboBox.Items5"), resources.GetString("ValutaComboBox.Items6"), resources.GetString("ValutaComboBox.Items7"), resources.GetString("ValutaComboBox.Items8"), resources.GetString("ValutaComboBox.Items9"), resources.GetString("ValutaComboBox.Items10"), resources.GetString("ValutaComboBox.Items11"), resources.GetString("ValutaComboBox.Items12"), resources.GetString("ValutaComboBox.Items13"), resources.GetString("ValutaComboBox.Items14"), resources.GetString("ValutaComboBox.Items15"), resources.GetString("ValutaComboBox.Items16"), resources.GetString("ValutaComboBox.Items17")})
        resources.ApplyResources(Me.ValutaComboBox, "ValutaComboBox")
        Me.ValutaComboBox.Name = "ValutaComboBox"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.NumericUpDown1)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.DecimalPlaces = 1
        Me.NumericUpDown1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.NumericUpDown1, "NumericUpDown1")
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Value = New Decimal(New Integer() {22, 0, 0, 0})
        '
        'fattEleTabPage
        '
        Me.fattEleTabPage.Controls.Add(Me.Panel7)
        Me.fattEleTabPage.Controls.Add(Me.Panel6)
        Me.fattEleTabPage.Controls.Add(Me.Panel5)
        Me.fattEleTabPage.Controls.Add(Me.Panel4)
        Me.fattEleTabPage.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.fattEleTabPage, "fattEleTabPage")
        Me.fattEleTabPage.Name = "fattEleTabPage"
        Me.fattEleTabPage.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.assoInvLink)
        Me.Panel7.Controls.Add(Me.Label56)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        '
        'assoInvLink
        '
        resources.ApplyResources(Me.assoInvLink, "assoInvLink")
        Me.assoInvLink.Name = "assoInvLink"
        Me.assoInvLink.TabStop = True
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.xmlPathButton)
        Me.Panel6.Controls.Add(Me.xmlPathTextBox)
        Me.Panel6.Controls.Add(Me.Label55)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'xmlPathButton
        '
        resources.ApplyResources(Me.xmlPathButton, "xmlPathButton")
        Me.xmlPathButton.Name = "xmlPathButton"
        Me.xmlPathButton.UseVisualStyleBackColor = True
        '
        'xmlPathTextBox
        '
        resources.ApplyResources(Me.xmlPathTextBox, "xmlPathTextBox")
        Me.xmlPathTextBox.Name = "xmlPathTextBox"
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.FattEleDisRadioButton)
        Me.Panel5.Controls.Add(Me.FattEleAttRadioButton)
        Me.Panel5.Controls.Add(Me.Label53)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'FattEleDisRadioButton
        '
        resources.ApplyResources(Me.FattEleDisRadioButton, "FattEleDisRadioButton")
        Me.FattEleDisRadioButton.Checked = True
        Me.FattEleDisRadioButton.Name = "FattEleDisRadioButton"
        Me.FattEleDisRadioButton.TabStop = True
        Me.FattEleDisRadioButton.UseVisualStyleBackColor = True
        '
        'FattEleAttRadioButton
        '
        resources.ApplyResources(Me.FattEleAttRadioButton, "FattEleAttRadioButton")
        Me.FattEleAttRadioButton.Name = "FattEleAttRadioButton"
        Me.FattEleAttRadioButton.UseVisualStyleBackColor = True
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label54)
        Me.Panel4.Controls.Add(Me.FattElePIVATextBox)
        Me.Panel4.Controls.Add(Me.Label52)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        '
        'FattElePIVATextBox
        '
        resources.ApplyResources(Me.FattElePIVATextBox, "FattElePIVATextBox")
        Me.FattElePIVATextBox.Name = "FattElePIVATextBox"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.regimeComboBox)
        Me.Panel3.Controls.Add(Me.Label51)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'regimeComboBox
        '
        Me.regimeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.regimeComboBox.FormattingEnabled = True
        Me.regimeComboBox.Items.AddRange(New Object() {resources.GetString("regimeComboBox.Items"), resources.GetString("regimeComboBox.Items1"), resources.GetString("regimeComboBox.Items2")})
        resources.ApplyResources(Me.regimeComboBox, "regimeComboBox")
        Me.regimeComboBox.Name = "regimeComboBox"
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'SfondoTabPage
        '
        Me.SfondoTabPage.Controls.Add(Me.GroupBox14)
        Me.SfondoTabPage.Controls.Add(Me.GroupBox9)
        Me.SfondoTabPage.Controls.Add(Me.GroupBox8)
        resources.ApplyResources(Me.SfondoTabPage, "SfondoTabPage")
        Me.SfondoTabPage.Name = "SfondoTabPage"
        Me.SfondoTabPage.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        resources.ApplyResources(Me.GroupBox14, "GroupBox14")
        Me.GroupBox14.Controls.Add(Me.LogoRadioDeactive)
        Me.GroupBox14.Controls.Add(Me.LogoRadioActive)
        Me.GroupBox14.Controls.Add(Me.Label34)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabStop = False
        '
        'LogoRadioDeactive
        '
        resources.ApplyResources(Me.LogoRadioDeactive, "LogoRadioDeactive")
        Me.LogoRadioDeactive.Checked = True
        Me.LogoRadioDeactive.Name = "LogoRadioDeactive"
        Me.LogoRadioDeactive.TabStop = True
        Me.LogoRadioDeactive.UseVisualStyleBackColor = True
        '
        'LogoRadioActive
        '
        resources.ApplyResources(Me.LogoRadioActive, "LogoRadioActive")
        Me.LogoRadioActive.Name = "LogoRadioActive"
        Me.LogoRadioActive.UseVisualStyleBackColor = True
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.PictureBox1)
        Me.GroupBox9.Controls.Add(Me.SelImmagineButton)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'SelImmagineButton
        '
        resources.ApplyResources(Me.SelImmagineButton, "SelImmagineButton")
        Me.SelImmagineButton.Name = "SelImmagineButton"
        Me.SelImmagineButton.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Controls.Add(Me.visLogoHomeCheckBox)
        Me.GroupBox8.Controls.Add(Me.TuttoSchermoSenzaPropRadio)
        Me.GroupBox8.Controls.Add(Me.Label24)
        Me.GroupBox8.Controls.Add(Me.AccessLogoCheckBox)
        Me.GroupBox8.Controls.Add(Me.Label23)
        Me.GroupBox8.Controls.Add(Me.Label22)
        Me.GroupBox8.Controls.Add(Me.LogoH)
        Me.GroupBox8.Controls.Add(Me.LogoW)
        Me.GroupBox8.Controls.Add(Me.FixedRadio)
        Me.GroupBox8.Controls.Add(Me.TuttoSchermoRadio)
        Me.GroupBox8.Controls.Add(Me.RealiRadio)
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'visLogoHomeCheckBox
        '
        resources.ApplyResources(Me.visLogoHomeCheckBox, "visLogoHomeCheckBox")
        Me.visLogoHomeCheckBox.Name = "visLogoHomeCheckBox"
        Me.visLogoHomeCheckBox.UseVisualStyleBackColor = True
        '
        'TuttoSchermoSenzaPropRadio
        '
        resources.ApplyResources(Me.TuttoSchermoSenzaPropRadio, "TuttoSchermoSenzaPropRadio")
        Me.TuttoSchermoSenzaPropRadio.Name = "TuttoSchermoSenzaPropRadio"
        Me.TuttoSchermoSenzaPropRadio.UseVisualStyleBackColor = True
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'AccessLogoCheckBox
        '
        resources.ApplyResources(Me.AccessLogoCheckBox, "AccessLogoCheckBox")
        Me.AccessLogoCheckBox.Name = "AccessLogoCheckBox"
        Me.AccessLogoCheckBox.UseVisualStyleBackColor = True
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'LogoH
        '
        resources.ApplyResources(Me.LogoH, "LogoH")
        Me.LogoH.Name = "LogoH"
        '
        'LogoW
        '
        resources.ApplyResources(Me.LogoW, "LogoW")
        Me.LogoW.Name = "LogoW"
        '
        'FixedRadio
        '
        resources.ApplyResources(Me.FixedRadio, "FixedRadio")
        Me.FixedRadio.Name = "FixedRadio"
        Me.FixedRadio.UseVisualStyleBackColor = True
        '
        'TuttoSchermoRadio
        '
        resources.ApplyResources(Me.TuttoSchermoRadio, "TuttoSchermoRadio")
        Me.TuttoSchermoRadio.Name = "TuttoSchermoRadio"
        Me.TuttoSchermoRadio.UseVisualStyleBackColor = True
        '
        'RealiRadio
        '
        resources.ApplyResources(Me.RealiRadio, "RealiRadio")
        Me.RealiRadio.Checked = True
        Me.RealiRadio.Name = "RealiRadio"
        Me.RealiRadio.TabStop = True
        Me.RealiRadio.UseVisualStyleBackColor = True
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'SmsMailTabPage
        '
        Me.SmsMailTabPage.Controls.Add(Me.notifyGroupBox)
        Me.SmsMailTabPage.Controls.Add(Me.GroupBox17)
        Me.SmsMailTabPage.Controls.Add(Me.GroupBox16)
        Me.SmsMailTabPage.Controls.Add(Me.GroupBox12)
        Me.SmsMailTabPage.Controls.Add(Me.GroupBox11)
        resources.ApplyResources(Me.SmsMailTabPage, "SmsMailTabPage")
        Me.SmsMailTabPage.Name = "SmsMailTabPage"
        Me.SmsMailTabPage.UseVisualStyleBackColor = True
        '
        'notifyGroupBox
        '
        resources.ApplyResources(Me.notifyGroupBox, "notifyGroupBox")
        Me.notifyGroupBox.Controls.Add(Me.SpentoRadioButton)
        Me.notifyGroupBox.Controls.Add(Me.AccesoRadioButton)
        Me.notifyGroupBox.Controls.Add(Me.Label45)
        Me.notifyGroupBox.Name = "notifyGroupBox"
        Me.notifyGroupBox.TabStop = False
        '
        'SpentoRadioButton
        '
        resources.ApplyResources(Me.SpentoRadioButton, "SpentoRadioButton")
        Me.SpentoRadioButton.Checked = True
        Me.SpentoRadioButton.Name = "SpentoRadioButton"
        Me.SpentoRadioButton.TabStop = True
        Me.SpentoRadioButton.UseVisualStyleBackColor = True
        '
        'AccesoRadioButton
        '
        resources.ApplyResources(Me.AccesoRadioButton, "AccesoRadioButton")
        Me.AccesoRadioButton.Name = "AccesoRadioButton"
        Me.AccesoRadioButton.UseVisualStyleBackColor = True
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'GroupBox17
        '
        resources.ApplyResources(Me.GroupBox17, "GroupBox17")
        Me.GroupBox17.Controls.Add(Me.logDetailsButton)
        Me.GroupBox17.Controls.Add(Me.DataGridView2)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.TabStop = False
        '
        'logDetailsButton
        '
        resources.ApplyResources(Me.logDetailsButton, "logDetailsButton")
        Me.logDetailsButton.Name = "logDetailsButton"
        Me.logDetailsButton.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridView2, "DataGridView2")
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        '
        'GroupBox16
        '
        resources.ApplyResources(Me.GroupBox16, "GroupBox16")
        Me.GroupBox16.Controls.Add(Me.nMailLabel)
        Me.GroupBox16.Controls.Add(Me.Label36)
        Me.GroupBox16.Controls.Add(Me.NSMSLabel)
        Me.GroupBox16.Controls.Add(Me.Label35)
        Me.GroupBox16.Controls.Add(Me.StatoMailLabel)
        Me.GroupBox16.Controls.Add(Me.StatoSMSLabel)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.TabStop = False
        '
        'nMailLabel
        '
        resources.ApplyResources(Me.nMailLabel, "nMailLabel")
        Me.nMailLabel.Name = "nMailLabel"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'NSMSLabel
        '
        resources.ApplyResources(Me.NSMSLabel, "NSMSLabel")
        Me.NSMSLabel.Name = "NSMSLabel"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'StatoMailLabel
        '
        resources.ApplyResources(Me.StatoMailLabel, "StatoMailLabel")
        Me.StatoMailLabel.ForeColor = System.Drawing.Color.Red
        Me.StatoMailLabel.Name = "StatoMailLabel"
        '
        'StatoSMSLabel
        '
        resources.ApplyResources(Me.StatoSMSLabel, "StatoSMSLabel")
        Me.StatoSMSLabel.ForeColor = System.Drawing.Color.Red
        Me.StatoSMSLabel.Name = "StatoSMSLabel"
        '
        'GroupBox12
        '
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.Controls.Add(Me.TestButton)
        Me.GroupBox12.Controls.Add(Me.SSLDisattivoRadio)
        Me.GroupBox12.Controls.Add(Me.SSLAttivoRadio)
        Me.GroupBox12.Controls.Add(Me.Label25)
        Me.GroupBox12.Controls.Add(Me.SMTPPortText)
        Me.GroupBox12.Controls.Add(Me.Label26)
        Me.GroupBox12.Controls.Add(Me.Label28)
        Me.GroupBox12.Controls.Add(Me.SMTPText)
        Me.GroupBox12.Controls.Add(Me.Label29)
        Me.GroupBox12.Controls.Add(Me.MailPassText)
        Me.GroupBox12.Controls.Add(Me.Label30)
        Me.GroupBox12.Controls.Add(Me.MailText)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabStop = False
        '
        'TestButton
        '
        resources.ApplyResources(Me.TestButton, "TestButton")
        Me.TestButton.Name = "TestButton"
        Me.TestButton.UseVisualStyleBackColor = True
        '
        'SSLDisattivoRadio
        '
        resources.ApplyResources(Me.SSLDisattivoRadio, "SSLDisattivoRadio")
        Me.SSLDisattivoRadio.Checked = True
        Me.SSLDisattivoRadio.Name = "SSLDisattivoRadio"
        Me.SSLDisattivoRadio.TabStop = True
        Me.SSLDisattivoRadio.UseVisualStyleBackColor = True
        '
        'SSLAttivoRadio
        '
        resources.ApplyResources(Me.SSLAttivoRadio, "SSLAttivoRadio")
        Me.SSLAttivoRadio.Name = "SSLAttivoRadio"
        Me.SSLAttivoRadio.UseVisualStyleBackColor = True
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'SMTPPortText
        '
        resources.ApplyResources(Me.SMTPPortText, "SMTPPortText")
        Me.SMTPPortText.Name = "SMTPPortText"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'SMTPText
        '
        resources.ApplyResources(Me.SMTPText, "SMTPText")
        Me.SMTPText.Name = "SMTPText"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'MailPassText
        '
        resources.ApplyResources(Me.MailPassText, "MailPassText")
        Me.MailPassText.Name = "MailPassText"
        Me.MailPassText.UseSystemPasswordChar = True
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'MailText
        '
        resources.ApplyResources(Me.MailText, "MailText")
        Me.MailText.Name = "MailText"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.CellulareAziendaleRadio)
        Me.GroupBox11.Controls.Add(Me.CellAziendaleGroupBox)
        Me.GroupBox11.Controls.Add(Me.GatewayRadio)
        Me.GroupBox11.Controls.Add(Me.GroupBoxGateway)
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'CellulareAziendaleRadio
        '
        resources.ApplyResources(Me.CellulareAziendaleRadio, "CellulareAziendaleRadio")
        Me.CellulareAziendaleRadio.Name = "CellulareAziendaleRadio"
        Me.CellulareAziendaleRadio.UseVisualStyleBackColor = True
        '
        'CellAziendaleGroupBox
        '
        Me.CellAziendaleGroupBox.Controls.Add(Me.macOptionPanel)
        Me.CellAziendaleGroupBox.Controls.Add(Me.ipOrMacPanel)
        Me.CellAziendaleGroupBox.Controls.Add(Me.Label42)
        resources.ApplyResources(Me.CellAziendaleGroupBox, "CellAziendaleGroupBox")
        Me.CellAziendaleGroupBox.Name = "CellAziendaleGroupBox"
        Me.CellAziendaleGroupBox.TabStop = False
        '
        'macOptionPanel
        '
        Me.macOptionPanel.Controls.Add(Me.Label65)
        Me.macOptionPanel.Controls.Add(Me.Label33)
        Me.macOptionPanel.Controls.Add(Me.subnet3TextBox)
        Me.macOptionPanel.Controls.Add(Me.subnet2TextBox)
        Me.macOptionPanel.Controls.Add(Me.subnet1TextBox)
        Me.macOptionPanel.Controls.Add(Me.Label27)
        resources.ApplyResources(Me.macOptionPanel, "macOptionPanel")
        Me.macOptionPanel.Name = "macOptionPanel"
        '
        'Label65
        '
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.Name = "Label65"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'subnet3TextBox
        '
        resources.ApplyResources(Me.subnet3TextBox, "subnet3TextBox")
        Me.subnet3TextBox.Name = "subnet3TextBox"
        '
        'subnet2TextBox
        '
        resources.ApplyResources(Me.subnet2TextBox, "subnet2TextBox")
        Me.subnet2TextBox.Name = "subnet2TextBox"
        '
        'subnet1TextBox
        '
        resources.ApplyResources(Me.subnet1TextBox, "subnet1TextBox")
        Me.subnet1TextBox.Name = "subnet1TextBox"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'ipOrMacPanel
        '
        Me.ipOrMacPanel.Controls.Add(Me.testSMSButton)
        Me.ipOrMacPanel.Controls.Add(Me.macRadioButton)
        Me.ipOrMacPanel.Controls.Add(Me.UlterioriInfoButton)
        Me.ipOrMacPanel.Controls.Add(Me.ipRadioButton)
        Me.ipOrMacPanel.Controls.Add(Me.IpGatewayText)
        resources.ApplyResources(Me.ipOrMacPanel, "ipOrMacPanel")
        Me.ipOrMacPanel.Name = "ipOrMacPanel"
        '
        'testSMSButton
        '
        resources.ApplyResources(Me.testSMSButton, "testSMSButton")
        Me.testSMSButton.Name = "testSMSButton"
        Me.testSMSButton.UseVisualStyleBackColor = True
        '
        'macRadioButton
        '
        resources.ApplyResources(Me.macRadioButton, "macRadioButton")
        Me.macRadioButton.Name = "macRadioButton"
        Me.macRadioButton.UseVisualStyleBackColor = True
        '
        'UlterioriInfoButton
        '
        resources.ApplyResources(Me.UlterioriInfoButton, "UlterioriInfoButton")
        Me.UlterioriInfoButton.Name = "UlterioriInfoButton"
        Me.UlterioriInfoButton.UseVisualStyleBackColor = True
        '
        'ipRadioButton
        '
        resources.ApplyResources(Me.ipRadioButton, "ipRadioButton")
        Me.ipRadioButton.Checked = True
        Me.ipRadioButton.Name = "ipRadioButton"
        Me.ipRadioButton.TabStop = True
        Me.ipRadioButton.UseVisualStyleBackColor = True
        '
        'IpGatewayText
        '
        resources.ApplyResources(Me.IpGatewayText, "IpGatewayText")
        Me.IpGatewayText.Name = "IpGatewayText"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'GatewayRadio
        '
        resources.ApplyResources(Me.GatewayRadio, "GatewayRadio")
        Me.GatewayRadio.Checked = True
        Me.GatewayRadio.Name = "GatewayRadio"
        Me.GatewayRadio.TabStop = True
        Me.GatewayRadio.UseVisualStyleBackColor = True
        '
        'GroupBoxGateway
        '
        Me.GroupBoxGateway.Controls.Add(Me.Label67)
        Me.GroupBoxGateway.Controls.Add(Me.Label66)
        Me.GroupBoxGateway.Controls.Add(Me.ClassicRadioButton)
        Me.GroupBoxGateway.Controls.Add(Me.BasicRadioButton)
        resources.ApplyResources(Me.GroupBoxGateway, "GroupBoxGateway")
        Me.GroupBoxGateway.Name = "GroupBoxGateway"
        Me.GroupBoxGateway.TabStop = False
        '
        'Label67
        '
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.Name = "Label67"
        '
        'Label66
        '
        resources.ApplyResources(Me.Label66, "Label66")
        Me.Label66.Name = "Label66"
        '
        'ClassicRadioButton
        '
        resources.ApplyResources(Me.ClassicRadioButton, "ClassicRadioButton")
        Me.ClassicRadioButton.Checked = True
        Me.ClassicRadioButton.Name = "ClassicRadioButton"
        Me.ClassicRadioButton.TabStop = True
        Me.ClassicRadioButton.UseVisualStyleBackColor = True
        '
        'BasicRadioButton
        '
        resources.ApplyResources(Me.BasicRadioButton, "BasicRadioButton")
        Me.BasicRadioButton.Name = "BasicRadioButton"
        Me.BasicRadioButton.UseVisualStyleBackColor = True
        '
        'DatiPage
        '
        Me.DatiPage.Controls.Add(Me.RadioButton2)
        Me.DatiPage.Controls.Add(Me.ServerGroupBox)
        Me.DatiPage.Controls.Add(Me.RadioButton1)
        resources.ApplyResources(Me.DatiPage, "DatiPage")
        Me.DatiPage.Name = "DatiPage"
        Me.DatiPage.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        resources.ApplyResources(Me.RadioButton2, "RadioButton2")
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'ServerGroupBox
        '
        Me.ServerGroupBox.Controls.Add(Me.TestServerButton)
        Me.ServerGroupBox.Controls.Add(Me.DatabaseText)
        Me.ServerGroupBox.Controls.Add(Me.Label41)
        Me.ServerGroupBox.Controls.Add(Me.PasswordText)
        Me.ServerGroupBox.Controls.Add(Me.Label39)
        Me.ServerGroupBox.Controls.Add(Me.UsernameText)
        Me.ServerGroupBox.Controls.Add(Me.Label40)
        Me.ServerGroupBox.Controls.Add(Me.IstanceText)
        Me.ServerGroupBox.Controls.Add(Me.Label38)
        Me.ServerGroupBox.Controls.Add(Me.IpText)
        Me.ServerGroupBox.Controls.Add(Me.Label37)
        resources.ApplyResources(Me.ServerGroupBox, "ServerGroupBox")
        Me.ServerGroupBox.Name = "ServerGroupBox"
        Me.ServerGroupBox.TabStop = False
        '
        'TestServerButton
        '
        resources.ApplyResources(Me.TestServerButton, "TestServerButton")
        Me.TestServerButton.Name = "TestServerButton"
        Me.TestServerButton.UseVisualStyleBackColor = True
        '
        'DatabaseText
        '
        resources.ApplyResources(Me.DatabaseText, "DatabaseText")
        Me.DatabaseText.Name = "DatabaseText"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'PasswordText
        '
        resources.ApplyResources(Me.PasswordText, "PasswordText")
        Me.PasswordText.Name = "PasswordText"
        Me.PasswordText.UseSystemPasswordChar = True
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'UsernameText
        '
        resources.ApplyResources(Me.UsernameText, "UsernameText")
        Me.UsernameText.Name = "UsernameText"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'IstanceText
        '
        resources.ApplyResources(Me.IstanceText, "IstanceText")
        Me.IstanceText.Name = "IstanceText"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'IpText
        '
        resources.ApplyResources(Me.IpText, "IpText")
        Me.IpText.Name = "IpText"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'RadioButton1
        '
        resources.ApplyResources(Me.RadioButton1, "RadioButton1")
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox15)
        Me.TabPage5.Controls.Add(Me.GroupBox10)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        resources.ApplyResources(Me.GroupBox15, "GroupBox15")
        Me.GroupBox15.Controls.Add(Me.DataGridView1)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.TabStop = False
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
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label44)
        Me.GroupBox10.Controls.Add(Me.Label12)
        Me.GroupBox10.Controls.Add(Me.AttivaModuloButton)
        Me.GroupBox10.Controls.Add(Me.CodiceModuloText)
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'AttivaModuloButton
        '
        resources.ApplyResources(Me.AttivaModuloButton, "AttivaModuloButton")
        Me.AttivaModuloButton.Name = "AttivaModuloButton"
        Me.AttivaModuloButton.UseVisualStyleBackColor = True
        '
        'CodiceModuloText
        '
        resources.ApplyResources(Me.CodiceModuloText, "CodiceModuloText")
        Me.CodiceModuloText.Name = "CodiceModuloText"
        '
        'puliziaTabPage
        '
        Me.puliziaTabPage.Controls.Add(Me.PanelProgress)
        Me.puliziaTabPage.Controls.Add(Me.Label60)
        Me.puliziaTabPage.Controls.Add(Me.Button3)
        Me.puliziaTabPage.Controls.Add(Me.GroupBox19)
        Me.puliziaTabPage.Controls.Add(Me.Label31)
        resources.ApplyResources(Me.puliziaTabPage, "puliziaTabPage")
        Me.puliziaTabPage.Name = "puliziaTabPage"
        Me.puliziaTabPage.UseVisualStyleBackColor = True
        '
        'PanelProgress
        '
        resources.ApplyResources(Me.PanelProgress, "PanelProgress")
        Me.PanelProgress.Controls.Add(Me.LabelPerc)
        Me.PanelProgress.Controls.Add(Me.ProgressBar1)
        Me.PanelProgress.Name = "PanelProgress"
        '
        'LabelPerc
        '
        resources.ApplyResources(Me.LabelPerc, "LabelPerc")
        Me.LabelPerc.ForeColor = System.Drawing.Color.Red
        Me.LabelPerc.Name = "LabelPerc"
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.ForeColor = System.Drawing.Color.DarkOrange
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'Label60
        '
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.Name = "Label60"
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.pNotaCleanCheckBox)
        Me.GroupBox19.Controls.Add(Me.Label58)
        Me.GroupBox19.Controls.Add(Me.Label59)
        Me.GroupBox19.Controls.Add(Me.DateTimePicker1)
        resources.ApplyResources(Me.GroupBox19, "GroupBox19")
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.TabStop = False
        '
        'Label58
        '
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        '
        'Label59
        '
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.Name = "Label59"
        '
        'DateTimePicker1
        '
        resources.ApplyResources(Me.DateTimePicker1, "DateTimePicker1")
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.ShowUpDown = True
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.ForeColor = System.Drawing.Color.Red
        Me.Label31.Name = "Label31"
        '
        'rivenditoreTabPage
        '
        Me.rivenditoreTabPage.Controls.Add(Me.rivPassPanel)
        Me.rivenditoreTabPage.Controls.Add(Me.GroupBox21)
        Me.rivenditoreTabPage.Controls.Add(Me.GroupBox22)
        resources.ApplyResources(Me.rivenditoreTabPage, "rivenditoreTabPage")
        Me.rivenditoreTabPage.Name = "rivenditoreTabPage"
        Me.rivenditoreTabPage.UseVisualStyleBackColor = True
        '
        'rivPassPanel
        '
        Me.rivPassPanel.Controls.Add(Me.Label77)
        Me.rivPassPanel.Controls.Add(Me.rivLoginButton)
        Me.rivPassPanel.Controls.Add(Me.rivPswLoginText)
        resources.ApplyResources(Me.rivPassPanel, "rivPassPanel")
        Me.rivPassPanel.Name = "rivPassPanel"
        '
        'Label77
        '
        resources.ApplyResources(Me.Label77, "Label77")
        Me.Label77.Name = "Label77"
        '
        'rivLoginButton
        '
        resources.ApplyResources(Me.rivLoginButton, "rivLoginButton")
        Me.rivLoginButton.Name = "rivLoginButton"
        Me.rivLoginButton.UseVisualStyleBackColor = True
        '
        'rivPswLoginText
        '
        resources.ApplyResources(Me.rivPswLoginText, "rivPswLoginText")
        Me.rivPswLoginText.Name = "rivPswLoginText"
        Me.rivPswLoginText.UseSystemPasswordChar = True
        '
        'GroupBox21
        '
        resources.ApplyResources(Me.GroupBox21, "GroupBox21")
        Me.GroupBox21.Controls.Add(Me.Label83)
        Me.GroupBox21.Controls.Add(Me.Label82)
        Me.GroupBox21.Controls.Add(Me.delTrattCheckBox)
        Me.GroupBox21.Controls.Add(Me.attbkpCheckBox)
        Me.GroupBox21.Controls.Add(Me.Label81)
        Me.GroupBox21.Controls.Add(Me.attModuliTrialCheck)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.TabStop = False
        '
        'Label83
        '
        resources.ApplyResources(Me.Label83, "Label83")
        Me.Label83.Name = "Label83"
        '
        'Label82
        '
        resources.ApplyResources(Me.Label82, "Label82")
        Me.Label82.Name = "Label82"
        '
        'delTrattCheckBox
        '
        resources.ApplyResources(Me.delTrattCheckBox, "delTrattCheckBox")
        Me.delTrattCheckBox.Name = "delTrattCheckBox"
        Me.delTrattCheckBox.UseVisualStyleBackColor = True
        '
        'attbkpCheckBox
        '
        resources.ApplyResources(Me.attbkpCheckBox, "attbkpCheckBox")
        Me.attbkpCheckBox.Name = "attbkpCheckBox"
        Me.attbkpCheckBox.UseVisualStyleBackColor = True
        '
        'Label81
        '
        resources.ApplyResources(Me.Label81, "Label81")
        Me.Label81.Name = "Label81"
        '
        'attModuliTrialCheck
        '
        resources.ApplyResources(Me.attModuliTrialCheck, "attModuliTrialCheck")
        Me.attModuliTrialCheck.Name = "attModuliTrialCheck"
        Me.attModuliTrialCheck.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        resources.ApplyResources(Me.GroupBox22, "GroupBox22")
        Me.GroupBox22.Controls.Add(Me.Label80)
        Me.GroupBox22.Controls.Add(Me.Label79)
        Me.GroupBox22.Controls.Add(Me.Label78)
        Me.GroupBox22.Controls.Add(Me.rivPswTextBox)
        Me.GroupBox22.Controls.Add(Me.Label76)
        Me.GroupBox22.Controls.Add(Me.rivFBLinkTextBox)
        Me.GroupBox22.Controls.Add(Me.Label75)
        Me.GroupBox22.Controls.Add(Me.rivListinoTextBox)
        Me.GroupBox22.Controls.Add(Me.Label74)
        Me.GroupBox22.Controls.Add(Me.rivIndirizzoTextBox)
        Me.GroupBox22.Controls.Add(Me.Label73)
        Me.GroupBox22.Controls.Add(Me.rivSitoWebTextBox)
        Me.GroupBox22.Controls.Add(Me.Label72)
        Me.GroupBox22.Controls.Add(Me.rivEmailTextBox)
        Me.GroupBox22.Controls.Add(Me.Label71)
        Me.GroupBox22.Controls.Add(Me.rivNumTextBox)
        Me.GroupBox22.Controls.Add(Me.Label70)
        Me.GroupBox22.Controls.Add(Me.rivNameSwTextBox)
        Me.GroupBox22.Controls.Add(Me.Label69)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.TabStop = False
        '
        'Label80
        '
        resources.ApplyResources(Me.Label80, "Label80")
        Me.Label80.Name = "Label80"
        '
        'Label79
        '
        resources.ApplyResources(Me.Label79, "Label79")
        Me.Label79.Name = "Label79"
        '
        'Label78
        '
        resources.ApplyResources(Me.Label78, "Label78")
        Me.Label78.Name = "Label78"
        '
        'rivPswTextBox
        '
        resources.ApplyResources(Me.rivPswTextBox, "rivPswTextBox")
        Me.rivPswTextBox.Name = "rivPswTextBox"
        Me.rivPswTextBox.UseSystemPasswordChar = True
        '
        'Label76
        '
        resources.ApplyResources(Me.Label76, "Label76")
        Me.Label76.Name = "Label76"
        '
        'rivFBLinkTextBox
        '
        resources.ApplyResources(Me.rivFBLinkTextBox, "rivFBLinkTextBox")
        Me.rivFBLinkTextBox.Name = "rivFBLinkTextBox"
        '
        'Label75
        '
        resources.ApplyResources(Me.Label75, "Label75")
        Me.Label75.Name = "Label75"
        '
        'rivListinoTextBox
        '
        resources.ApplyResources(Me.rivListinoTextBox, "rivListinoTextBox")
        Me.rivListinoTextBox.Name = "rivListinoTextBox"
        '
        'Label74
        '
        resources.ApplyResources(Me.Label74, "Label74")
        Me.Label74.Name = "Label74"
        '
        'rivIndirizzoTextBox
        '
        resources.ApplyResources(Me.rivIndirizzoTextBox, "rivIndirizzoTextBox")
        Me.rivIndirizzoTextBox.Name = "rivIndirizzoTextBox"
        '
        'Label73
        '
        resources.ApplyResources(Me.Label73, "Label73")
        Me.Label73.Name = "Label73"
        '
        'rivSitoWebTextBox
        '
        resources.ApplyResources(Me.rivSitoWebTextBox, "rivSitoWebTextBox")
        Me.rivSitoWebTextBox.Name = "rivSitoWebTextBox"
        '
        'Label72
        '
        resources.ApplyResources(Me.Label72, "Label72")
        Me.Label72.Name = "Label72"
        '
        'rivEmailTextBox
        '
        resources.ApplyResources(Me.rivEmailTextBox, "rivEmailTextBox")
        Me.rivEmailTextBox.Name = "rivEmailTextBox"
        '
        'Label71
        '
        resources.ApplyResources(Me.Label71, "Label71")
        Me.Label71.Name = "Label71"
        '
        'rivNumTextBox
        '
        resources.ApplyResources(Me.rivNumTextBox, "rivNumTextBox")
        Me.rivNumTextBox.Name = "rivNumTextBox"
        '
        'Label70
        '
        resources.ApplyResources(Me.Label70, "Label70")
        Me.Label70.Name = "Label70"
        '
        'rivNameSwTextBox
        '
        resources.ApplyResources(Me.rivNameSwTextBox, "rivNameSwTextBox")
        Me.rivNameSwTextBox.Name = "rivNameSwTextBox"
        '
        'Label69
        '
        resources.ApplyResources(Me.Label69, "Label69")
        Me.Label69.Name = "Label69"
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
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'pNotaCleanCheckBox
        '
        resources.ApplyResources(Me.pNotaCleanCheckBox, "pNotaCleanCheckBox")
        Me.pNotaCleanCheckBox.Name = "pNotaCleanCheckBox"
        Me.pNotaCleanCheckBox.UseVisualStyleBackColor = True
        '
        'Impostazioni
        '
        Me.AcceptButton = Me.Button1
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Impostazioni"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.startOptionPanel.ResumeLayout(False)
        Me.startOptionPanel.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.backupGroupBox.ResumeLayout(False)
        Me.backupGroupBox.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.Orario2Spin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Orario1Spin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.fattureGroupBox.ResumeLayout(False)
        Me.fattureGroupBox.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.marcaBolloPanel.ResumeLayout(False)
        Me.marcaBolloPanel.PerformLayout()
        CType(Me.fontSizeNumUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.initnNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.scontrinoNonFiscaleGroupBox.ResumeLayout(False)
        Me.scontrinoNonFiscaleGroupBox.PerformLayout()
        Me.cassaAutomaticaGroupBox.ResumeLayout(False)
        Me.cassaAutomaticaGroupBox.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fattEleTabPage.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.SfondoTabPage.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.SmsMailTabPage.ResumeLayout(False)
        Me.notifyGroupBox.ResumeLayout(False)
        Me.notifyGroupBox.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.CellAziendaleGroupBox.ResumeLayout(False)
        Me.macOptionPanel.ResumeLayout(False)
        Me.macOptionPanel.PerformLayout()
        Me.ipOrMacPanel.ResumeLayout(False)
        Me.ipOrMacPanel.PerformLayout()
        Me.GroupBoxGateway.ResumeLayout(False)
        Me.GroupBoxGateway.PerformLayout()
        Me.DatiPage.ResumeLayout(False)
        Me.DatiPage.PerformLayout()
        Me.ServerGroupBox.ResumeLayout(False)
        Me.ServerGroupBox.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.puliziaTabPage.ResumeLayout(False)
        Me.PanelProgress.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.rivenditoreTabPage.ResumeLayout(False)
        Me.rivPassPanel.ResumeLayout(False)
        Me.rivPassPanel.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
