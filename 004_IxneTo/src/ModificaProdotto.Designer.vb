<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModificaProdotto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ModificaProdotto))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.barrePanel = New System.Windows.Forms.Panel()
        Me.barreTextBox = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GestMagButton = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.aliquotaUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Netto2Label = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.IVA2Label = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Netto1Label = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.IVA1Label = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UsoIntenoRadioButton = New System.Windows.Forms.RadioButton()
        Me.VenditaRadioButton = New System.Windows.Forms.RadioButton()
        Me.ScortaNumeric = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.FornitoreCombo = New System.Windows.Forms.ComboBox()
        Me.UMText = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CodiceText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NomeText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.scontoMaxNumeric = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.scontofissoPanel = New System.Windows.Forms.Panel()
        Me.GroupBox1.SuspendLayout()
        Me.barrePanel.SuspendLayout()
        CType(Me.aliquotaUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScortaNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scontoMaxNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scontofissoPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.scontofissoPanel)
        Me.GroupBox1.Controls.Add(Me.barrePanel)
        Me.GroupBox1.Controls.Add(Me.GestMagButton)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.aliquotaUpDown3)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Netto2Label)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.IVA2Label)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Netto1Label)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.IVA1Label)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.UsoIntenoRadioButton)
        Me.GroupBox1.Controls.Add(Me.VenditaRadioButton)
        Me.GroupBox1.Controls.Add(Me.ScortaNumeric)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown2)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.FornitoreCombo)
        Me.GroupBox1.Controls.Add(Me.UMText)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CodiceText)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.NomeText)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'barrePanel
        '
        Me.barrePanel.Controls.Add(Me.barreTextBox)
        Me.barrePanel.Controls.Add(Me.Label24)
        resources.ApplyResources(Me.barrePanel, "barrePanel")
        Me.barrePanel.Name = "barrePanel"
        '
        'barreTextBox
        '
        resources.ApplyResources(Me.barreTextBox, "barreTextBox")
        Me.barreTextBox.Name = "barreTextBox"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'GestMagButton
        '
        resources.ApplyResources(Me.GestMagButton, "GestMagButton")
        Me.GestMagButton.Name = "GestMagButton"
        Me.GestMagButton.UseVisualStyleBackColor = True
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'aliquotaUpDown3
        '
        Me.aliquotaUpDown3.DecimalPlaces = 2
        resources.ApplyResources(Me.aliquotaUpDown3, "aliquotaUpDown3")
        Me.aliquotaUpDown3.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.aliquotaUpDown3.Name = "aliquotaUpDown3"
        Me.aliquotaUpDown3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Netto2Label
        '
        resources.ApplyResources(Me.Netto2Label, "Netto2Label")
        Me.Netto2Label.Name = "Netto2Label"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'IVA2Label
        '
        resources.ApplyResources(Me.IVA2Label, "IVA2Label")
        Me.IVA2Label.Name = "IVA2Label"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Netto1Label
        '
        resources.ApplyResources(Me.Netto1Label, "Netto1Label")
        Me.Netto1Label.Name = "Netto1Label"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'IVA1Label
        '
        resources.ApplyResources(Me.IVA1Label, "IVA1Label")
        Me.IVA1Label.Name = "IVA1Label"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Name = "Label15"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'UsoIntenoRadioButton
        '
        resources.ApplyResources(Me.UsoIntenoRadioButton, "UsoIntenoRadioButton")
        Me.UsoIntenoRadioButton.Checked = True
        Me.UsoIntenoRadioButton.Name = "UsoIntenoRadioButton"
        Me.UsoIntenoRadioButton.TabStop = True
        Me.UsoIntenoRadioButton.UseVisualStyleBackColor = True
        '
        'VenditaRadioButton
        '
        resources.ApplyResources(Me.VenditaRadioButton, "VenditaRadioButton")
        Me.VenditaRadioButton.Name = "VenditaRadioButton"
        Me.VenditaRadioButton.UseVisualStyleBackColor = True
        '
        'ScortaNumeric
        '
        resources.ApplyResources(Me.ScortaNumeric, "ScortaNumeric")
        Me.ScortaNumeric.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.ScortaNumeric.Name = "ScortaNumeric"
        Me.ScortaNumeric.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Name = "Label13"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Name = "Label20"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.DecimalPlaces = 2
        resources.ApplyResources(Me.NumericUpDown2, "NumericUpDown2")
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'FornitoreCombo
        '
        Me.FornitoreCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FornitoreCombo.FormattingEnabled = True
        resources.ApplyResources(Me.FornitoreCombo, "FornitoreCombo")
        Me.FornitoreCombo.Name = "FornitoreCombo"
        '
        'UMText
        '
        resources.ApplyResources(Me.UMText, "UMText")
        Me.UMText.Name = "UMText"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.DecimalPlaces = 2
        resources.ApplyResources(Me.NumericUpDown1, "NumericUpDown1")
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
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
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'CodiceText
        '
        resources.ApplyResources(Me.CodiceText, "CodiceText")
        Me.CodiceText.Name = "CodiceText"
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'AnnullaButton
        '
        Me.AnnullaButton.BackColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.AnnullaButton, "AnnullaButton")
        Me.AnnullaButton.ForeColor = System.Drawing.Color.White
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'scontoMaxNumeric
        '
        resources.ApplyResources(Me.scontoMaxNumeric, "scontoMaxNumeric")
        Me.scontoMaxNumeric.Name = "scontoMaxNumeric"
        Me.scontoMaxNumeric.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'scontofissoPanel
        '
        Me.scontofissoPanel.Controls.Add(Me.Label25)
        Me.scontofissoPanel.Controls.Add(Me.Label19)
        Me.scontofissoPanel.Controls.Add(Me.scontoMaxNumeric)
        resources.ApplyResources(Me.scontofissoPanel, "scontofissoPanel")
        Me.scontofissoPanel.Name = "scontofissoPanel"
        '
        'ModificaProdotto
        '
        Me.AcceptButton = Me.Button1
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "ModificaProdotto"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.barrePanel.ResumeLayout(False)
        Me.barrePanel.PerformLayout()
        CType(Me.aliquotaUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScortaNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.scontoMaxNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scontofissoPanel.ResumeLayout(False)
        Me.scontofissoPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button1 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents NumericUpDown2 As NumericUpDown
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents FornitoreCombo As ComboBox
    Friend WithEvents UMText As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents NumericUpDown1 As NumericUpDown
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents CodiceText As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents NomeText As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents AnnullaButton As Button
    Friend WithEvents ScortaNumeric As NumericUpDown
    Friend WithEvents Label12 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents UsoIntenoRadioButton As RadioButton
    Friend WithEvents VenditaRadioButton As RadioButton
    Friend WithEvents Label15 As Label
    Friend WithEvents Netto2Label As Label
    Friend WithEvents IVA2Label As Label
    Friend WithEvents Netto1Label As Label
    Friend WithEvents IVA1Label As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents aliquotaUpDown3 As NumericUpDown
    Friend WithEvents Label21 As Label
    Friend WithEvents GestMagButton As Button
    Friend WithEvents barrePanel As Panel
    Friend WithEvents barreTextBox As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents scontofissoPanel As Panel
    Friend WithEvents Label25 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents scontoMaxNumeric As NumericUpDown
End Class
