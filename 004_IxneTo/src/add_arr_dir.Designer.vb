<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class add_arr_dir
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.clienteRapidoButton = New System.Windows.Forms.Button()
        Me.scanButton = New System.Windows.Forms.Button()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.prodComboBox = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TotaleText = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.EuroText = New System.Windows.Forms.TextBox()
        Me.SaldatoRadio = New System.Windows.Forms.RadioButton()
        Me.AccontoRadio = New System.Windows.Forms.RadioButton()
        Me.AccontoText = New System.Windows.Forms.TextBox()
        Me.EuroLabel = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PagamentoCombo = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PrenotazioneButton = New System.Windows.Forms.Button()
        Me.StampaFiscaleCheck = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.riepilogoTextBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label5, Me.ComboBox1, Me.clienteRapidoButton, Me.scanButton, Me.RadioButton1, Me.RadioButton2})
        Me.GroupBox2.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(520, 116)
        Me.GroupBox2.Text = "Cliente"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Cliente:"
        Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox1.Location = New System.Drawing.Point(70, 23)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(300, 21)
        Me.clienteRapidoButton.Location = New System.Drawing.Point(376, 21)
        Me.clienteRapidoButton.Name = "clienteRapidoButton"
        Me.clienteRapidoButton.Size = New System.Drawing.Size(30, 25)
        Me.clienteRapidoButton.Text = "+"
        Me.scanButton.Location = New System.Drawing.Point(412, 21)
        Me.scanButton.Name = "scanButton"
        Me.scanButton.Size = New System.Drawing.Size(100, 25)
        Me.scanButton.Text = "Leggi tessera"
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(70, 58)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Tutti i clienti"
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(70, 82)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Text = "Solo i clienti con una fiche di oggi"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.DataGridView2)
        Me.GroupBox4.Location = New System.Drawing.Point(540, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(520, 116)
        Me.GroupBox4.Text = "Trattamenti già acquistati da scalare"
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersVisible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.ComboBox2, Me.Label2, Me.ComboBox3, Me.Button3, Me.DataGridView1})
        Me.GroupBox5.Location = New System.Drawing.Point(12, 128)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(520, 336)
        Me.GroupBox5.Text = "Trattamenti e promozioni"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Trattamento:"
        Me.ComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox2.Location = New System.Drawing.Point(80, 19)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(170, 21)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(256, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Operatore:"
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Location = New System.Drawing.Point(320, 19)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(120, 21)
        Me.Button3.Location = New System.Drawing.Point(446, 17)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(68, 25)
        Me.Button3.Text = "Aggiungi"
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(6, 48)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(508, 282)
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label3, Me.prodComboBox, Me.Label4, Me.ComboBox4, Me.Button4, Me.DataGridView3})
        Me.GroupBox6.Location = New System.Drawing.Point(540, 128)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(520, 336)
        Me.GroupBox6.Text = "Prodotti"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Prodotto:"
        Me.prodComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.prodComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.prodComboBox.Location = New System.Drawing.Point(80, 19)
        Me.prodComboBox.Name = "prodComboBox"
        Me.prodComboBox.Size = New System.Drawing.Size(170, 21)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(256, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Operatore:"
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Location = New System.Drawing.Point(320, 19)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(120, 21)
        Me.Button4.Location = New System.Drawing.Point(446, 17)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(68, 25)
        Me.Button4.Text = "Aggiungi"
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView3.Location = New System.Drawing.Point(6, 48)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.RowHeadersVisible = False
        Me.DataGridView3.Size = New System.Drawing.Size(508, 282)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1, Me.SaldatoRadio, Me.AccontoRadio, Me.AccontoText, Me.EuroLabel, Me.Label8, Me.PagamentoCombo, Me.Label10, Me.PrenotazioneButton, Me.StampaFiscaleCheck})
        Me.GroupBox3.Enabled = False
        Me.GroupBox3.Location = New System.Drawing.Point(12, 470)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(520, 176)
        Me.GroupBox3.Text = "Incasso"
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label11, Me.TotaleText, Me.Label12, Me.EuroText})
        Me.Panel1.Location = New System.Drawing.Point(6, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(250, 36)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Totale €"
        Me.TotaleText.Location = New System.Drawing.Point(70, 7)
        Me.TotaleText.Name = "TotaleText"
        Me.TotaleText.Size = New System.Drawing.Size(80, 20)
        Me.TotaleText.Text = "0"
        Me.TotaleText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(152, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = ","
        Me.EuroText.Location = New System.Drawing.Point(162, 7)
        Me.EuroText.MaxLength = 2
        Me.EuroText.Name = "EuroText"
        Me.EuroText.Size = New System.Drawing.Size(30, 20)
        Me.EuroText.Text = "00"
        Me.SaldatoRadio.AutoSize = True
        Me.SaldatoRadio.Checked = True
        Me.SaldatoRadio.Location = New System.Drawing.Point(10, 65)
        Me.SaldatoRadio.Name = "SaldatoRadio"
        Me.SaldatoRadio.TabStop = True
        Me.SaldatoRadio.Text = "Saldato"
        Me.AccontoRadio.AutoSize = True
        Me.AccontoRadio.Location = New System.Drawing.Point(100, 65)
        Me.AccontoRadio.Name = "AccontoRadio"
        Me.AccontoRadio.Text = "Acconto"
        Me.AccontoText.Enabled = False
        Me.AccontoText.Location = New System.Drawing.Point(190, 63)
        Me.AccontoText.Name = "AccontoText"
        Me.AccontoText.Size = New System.Drawing.Size(70, 20)
        Me.EuroLabel.AutoSize = True
        Me.EuroLabel.Enabled = False
        Me.EuroLabel.Location = New System.Drawing.Point(264, 66)
        Me.EuroLabel.Name = "EuroLabel"
        Me.EuroLabel.Text = "€"
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Pagamento:"
        Me.PagamentoCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PagamentoCombo.Items.AddRange(New Object() {"Contanti", "Bancomat", "Carta di credito"})
        Me.PagamentoCombo.Location = New System.Drawing.Point(90, 98)
        Me.PagamentoCombo.Name = "PagamentoCombo"
        Me.PagamentoCombo.Size = New System.Drawing.Size(150, 21)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(270, 102)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Acconto da prenotazione:"
        Me.PrenotazioneButton.Location = New System.Drawing.Point(410, 96)
        Me.PrenotazioneButton.Name = "PrenotazioneButton"
        Me.PrenotazioneButton.Size = New System.Drawing.Size(100, 25)
        Me.PrenotazioneButton.Text = "Prenotazione"
        Me.StampaFiscaleCheck.AutoSize = True
        Me.StampaFiscaleCheck.Location = New System.Drawing.Point(10, 140)
        Me.StampaFiscaleCheck.Name = "StampaFiscaleCheck"
        Me.StampaFiscaleCheck.Text = "Stampa lo scontrino fiscale"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.riepilogoTextBox)
        Me.GroupBox7.Location = New System.Drawing.Point(540, 470)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(520, 176)
        Me.GroupBox7.Text = "Riepilogo"
        Me.riepilogoTextBox.Location = New System.Drawing.Point(6, 19)
        Me.riepilogoTextBox.Multiline = True
        Me.riepilogoTextBox.Name = "riepilogoTextBox"
        Me.riepilogoTextBox.ReadOnly = True
        Me.riepilogoTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.riepilogoTextBox.Size = New System.Drawing.Size(508, 151)
        '
        'Label6, Button2, Button1
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 662)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Spunta gli elementi da incassare e scegli l'operatore di ciascuno."
        Me.Button2.Location = New System.Drawing.Point(834, 654)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(110, 30)
        Me.Button2.Text = "Salva"
        Me.Button1.Location = New System.Drawing.Point(950, 654)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 30)
        Me.Button1.Text = "Annulla"
        '
        'add_arr_dir
        '
        Me.ClientSize = New System.Drawing.Size(1072, 692)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox2, Me.GroupBox4, Me.GroupBox5, Me.GroupBox6, Me.GroupBox3, Me.GroupBox7, Me.Label6, Me.Button2, Me.Button1})
        Me.Name = "add_arr_dir"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Arrivi diretti"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
