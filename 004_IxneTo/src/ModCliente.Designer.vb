Partial Class ModCliente
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ModCliente))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.contattaWAButton = New System.Windows.Forms.Button()
        Me.civicoTextBox = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.EmailText = New System.Windows.Forms.TextBox()
        Me.CittàText = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CapText = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ProvinciaText = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.IndirizzoText = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TelefonoText = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Telefono2Text = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.StoricoButton = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.PredefinitoRadio = New System.Windows.Forms.RadioButton()
        Me.emailRadio = New System.Windows.Forms.RadioButton()
        Me.nothingRadio = New System.Windows.Forms.RadioButton()
        Me.smsRadio = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.sendAppLinkPanel = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.sendAppLinkAndroidLabel = New System.Windows.Forms.Label()
        Me.sendAppLinkAndroidButton = New System.Windows.Forms.Button()
        Me.sendAppLinkiPhoneLabel = New System.Windows.Forms.Label()
        Me.sendAppLinkiPhoneButton = New System.Windows.Forms.Button()
        Me.stranieroCheckBox = New System.Windows.Forms.CheckBox()
        Me.provNascitaTextBox = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.aziendaRadioButton = New System.Windows.Forms.RadioButton()
        Me.privatoRadioButton = New System.Windows.Forms.RadioButton()
        Me.pivaTextBox = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.ragSocTextBox = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.altezzaTextBox = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.etàLabel = New System.Windows.Forms.Label()
        Me.PresentatoComboBox = New System.Windows.Forms.ComboBox()
        Me.NomePresentatoLabel = New System.Windows.Forms.Label()
        Me.PresentatoLabel = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.AnnoText = New System.Windows.Forms.TextBox()
        Me.MeseText = New System.Windows.Forms.TextBox()
        Me.GiornoText = New System.Windows.Forms.TextBox()
        Me.PuntiLabel = New System.Windows.Forms.Label()
        Me.PuntiText = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LuogoNascitaText = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cfLabel = New System.Windows.Forms.Label()
        Me.CFText = New System.Windows.Forms.TextBox()
        Me.ProfessioneText = New System.Windows.Forms.TextBox()
        Me.FRadio = New System.Windows.Forms.RadioButton()
        Me.Mradio = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NomeText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CognomeText = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.NoteText = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.scontiButton = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.selIMGButton = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.animalButton = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.verdeRadioButton = New System.Windows.Forms.RadioButton()
        Me.gialloRadioButton = New System.Windows.Forms.RadioButton()
        Me.redRadioButton = New System.Windows.Forms.RadioButton()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.barcodeTextBox = New System.Windows.Forms.TextBox()
        Me.campagnaGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.CampagnaComboBox = New System.Windows.Forms.ComboBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.modColorPanel = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.colorPanel = New System.Windows.Forms.Panel()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.gravidanzaNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.gravidanzaNo = New System.Windows.Forms.RadioButton()
        Me.gravidanzaSi = New System.Windows.Forms.RadioButton()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.comeConosciutoTextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.malattiePanel = New System.Windows.Forms.Panel()
        Me.malattieTextbox = New System.Windows.Forms.TextBox()
        Me.noMalattieRadioButton = New System.Windows.Forms.RadioButton()
        Me.siMalattieRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.placchePanel = New System.Windows.Forms.Panel()
        Me.placcheTextBox = New System.Windows.Forms.TextBox()
        Me.noPlaccheRadio = New System.Windows.Forms.RadioButton()
        Me.siPlaccheRadio = New System.Windows.Forms.RadioButton()
        Me.placcheLabel = New System.Windows.Forms.Label()
        Me.artrosiPanel = New System.Windows.Forms.Panel()
        Me.noArtrosiRadio = New System.Windows.Forms.RadioButton()
        Me.siArtrosiRadio = New System.Windows.Forms.RadioButton()
        Me.artrosiLabel = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.operazioniTextBox = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.AllergieText = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.CapelloGroup = New System.Windows.Forms.GroupBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TipoCapCombo = New System.Windows.Forms.ComboBox()
        Me.SpessoreCapCombo = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.AltroSpessCapText = New System.Windows.Forms.TextBox()
        Me.AltroTipoCapText = New System.Windows.Forms.TextBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.sfumatura2ComboBox = New System.Windows.Forms.ComboBox()
        Me.colore2ComboBox = New System.Windows.Forms.ComboBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.storicoColTextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.coloreLabel = New System.Windows.Forms.Label()
        Me.sfumatura1ComboBox = New System.Windows.Forms.ComboBox()
        Me.colore1ComboBox = New System.Windows.Forms.ComboBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.storicoColLabel = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.stampaButton = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.salvaApriButton = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.patologieTextBox = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.disturbiTextBox = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.farmaciTextBox = New System.Windows.Forms.TextBox()
        Me.covidPanel = New System.Windows.Forms.Panel()
        Me.noCovidRadioButton = New System.Windows.Forms.RadioButton()
        Me.siCovidRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.anticoncezionaliNo = New System.Windows.Forms.RadioButton()
        Me.anticoncezionaliSi = New System.Windows.Forms.RadioButton()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.cicloIrregolareNo = New System.Windows.Forms.RadioButton()
        Me.cicloIrregolaresi = New System.Windows.Forms.RadioButton()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.menopausaNo = New System.Windows.Forms.RadioButton()
        Me.menopausaSi = New System.Windows.Forms.RadioButton()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.qtaAcquaText = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.diuresiTextBox = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.sportNo = New System.Windows.Forms.RadioButton()
        Me.sportSi = New System.Windows.Forms.RadioButton()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.intestinoComboBox = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.celluliteComboBox = New System.Windows.Forms.ComboBox()
        Me.celluliteNoRadioButton = New System.Windows.Forms.RadioButton()
        Me.celluliteSiRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.teleCheckBox = New System.Windows.Forms.CheckBox()
        Me.relaxCheckBox = New System.Windows.Forms.CheckBox()
        Me.adipeCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.assIntegratoriTextBox = New System.Windows.Forms.TextBox()
        Me.assDrenantiTextBox = New System.Windows.Forms.TextBox()
        Me.daQuandoTextBox = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.NoPianoAlimRadioButton = New System.Windows.Forms.RadioButton()
        Me.siPianoAlimRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.noteAlimTextBox = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.irregolareRadioButton = New System.Windows.Forms.RadioButton()
        Me.regolareRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.cremaVisoTextBox = New System.Windows.Forms.TextBox()
        Me.siCremaVisoRadioButton = New System.Windows.Forms.RadioButton()
        Me.noCremaVisoRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.cremaCorpoTextBox = New System.Windows.Forms.TextBox()
        Me.siCremaCorpoRadioButton = New System.Windows.Forms.RadioButton()
        Me.noCremaCorpoRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.asfitticaCheckBox = New System.Windows.Forms.CheckBox()
        Me.discormiaCheckBox = New System.Windows.Forms.CheckBox()
        Me.rugosaCheckBox = New System.Windows.Forms.CheckBox()
        Me.couperoseCheckBox = New System.Windows.Forms.CheckBox()
        Me.mistaCheckBox = New System.Windows.Forms.CheckBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.NoespLampadeRadio = New System.Windows.Forms.RadioButton()
        Me.SiespLampadeRadio = New System.Windows.Forms.RadioButton()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.inesCorpoTextBox = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.inesVisoTextBox = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.acneicaCheckBox = New System.Windows.Forms.CheckBox()
        Me.sensibileCheckBox = New System.Windows.Forms.CheckBox()
        Me.lipidicaCheckBox = New System.Windows.Forms.CheckBox()
        Me.seccaCheckBox = New System.Windows.Forms.CheckBox()
        Me.grassaCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.fototipoComboBox = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.sendAppLinkPanel.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.campagnaGroupBox.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.modColorPanel.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.gravidanzaNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.malattiePanel.SuspendLayout()
        Me.placchePanel.SuspendLayout()
        Me.artrosiPanel.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.CapelloGroup.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.covidPanel.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.contattaWAButton)
        Me.GroupBox3.Controls.Add(Me.civicoTextBox)
        Me.GroupBox3.Controls.Add(Me.Label70)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.EmailText)
        Me.GroupBox3.Controls.Add(Me.CittàText)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.CapText)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.ProvinciaText)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.IndirizzoText)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.TelefonoText)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Telefono2Text)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'contattaWAButton
        '
        resources.ApplyResources(Me.contattaWAButton, "contattaWAButton")
        Me.contattaWAButton.BackColor = System.Drawing.Color.SteelBlue
        Me.contattaWAButton.ForeColor = System.Drawing.Color.White
        Me.contattaWAButton.Name = "contattaWAButton"
        Me.contattaWAButton.UseVisualStyleBackColor = False
        '
        'civicoTextBox
        '
        resources.ApplyResources(Me.civicoTextBox, "civicoTextBox")
        Me.civicoTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.civicoTextBox.Name = "civicoTextBox"
        '
        'Label70
        '
        resources.ApplyResources(Me.Label70, "Label70")
        Me.Label70.Name = "Label70"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Name = "Label21"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'EmailText
        '
        resources.ApplyResources(Me.EmailText, "EmailText")
        Me.EmailText.Name = "EmailText"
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
        'CapText
        '
        resources.ApplyResources(Me.CapText, "CapText")
        Me.CapText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CapText.Name = "CapText"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'ProvinciaText
        '
        Me.ProvinciaText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.ProvinciaText, "ProvinciaText")
        Me.ProvinciaText.Name = "ProvinciaText"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'IndirizzoText
        '
        resources.ApplyResources(Me.IndirizzoText, "IndirizzoText")
        Me.IndirizzoText.Name = "IndirizzoText"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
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
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Telefono2Text
        '
        resources.ApplyResources(Me.Telefono2Text, "Telefono2Text")
        Me.Telefono2Text.Name = "Telefono2Text"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.StoricoButton)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.PredefinitoRadio)
        Me.GroupBox4.Controls.Add(Me.emailRadio)
        Me.GroupBox4.Controls.Add(Me.nothingRadio)
        Me.GroupBox4.Controls.Add(Me.smsRadio)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'StoricoButton
        '
        Me.StoricoButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.StoricoButton, "StoricoButton")
        Me.StoricoButton.Name = "StoricoButton"
        Me.StoricoButton.UseVisualStyleBackColor = True
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'PredefinitoRadio
        '
        resources.ApplyResources(Me.PredefinitoRadio, "PredefinitoRadio")
        Me.PredefinitoRadio.Checked = True
        Me.PredefinitoRadio.Name = "PredefinitoRadio"
        Me.PredefinitoRadio.TabStop = True
        Me.PredefinitoRadio.UseVisualStyleBackColor = True
        '
        'emailRadio
        '
        resources.ApplyResources(Me.emailRadio, "emailRadio")
        Me.emailRadio.Name = "emailRadio"
        Me.emailRadio.UseVisualStyleBackColor = True
        '
        'nothingRadio
        '
        resources.ApplyResources(Me.nothingRadio, "nothingRadio")
        Me.nothingRadio.Name = "nothingRadio"
        Me.nothingRadio.UseVisualStyleBackColor = True
        '
        'smsRadio
        '
        resources.ApplyResources(Me.smsRadio, "smsRadio")
        Me.smsRadio.Name = "smsRadio"
        Me.smsRadio.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox1.Controls.Add(Me.sendAppLinkPanel)
        Me.GroupBox1.Controls.Add(Me.stranieroCheckBox)
        Me.GroupBox1.Controls.Add(Me.provNascitaTextBox)
        Me.GroupBox1.Controls.Add(Me.Label74)
        Me.GroupBox1.Controls.Add(Me.GroupBox15)
        Me.GroupBox1.Controls.Add(Me.pivaTextBox)
        Me.GroupBox1.Controls.Add(Me.Label64)
        Me.GroupBox1.Controls.Add(Me.ragSocTextBox)
        Me.GroupBox1.Controls.Add(Me.Label65)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.altezzaTextBox)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.etàLabel)
        Me.GroupBox1.Controls.Add(Me.PresentatoComboBox)
        Me.GroupBox1.Controls.Add(Me.NomePresentatoLabel)
        Me.GroupBox1.Controls.Add(Me.PresentatoLabel)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.AnnoText)
        Me.GroupBox1.Controls.Add(Me.MeseText)
        Me.GroupBox1.Controls.Add(Me.GiornoText)
        Me.GroupBox1.Controls.Add(Me.PuntiLabel)
        Me.GroupBox1.Controls.Add(Me.PuntiText)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.LuogoNascitaText)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.cfLabel)
        Me.GroupBox1.Controls.Add(Me.CFText)
        Me.GroupBox1.Controls.Add(Me.ProfessioneText)
        Me.GroupBox1.Controls.Add(Me.FRadio)
        Me.GroupBox1.Controls.Add(Me.Mradio)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.NomeText)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CognomeText)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'sendAppLinkPanel
        '
        resources.ApplyResources(Me.sendAppLinkPanel, "sendAppLinkPanel")
        Me.sendAppLinkPanel.Controls.Add(Me.Label13)
        Me.sendAppLinkPanel.Controls.Add(Me.sendAppLinkAndroidLabel)
        Me.sendAppLinkPanel.Controls.Add(Me.sendAppLinkAndroidButton)
        Me.sendAppLinkPanel.Controls.Add(Me.sendAppLinkiPhoneLabel)
        Me.sendAppLinkPanel.Controls.Add(Me.sendAppLinkiPhoneButton)
        Me.sendAppLinkPanel.Name = "sendAppLinkPanel"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Green
        Me.Label13.Name = "Label13"
        '
        'sendAppLinkAndroidLabel
        '
        resources.ApplyResources(Me.sendAppLinkAndroidLabel, "sendAppLinkAndroidLabel")
        Me.sendAppLinkAndroidLabel.ForeColor = System.Drawing.Color.Red
        Me.sendAppLinkAndroidLabel.Name = "sendAppLinkAndroidLabel"
        '
        'sendAppLinkAndroidButton
        '
        resources.ApplyResources(Me.sendAppLinkAndroidButton, "sendAppLinkAndroidButton")
        Me.sendAppLinkAndroidButton.Name = "sendAppLinkAndroidButton"
        Me.sendAppLinkAndroidButton.UseVisualStyleBackColor = True
        '
        'sendAppLinkiPhoneLabel
        '
        resources.ApplyResources(Me.sendAppLinkiPhoneLabel, "sendAppLinkiPhoneLabel")
        Me.sendAppLinkiPhoneLabel.ForeColor = System.Drawing.Color.Red
        Me.sendAppLinkiPhoneLabel.Name = "sendAppLinkiPhoneLabel"
        '
        'sendAppLinkiPhoneButton
        '
        resources.ApplyResources(Me.sendAppLinkiPhoneButton, "sendAppLinkiPhoneButton")
        Me.sendAppLinkiPhoneButton.Name = "sendAppLinkiPhoneButton"
        Me.sendAppLinkiPhoneButton.UseVisualStyleBackColor = True
        '
        'stranieroCheckBox
        '
        resources.ApplyResources(Me.stranieroCheckBox, "stranieroCheckBox")
        Me.stranieroCheckBox.Name = "stranieroCheckBox"
        Me.stranieroCheckBox.UseVisualStyleBackColor = True
        '
        'provNascitaTextBox
        '
        Me.provNascitaTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.provNascitaTextBox, "provNascitaTextBox")
        Me.provNascitaTextBox.Name = "provNascitaTextBox"
        '
        'Label74
        '
        resources.ApplyResources(Me.Label74, "Label74")
        Me.Label74.Name = "Label74"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.aziendaRadioButton)
        Me.GroupBox15.Controls.Add(Me.privatoRadioButton)
        resources.ApplyResources(Me.GroupBox15, "GroupBox15")
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.TabStop = False
        '
        'aziendaRadioButton
        '
        resources.ApplyResources(Me.aziendaRadioButton, "aziendaRadioButton")
        Me.aziendaRadioButton.Name = "aziendaRadioButton"
        Me.aziendaRadioButton.UseVisualStyleBackColor = True
        '
        'privatoRadioButton
        '
        resources.ApplyResources(Me.privatoRadioButton, "privatoRadioButton")
        Me.privatoRadioButton.Checked = True
        Me.privatoRadioButton.Name = "privatoRadioButton"
        Me.privatoRadioButton.TabStop = True
        Me.privatoRadioButton.UseVisualStyleBackColor = True
        '
        'pivaTextBox
        '
        resources.ApplyResources(Me.pivaTextBox, "pivaTextBox")
        Me.pivaTextBox.Name = "pivaTextBox"
        '
        'Label64
        '
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.Name = "Label64"
        '
        'ragSocTextBox
        '
        resources.ApplyResources(Me.ragSocTextBox, "ragSocTextBox")
        Me.ragSocTextBox.Name = "ragSocTextBox"
        '
        'Label65
        '
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.Name = "Label65"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'altezzaTextBox
        '
        resources.ApplyResources(Me.altezzaTextBox, "altezzaTextBox")
        Me.altezzaTextBox.Name = "altezzaTextBox"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'etàLabel
        '
        resources.ApplyResources(Me.etàLabel, "etàLabel")
        Me.etàLabel.Name = "etàLabel"
        '
        'PresentatoComboBox
        '
        Me.PresentatoComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.PresentatoComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PresentatoComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.PresentatoComboBox, "PresentatoComboBox")
        Me.PresentatoComboBox.Name = "PresentatoComboBox"
        '
        'NomePresentatoLabel
        '
        resources.ApplyResources(Me.NomePresentatoLabel, "NomePresentatoLabel")
        Me.NomePresentatoLabel.Name = "NomePresentatoLabel"
        '
        'PresentatoLabel
        '
        resources.ApplyResources(Me.PresentatoLabel, "PresentatoLabel")
        Me.PresentatoLabel.Name = "PresentatoLabel"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'AnnoText
        '
        resources.ApplyResources(Me.AnnoText, "AnnoText")
        Me.AnnoText.Name = "AnnoText"
        '
        'MeseText
        '
        resources.ApplyResources(Me.MeseText, "MeseText")
        Me.MeseText.Name = "MeseText"
        '
        'GiornoText
        '
        resources.ApplyResources(Me.GiornoText, "GiornoText")
        Me.GiornoText.Name = "GiornoText"
        '
        'PuntiLabel
        '
        resources.ApplyResources(Me.PuntiLabel, "PuntiLabel")
        Me.PuntiLabel.Name = "PuntiLabel"
        '
        'PuntiText
        '
        Me.PuntiText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.PuntiText, "PuntiText")
        Me.PuntiText.Name = "PuntiText"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Name = "Label19"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Name = "Label20"
        '
        'LuogoNascitaText
        '
        resources.ApplyResources(Me.LuogoNascitaText, "LuogoNascitaText")
        Me.LuogoNascitaText.Name = "LuogoNascitaText"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'cfLabel
        '
        resources.ApplyResources(Me.cfLabel, "cfLabel")
        Me.cfLabel.Name = "cfLabel"
        '
        'CFText
        '
        Me.CFText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.CFText, "CFText")
        Me.CFText.Name = "CFText"
        '
        'ProfessioneText
        '
        resources.ApplyResources(Me.ProfessioneText, "ProfessioneText")
        Me.ProfessioneText.Name = "ProfessioneText"
        '
        'FRadio
        '
        resources.ApplyResources(Me.FRadio, "FRadio")
        Me.FRadio.Name = "FRadio"
        Me.FRadio.UseVisualStyleBackColor = True
        '
        'Mradio
        '
        resources.ApplyResources(Me.Mradio, "Mradio")
        Me.Mradio.Checked = True
        Me.Mradio.Name = "Mradio"
        Me.Mradio.TabStop = True
        Me.Mradio.UseVisualStyleBackColor = True
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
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
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CognomeText
        '
        resources.ApplyResources(Me.CognomeText, "CognomeText")
        Me.CognomeText.Name = "CognomeText"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'NoteText
        '
        resources.ApplyResources(Me.NoteText, "NoteText")
        Me.NoteText.Name = "NoteText"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.NoteText)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.scontiButton)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.NumericUpDown1)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Name = "Panel1"
        '
        'scontiButton
        '
        resources.ApplyResources(Me.scontiButton, "scontiButton")
        Me.scontiButton.Name = "scontiButton"
        Me.scontiButton.UseVisualStyleBackColor = True
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        resources.ApplyResources(Me.NumericUpDown1, "NumericUpDown1")
        Me.NumericUpDown1.Name = "NumericUpDown1"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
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
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.selIMGButton)
        Me.GroupBox5.Controls.Add(Me.PictureBox1)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'selIMGButton
        '
        resources.ApplyResources(Me.selIMGButton, "selIMGButton")
        Me.selIMGButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.selIMGButton.Name = "selIMGButton"
        Me.selIMGButton.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'animalButton
        '
        resources.ApplyResources(Me.animalButton, "animalButton")
        Me.animalButton.Name = "animalButton"
        Me.animalButton.UseVisualStyleBackColor = True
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
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'verdeRadioButton
        '
        resources.ApplyResources(Me.verdeRadioButton, "verdeRadioButton")
        Me.verdeRadioButton.BackColor = System.Drawing.Color.Green
        Me.verdeRadioButton.Checked = True
        Me.verdeRadioButton.Name = "verdeRadioButton"
        Me.verdeRadioButton.TabStop = True
        Me.verdeRadioButton.UseVisualStyleBackColor = False
        '
        'gialloRadioButton
        '
        resources.ApplyResources(Me.gialloRadioButton, "gialloRadioButton")
        Me.gialloRadioButton.BackColor = System.Drawing.Color.Yellow
        Me.gialloRadioButton.Name = "gialloRadioButton"
        Me.gialloRadioButton.UseVisualStyleBackColor = False
        '
        'redRadioButton
        '
        resources.ApplyResources(Me.redRadioButton, "redRadioButton")
        Me.redRadioButton.BackColor = System.Drawing.Color.Red
        Me.redRadioButton.Name = "redRadioButton"
        Me.redRadioButton.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Green
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Yellow
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Red
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.barcodeTextBox)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'barcodeTextBox
        '
        resources.ApplyResources(Me.barcodeTextBox, "barcodeTextBox")
        Me.barcodeTextBox.Name = "barcodeTextBox"
        '
        'campagnaGroupBox
        '
        Me.campagnaGroupBox.Controls.Add(Me.Label30)
        Me.campagnaGroupBox.Controls.Add(Me.CampagnaComboBox)
        resources.ApplyResources(Me.campagnaGroupBox, "campagnaGroupBox")
        Me.campagnaGroupBox.Name = "campagnaGroupBox"
        Me.campagnaGroupBox.TabStop = False
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'CampagnaComboBox
        '
        Me.CampagnaComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CampagnaComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.CampagnaComboBox, "CampagnaComboBox")
        Me.CampagnaComboBox.Name = "CampagnaComboBox"
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage1.Controls.Add(Me.FlowLayoutPanel1)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBox6)
        Me.FlowLayoutPanel1.Controls.Add(Me.campagnaGroupBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.modColorPanel)
        Me.FlowLayoutPanel1.Controls.Add(Me.animalButton)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'modColorPanel
        '
        Me.modColorPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.modColorPanel.Controls.Add(Me.Button3)
        Me.modColorPanel.Controls.Add(Me.colorPanel)
        Me.modColorPanel.Controls.Add(Me.Label63)
        resources.ApplyResources(Me.modColorPanel, "modColorPanel")
        Me.modColorPanel.Name = "modColorPanel"
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'colorPanel
        '
        Me.colorPanel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.colorPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.colorPanel, "colorPanel")
        Me.colorPanel.Name = "colorPanel"
        '
        'Label63
        '
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.Name = "Label63"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Panel8)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Label73)
        Me.Panel8.Controls.Add(Me.gravidanzaNumericUpDown)
        Me.Panel8.Controls.Add(Me.gravidanzaNo)
        Me.Panel8.Controls.Add(Me.gravidanzaSi)
        Me.Panel8.Controls.Add(Me.Label39)
        Me.Panel8.Controls.Add(Me.Label69)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        '
        'Label73
        '
        resources.ApplyResources(Me.Label73, "Label73")
        Me.Label73.Name = "Label73"
        '
        'gravidanzaNumericUpDown
        '
        resources.ApplyResources(Me.gravidanzaNumericUpDown, "gravidanzaNumericUpDown")
        Me.gravidanzaNumericUpDown.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.gravidanzaNumericUpDown.Name = "gravidanzaNumericUpDown"
        '
        'gravidanzaNo
        '
        resources.ApplyResources(Me.gravidanzaNo, "gravidanzaNo")
        Me.gravidanzaNo.Checked = True
        Me.gravidanzaNo.Name = "gravidanzaNo"
        Me.gravidanzaNo.TabStop = True
        Me.gravidanzaNo.UseVisualStyleBackColor = True
        '
        'gravidanzaSi
        '
        resources.ApplyResources(Me.gravidanzaSi, "gravidanzaSi")
        Me.gravidanzaSi.Name = "gravidanzaSi"
        Me.gravidanzaSi.UseVisualStyleBackColor = True
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'Label69
        '
        resources.ApplyResources(Me.Label69, "Label69")
        Me.Label69.Name = "Label69"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.comeConosciutoTextBox)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'comeConosciutoTextBox
        '
        resources.ApplyResources(Me.comeConosciutoTextBox, "comeConosciutoTextBox")
        Me.comeConosciutoTextBox.Name = "comeConosciutoTextBox"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.malattiePanel)
        Me.GroupBox7.Controls.Add(Me.placchePanel)
        Me.GroupBox7.Controls.Add(Me.artrosiPanel)
        Me.GroupBox7.Controls.Add(Me.Label34)
        Me.GroupBox7.Controls.Add(Me.operazioniTextBox)
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Controls.Add(Me.AllergieText)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'malattiePanel
        '
        Me.malattiePanel.Controls.Add(Me.malattieTextbox)
        Me.malattiePanel.Controls.Add(Me.noMalattieRadioButton)
        Me.malattiePanel.Controls.Add(Me.siMalattieRadioButton)
        Me.malattiePanel.Controls.Add(Me.Label71)
        resources.ApplyResources(Me.malattiePanel, "malattiePanel")
        Me.malattiePanel.Name = "malattiePanel"
        '
        'malattieTextbox
        '
        resources.ApplyResources(Me.malattieTextbox, "malattieTextbox")
        Me.malattieTextbox.Name = "malattieTextbox"
        '
        'noMalattieRadioButton
        '
        resources.ApplyResources(Me.noMalattieRadioButton, "noMalattieRadioButton")
        Me.noMalattieRadioButton.Checked = True
        Me.noMalattieRadioButton.Name = "noMalattieRadioButton"
        Me.noMalattieRadioButton.TabStop = True
        Me.noMalattieRadioButton.UseVisualStyleBackColor = True
        '
        'siMalattieRadioButton
        '
        resources.ApplyResources(Me.siMalattieRadioButton, "siMalattieRadioButton")
        Me.siMalattieRadioButton.Name = "siMalattieRadioButton"
        Me.siMalattieRadioButton.UseVisualStyleBackColor = True
        '
        'Label71
        '
        resources.ApplyResources(Me.Label71, "Label71")
        Me.Label71.Name = "Label71"
        '
        'placchePanel
        '
        Me.placchePanel.Controls.Add(Me.placcheTextBox)
        Me.placchePanel.Controls.Add(Me.noPlaccheRadio)
        Me.placchePanel.Controls.Add(Me.siPlaccheRadio)
        Me.placchePanel.Controls.Add(Me.placcheLabel)
        resources.ApplyResources(Me.placchePanel, "placchePanel")
        Me.placchePanel.Name = "placchePanel"
        '
        'placcheTextBox
        '
        resources.ApplyResources(Me.placcheTextBox, "placcheTextBox")
        Me.placcheTextBox.Name = "placcheTextBox"
        '
        'noPlaccheRadio
        '
        resources.ApplyResources(Me.noPlaccheRadio, "noPlaccheRadio")
        Me.noPlaccheRadio.Checked = True
        Me.noPlaccheRadio.Name = "noPlaccheRadio"
        Me.noPlaccheRadio.TabStop = True
        Me.noPlaccheRadio.UseVisualStyleBackColor = True
        '
        'siPlaccheRadio
        '
        resources.ApplyResources(Me.siPlaccheRadio, "siPlaccheRadio")
        Me.siPlaccheRadio.Name = "siPlaccheRadio"
        Me.siPlaccheRadio.UseVisualStyleBackColor = True
        '
        'placcheLabel
        '
        resources.ApplyResources(Me.placcheLabel, "placcheLabel")
        Me.placcheLabel.Name = "placcheLabel"
        '
        'artrosiPanel
        '
        Me.artrosiPanel.Controls.Add(Me.noArtrosiRadio)
        Me.artrosiPanel.Controls.Add(Me.siArtrosiRadio)
        Me.artrosiPanel.Controls.Add(Me.artrosiLabel)
        resources.ApplyResources(Me.artrosiPanel, "artrosiPanel")
        Me.artrosiPanel.Name = "artrosiPanel"
        '
        'noArtrosiRadio
        '
        resources.ApplyResources(Me.noArtrosiRadio, "noArtrosiRadio")
        Me.noArtrosiRadio.Checked = True
        Me.noArtrosiRadio.Name = "noArtrosiRadio"
        Me.noArtrosiRadio.TabStop = True
        Me.noArtrosiRadio.UseVisualStyleBackColor = True
        '
        'siArtrosiRadio
        '
        resources.ApplyResources(Me.siArtrosiRadio, "siArtrosiRadio")
        Me.siArtrosiRadio.Name = "siArtrosiRadio"
        Me.siArtrosiRadio.UseVisualStyleBackColor = True
        '
        'artrosiLabel
        '
        resources.ApplyResources(Me.artrosiLabel, "artrosiLabel")
        Me.artrosiLabel.Name = "artrosiLabel"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'operazioniTextBox
        '
        resources.ApplyResources(Me.operazioniTextBox, "operazioniTextBox")
        Me.operazioniTextBox.Name = "operazioniTextBox"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'AllergieText
        '
        resources.ApplyResources(Me.AllergieText, "AllergieText")
        Me.AllergieText.Name = "AllergieText"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage4.Controls.Add(Me.CapelloGroup)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        '
        'CapelloGroup
        '
        Me.CapelloGroup.Controls.Add(Me.GroupBox17)
        Me.CapelloGroup.Controls.Add(Me.GroupBox16)
        Me.CapelloGroup.Controls.Add(Me.storicoColTextBox)
        Me.CapelloGroup.Controls.Add(Me.GroupBox18)
        Me.CapelloGroup.Controls.Add(Me.storicoColLabel)
        resources.ApplyResources(Me.CapelloGroup, "CapelloGroup")
        Me.CapelloGroup.Name = "CapelloGroup"
        Me.CapelloGroup.TabStop = False
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label23)
        Me.GroupBox17.Controls.Add(Me.Label25)
        Me.GroupBox17.Controls.Add(Me.TipoCapCombo)
        Me.GroupBox17.Controls.Add(Me.SpessoreCapCombo)
        Me.GroupBox17.Controls.Add(Me.Label26)
        Me.GroupBox17.Controls.Add(Me.Label27)
        Me.GroupBox17.Controls.Add(Me.AltroSpessCapText)
        Me.GroupBox17.Controls.Add(Me.AltroTipoCapText)
        resources.ApplyResources(Me.GroupBox17, "GroupBox17")
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.TabStop = False
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'TipoCapCombo
        '
        Me.TipoCapCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TipoCapCombo.FormattingEnabled = True
        Me.TipoCapCombo.Items.AddRange(New Object() {resources.GetString("TipoCapCombo.Items"), resources.GetString("TipoCapCombo.Items1"), resources.GetString("TipoCapCombo.Items2"), resources.GetString("TipoCapCombo.Items3"), resources.GetString("TipoCapCombo.Items4"), resources.GetString("TipoCapCombo.Items5")})
        resources.ApplyResources(Me.TipoCapCombo, "TipoCapCombo")
        Me.TipoCapCombo.Name = "TipoCapCombo"
        '
        'SpessoreCapCombo
        '
        Me.SpessoreCapCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SpessoreCapCombo.FormattingEnabled = True
        Me.SpessoreCapCombo.Items.AddRange(New Object() {resources.GetString("SpessoreCapCombo.Items"), resources.GetString("SpessoreCapCombo.Items1"), resources.GetString("SpessoreCapCombo.Items2"), resources.GetString("SpessoreCapCombo.Items3")})
        resources.ApplyResources(Me.SpessoreCapCombo, "SpessoreCapCombo")
        Me.SpessoreCapCombo.Name = "SpessoreCapCombo"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'AltroSpessCapText
        '
        resources.ApplyResources(Me.AltroSpessCapText, "AltroSpessCapText")
        Me.AltroSpessCapText.Name = "AltroSpessCapText"
        '
        'AltroTipoCapText
        '
        resources.ApplyResources(Me.AltroTipoCapText, "AltroTipoCapText")
        Me.AltroTipoCapText.Name = "AltroTipoCapText"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label66)
        Me.GroupBox16.Controls.Add(Me.sfumatura2ComboBox)
        Me.GroupBox16.Controls.Add(Me.colore2ComboBox)
        Me.GroupBox16.Controls.Add(Me.Label67)
        resources.ApplyResources(Me.GroupBox16, "GroupBox16")
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.TabStop = False
        '
        'Label66
        '
        resources.ApplyResources(Me.Label66, "Label66")
        Me.Label66.Name = "Label66"
        '
        'sfumatura2ComboBox
        '
        Me.sfumatura2ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sfumatura2ComboBox.FormattingEnabled = True
        Me.sfumatura2ComboBox.Items.AddRange(New Object() {resources.GetString("sfumatura2ComboBox.Items"), resources.GetString("sfumatura2ComboBox.Items1"), resources.GetString("sfumatura2ComboBox.Items2"), resources.GetString("sfumatura2ComboBox.Items3")})
        resources.ApplyResources(Me.sfumatura2ComboBox, "sfumatura2ComboBox")
        Me.sfumatura2ComboBox.Name = "sfumatura2ComboBox"
        '
        'colore2ComboBox
        '
        Me.colore2ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.colore2ComboBox.FormattingEnabled = True
        Me.colore2ComboBox.Items.AddRange(New Object() {resources.GetString("colore2ComboBox.Items"), resources.GetString("colore2ComboBox.Items1"), resources.GetString("colore2ComboBox.Items2"), resources.GetString("colore2ComboBox.Items3")})
        resources.ApplyResources(Me.colore2ComboBox, "colore2ComboBox")
        Me.colore2ComboBox.Name = "colore2ComboBox"
        '
        'Label67
        '
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.Name = "Label67"
        '
        'storicoColTextBox
        '
        resources.ApplyResources(Me.storicoColTextBox, "storicoColTextBox")
        Me.storicoColTextBox.Name = "storicoColTextBox"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.coloreLabel)
        Me.GroupBox18.Controls.Add(Me.sfumatura1ComboBox)
        Me.GroupBox18.Controls.Add(Me.colore1ComboBox)
        Me.GroupBox18.Controls.Add(Me.Label68)
        resources.ApplyResources(Me.GroupBox18, "GroupBox18")
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.TabStop = False
        '
        'coloreLabel
        '
        resources.ApplyResources(Me.coloreLabel, "coloreLabel")
        Me.coloreLabel.Name = "coloreLabel"
        '
        'sfumatura1ComboBox
        '
        Me.sfumatura1ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sfumatura1ComboBox.FormattingEnabled = True
        Me.sfumatura1ComboBox.Items.AddRange(New Object() {resources.GetString("sfumatura1ComboBox.Items"), resources.GetString("sfumatura1ComboBox.Items1"), resources.GetString("sfumatura1ComboBox.Items2"), resources.GetString("sfumatura1ComboBox.Items3")})
        resources.ApplyResources(Me.sfumatura1ComboBox, "sfumatura1ComboBox")
        Me.sfumatura1ComboBox.Name = "sfumatura1ComboBox"
        '
        'colore1ComboBox
        '
        Me.colore1ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.colore1ComboBox.FormattingEnabled = True
        Me.colore1ComboBox.Items.AddRange(New Object() {resources.GetString("colore1ComboBox.Items"), resources.GetString("colore1ComboBox.Items1"), resources.GetString("colore1ComboBox.Items2"), resources.GetString("colore1ComboBox.Items3")})
        resources.ApplyResources(Me.colore1ComboBox, "colore1ComboBox")
        Me.colore1ComboBox.Name = "colore1ComboBox"
        '
        'Label68
        '
        resources.ApplyResources(Me.Label68, "Label68")
        Me.Label68.Name = "Label68"
        '
        'storicoColLabel
        '
        resources.ApplyResources(Me.storicoColLabel, "storicoColLabel")
        Me.storicoColLabel.Name = "storicoColLabel"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage3.Controls.Add(Me.stampaButton)
        Me.TabPage3.Controls.Add(Me.Button2)
        Me.TabPage3.Controls.Add(Me.DataGridView1)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        '
        'stampaButton
        '
        resources.ApplyResources(Me.stampaButton, "stampaButton")
        Me.stampaButton.Name = "stampaButton"
        Me.stampaButton.UseVisualStyleBackColor = True
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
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
        '
        'salvaApriButton
        '
        resources.ApplyResources(Me.salvaApriButton, "salvaApriButton")
        Me.salvaApriButton.BackColor = System.Drawing.Color.SteelBlue
        Me.salvaApriButton.ForeColor = System.Drawing.Color.White
        Me.salvaApriButton.Name = "salvaApriButton"
        Me.salvaApriButton.UseVisualStyleBackColor = False
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage5.Controls.Add(Me.GroupBox10)
        Me.TabPage5.Controls.Add(Me.GroupBox14)
        Me.TabPage5.Controls.Add(Me.GroupBox13)
        Me.TabPage5.Controls.Add(Me.GroupBox11)
        Me.TabPage5.Controls.Add(Me.GroupBox12)
        Me.TabPage5.Controls.Add(Me.GroupBox20)
        Me.TabPage5.Controls.Add(Me.GroupBox19)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.covidPanel)
        Me.GroupBox19.Controls.Add(Me.patologieTextBox)
        Me.GroupBox19.Controls.Add(Me.Label36)
        Me.GroupBox19.Controls.Add(Me.disturbiTextBox)
        Me.GroupBox19.Controls.Add(Me.Label54)
        Me.GroupBox19.Controls.Add(Me.Label35)
        Me.GroupBox19.Controls.Add(Me.farmaciTextBox)
        resources.ApplyResources(Me.GroupBox19, "GroupBox19")
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.TabStop = False
        '
        'patologieTextBox
        '
        resources.ApplyResources(Me.patologieTextBox, "patologieTextBox")
        Me.patologieTextBox.Name = "patologieTextBox"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'disturbiTextBox
        '
        resources.ApplyResources(Me.disturbiTextBox, "disturbiTextBox")
        Me.disturbiTextBox.Name = "disturbiTextBox"
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'farmaciTextBox
        '
        resources.ApplyResources(Me.farmaciTextBox, "farmaciTextBox")
        Me.farmaciTextBox.Name = "farmaciTextBox"
        '
        'covidPanel
        '
        Me.covidPanel.Controls.Add(Me.noCovidRadioButton)
        Me.covidPanel.Controls.Add(Me.siCovidRadioButton)
        Me.covidPanel.Controls.Add(Me.Label72)
        resources.ApplyResources(Me.covidPanel, "covidPanel")
        Me.covidPanel.Name = "covidPanel"
        '
        'noCovidRadioButton
        '
        resources.ApplyResources(Me.noCovidRadioButton, "noCovidRadioButton")
        Me.noCovidRadioButton.Checked = True
        Me.noCovidRadioButton.Name = "noCovidRadioButton"
        Me.noCovidRadioButton.TabStop = True
        Me.noCovidRadioButton.UseVisualStyleBackColor = True
        '
        'siCovidRadioButton
        '
        resources.ApplyResources(Me.siCovidRadioButton, "siCovidRadioButton")
        Me.siCovidRadioButton.Name = "siCovidRadioButton"
        Me.siCovidRadioButton.UseVisualStyleBackColor = True
        '
        'Label72
        '
        resources.ApplyResources(Me.Label72, "Label72")
        Me.Label72.Name = "Label72"
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.Label37)
        Me.Panel19.Controls.Add(Me.RadioButton1)
        Me.Panel19.Controls.Add(Me.RadioButton2)
        resources.ApplyResources(Me.Panel19, "Panel19")
        Me.Panel19.Name = "Panel19"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'RadioButton1
        '
        resources.ApplyResources(Me.RadioButton1, "RadioButton1")
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        resources.ApplyResources(Me.RadioButton2, "RadioButton2")
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.anticoncezionaliNo)
        Me.Panel11.Controls.Add(Me.anticoncezionaliSi)
        Me.Panel11.Controls.Add(Me.Label42)
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.Name = "Panel11"
        '
        'anticoncezionaliNo
        '
        resources.ApplyResources(Me.anticoncezionaliNo, "anticoncezionaliNo")
        Me.anticoncezionaliNo.Checked = True
        Me.anticoncezionaliNo.Name = "anticoncezionaliNo"
        Me.anticoncezionaliNo.TabStop = True
        Me.anticoncezionaliNo.UseVisualStyleBackColor = True
        '
        'anticoncezionaliSi
        '
        resources.ApplyResources(Me.anticoncezionaliSi, "anticoncezionaliSi")
        Me.anticoncezionaliSi.Name = "anticoncezionaliSi"
        Me.anticoncezionaliSi.UseVisualStyleBackColor = True
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.cicloIrregolareNo)
        Me.Panel10.Controls.Add(Me.cicloIrregolaresi)
        Me.Panel10.Controls.Add(Me.Label41)
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.Name = "Panel10"
        '
        'cicloIrregolareNo
        '
        resources.ApplyResources(Me.cicloIrregolareNo, "cicloIrregolareNo")
        Me.cicloIrregolareNo.Checked = True
        Me.cicloIrregolareNo.Name = "cicloIrregolareNo"
        Me.cicloIrregolareNo.TabStop = True
        Me.cicloIrregolareNo.UseVisualStyleBackColor = True
        '
        'cicloIrregolaresi
        '
        resources.ApplyResources(Me.cicloIrregolaresi, "cicloIrregolaresi")
        Me.cicloIrregolaresi.Name = "cicloIrregolaresi"
        Me.cicloIrregolaresi.UseVisualStyleBackColor = True
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.menopausaNo)
        Me.Panel9.Controls.Add(Me.menopausaSi)
        Me.Panel9.Controls.Add(Me.Label40)
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.Name = "Panel9"
        '
        'menopausaNo
        '
        resources.ApplyResources(Me.menopausaNo, "menopausaNo")
        Me.menopausaNo.Checked = True
        Me.menopausaNo.Name = "menopausaNo"
        Me.menopausaNo.TabStop = True
        Me.menopausaNo.UseVisualStyleBackColor = True
        '
        'menopausaSi
        '
        resources.ApplyResources(Me.menopausaSi, "menopausaSi")
        Me.menopausaSi.Name = "menopausaSi"
        Me.menopausaSi.UseVisualStyleBackColor = True
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Label56)
        Me.Panel7.Controls.Add(Me.qtaAcquaText)
        Me.Panel7.Controls.Add(Me.Label57)
        Me.Panel7.Controls.Add(Me.diuresiTextBox)
        Me.Panel7.Controls.Add(Me.Label38)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        '
        'qtaAcquaText
        '
        resources.ApplyResources(Me.qtaAcquaText, "qtaAcquaText")
        Me.qtaAcquaText.Name = "qtaAcquaText"
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        '
        'diuresiTextBox
        '
        resources.ApplyResources(Me.diuresiTextBox, "diuresiTextBox")
        Me.diuresiTextBox.Name = "diuresiTextBox"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.sportNo)
        Me.Panel6.Controls.Add(Me.sportSi)
        Me.Panel6.Controls.Add(Me.Label43)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'sportNo
        '
        resources.ApplyResources(Me.sportNo, "sportNo")
        Me.sportNo.Checked = True
        Me.sportNo.Name = "sportNo"
        Me.sportNo.TabStop = True
        Me.sportNo.UseVisualStyleBackColor = True
        '
        'sportSi
        '
        resources.ApplyResources(Me.sportSi, "sportSi")
        Me.sportSi.Name = "sportSi"
        Me.sportSi.UseVisualStyleBackColor = True
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'intestinoComboBox
        '
        Me.intestinoComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.intestinoComboBox, "intestinoComboBox")
        Me.intestinoComboBox.FormattingEnabled = True
        Me.intestinoComboBox.Items.AddRange(New Object() {resources.GetString("intestinoComboBox.Items"), resources.GetString("intestinoComboBox.Items1"), resources.GetString("intestinoComboBox.Items2"), resources.GetString("intestinoComboBox.Items3")})
        Me.intestinoComboBox.Name = "intestinoComboBox"
        '
        'Label60
        '
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.Name = "Label60"
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.celluliteComboBox)
        Me.Panel17.Controls.Add(Me.celluliteNoRadioButton)
        Me.Panel17.Controls.Add(Me.celluliteSiRadioButton)
        Me.Panel17.Controls.Add(Me.Label58)
        Me.Panel17.Controls.Add(Me.Label59)
        resources.ApplyResources(Me.Panel17, "Panel17")
        Me.Panel17.Name = "Panel17"
        '
        'celluliteComboBox
        '
        Me.celluliteComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.celluliteComboBox, "celluliteComboBox")
        Me.celluliteComboBox.FormattingEnabled = True
        Me.celluliteComboBox.Items.AddRange(New Object() {resources.GetString("celluliteComboBox.Items"), resources.GetString("celluliteComboBox.Items1"), resources.GetString("celluliteComboBox.Items2"), resources.GetString("celluliteComboBox.Items3"), resources.GetString("celluliteComboBox.Items4")})
        Me.celluliteComboBox.Name = "celluliteComboBox"
        '
        'celluliteNoRadioButton
        '
        resources.ApplyResources(Me.celluliteNoRadioButton, "celluliteNoRadioButton")
        Me.celluliteNoRadioButton.Checked = True
        Me.celluliteNoRadioButton.Name = "celluliteNoRadioButton"
        Me.celluliteNoRadioButton.TabStop = True
        Me.celluliteNoRadioButton.UseVisualStyleBackColor = True
        '
        'celluliteSiRadioButton
        '
        resources.ApplyResources(Me.celluliteSiRadioButton, "celluliteSiRadioButton")
        Me.celluliteSiRadioButton.Name = "celluliteSiRadioButton"
        Me.celluliteSiRadioButton.UseVisualStyleBackColor = True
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
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.Panel6)
        Me.GroupBox20.Controls.Add(Me.intestinoComboBox)
        Me.GroupBox20.Controls.Add(Me.Panel7)
        Me.GroupBox20.Controls.Add(Me.Label60)
        Me.GroupBox20.Controls.Add(Me.Panel9)
        Me.GroupBox20.Controls.Add(Me.Panel17)
        Me.GroupBox20.Controls.Add(Me.Panel10)
        Me.GroupBox20.Controls.Add(Me.Panel19)
        Me.GroupBox20.Controls.Add(Me.Panel11)
        resources.ApplyResources(Me.GroupBox20, "GroupBox20")
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.TabStop = False
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.teleCheckBox)
        Me.GroupBox14.Controls.Add(Me.relaxCheckBox)
        Me.GroupBox14.Controls.Add(Me.adipeCheckBox)
        resources.ApplyResources(Me.GroupBox14, "GroupBox14")
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabStop = False
        '
        'teleCheckBox
        '
        resources.ApplyResources(Me.teleCheckBox, "teleCheckBox")
        Me.teleCheckBox.Name = "teleCheckBox"
        Me.teleCheckBox.UseVisualStyleBackColor = True
        '
        'relaxCheckBox
        '
        resources.ApplyResources(Me.relaxCheckBox, "relaxCheckBox")
        Me.relaxCheckBox.Name = "relaxCheckBox"
        Me.relaxCheckBox.UseVisualStyleBackColor = True
        '
        'adipeCheckBox
        '
        resources.ApplyResources(Me.adipeCheckBox, "adipeCheckBox")
        Me.adipeCheckBox.Name = "adipeCheckBox"
        Me.adipeCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Panel18)
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        '
        'Panel18
        '
        resources.ApplyResources(Me.Panel18, "Panel18")
        Me.Panel18.Controls.Add(Me.RadioButton4)
        Me.Panel18.Controls.Add(Me.RadioButton3)
        Me.Panel18.Name = "Panel18"
        '
        'RadioButton4
        '
        resources.ApplyResources(Me.RadioButton4, "RadioButton4")
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        resources.ApplyResources(Me.RadioButton3, "RadioButton3")
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.assIntegratoriTextBox)
        Me.GroupBox11.Controls.Add(Me.assDrenantiTextBox)
        Me.GroupBox11.Controls.Add(Me.daQuandoTextBox)
        Me.GroupBox11.Controls.Add(Me.Label52)
        Me.GroupBox11.Controls.Add(Me.Label51)
        Me.GroupBox11.Controls.Add(Me.Label50)
        Me.GroupBox11.Controls.Add(Me.Panel13)
        Me.GroupBox11.Controls.Add(Me.Label49)
        Me.GroupBox11.Controls.Add(Me.noteAlimTextBox)
        Me.GroupBox11.Controls.Add(Me.Label48)
        Me.GroupBox11.Controls.Add(Me.Panel12)
        Me.GroupBox11.Controls.Add(Me.Label53)
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'assIntegratoriTextBox
        '
        resources.ApplyResources(Me.assIntegratoriTextBox, "assIntegratoriTextBox")
        Me.assIntegratoriTextBox.Name = "assIntegratoriTextBox"
        '
        'assDrenantiTextBox
        '
        resources.ApplyResources(Me.assDrenantiTextBox, "assDrenantiTextBox")
        Me.assDrenantiTextBox.Name = "assDrenantiTextBox"
        '
        'daQuandoTextBox
        '
        resources.ApplyResources(Me.daQuandoTextBox, "daQuandoTextBox")
        Me.daQuandoTextBox.Name = "daQuandoTextBox"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.NoPianoAlimRadioButton)
        Me.Panel13.Controls.Add(Me.siPianoAlimRadioButton)
        resources.ApplyResources(Me.Panel13, "Panel13")
        Me.Panel13.Name = "Panel13"
        '
        'NoPianoAlimRadioButton
        '
        resources.ApplyResources(Me.NoPianoAlimRadioButton, "NoPianoAlimRadioButton")
        Me.NoPianoAlimRadioButton.Checked = True
        Me.NoPianoAlimRadioButton.Name = "NoPianoAlimRadioButton"
        Me.NoPianoAlimRadioButton.TabStop = True
        Me.NoPianoAlimRadioButton.UseVisualStyleBackColor = True
        '
        'siPianoAlimRadioButton
        '
        resources.ApplyResources(Me.siPianoAlimRadioButton, "siPianoAlimRadioButton")
        Me.siPianoAlimRadioButton.Name = "siPianoAlimRadioButton"
        Me.siPianoAlimRadioButton.UseVisualStyleBackColor = True
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'noteAlimTextBox
        '
        resources.ApplyResources(Me.noteAlimTextBox, "noteAlimTextBox")
        Me.noteAlimTextBox.Name = "noteAlimTextBox"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.irregolareRadioButton)
        Me.Panel12.Controls.Add(Me.regolareRadioButton)
        resources.ApplyResources(Me.Panel12, "Panel12")
        Me.Panel12.Name = "Panel12"
        '
        'irregolareRadioButton
        '
        resources.ApplyResources(Me.irregolareRadioButton, "irregolareRadioButton")
        Me.irregolareRadioButton.Name = "irregolareRadioButton"
        Me.irregolareRadioButton.UseVisualStyleBackColor = True
        '
        'regolareRadioButton
        '
        resources.ApplyResources(Me.regolareRadioButton, "regolareRadioButton")
        Me.regolareRadioButton.Checked = True
        Me.regolareRadioButton.Name = "regolareRadioButton"
        Me.regolareRadioButton.TabStop = True
        Me.regolareRadioButton.UseVisualStyleBackColor = True
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Panel15)
        Me.GroupBox12.Controls.Add(Me.Panel14)
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabStop = False
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.cremaVisoTextBox)
        Me.Panel15.Controls.Add(Me.siCremaVisoRadioButton)
        Me.Panel15.Controls.Add(Me.noCremaVisoRadioButton)
        Me.Panel15.Controls.Add(Me.Label62)
        resources.ApplyResources(Me.Panel15, "Panel15")
        Me.Panel15.Name = "Panel15"
        '
        'cremaVisoTextBox
        '
        resources.ApplyResources(Me.cremaVisoTextBox, "cremaVisoTextBox")
        Me.cremaVisoTextBox.Name = "cremaVisoTextBox"
        '
        'siCremaVisoRadioButton
        '
        resources.ApplyResources(Me.siCremaVisoRadioButton, "siCremaVisoRadioButton")
        Me.siCremaVisoRadioButton.Name = "siCremaVisoRadioButton"
        Me.siCremaVisoRadioButton.UseVisualStyleBackColor = True
        '
        'noCremaVisoRadioButton
        '
        resources.ApplyResources(Me.noCremaVisoRadioButton, "noCremaVisoRadioButton")
        Me.noCremaVisoRadioButton.Checked = True
        Me.noCremaVisoRadioButton.Name = "noCremaVisoRadioButton"
        Me.noCremaVisoRadioButton.TabStop = True
        Me.noCremaVisoRadioButton.UseVisualStyleBackColor = True
        '
        'Label62
        '
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.Name = "Label62"
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.cremaCorpoTextBox)
        Me.Panel14.Controls.Add(Me.siCremaCorpoRadioButton)
        Me.Panel14.Controls.Add(Me.noCremaCorpoRadioButton)
        Me.Panel14.Controls.Add(Me.Label61)
        resources.ApplyResources(Me.Panel14, "Panel14")
        Me.Panel14.Name = "Panel14"
        '
        'cremaCorpoTextBox
        '
        resources.ApplyResources(Me.cremaCorpoTextBox, "cremaCorpoTextBox")
        Me.cremaCorpoTextBox.Name = "cremaCorpoTextBox"
        '
        'siCremaCorpoRadioButton
        '
        resources.ApplyResources(Me.siCremaCorpoRadioButton, "siCremaCorpoRadioButton")
        Me.siCremaCorpoRadioButton.Name = "siCremaCorpoRadioButton"
        Me.siCremaCorpoRadioButton.UseVisualStyleBackColor = True
        '
        'noCremaCorpoRadioButton
        '
        resources.ApplyResources(Me.noCremaCorpoRadioButton, "noCremaCorpoRadioButton")
        Me.noCremaCorpoRadioButton.Checked = True
        Me.noCremaCorpoRadioButton.Name = "noCremaCorpoRadioButton"
        Me.noCremaCorpoRadioButton.TabStop = True
        Me.noCremaCorpoRadioButton.UseVisualStyleBackColor = True
        '
        'Label61
        '
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.Name = "Label61"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.asfitticaCheckBox)
        Me.GroupBox10.Controls.Add(Me.discormiaCheckBox)
        Me.GroupBox10.Controls.Add(Me.rugosaCheckBox)
        Me.GroupBox10.Controls.Add(Me.couperoseCheckBox)
        Me.GroupBox10.Controls.Add(Me.mistaCheckBox)
        Me.GroupBox10.Controls.Add(Me.Panel16)
        Me.GroupBox10.Controls.Add(Me.inesCorpoTextBox)
        Me.GroupBox10.Controls.Add(Me.Label47)
        Me.GroupBox10.Controls.Add(Me.inesVisoTextBox)
        Me.GroupBox10.Controls.Add(Me.Label46)
        Me.GroupBox10.Controls.Add(Me.acneicaCheckBox)
        Me.GroupBox10.Controls.Add(Me.sensibileCheckBox)
        Me.GroupBox10.Controls.Add(Me.lipidicaCheckBox)
        Me.GroupBox10.Controls.Add(Me.seccaCheckBox)
        Me.GroupBox10.Controls.Add(Me.grassaCheckBox)
        Me.GroupBox10.Controls.Add(Me.Label45)
        Me.GroupBox10.Controls.Add(Me.fototipoComboBox)
        Me.GroupBox10.Controls.Add(Me.Label44)
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        '
        'asfitticaCheckBox
        '
        resources.ApplyResources(Me.asfitticaCheckBox, "asfitticaCheckBox")
        Me.asfitticaCheckBox.Name = "asfitticaCheckBox"
        Me.asfitticaCheckBox.UseVisualStyleBackColor = True
        '
        'discormiaCheckBox
        '
        resources.ApplyResources(Me.discormiaCheckBox, "discormiaCheckBox")
        Me.discormiaCheckBox.Name = "discormiaCheckBox"
        Me.discormiaCheckBox.UseVisualStyleBackColor = True
        '
        'rugosaCheckBox
        '
        resources.ApplyResources(Me.rugosaCheckBox, "rugosaCheckBox")
        Me.rugosaCheckBox.Name = "rugosaCheckBox"
        Me.rugosaCheckBox.UseVisualStyleBackColor = True
        '
        'couperoseCheckBox
        '
        resources.ApplyResources(Me.couperoseCheckBox, "couperoseCheckBox")
        Me.couperoseCheckBox.Name = "couperoseCheckBox"
        Me.couperoseCheckBox.UseVisualStyleBackColor = True
        '
        'mistaCheckBox
        '
        resources.ApplyResources(Me.mistaCheckBox, "mistaCheckBox")
        Me.mistaCheckBox.Name = "mistaCheckBox"
        Me.mistaCheckBox.UseVisualStyleBackColor = True
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.NoespLampadeRadio)
        Me.Panel16.Controls.Add(Me.SiespLampadeRadio)
        Me.Panel16.Controls.Add(Me.Label55)
        resources.ApplyResources(Me.Panel16, "Panel16")
        Me.Panel16.Name = "Panel16"
        '
        'NoespLampadeRadio
        '
        resources.ApplyResources(Me.NoespLampadeRadio, "NoespLampadeRadio")
        Me.NoespLampadeRadio.Checked = True
        Me.NoespLampadeRadio.Name = "NoespLampadeRadio"
        Me.NoespLampadeRadio.TabStop = True
        Me.NoespLampadeRadio.UseVisualStyleBackColor = True
        '
        'SiespLampadeRadio
        '
        resources.ApplyResources(Me.SiespLampadeRadio, "SiespLampadeRadio")
        Me.SiespLampadeRadio.Name = "SiespLampadeRadio"
        Me.SiespLampadeRadio.UseVisualStyleBackColor = True
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        '
        'inesCorpoTextBox
        '
        resources.ApplyResources(Me.inesCorpoTextBox, "inesCorpoTextBox")
        Me.inesCorpoTextBox.Name = "inesCorpoTextBox"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'inesVisoTextBox
        '
        resources.ApplyResources(Me.inesVisoTextBox, "inesVisoTextBox")
        Me.inesVisoTextBox.Name = "inesVisoTextBox"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'acneicaCheckBox
        '
        resources.ApplyResources(Me.acneicaCheckBox, "acneicaCheckBox")
        Me.acneicaCheckBox.Name = "acneicaCheckBox"
        Me.acneicaCheckBox.UseVisualStyleBackColor = True
        '
        'sensibileCheckBox
        '
        resources.ApplyResources(Me.sensibileCheckBox, "sensibileCheckBox")
        Me.sensibileCheckBox.Name = "sensibileCheckBox"
        Me.sensibileCheckBox.UseVisualStyleBackColor = True
        '
        'lipidicaCheckBox
        '
        resources.ApplyResources(Me.lipidicaCheckBox, "lipidicaCheckBox")
        Me.lipidicaCheckBox.Name = "lipidicaCheckBox"
        Me.lipidicaCheckBox.UseVisualStyleBackColor = True
        '
        'seccaCheckBox
        '
        resources.ApplyResources(Me.seccaCheckBox, "seccaCheckBox")
        Me.seccaCheckBox.Name = "seccaCheckBox"
        Me.seccaCheckBox.UseVisualStyleBackColor = True
        '
        'grassaCheckBox
        '
        resources.ApplyResources(Me.grassaCheckBox, "grassaCheckBox")
        Me.grassaCheckBox.Name = "grassaCheckBox"
        Me.grassaCheckBox.UseVisualStyleBackColor = True
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'fototipoComboBox
        '
        Me.fototipoComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.fototipoComboBox, "fototipoComboBox")
        Me.fototipoComboBox.FormattingEnabled = True
        Me.fototipoComboBox.Items.AddRange(New Object() {resources.GetString("fototipoComboBox.Items"), resources.GetString("fototipoComboBox.Items1"), resources.GetString("fototipoComboBox.Items2"), resources.GetString("fototipoComboBox.Items3"), resources.GetString("fototipoComboBox.Items4"), resources.GetString("fototipoComboBox.Items5")})
        Me.fototipoComboBox.Name = "fototipoComboBox"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'ModCliente
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.salvaApriButton)
        Me.Controls.Add(Me.Button1)
        Me.Name = "ModCliente"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.sendAppLinkPanel.ResumeLayout(False)
        Me.sendAppLinkPanel.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.campagnaGroupBox.ResumeLayout(False)
        Me.campagnaGroupBox.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.modColorPanel.ResumeLayout(False)
        Me.modColorPanel.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.gravidanzaNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.malattiePanel.ResumeLayout(False)
        Me.malattiePanel.PerformLayout()
        Me.placchePanel.ResumeLayout(False)
        Me.placchePanel.PerformLayout()
        Me.artrosiPanel.ResumeLayout(False)
        Me.artrosiPanel.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.CapelloGroup.ResumeLayout(False)
        Me.CapelloGroup.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.covidPanel.ResumeLayout(False)
        Me.covidPanel.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
