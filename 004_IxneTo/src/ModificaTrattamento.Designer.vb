<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModificaTrattamento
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ModificaTrattamento))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.scontoMaxNumeric = New System.Windows.Forms.NumericUpDown()
        Me.operatoriPanel = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cabinaComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.mistoPanel = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.mistoComboBox = New System.Windows.Forms.ComboBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Add2Button = New System.Windows.Forms.Button()
        Me.NonAssRadio = New System.Windows.Forms.RadioButton()
        Me.Add1Button = New System.Windows.Forms.Button()
        Me.SenzaSuppComboBox = New System.Windows.Forms.ComboBox()
        Me.ConSuppCombo = New System.Windows.Forms.ComboBox()
        Me.ConSuppRadio = New System.Windows.Forms.RadioButton()
        Me.SenzaSuppRadio = New System.Windows.Forms.RadioButton()
        Me.ColorePanel = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Netto1Label = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.IVA1Label = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.AddClienteButton = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CategoriaText = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PrezzoText = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NomeText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.typePanel = New System.Windows.Forms.Panel()
        Me.tipoComboBox = New System.Windows.Forms.ComboBox()
        Me.typeLabel = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.scontoMaxNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.operatoriPanel.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.mistoPanel.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.typePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox1.Controls.Add(Me.typePanel)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.operatoriPanel)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.ColorePanel)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Netto1Label)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.IVA1Label)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.AddClienteButton)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.CategoriaText)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.PrezzoText)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.NomeText)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.scontoMaxNumeric)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'scontoMaxNumeric
        '
        resources.ApplyResources(Me.scontoMaxNumeric, "scontoMaxNumeric")
        Me.scontoMaxNumeric.Name = "scontoMaxNumeric"
        Me.scontoMaxNumeric.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'operatoriPanel
        '
        Me.operatoriPanel.Controls.Add(Me.Label17)
        Me.operatoriPanel.Controls.Add(Me.Label16)
        Me.operatoriPanel.Controls.Add(Me.DataGridView2)
        resources.ApplyResources(Me.operatoriPanel, "operatoriPanel")
        Me.operatoriPanel.Name = "operatoriPanel"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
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
        Me.DataGridView2.RowHeadersVisible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.cabinaComboBox)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cabinaComboBox
        '
        Me.cabinaComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cabinaComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.cabinaComboBox, "cabinaComboBox")
        Me.cabinaComboBox.Name = "cabinaComboBox"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Controls.Add(Me.mistoPanel)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Add2Button)
        Me.GroupBox2.Controls.Add(Me.NonAssRadio)
        Me.GroupBox2.Controls.Add(Me.Add1Button)
        Me.GroupBox2.Controls.Add(Me.SenzaSuppComboBox)
        Me.GroupBox2.Controls.Add(Me.ConSuppCombo)
        Me.GroupBox2.Controls.Add(Me.ConSuppRadio)
        Me.GroupBox2.Controls.Add(Me.SenzaSuppRadio)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'RadioButton1
        '
        resources.ApplyResources(Me.RadioButton1, "RadioButton1")
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'mistoPanel
        '
        resources.ApplyResources(Me.mistoPanel, "mistoPanel")
        Me.mistoPanel.Controls.Add(Me.DataGridView1)
        Me.mistoPanel.Controls.Add(Me.Label14)
        Me.mistoPanel.Controls.Add(Me.mistoComboBox)
        Me.mistoPanel.Controls.Add(Me.Button3)
        Me.mistoPanel.Name = "mistoPanel"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ColumnHeadersVisible = False
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'mistoComboBox
        '
        Me.mistoComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.mistoComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.mistoComboBox, "mistoComboBox")
        Me.mistoComboBox.Name = "mistoComboBox"
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Add2Button
        '
        resources.ApplyResources(Me.Add2Button, "Add2Button")
        Me.Add2Button.Name = "Add2Button"
        Me.Add2Button.UseVisualStyleBackColor = True
        '
        'NonAssRadio
        '
        resources.ApplyResources(Me.NonAssRadio, "NonAssRadio")
        Me.NonAssRadio.Checked = True
        Me.NonAssRadio.Name = "NonAssRadio"
        Me.NonAssRadio.TabStop = True
        Me.NonAssRadio.UseVisualStyleBackColor = True
        '
        'Add1Button
        '
        resources.ApplyResources(Me.Add1Button, "Add1Button")
        Me.Add1Button.Name = "Add1Button"
        Me.Add1Button.UseVisualStyleBackColor = True
        '
        'SenzaSuppComboBox
        '
        Me.SenzaSuppComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SenzaSuppComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.SenzaSuppComboBox, "SenzaSuppComboBox")
        Me.SenzaSuppComboBox.Name = "SenzaSuppComboBox"
        '
        'ConSuppCombo
        '
        Me.ConSuppCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ConSuppCombo.FormattingEnabled = True
        resources.ApplyResources(Me.ConSuppCombo, "ConSuppCombo")
        Me.ConSuppCombo.Name = "ConSuppCombo"
        '
        'ConSuppRadio
        '
        resources.ApplyResources(Me.ConSuppRadio, "ConSuppRadio")
        Me.ConSuppRadio.Name = "ConSuppRadio"
        Me.ConSuppRadio.UseVisualStyleBackColor = True
        '
        'SenzaSuppRadio
        '
        resources.ApplyResources(Me.SenzaSuppRadio, "SenzaSuppRadio")
        Me.SenzaSuppRadio.Name = "SenzaSuppRadio"
        Me.SenzaSuppRadio.UseVisualStyleBackColor = True
        '
        'ColorePanel
        '
        Me.ColorePanel.BackColor = System.Drawing.Color.DarkRed
        Me.ColorePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorePanel.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ColorePanel, "ColorePanel")
        Me.ColorePanel.Name = "ColorePanel"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Netto1Label
        '
        resources.ApplyResources(Me.Netto1Label, "Netto1Label")
        Me.Netto1Label.Name = "Netto1Label"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'IVA1Label
        '
        resources.ApplyResources(Me.IVA1Label, "IVA1Label")
        Me.IVA1Label.Name = "IVA1Label"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'AddClienteButton
        '
        resources.ApplyResources(Me.AddClienteButton, "AddClienteButton")
        Me.AddClienteButton.Name = "AddClienteButton"
        Me.AddClienteButton.UseVisualStyleBackColor = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'CategoriaText
        '
        Me.CategoriaText.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoriaText.FormattingEnabled = True
        resources.ApplyResources(Me.CategoriaText, "CategoriaText")
        Me.CategoriaText.Name = "CategoriaText"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'PrezzoText
        '
        resources.ApplyResources(Me.PrezzoText, "PrezzoText")
        Me.PrezzoText.Name = "PrezzoText"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        resources.ApplyResources(Me.NumericUpDown1, "NumericUpDown1")
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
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
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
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
        'typePanel
        '
        Me.typePanel.Controls.Add(Me.tipoComboBox)
        Me.typePanel.Controls.Add(Me.typeLabel)
        resources.ApplyResources(Me.typePanel, "typePanel")
        Me.typePanel.Name = "typePanel"
        '
        'tipoComboBox
        '
        resources.ApplyResources(Me.tipoComboBox, "tipoComboBox")
        Me.tipoComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tipoComboBox.FormattingEnabled = True
        Me.tipoComboBox.Items.AddRange(New Object() {resources.GetString("tipoComboBox.Items"), resources.GetString("tipoComboBox.Items1")})
        Me.tipoComboBox.Name = "tipoComboBox"
        '
        'typeLabel
        '
        resources.ApplyResources(Me.typeLabel, "typeLabel")
        Me.typeLabel.Name = "typeLabel"
        '
        'ModificaTrattamento
        '
        Me.AcceptButton = Me.Button1
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.Name = "ModificaTrattamento"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.scontoMaxNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.operatoriPanel.ResumeLayout(False)
        Me.operatoriPanel.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.mistoPanel.ResumeLayout(False)
        Me.mistoPanel.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.typePanel.ResumeLayout(False)
        Me.typePanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents CategoriaText As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents PrezzoText As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents NumericUpDown1 As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents NomeText As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents AnnullaButton As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents AddClienteButton As Button
    Friend WithEvents Netto1Label As Label
    Friend WithEvents IVA1Label As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents ColorePanel As Panel
    Friend WithEvents Label15 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents NonAssRadio As RadioButton
    Friend WithEvents SenzaSuppComboBox As ComboBox
    Friend WithEvents ConSuppCombo As ComboBox
    Friend WithEvents ConSuppRadio As RadioButton
    Friend WithEvents SenzaSuppRadio As RadioButton
    Friend WithEvents Add2Button As Button
    Friend WithEvents Add1Button As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents cabinaComboBox As ComboBox
    Friend WithEvents mistoPanel As Panel
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents Label14 As Label
    Friend WithEvents mistoComboBox As ComboBox
    Friend WithEvents Button3 As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents operatoriPanel As Panel
    Friend WithEvents Label16 As Label
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents Label17 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents scontoMaxNumeric As NumericUpDown
    Friend WithEvents Label18 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents typePanel As Panel
    Friend WithEvents tipoComboBox As ComboBox
    Friend WithEvents typeLabel As Label
End Class
