<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EditApp
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ClienteCombo = New System.Windows.Forms.ComboBox()
        Me.AddClienteButton = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CategoriaCombo = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TrattamentoCombo = New System.Windows.Forms.ComboBox()
        Me.PanelPromo = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PromoComboBox = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Ora1UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Min1UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Ora2UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Min2UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.OperatriceCombo = New System.Windows.Forms.ComboBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CabinaCombo = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.RegalaCheckBox = New System.Windows.Forms.CheckBox()
        Me.Grid1 = New SourceGrid.Grid()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.InsButton = New System.Windows.Forms.Button()
        Me.SalvaeIncButton = New System.Windows.Forms.Button()
        Me.PanelPromo.SuspendLayout()
        CType(Me.Ora1UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Min1UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ora2UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Min2UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Data:"
        '
        'DataLabel
        '
        Me.DataLabel.AutoSize = True
        Me.DataLabel.Location = New System.Drawing.Point(110, 15)
        Me.DataLabel.Name = "DataLabel"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Cliente"
        '
        'ClienteCombo
        '
        Me.ClienteCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ClienteCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ClienteCombo.Location = New System.Drawing.Point(110, 40)
        Me.ClienteCombo.Name = "ClienteCombo"
        Me.ClienteCombo.Size = New System.Drawing.Size(280, 21)
        '
        'AddClienteButton
        '
        Me.AddClienteButton.Location = New System.Drawing.Point(396, 39)
        Me.AddClienteButton.Name = "AddClienteButton"
        Me.AddClienteButton.Size = New System.Drawing.Size(28, 23)
        Me.AddClienteButton.Text = "+"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Categoria"
        '
        'CategoriaCombo
        '
        Me.CategoriaCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoriaCombo.Location = New System.Drawing.Point(110, 67)
        Me.CategoriaCombo.Name = "CategoriaCombo"
        Me.CategoriaCombo.Size = New System.Drawing.Size(280, 21)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Trattamento"
        '
        'TrattamentoCombo
        '
        Me.TrattamentoCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrattamentoCombo.Location = New System.Drawing.Point(110, 94)
        Me.TrattamentoCombo.Name = "TrattamentoCombo"
        Me.TrattamentoCombo.Size = New System.Drawing.Size(280, 21)
        '
        'PanelPromo
        '
        Me.PanelPromo.Controls.Add(Me.Label5)
        Me.PanelPromo.Controls.Add(Me.PromoComboBox)
        Me.PanelPromo.Location = New System.Drawing.Point(12, 120)
        Me.PanelPromo.Name = "PanelPromo"
        Me.PanelPromo.Size = New System.Drawing.Size(380, 26)
        Me.PanelPromo.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(0, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Promozione"
        '
        'PromoComboBox
        '
        Me.PromoComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PromoComboBox.Enabled = False
        Me.PromoComboBox.Location = New System.Drawing.Point(98, 2)
        Me.PromoComboBox.Name = "PromoComboBox"
        Me.PromoComboBox.Size = New System.Drawing.Size(280, 21)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 154)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Dalle / alle"
        '
        'Ora1UpDown
        '
        Me.Ora1UpDown.Location = New System.Drawing.Point(110, 151)
        Me.Ora1UpDown.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.Ora1UpDown.Name = "Ora1UpDown"
        Me.Ora1UpDown.Size = New System.Drawing.Size(45, 20)
        '
        'Min1UpDown
        '
        Me.Min1UpDown.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Min1UpDown.Location = New System.Drawing.Point(160, 151)
        Me.Min1UpDown.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.Min1UpDown.Name = "Min1UpDown"
        Me.Min1UpDown.Size = New System.Drawing.Size(45, 20)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(214, 154)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "-"
        '
        'Ora2UpDown
        '
        Me.Ora2UpDown.Location = New System.Drawing.Point(230, 151)
        Me.Ora2UpDown.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.Ora2UpDown.Name = "Ora2UpDown"
        Me.Ora2UpDown.Size = New System.Drawing.Size(45, 20)
        '
        'Min2UpDown
        '
        Me.Min2UpDown.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Min2UpDown.Location = New System.Drawing.Point(280, 151)
        Me.Min2UpDown.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.Min2UpDown.Name = "Min2UpDown"
        Me.Min2UpDown.Size = New System.Drawing.Size(45, 20)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 183)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Operatore"
        '
        'OperatriceCombo
        '
        Me.OperatriceCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OperatriceCombo.Location = New System.Drawing.Point(110, 180)
        Me.OperatriceCombo.Name = "OperatriceCombo"
        Me.OperatriceCombo.Size = New System.Drawing.Size(280, 21)
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(396, 179)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(28, 23)
        Me.Button3.Text = "+"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 210)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Cabina"
        '
        'CabinaCombo
        '
        Me.CabinaCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CabinaCombo.Location = New System.Drawing.Point(110, 207)
        Me.CabinaCombo.Name = "CabinaCombo"
        Me.CabinaCombo.Size = New System.Drawing.Size(280, 21)
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(396, 206)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(28, 23)
        Me.Button2.Text = "+"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 237)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Note"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(110, 234)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(314, 60)
        '
        'RegalaCheckBox
        '
        Me.RegalaCheckBox.AutoSize = True
        Me.RegalaCheckBox.Enabled = False
        Me.RegalaCheckBox.Location = New System.Drawing.Point(110, 300)
        Me.RegalaCheckBox.Name = "RegalaCheckBox"
        Me.RegalaCheckBox.Text = "Regalo"
        '
        'Grid1
        '
        Me.Grid1.Location = New System.Drawing.Point(12, 300)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.Size = New System.Drawing.Size(10, 10)
        Me.Grid1.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(12, 338)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Text = "Elimina appuntamento"
        '
        'InsButton
        '
        Me.InsButton.Location = New System.Drawing.Point(220, 332)
        Me.InsButton.Name = "InsButton"
        Me.InsButton.Size = New System.Drawing.Size(100, 28)
        Me.InsButton.Text = "Salva"
        '
        'SalvaeIncButton
        '
        Me.SalvaeIncButton.Location = New System.Drawing.Point(324, 332)
        Me.SalvaeIncButton.Name = "SalvaeIncButton"
        Me.SalvaeIncButton.Size = New System.Drawing.Size(100, 28)
        Me.SalvaeIncButton.Text = "Salva e incassa"
        '
        'EditApp
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 372)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.DataLabel, Me.Label2, Me.ClienteCombo, Me.AddClienteButton, Me.Label3, Me.CategoriaCombo, Me.Label4, Me.TrattamentoCombo, Me.PanelPromo, Me.Label6, Me.Ora1UpDown, Me.Min1UpDown, Me.Label7, Me.Ora2UpDown, Me.Min2UpDown, Me.Label8, Me.OperatriceCombo, Me.Button3, Me.Label9, Me.CabinaCombo, Me.Button2, Me.Label10, Me.TextBox1, Me.RegalaCheckBox, Me.Grid1, Me.LinkLabel1, Me.InsButton, Me.SalvaeIncButton})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditApp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modifica appuntamento"
        Me.TopMost = True
        Me.PanelPromo.ResumeLayout(False)
        Me.PanelPromo.PerformLayout()
        CType(Me.Ora1UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Min1UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ora2UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Min2UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ClienteCombo As System.Windows.Forms.ComboBox
    Friend WithEvents AddClienteButton As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CategoriaCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TrattamentoCombo As System.Windows.Forms.ComboBox
    Friend WithEvents PanelPromo As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PromoComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Ora1UpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Min1UpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Ora2UpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Min2UpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents OperatriceCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CabinaCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents RegalaCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Grid1 As SourceGrid.Grid
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents InsButton As System.Windows.Forms.Button
    Friend WithEvents SalvaeIncButton As System.Windows.Forms.Button
End Class
