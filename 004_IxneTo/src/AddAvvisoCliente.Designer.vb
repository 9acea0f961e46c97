<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddAvvisoCliente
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddAvvisoCliente))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ClienteCombo = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dtp1 = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Min1UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Ora1UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Min2UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Ora2UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.InsButton = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.dtp2 = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.noteTextBox = New System.Windows.Forms.TextBox()
        Me.abilitaNotificaCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.Min1UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ora1UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.Min2UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ora2UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.ClienteCombo)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(460, 51)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cliente:"
        '
        'ClienteCombo
        '
        Me.ClienteCombo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClienteCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ClienteCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ClienteCombo.FormattingEnabled = True
        Me.ClienteCombo.Location = New System.Drawing.Point(6, 19)
        Me.ClienteCombo.Name = "ClienteCombo"
        Me.ClienteCombo.Size = New System.Drawing.Size(448, 21)
        Me.ClienteCombo.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.CheckedListBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 69)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(460, 111)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Trattamento:"
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(3, 16)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(454, 92)
        Me.CheckedListBox1.TabIndex = 22
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox3.Controls.Add(Me.dtp1)
        Me.GroupBox3.Location = New System.Drawing.Point(112, 186)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(124, 51)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Dal:"
        '
        'dtp1
        '
        Me.dtp1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp1.Location = New System.Drawing.Point(6, 20)
        Me.dtp1.Name = "dtp1"
        Me.dtp1.Size = New System.Drawing.Size(112, 20)
        Me.dtp1.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox4.Controls.Add(Me.Min1UpDown)
        Me.GroupBox4.Controls.Add(Me.Ora1UpDown)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Location = New System.Drawing.Point(139, 243)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(99, 45)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Dalle:"
        '
        'Min1UpDown
        '
        Me.Min1UpDown.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Min1UpDown.Location = New System.Drawing.Point(57, 19)
        Me.Min1UpDown.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.Min1UpDown.Name = "Min1UpDown"
        Me.Min1UpDown.Size = New System.Drawing.Size(37, 20)
        Me.Min1UpDown.TabIndex = 68
        '
        'Ora1UpDown
        '
        Me.Ora1UpDown.Location = New System.Drawing.Point(6, 19)
        Me.Ora1UpDown.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.Ora1UpDown.Name = "Ora1UpDown"
        Me.Ora1UpDown.Size = New System.Drawing.Size(37, 20)
        Me.Ora1UpDown.TabIndex = 66
        Me.Ora1UpDown.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(45, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(11, 13)
        Me.Label11.TabIndex = 67
        Me.Label11.Text = ":"
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox5.Controls.Add(Me.Min2UpDown)
        Me.GroupBox5.Controls.Add(Me.Ora2UpDown)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Location = New System.Drawing.Point(244, 243)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(102, 45)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "alle:"
        '
        'Min2UpDown
        '
        Me.Min2UpDown.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Min2UpDown.Location = New System.Drawing.Point(59, 19)
        Me.Min2UpDown.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.Min2UpDown.Name = "Min2UpDown"
        Me.Min2UpDown.Size = New System.Drawing.Size(37, 20)
        Me.Min2UpDown.TabIndex = 71
        '
        'Ora2UpDown
        '
        Me.Ora2UpDown.Location = New System.Drawing.Point(6, 19)
        Me.Ora2UpDown.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.Ora2UpDown.Name = "Ora2UpDown"
        Me.Ora2UpDown.Size = New System.Drawing.Size(37, 20)
        Me.Ora2UpDown.TabIndex = 69
        Me.Ora2UpDown.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(45, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(11, 13)
        Me.Label15.TabIndex = 70
        Me.Label15.Text = ":"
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
        Me.AnnullaButton.Location = New System.Drawing.Point(12, 438)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(124, 23)
        Me.AnnullaButton.TabIndex = 20
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.UseVisualStyleBackColor = False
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
        Me.InsButton.Location = New System.Drawing.Point(348, 438)
        Me.InsButton.Name = "InsButton"
        Me.InsButton.Size = New System.Drawing.Size(124, 23)
        Me.InsButton.TabIndex = 21
        Me.InsButton.Text = "Inserisci"
        Me.InsButton.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox6.Controls.Add(Me.dtp2)
        Me.GroupBox6.Location = New System.Drawing.Point(248, 186)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(124, 51)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Al:"
        '
        'dtp2
        '
        Me.dtp2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.dtp2.Checked = False
        Me.dtp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp2.Location = New System.Drawing.Point(6, 20)
        Me.dtp2.Name = "dtp2"
        Me.dtp2.ShowCheckBox = True
        Me.dtp2.Size = New System.Drawing.Size(112, 20)
        Me.dtp2.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.noteTextBox)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 317)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(460, 115)
        Me.GroupBox7.TabIndex = 30
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Note:"
        '
        'noteTextBox
        '
        Me.noteTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.noteTextBox.Location = New System.Drawing.Point(6, 19)
        Me.noteTextBox.MaxLength = 3800
        Me.noteTextBox.Multiline = True
        Me.noteTextBox.Name = "noteTextBox"
        Me.noteTextBox.Size = New System.Drawing.Size(448, 90)
        Me.noteTextBox.TabIndex = 0
        '
        'abilitaNotificaCheckBox
        '
        Me.abilitaNotificaCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.abilitaNotificaCheckBox.AutoSize = True
        Me.abilitaNotificaCheckBox.Checked = True
        Me.abilitaNotificaCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.abilitaNotificaCheckBox.Location = New System.Drawing.Point(197, 297)
        Me.abilitaNotificaCheckBox.Name = "abilitaNotificaCheckBox"
        Me.abilitaNotificaCheckBox.Size = New System.Drawing.Size(91, 17)
        Me.abilitaNotificaCheckBox.TabIndex = 31
        Me.abilitaNotificaCheckBox.Text = "Abilita notifica"
        Me.abilitaNotificaCheckBox.UseVisualStyleBackColor = True
        '
        'AddAvvisoCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(484, 473)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.abilitaNotificaCheckBox)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.InsButton)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AddAvvisoCliente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aggiungi notifica"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.Min1UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ora1UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.Min2UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ora2UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ClienteCombo As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dtp1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Min1UpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Ora1UpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Min2UpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Ora2UpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents AnnullaButton As System.Windows.Forms.Button
    Friend WithEvents InsButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents dtp2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents noteTextBox As System.Windows.Forms.TextBox
    Friend WithEvents abilitaNotificaCheckBox As System.Windows.Forms.CheckBox
End Class
