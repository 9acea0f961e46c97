<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImpostazioniPunti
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImpostazioniPunti))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PuntiText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SimboloValutaLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AccesoRadio = New System.Windows.Forms.RadioButton()
        Me.SpentoRadio = New System.Windows.Forms.RadioButton()
        Me.ImportoText = New System.Windows.Forms.TextBox()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.saldoButton = New System.Windows.Forms.Button()
        Me.azzeraButton = New System.Windows.Forms.Button()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DalAlRadioButton = New System.Windows.Forms.RadioButton()
        Me.SempreValidaRadio = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.StatoServizioSMSLabel = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.SMSText = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SMSCheck = New System.Windows.Forms.CheckBox()
        Me.nonRipristinareCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.PuntiText)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.SimboloValutaLabel)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(434, 117)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(389, 42)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "ES.: Se il valore impostato è 10€ vorrà dire che per guadagnare un punto il clien" & _
            "te dovrà effettuare un acquisto minimo di 10€, se l'acquisto è di 20€ il cliente" & _
            " otterrà 2 punti e così via."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(365, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "punti"
        '
        'PuntiText
        '
        Me.PuntiText.Location = New System.Drawing.Point(277, 81)
        Me.PuntiText.Name = "PuntiText"
        Me.PuntiText.Size = New System.Drawing.Size(86, 20)
        Me.PuntiText.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(250, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Punti necessari per guadagnare un premio:"
        '
        'SimboloValutaLabel
        '
        Me.SimboloValutaLabel.AutoSize = True
        Me.SimboloValutaLabel.Location = New System.Drawing.Point(365, 16)
        Me.SimboloValutaLabel.Name = "SimboloValutaLabel"
        Me.SimboloValutaLabel.Size = New System.Drawing.Size(13, 13)
        Me.SimboloValutaLabel.TabIndex = 4
        Me.SimboloValutaLabel.Text = "€"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(265, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Importo necessario per guadagnare un punto:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Stato servizio:"
        '
        'AccesoRadio
        '
        Me.AccesoRadio.AutoSize = True
        Me.AccesoRadio.Location = New System.Drawing.Point(100, 11)
        Me.AccesoRadio.Name = "AccesoRadio"
        Me.AccesoRadio.Size = New System.Drawing.Size(61, 17)
        Me.AccesoRadio.TabIndex = 1
        Me.AccesoRadio.Text = "Acceso"
        Me.AccesoRadio.UseVisualStyleBackColor = True
        '
        'SpentoRadio
        '
        Me.SpentoRadio.AutoSize = True
        Me.SpentoRadio.Checked = True
        Me.SpentoRadio.Location = New System.Drawing.Point(167, 11)
        Me.SpentoRadio.Name = "SpentoRadio"
        Me.SpentoRadio.Size = New System.Drawing.Size(59, 17)
        Me.SpentoRadio.TabIndex = 2
        Me.SpentoRadio.TabStop = True
        Me.SpentoRadio.Text = "Spento"
        Me.SpentoRadio.UseVisualStyleBackColor = True
        '
        'ImportoText
        '
        Me.ImportoText.Location = New System.Drawing.Point(289, 25)
        Me.ImportoText.Name = "ImportoText"
        Me.ImportoText.Size = New System.Drawing.Size(86, 20)
        Me.ImportoText.TabIndex = 4
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AnnullaButton.BackColor = System.Drawing.SystemColors.Control
        Me.AnnullaButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnnullaButton.Image = CType(resources.GetObject("AnnullaButton.Image"), System.Drawing.Image)
        Me.AnnullaButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AnnullaButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.AnnullaButton.Location = New System.Drawing.Point(12, 632)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(169, 23)
        Me.AnnullaButton.TabIndex = 22
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(258, 632)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(188, 23)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "Salva modifiche"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.AccesoRadio)
        Me.GroupBox2.Controls.Add(Me.SpentoRadio)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 585)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(434, 35)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.saldoButton)
        Me.GroupBox3.Controls.Add(Me.azzeraButton)
        Me.GroupBox3.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.DalAlRadioButton)
        Me.GroupBox3.Controls.Add(Me.SempreValidaRadio)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 135)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(434, 86)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'saldoButton
        '
        Me.saldoButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.saldoButton.Location = New System.Drawing.Point(164, 57)
        Me.saldoButton.Name = "saldoButton"
        Me.saldoButton.Size = New System.Drawing.Size(113, 23)
        Me.saldoButton.TabIndex = 7
        Me.saldoButton.Text = "Stampa saldo punti"
        Me.saldoButton.UseVisualStyleBackColor = True
        '
        'azzeraButton
        '
        Me.azzeraButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.azzeraButton.Location = New System.Drawing.Point(283, 57)
        Me.azzeraButton.Name = "azzeraButton"
        Me.azzeraButton.Size = New System.Drawing.Size(145, 23)
        Me.azzeraButton.TabIndex = 6
        Me.azzeraButton.Text = "Azzera tutti i punti fedeltà accumulati"
        Me.azzeraButton.UseVisualStyleBackColor = True
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(269, 10)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(89, 20)
        Me.DateTimePicker2.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(245, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "al:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(150, 10)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(89, 20)
        Me.DateTimePicker1.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Validità:"
        '
        'DalAlRadioButton
        '
        Me.DalAlRadioButton.AutoSize = True
        Me.DalAlRadioButton.Checked = True
        Me.DalAlRadioButton.Location = New System.Drawing.Point(100, 11)
        Me.DalAlRadioButton.Name = "DalAlRadioButton"
        Me.DalAlRadioButton.Size = New System.Drawing.Size(44, 17)
        Me.DalAlRadioButton.TabIndex = 1
        Me.DalAlRadioButton.TabStop = True
        Me.DalAlRadioButton.Text = "Dal:"
        Me.DalAlRadioButton.UseVisualStyleBackColor = True
        '
        'SempreValidaRadio
        '
        Me.SempreValidaRadio.AutoSize = True
        Me.SempreValidaRadio.Location = New System.Drawing.Point(100, 34)
        Me.SempreValidaRadio.Name = "SempreValidaRadio"
        Me.SempreValidaRadio.Size = New System.Drawing.Size(92, 17)
        Me.SempreValidaRadio.TabIndex = 2
        Me.SempreValidaRadio.Text = "Sempre valida"
        Me.SempreValidaRadio.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.StatoServizioSMSLabel)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.SMSText)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.SMSCheck)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 281)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(434, 304)
        Me.GroupBox4.TabIndex = 23
        Me.GroupBox4.TabStop = False
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.LavenderBlush
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(6, 160)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(422, 14)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Il numero consigliato di caratteri per gli SMS è 160, superato questo limite verr" & _
            "anno inviati 2 SMS."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(337, 147)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 13)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "0/1500"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatoServizioSMSLabel
        '
        Me.StatoServizioSMSLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatoServizioSMSLabel.Location = New System.Drawing.Point(6, 39)
        Me.StatoServizioSMSLabel.Name = "StatoServizioSMSLabel"
        Me.StatoServizioSMSLabel.Size = New System.Drawing.Size(408, 28)
        Me.StatoServizioSMSLabel.TabIndex = 26
        Me.StatoServizioSMSLabel.Text = "Per attivare l'invio SMS con il relativo saldo punti fedeltà ad ogni acquisto di " & _
            "ogni cliente è necessario avere acquistato il modulo n°23"
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.Color.LavenderBlush
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(9, 258)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(413, 39)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = resources.GetString("Label14.Text")
        '
        'SMSText
        '
        Me.SMSText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SMSText.Enabled = False
        Me.SMSText.Location = New System.Drawing.Point(6, 70)
        Me.SMSText.MaxLength = 1500
        Me.SMSText.Multiline = True
        Me.SMSText.Name = "SMSText"
        Me.SMSText.Size = New System.Drawing.Size(422, 74)
        Me.SMSText.TabIndex = 1
        Me.SMSText.Text = "Gentilissimo [Nome] [Cognome] il centro [Nome centro] è lieta di comunicare che i" & _
            "l nuovo saldo punti fedeltà è: [Punti]"
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.LavenderBlush
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 180)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(422, 121)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "I campi [Nome] [Cognome] [Nome centro] verranno sostituiti con i dati presenti nel" & _
            "l'archivio." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ES.: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Nome] = Ma" & _
            "rio" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Cognome] = Rossi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[Nome centro] =" & _
            " Essenza divina"
        '
        'SMSCheck
        '
        Me.SMSCheck.AutoSize = True
        Me.SMSCheck.Location = New System.Drawing.Point(9, 19)
        Me.SMSCheck.Name = "SMSCheck"
        Me.SMSCheck.Size = New System.Drawing.Size(160, 17)
        Me.SMSCheck.TabIndex = 0
        Me.SMSCheck.Text = "Notifica saldo punti per SMS"
        Me.SMSCheck.UseVisualStyleBackColor = True
        '
        'nonRipristinareCheckBox
        '
        Me.nonRipristinareCheckBox.AutoSize = True
        Me.nonRipristinareCheckBox.Location = New System.Drawing.Point(9, 19)
        Me.nonRipristinareCheckBox.Name = "nonRipristinareCheckBox"
        Me.nonRipristinareCheckBox.Size = New System.Drawing.Size(416, 17)
        Me.nonRipristinareCheckBox.TabIndex = 8
        Me.nonRipristinareCheckBox.Text = "Non ripristinare i punti fedeltà associati al cliente in caso di eliminazione" & _
            Global.Microsoft.VisualBasic.ChrW(160) & "dell'incasso"
        Me.nonRipristinareCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.nonRipristinareCheckBox)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 227)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(434, 48)
        Me.GroupBox5.TabIndex = 24
        Me.GroupBox5.TabStop = False
        '
        'ImpostazioniPunti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(458, 667)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ImportoText)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ImpostazioniPunti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione punti"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PuntiText As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SimboloValutaLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SpentoRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AccesoRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImportoText As System.Windows.Forms.TextBox
    Friend WithEvents AnnullaButton As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DalAlRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SempreValidaRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents SMSText As TextBox
    Friend WithEvents SMSCheck As CheckBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents StatoServizioSMSLabel As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents azzeraButton As Button
    Friend WithEvents saldoButton As Button
    Friend WithEvents nonRipristinareCheckBox As CheckBox
    Friend WithEvents GroupBox5 As GroupBox
End Class
