<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class addCoupon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(addCoupon))
        Me.InsButton = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nomeText = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.codiceText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.unaSolaVoltaCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.stampaCheckBox = New System.Windows.Forms.CheckBox()
        Me.stampaScontrNonFiscButton = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.noMinimoRadioButton = New System.Windows.Forms.RadioButton()
        Me.siMinimoRadioButton = New System.Windows.Forms.RadioButton()
        Me.importoMinimoTextBox = New System.Windows.Forms.TextBox()
        Me.valutaLabel = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'InsButton
        '
        Me.InsButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InsButton.BackColor = System.Drawing.Color.SteelBlue
        Me.InsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.InsButton.ForeColor = System.Drawing.Color.White
        Me.InsButton.Image = CType(resources.GetObject("InsButton.Image"), System.Drawing.Image)
        Me.InsButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.InsButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.InsButton.Location = New System.Drawing.Point(273, 417)
        Me.InsButton.Name = "InsButton"
        Me.InsButton.Size = New System.Drawing.Size(124, 23)
        Me.InsButton.TabIndex = 23
        Me.InsButton.Text = "Salva"
        Me.InsButton.UseVisualStyleBackColor = False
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
        Me.AnnullaButton.Location = New System.Drawing.Point(12, 417)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(124, 23)
        Me.AnnullaButton.TabIndex = 22
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.nomeText)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(385, 45)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Nome:"
        '
        'nomeText
        '
        Me.nomeText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nomeText.Location = New System.Drawing.Point(6, 17)
        Me.nomeText.Name = "nomeText"
        Me.nomeText.Size = New System.Drawing.Size(373, 20)
        Me.nomeText.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox2.Controls.Add(Me.codiceText)
        Me.GroupBox2.Location = New System.Drawing.Point(63, 63)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(152, 46)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Codice:"
        '
        'codiceText
        '
        Me.codiceText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.codiceText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.codiceText.Location = New System.Drawing.Point(6, 17)
        Me.codiceText.MaxLength = 6
        Me.codiceText.Name = "codiceText"
        Me.codiceText.Size = New System.Drawing.Size(140, 20)
        Me.codiceText.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(70, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(268, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Il codice coupon deve essere un alfanumerico di 6 cifre"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 131)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(385, 77)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.TabStop = False
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker2.Location = New System.Drawing.Point(38, 49)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(341, 20)
        Me.DateTimePicker2.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "al:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker1.Location = New System.Drawing.Point(38, 23)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(341, 20)
        Me.DateTimePicker1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Dal:"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(12, 130)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(93, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "Sempre valida"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox4.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox4.Location = New System.Drawing.Point(221, 63)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(124, 46)
        Me.GroupBox4.TabIndex = 26
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Percentuale sconto:"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(6, 19)
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(112, 20)
        Me.NumericUpDown1.TabIndex = 0
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'unaSolaVoltaCheckBox
        '
        Me.unaSolaVoltaCheckBox.AutoSize = True
        Me.unaSolaVoltaCheckBox.Location = New System.Drawing.Point(6, 17)
        Me.unaSolaVoltaCheckBox.Name = "unaSolaVoltaCheckBox"
        Me.unaSolaVoltaCheckBox.Size = New System.Drawing.Size(234, 17)
        Me.unaSolaVoltaCheckBox.TabIndex = 27
        Me.unaSolaVoltaCheckBox.Text = "Coupon utilizzabile solo una volta per" & Global.Microsoft.VisualBasic.ChrW(160) & "cliente"
        Me.unaSolaVoltaCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.stampaCheckBox)
        Me.GroupBox5.Controls.Add(Me.unaSolaVoltaCheckBox)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 295)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(385, 77)
        Me.GroupBox5.TabIndex = 28
        Me.GroupBox5.TabStop = False
        '
        'stampaCheckBox
        '
        Me.stampaCheckBox.AutoSize = True
        Me.stampaCheckBox.Location = New System.Drawing.Point(6, 40)
        Me.stampaCheckBox.Name = "stampaCheckBox"
        Me.stampaCheckBox.Size = New System.Drawing.Size(378, 30)
        Me.stampaCheckBox.TabIndex = 28
        Me.stampaCheckBox.Text = "Stampa in scontrino NON fiscale." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Non sarà visibile per gli invii per SMS o email, nella precedente" & Global.Microsoft.VisualBasic.ChrW(160) & _
            "schermata)"
        Me.stampaCheckBox.UseVisualStyleBackColor = True
        '
        'stampaScontrNonFiscButton
        '
        Me.stampaScontrNonFiscButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.stampaScontrNonFiscButton.BackColor = System.Drawing.Color.SteelBlue
        Me.stampaScontrNonFiscButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.stampaScontrNonFiscButton.ForeColor = System.Drawing.Color.White
        Me.stampaScontrNonFiscButton.Image = My.Resources.Resources.printer
        Me.stampaScontrNonFiscButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stampaScontrNonFiscButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.stampaScontrNonFiscButton.Location = New System.Drawing.Point(12, 378)
        Me.stampaScontrNonFiscButton.Name = "stampaScontrNonFiscButton"
        Me.stampaScontrNonFiscButton.Size = New System.Drawing.Size(385, 23)
        Me.stampaScontrNonFiscButton.TabIndex = 29
        Me.stampaScontrNonFiscButton.Text = "Stampa scontrino NON fiscale"
        Me.stampaScontrNonFiscButton.UseVisualStyleBackColor = False
        Me.stampaScontrNonFiscButton.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.valutaLabel)
        Me.GroupBox6.Controls.Add(Me.importoMinimoTextBox)
        Me.GroupBox6.Controls.Add(Me.siMinimoRadioButton)
        Me.GroupBox6.Controls.Add(Me.noMinimoRadioButton)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 214)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(385, 75)
        Me.GroupBox6.TabIndex = 30
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Spesa minima:"
        '
        'noMinimoRadioButton
        '
        Me.noMinimoRadioButton.AutoSize = True
        Me.noMinimoRadioButton.Checked = True
        Me.noMinimoRadioButton.Location = New System.Drawing.Point(9, 21)
        Me.noMinimoRadioButton.Name = "noMinimoRadioButton"
        Me.noMinimoRadioButton.Size = New System.Drawing.Size(177, 17)
        Me.noMinimoRadioButton.TabIndex = 0
        Me.noMinimoRadioButton.TabStop = True
        Me.noMinimoRadioButton.Text = "Valido a prescindere dalla spesa"
        Me.noMinimoRadioButton.UseVisualStyleBackColor = True
        '
        'siMinimoRadioButton
        '
        Me.siMinimoRadioButton.AutoSize = True
        Me.siMinimoRadioButton.Location = New System.Drawing.Point(9, 44)
        Me.siMinimoRadioButton.Name = "siMinimoRadioButton"
        Me.siMinimoRadioButton.Size = New System.Drawing.Size(226, 17)
        Me.siMinimoRadioButton.TabIndex = 1
        Me.siMinimoRadioButton.Text = "Valido per il seguente ammontare di spesa:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.siMinimoRadioButton.UseVisualStyleBackColor = True
        '
        'importoMinimoTextBox
        '
        Me.importoMinimoTextBox.Location = New System.Drawing.Point(233, 44)
        Me.importoMinimoTextBox.Name = "importoMinimoTextBox"
        Me.importoMinimoTextBox.Size = New System.Drawing.Size(100, 20)
        Me.importoMinimoTextBox.TabIndex = 2
        '
        'valutaLabel
        '
        Me.valutaLabel.AutoSize = True
        Me.valutaLabel.Location = New System.Drawing.Point(339, 48)
        Me.valutaLabel.Name = "valutaLabel"
        Me.valutaLabel.Size = New System.Drawing.Size(13, 13)
        Me.valutaLabel.TabIndex = 3
        Me.valutaLabel.Text = "€"
        '
        'addCoupon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(409, 452)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.stampaScontrNonFiscButton)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.InsButton)
        Me.Controls.Add(Me.AnnullaButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "addCoupon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aggiungi coupon"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents InsButton As System.Windows.Forms.Button
    Friend WithEvents AnnullaButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents nomeText As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents codiceText As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents unaSolaVoltaCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents stampaScontrNonFiscButton As System.Windows.Forms.Button
    Friend WithEvents stampaCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents valutaLabel As System.Windows.Forms.Label
    Friend WithEvents importoMinimoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents siMinimoRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents noMinimoRadioButton As System.Windows.Forms.RadioButton
End Class
